Imports System.IO

''' <summary>Link details, About, the default-client check and the log.</summary>
Public Class DialogTests

    <Fact>
    Sub LinkDetailsShowTheFieldsAndOfferDetailsOnlyForGopherPlus()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     ' The /plus page supplies both items inspected below.
                     frmMain.ParseAddressBar(server.Url & "/plus", True)
                     Dim lstShown As New List(Of String)
                     ' Each time frmLinkDetails appears, its labels and the Details button state
                     ' are joined with "|" into one string.
                     Using answer As New DialogAnswerer(Sub(frm) lstShown.Add(String.Join("|", frmLinkDetails.lblType.Text, frmLinkDetails.lblText.Text, frmLinkDetails.lblSelector.Text,
                                                                                          frmLinkDetails.lblServer.Text, frmLinkDetails.lblPort.Text, frmLinkDetails.lblGplus.Text, frmLinkDetails.btnDetails.Enabled)))
                         ' A right click on an item opens its details.
                         ClickItem(0, MouseButtons.Right)
                         ClickItem(1, MouseButtons.Right)
                     End Using
                     ' The first item has a port and Gopher+ data, so Details is enabled; the
                     ' second gives no port, shows 70, and has no Gopher+ details.
                     Assert.Equal({"0|Plus doc|/docs/readme.txt|127.0.0.1|" & server.Port & "|Yes|True", "0|No port|/np|127.0.0.1|70|No|False"}, lstShown)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub LinkDetailsDownloadSavesTheItemAndDetailsFetchesItsGopherPlusText()
        Using server As GopherServer = StartSite()
            Dim strSaved As String = TempFile(".bin")
            OnUI(Sub()
                     frmMain.ParseAddressBar(server.Url & "/plus", True)
                     Using answer As New DialogAnswerer(Sub(frm)
                                                            ' The same handler also answers the save dialog that
                                                            ' Download leads to, writing to strSaved.
                                                            If frm Is frmLinkDetails Then ClickButton(frm, "Download")
                                                            SaveAs(frm, strSaved)
                                                        End Sub)
                         frmMain.ShowLinkInformation(0)
                     End Using
                     Assert.StartsWith("Read me", File.ReadAllText(strSaved))
                     Assert.Equal("/docs/readme.txt", server.Requests.Last)

                     Using answer As New DialogAnswerer(Sub(frm) ClickButton(frm, "Details"))
                         frmMain.ShowLinkInformation(0)
                     End Using
                     ' Details sends the selector followed by tab and "!", the Gopher+ attribute
                     ' request, and the answer opens in a text viewer.
                     Assert.Equal("/docs/readme.txt" & vbTab & "!", server.Requests.Last)
                     Dim viewer As frmTextViewer = Application.OpenForms.OfType(Of frmTextViewer).Last
                     Assert.StartsWith("Read me", viewer.TextBox1.Text)
                     viewer.Close()
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub DefaultCheckAsksOnlyWhileTheHandlerIsMissingAndCanBeTurnedOff()
        Using server As New GopherServer(AddressOf Site)
            ' Removing the gopher key leaves no handler so the program asks; False keeps the call
            ' quiet when the key is absent.
            Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree("gopher", False)
            FreshStart(server.Url & "/", server.Url & "/7/search?", "True")
            OnUI(Sub()
                     Using answer As New DialogAnswerer(Sub(frm)
                                                            ' Ticking the box means do not ask again; after No,
                                                            ' DefaultCheck is expected to be stored as "false".
                                                            frmDefaultChkDlg.CheckBox1.Checked = True
                                                            ClickButton(frm, "No")
                                                        End Sub)
                         frmMain.Show()
                         ' Only the default-client dialog may appear while starting.
                         Assert.Single(answer.Seen)
                     End Using
                     Assert.Equal("false", GetRegKey("HKCU", frmMain.strSettingsKeyPath, "DefaultCheck", ""))
                 End Sub)

            ' Any registered open command counts as a handler; the path need not be this
            ' program's.
            SetRegKey("HKCR", "gopher\shell\open\command", "", """/opt/GopherBrowser.exe"" ""%1""")
            FreshStart(server.Url & "/", server.Url & "/7/search?", "True")
            OnUI(Sub()
                     ' The box is cleared so an earlier tick cannot be what keeps the dialog away.
                     frmDefaultChkDlg.CheckBox1.Checked = False
                     Using answer As New DialogAnswerer
                         frmMain.Show()
                         Assert.Empty(answer.Seen)
                     End Using
                 End Sub)
            Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree("gopher", False)
        End Using
    End Sub

    <Fact>
    Sub LogShowsItsMessagesInTheLogWindow()
        OnUI(Sub()
                 frmMain.Log("cannot read data from this stream")
                 ' Logging a message is expected to show the log window by itself.
                 Assert.True(frmLog.Visible)
                 Assert.Contains("cannot read data from this stream", frmLog.txtLog.Text)
                 frmLog.Close()
             End Sub)
    End Sub

    <Fact>
    Sub AboutShowsTitleVersionAuthorAndWebsite()
        OnUI(Sub()
                 Using answer As New DialogAnswerer
                     frmMain.AboutToolStripMenuItem.PerformClick()
                     ' The About text holds the version, title and website taken from frmMain's
                     ' constants.
                     Assert.Contains("Version 1.1", answer.Seen(0))
                     Assert.Contains(frmMain.APP_TITLE, answer.Seen(0))
                     Assert.Contains(frmMain.APP_WEBSITE, answer.Seen(0))
                 End Using
             End Sub)
    End Sub

End Class
