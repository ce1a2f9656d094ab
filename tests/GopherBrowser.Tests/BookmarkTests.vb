''' <summary>Bookmarks: add, its rules, the menu and manage.</summary>
Public Class BookmarkTests

    ''' <summary>Adds a bookmark through the menu and returns the title that the dialog proposed.</summary>
    Private Function AddBookmark(Optional strTitle As String = Nothing, Optional strURL As String = Nothing, Optional strButton As String = "Add") As String
        ' Set by the handler before it overwrites anything, so it holds the title frmAddBookmark
        ' proposed for the current page.
        Dim strProposed As String = ""
        Using answer As New DialogAnswerer(Sub(frm)
                                               strProposed = frmAddBookmark.txtTitle.Text
                                               ' Nothing means keep the proposed value; only
                                               ' arguments that were given overwrite the dialog's
                                               ' fields.
                                               If strTitle IsNot Nothing Then frmAddBookmark.txtTitle.Text = strTitle
                                               If strURL IsNot Nothing Then frmAddBookmark.txtURL.Text = strURL
                                               ' Pressing "Cancel" leaves the dialog's Tag empty,
                                               ' so no bookmark is saved.
                                               ClickButton(frm, strButton)
                                           End Sub)
            ' The first drop-down entry of the Bookmarks menu is the add command.
            frmMain.BookmarksToolStripMenuItem.DropDownItems(0).PerformClick()
        End Using
        Return strProposed
    End Function

    <Fact>
    Sub AddedBookmarksAreSavedSortedShownInTheMenuAndOpenTheirPage()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     ' Starts from an empty bookmark file so the saved contents can be compared
                     ' exactly.
                     frmMain.SaveBookmarkFile("")
                     frmMain.ParseAddressBar(server.Url & "/", True)
                     AddBookmark("Zeta")
                     ClickItem(ItemIndex("Docs"))
                     ' After following Docs, the title proposed for the new page is that item's
                     ' text.
                     Assert.Equal("Docs", AddBookmark())
                     ' Docs comes before Zeta although Zeta was added first, so additions are
                     ' expected to be saved sorted; each line is title, tab, URL and CRLF.
                     Assert.Equal("Docs" & vbTab & server.Url & "/docs" & vbCrLf & "Zeta" & vbTab & server.Url & "/" & vbCrLf, frmMain.LoadBookmarkFile)
                     ' The menu has three fixed entries before the bookmarks (one bookmark makes
                     ' four in the manage test), so Docs is at 3 and Zeta at 4.
                     Assert.Equal("Zeta", frmMain.BookmarksToolStripMenuItem.DropDownItems(4).Text)

                     frmMain.BookmarksToolStripMenuItem.DropDownItems(4).PerformClick()
                     Assert.Equal("/", server.Requests.Last)
                     Assert.Equal(server.Url & "/", frmMain.txtAddress.Text)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub AddBookmarkRefusesBadAndDuplicateBookmarksAndCutsLongTitles()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     frmMain.SaveBookmarkFile("")
                     frmMain.ParseAddressBar(server.Url & "/docs", True)
                     ' A title of only spaces trims to empty and is refused, a non-gopher URL is
                     ' refused, and Cancel saves nothing, so the file stays empty.
                     AddBookmark("   ")
                     AddBookmark("Web", "http://example.org/")
                     AddBookmark("Cancelled", strButton:="Cancel")
                     Assert.Equal("", frmMain.LoadBookmarkFile)

                     ' 80 characters are cut to 76 followed by "...", the same rule
                     ' frmManageBookmarks applies on edit.
                     AddBookmark(New String("a"c, 80))
                     Dim strSaved As String = New String("a"c, 76) & "..." & vbTab & server.Url & "/docs" & vbCrLf
                     Assert.Equal(strSaved, frmMain.LoadBookmarkFile)
                     ' The same title in capitals is expected to count as a duplicate, so the file
                     ' must not change.
                     AddBookmark(New String("A"c, 80))
                     AddBookmark("Again", strButton:="Cancel")
                     Assert.Equal(strSaved, frmMain.LoadBookmarkFile)

                     ' A bookmark file that cannot be read is not saved over.
                     Dim strFile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\GopherBrowser.bmk"
                     ' Only the add dialog is answered; any other dialog, such as the read error
                     ' message, is just recorded.
                     Using answer As New DialogAnswerer(Sub(frm) If frm Is frmAddBookmark Then ClickButton(frm, "Add"))
                         ' FileShare.Write lets others only write while this stream is open, so
                         ' the program's read of the bookmark file fails during the click.
                         Using lock As New IO.FileStream(strFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Write)
                             frmMain.BookmarksToolStripMenuItem.DropDownItems(0).PerformClick()
                         End Using
                         Assert.Contains("Error reading", answer.Seen.Last)
                     End Using
                     ' After the lock is released the file still holds the single earlier
                     ' bookmark.
                     Assert.Equal(strSaved, frmMain.LoadBookmarkFile)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub ManageBookmarksEditsAndDeletesAndTheMenuFollows()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     ' Alpha and Beta are written already in order, so list row 1 is Beta.
                     frmMain.SaveBookmarkFile("Alpha" & vbTab & server.Url & "/docs" & vbCrLf & "Beta" & vbTab & server.Url & "/" & vbCrLf)
                     Dim strEditing As String = ""
                     Using answer As New DialogAnswerer(Sub(frm)
                                                            If frm Is frmManageBookmarks Then
                                                                ' Editing Beta to Aardvark saves, which reloads and
                                                                ' re-sorts the list and clears the selection.
                                                                frmManageBookmarks.lstBookmarks.Items(1).Selected = True
                                                                frmManageBookmarks.btnEdit.PerformClick()
                                                                ' The sorted list is now Aardvark then Alpha, so row
                                                                ' 1 deletes Alpha and only the edited bookmark
                                                                ' remains.
                                                                frmManageBookmarks.lstBookmarks.Items(1).Selected = True
                                                                frmManageBookmarks.btnDelete.PerformClick()
                                                            Else
                                                                ' Records the caption frmManageBookmarks set and the
                                                                ' title it filled in from the selected line.
                                                                strEditing = frmAddBookmark.Text & "|" & frmAddBookmark.txtTitle.Text
                                                                frmAddBookmark.txtTitle.Text = "Aardvark"
                                                                ClickButton(frm, "Save")
                                                            End If
                                                        End Sub)
                         frmMain.BookmarksToolStripMenuItem.DropDownItems(1).PerformClick()
                     End Using
                     Assert.Equal("Edit Bookmark|Beta", strEditing)
                     Assert.Equal("Aardvark" & vbTab & server.Url & "/" & vbCrLf, frmMain.LoadBookmarkFile)
                     ' Three fixed entries plus the single remaining bookmark, so the menu is
                     ' expected to be rebuilt after managing.
                     Assert.Equal(4, frmMain.BookmarksToolStripMenuItem.DropDownItems.Count)
                     Assert.Equal("Aardvark", frmMain.BookmarksToolStripMenuItem.DropDownItems(3).Text)
                 End Sub)
        End Using
    End Sub

End Class
