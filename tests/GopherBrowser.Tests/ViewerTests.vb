Imports System.IO

''' <summary>The text viewer and the image viewer.</summary>
Public Class ViewerTests

    ''' <summary>
    ''' Opens the read-me as a type 0 address and pumps so the viewer can load. It returns the most
    ''' recently opened text viewer.
    ''' </summary>
    Private Function OpenReadMe(server As GopherServer) As frmTextViewer
        frmMain.ParseAddressBar(server.Url & "/0/docs/readme.txt", True)
        Pump()
        Return Application.OpenForms.OfType(Of frmTextViewer).Last
    End Function

    <Fact>
    Sub TextViewerFindsOverlappingMatchesForwardAndBack()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     Dim viewer As frmTextViewer = OpenReadMe(server)
                     viewer.ToolStripTextBox1.Text = "AA"
                     Dim lstSelected As New List(Of Integer)
                     Using answer As New DialogAnswerer
                         ' The read-me's "Read me" plus CRLF is 9 characters, so "aaa" starts at
                         ' index 9. "AA" matches that lowercase text at 9 and at the overlapping
                         ' 10, so the search ignores case and steps one character at a time. The
                         ' clicks give 9, then 10; the third finds nothing and leaves 10; the last
                         ' goes back to 9.
                         For Each btn As ToolStripButton In {viewer.ToolStripButton8, viewer.ToolStripButton10, viewer.ToolStripButton10, viewer.ToolStripButton9}
                             btn.PerformClick()
                             lstSelected.Add(viewer.TextBox1.SelectionStart)
                         Next
                         ' Only the failed third click shows a message, so Single must hold
                         ' exactly one.
                         Assert.Contains("No more matches found.", answer.Seen.Single)
                     End Using
                     Assert.Equal({9, 10, 10, 9}, lstSelected)
                     ' The selection covers exactly the two characters of the search text.
                     Assert.Equal(2, viewer.TextBox1.SelectionLength)
                     viewer.Close()
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub TextViewerWrapsCopiesAndSaves()
        Using server As GopherServer = StartSite()
            Dim strSaved As String = TempFile(".txt")
            OnUI(Sub()
                     Dim viewer As frmTextViewer = OpenReadMe(server)
                     viewer.ToolStripButton6.PerformClick()
                     ' One click must turn on both the text box's wrapping and its menu item's
                     ' check mark.
                     Assert.True(viewer.TextBox1.WordWrap And viewer.WordWrapToolStripMenuItem.Checked)
                     Using answer As New DialogAnswerer(Sub(frm) SaveAs(frm, strSaved))
                         viewer.CopySelectedToolStripMenuItem.PerformClick()
                         viewer.ToolStripButton1.PerformClick()
                         ' Copying with nothing selected shows its message first. The save dialog
                         ' comes second, titled with the document's name, and SaveAs fills it in.
                         Assert.Contains("Cannot Copy; No Text Selected", answer.Seen(0))
                         Assert.Contains("readme.txt", answer.Seen(1))
                     End Using
                     ' The saved file must hold exactly the text the viewer shows.
                     Assert.Equal(viewer.TextBox1.Text, File.ReadAllText(strSaved))
                     viewer.Close()
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub TextViewerPrintsAWrappedLineWithoutBreaksAPageFullAtATime()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     ' run.txt is 10000 "x" with no break, one line that only wrapping can spread
                     ' over several lines.
                     frmMain.ParseAddressBar(server.Url & "/0/docs/run.txt", True)
                     Pump()
                     Dim viewer As frmTextViewer = Application.OpenForms.OfType(Of frmTextViewer).Last
                     viewer.ToolStripButton6.PerformClick()
                     Dim intPages As Integer = 0
                     AddHandler viewer.PrintDocument1.PrintPage, Sub(sender, e)
                                                                     intPages += 1
                                                                     ' Printing is cancelled at the tenth page so the
                                                                     ' loop ends even if pages keep coming. InRange then
                                                                     ' requires more than one page but at most five.
                                                                     e.Cancel = intPages = 10
                                                                 End Sub
                     ' PreviewPrintController draws the pages in memory, so no printer is needed.
                     viewer.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
                     viewer.PrintDocument1.Print()
                     Assert.InRange(intPages, 2, 5)
                     viewer.Close()
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub ImageViewerScalesALargePictureTo80PercentOfTheScreenAndSavesIt()
        ' Named as the downloader names it: the display name, with a GUID in front, in a folder joined by "\".
        Dim strFolder As String = TempFile("")
        ' Under Mono on Linux "\" is not a path separator, so this is one file name in the temp
        ' folder and no folder has to be created.
        Dim strPicture As String = strFolder & "\" & Guid.NewGuid.ToString & "_big.png"
        Dim strSaved As String = TempFile(".png")
        Using bmp As New Bitmap(3000, 2000)
            bmp.Save(strPicture, Imaging.ImageFormat.Png)
        End Using
        OnUI(Sub()
                 Dim viewer As New frmImageViewer
                 viewer.Show()
                 ' The display name's last "\" part, "big.png", is what the title must show.
                 viewer.ViewImage(strPicture, strFolder & "\big.png")
                 Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
                 ' For example, a 1920x1040 working area gives 1536/3000 = 0.512 and 832/2000 =
                 ' 0.416. The smaller ratio, 0.416, wins, for a width of 1248 and a title of
                 ' "big.png (3000x2000px  @ 41%)".
                 Dim sngRatio As Single = Math.Min(CSng(CInt(area.Width * 0.8) / 3000), CSng(CInt(area.Height * 0.8) / 2000))
                 Assert.Equal(CInt(3000 * sngRatio), viewer.PictureBox1.Width)
                 Assert.Equal("big.png (3000x2000px  @ " & Int(100 * sngRatio) & "%)", viewer.Text)
                 Using answer As New DialogAnswerer(Sub(frm) SaveAs(frm, strSaved))
                     viewer.ToolStripMenuItem1.PerformClick()
                 End Using
                 ' Equal file lengths are the check that the saved file matches the source
                 ' picture.
                 Assert.Equal(New FileInfo(strPicture).Length, New FileInfo(strSaved).Length)
                 viewer.Close()
             End Sub)
    End Sub

End Class
