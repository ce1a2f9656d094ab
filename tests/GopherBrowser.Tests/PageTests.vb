Imports System.IO

''' <summary>Settings reset, copy, save, shortcut, print preview and closing.</summary>
Public Class PageTests

    <Fact>
    Sub ResetSettingsRestoresTheDefaults()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     Using answer As New DialogAnswerer(Sub(frm)
                                                            ' The settings window's Reset Settings button is
                                                            ' pressed; any other dialog, the confirmation, gets
                                                            ' Yes.
                                                            If Not ClickButton(frm, "Reset Settings") Then ClickButton(frm, "Yes")
                                                        End Sub)
                         frmMain.SettingsToolStripMenuItem.PerformClick()
                     End Using
                     ' The stored defaults: the home page, and the font in the string form the
                     ' registry keeps.
                     Assert.Equal("gopher://gopher.floodgap.com:70/", GetRegKey("HKCU", frmMain.strSettingsKeyPath, "HomePage", ""))
                     Assert.Equal("Courier New, 11pt", GetRegKey("HKCU", frmMain.strSettingsKeyPath, "DefaultFont", ""))
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub CopyPageContentsAndSelectedLine()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     frmMain.ParseAddressBar(server.Url & "/docs", True)
                     frmMain.CopyAllToolStripMenuItem.PerformClick()
                     ' Copy All puts each item's display text on its own line, with an extra blank
                     ' line at the end.
                     Assert.Equal("The docs" & vbCrLf & "Read me" & vbCrLf & "Sub" & vbCrLf & vbCrLf, Clipboard.GetText)
                     frmMain.lstMain.Items(2).Selected = True
                     ' Only the selected row's text is copied, with no line break.
                     frmMain.CopySelectedLineToolStripMenuItem.PerformClick()
                     Assert.Equal("Sub", Clipboard.GetText)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub SaveAsWritesCleanTextOrTheRawMenuAndShortcutWritesItsUrl()
        Using server As GopherServer = StartSite()
            Dim strText As String = TempFile(".txt"), strMenu As String = TempFile(".gfr"), strShortcut As String = TempFile(".url")
            OnUI(Sub()
                     frmMain.ParseAddressBar(server.Url & "/docs", True)
                     ' The same command is expected to write clean text or the raw menu, chosen by
                     ' the extension of the save name.
                     For Each strFile As String In {strText, strMenu}
                         Using answer As New DialogAnswerer(Sub(frm) SaveAs(frm, strFile))
                             frmMain.SaveAsToolStripMenuItem.PerformClick()
                             ' The proposed file name joins host, port and selector with
                             ' underscores.
                             Assert.Contains("127.0.0.1_" & server.Port & "_docs", answer.Seen(0))
                         End Using
                     Next
                     frmMain.ParseAddressBar(server.Url & "/Docs Dir", True)
                     Using answer As New DialogAnswerer(Sub(frm) SaveAs(frm, strShortcut))
                         frmMain.CreateShortcutToolStripMenuItem.PerformClick()
                         ' For shortcuts, dots in the host become hyphens and the selector is
                         ' lower-cased with the space as an underscore.
                         Assert.Contains("127-0-0-1_" & server.Port & "_docs_dir", answer.Seen(0))
                     End Using
                 End Sub)
            Assert.Equal("The docs" & vbCrLf & "Read me" & vbCrLf & "Sub" & vbCrLf & vbCrLf, File.ReadAllText(strText))
            ' The raw menu is the site's /docs text with the port filled in and the closing "."
            ' line removed.
            Assert.Equal(Site("/docs").Replace("{PORT}", server.Port).Replace("." & vbCrLf, ""), File.ReadAllText(strMenu))
            ' The shortcut is an Internet Shortcut file whose URL is lower-cased with the space
            ' encoded as %20.
            Assert.Equal({"[InternetShortcut]", "URL=" & server.Url & "/docs%20dir"}, File.ReadAllLines(strShortcut))
        End Using
    End Sub

    <Fact>
    Sub PrintPreviewSpreadsThePageOverAsManyPagesAsItNeeds()
        Dim lstLines As New List(Of String)
        For intLine = 1 To 150
            lstLines.Add("iLine " & intLine & " of a long page")
        Next
        Using server As New GopherServer(Function(s) Menu(lstLines.ToArray))
            FreshStart(server.Url & "/", server.Url & "/7/search?")
            OnUI(Sub()
                     frmMain.Show()
                     Using answer As New DialogAnswerer
                         frmMain.PrintPreviewToolStripMenuItem.PerformClick()
                         Assert.Single(answer.Seen)
                     End Using
                     Dim fnt As New Font("Courier New", 9)
                     Dim intPages As Integer
                     With frmMain.PrintDocument1.DefaultPageSettings
                         ' Lines per page are the printable height over a 9-point Courier New
                         ' line, rounded; the page count then follows from the text box's lines.
                         Dim intLinesPerPage As Integer = Math.Round((.PaperSize.Height - .Margins.Top - .Margins.Bottom) / fnt.Height)
                         intPages = Math.Ceiling(frmMain.TextBox1.Lines.Length / intLinesPerPage)
                     End With
                     Assert.True(intPages > 1)
                     ' With word wrap off or on, the page count must stay the same.
                     For Each blnWrap As Boolean In {False, True}
                         frmMain.TextBox1.WordWrap = blnWrap
                         ' PreviewPrintController renders pages in memory, so Print gives the page
                         ' count without a printer.
                         Dim preview As New Drawing.Printing.PreviewPrintController
                         frmMain.PrintDocument1.PrintController = preview
                         frmMain.PrintDocument1.Print()
                         Assert.Equal(intPages, preview.GetPreviewPageInfo.Length)
                     Next
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub ClosingTheWindowRemovesTheTempFolder()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     Dim strTemp As String = frmMain.GetTempPath
                     Assert.True(Directory.Exists(strTemp))
                     ' Closing the main window is expected to delete its temporary download
                     ' folder.
                     frmMain.Close()
                     Assert.False(Directory.Exists(strTemp))
                 End Sub)
        End Using
    End Sub

End Class
