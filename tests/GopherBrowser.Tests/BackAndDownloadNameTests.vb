Imports System.IO

''' <summary>Go Back a Page (Ctrl+B) and the naming of extensionless downloads.</summary>
Public Class BackAndDownloadNameTests

    <Fact>
    Sub GoBackMenuItemGoesToThePreviousPage()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     ' Two pages are opened with history recording on, so going back must land on
                     ' the first and fetch it again from the server.
                     frmMain.ParseAddressBar(server.Url & "/docs", True)
                     frmMain.ParseAddressBar(server.Url & "/plus", True)
                     ' The shortcut is checked on its own because the menu item is then driven
                     ' with PerformClick, not with the keys.
                     Assert.Equal(Keys.Control Or Keys.B, frmMain.PreviousMToolStripMenuItem.ShortcutKeys)
                     frmMain.PreviousMToolStripMenuItem.PerformClick()
                     Assert.Equal(server.Url & "/docs", frmMain.txtAddress.Text)
                     Assert.Equal("/docs", server.Requests.Last)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub ExtensionlessGifIsNamedGifAndShownInTheImageViewer()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     Using answer As New DialogAnswerer
                         ClickItem(ItemIndex("Picture"))
                         Pump()
                         ' No dialog may appear: the extensionless GIF item is expected to open
                         ' straight in the image viewer instead of asking where to save.
                         Assert.Empty(answer.Seen)
                     End Using
                     Dim viewer As frmImageViewer = Application.OpenForms.OfType(Of frmImageViewer).Single
                     ' The caption carries the derived name with a .gif extension and the
                     ' picture's 1x1 size at full zoom.
                     Assert.Equal("picture.gif (1x1px  @ 100%)", viewer.Text)
                     viewer.Close()
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub ExtensionlessDownloadThatIsNeitherImageNorPcxKeepsItsName()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     Using answer As New DialogAnswerer
                         frmMain.DownloadFile("127.0.0.1", server.Port, "/sounds/clip", "s")
                     End Using
                     ' A type "s" item with no extension is saved under its last selector segment
                     ' unchanged, and the .pcx name must not be used.
                     Assert.True(File.Exists(frmMain.GetTempPath & "\clip"))
                     Assert.False(File.Exists(frmMain.GetTempPath & "\clip.pcx"))
                 End Sub)
        End Using
    End Sub

End Class
