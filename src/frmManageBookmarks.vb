''' <summary>
''' Lists the lines of the bookmark file ("title TAB url") and lets one be edited or deleted. The
''' file is written back sorted after each change; frmMain rebuilds its menu when this closes.
''' </summary>
Public Class frmManageBookmarks

    Dim lstLines As New List(Of String)

    Private Sub frmManageBookmarks_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then Call LoadList()
    End Sub

    Sub LoadList()
        lstLines.Clear()
        For Each strItem As String In Split(frmMain.LoadBookmarkFile, vbNewLine)
            If strItem.Contains(vbTab) Then lstLines.Add(strItem)
        Next
        lstBookmarks.Clear()
        lstBookmarks.Columns.Add("Title", 200)
        lstBookmarks.Columns.Add("URL", 260)
        For Each strItem As String In lstLines
            lstBookmarks.Items.Add(strItem.Split(vbTab)(0)).SubItems.Add(strItem.Split(vbTab)(1))
        Next
    End Sub

    Sub SaveList()
        Dim arrBookmarks() As String = lstLines.ToArray
        System.Array.Sort(arrBookmarks)
        Dim strSaveData As String = ""
        For Each strItem As String In arrBookmarks
            strSaveData &= strItem & vbNewLine
        Next
        frmMain.SaveBookmarkFile(strSaveData)
        Call LoadList()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If lstBookmarks.SelectedIndices.Count = 0 Then Exit Sub
        lstLines.RemoveAt(lstBookmarks.SelectedIndices(0))
        Call SaveList()
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        If lstBookmarks.SelectedIndices.Count = 0 Then Exit Sub
        Dim intIndex As Integer = lstBookmarks.SelectedIndices(0)
        frmAddBookmark.Text = "Edit Bookmark"
        frmAddBookmark.btnOK.Text = "&Save"
        frmAddBookmark.txtTitle.Text = lstLines(intIndex).Split(vbTab)(0)
        frmAddBookmark.txtURL.Text = lstLines(intIndex).Split(vbTab)(1)
        frmAddBookmark.ShowDialog()
        If frmAddBookmark.Tag <> "OK" Then Exit Sub

        ' The rules of frmMain.DoAddBookmark: long titles are cut, an empty title or a URL that is
        ' not gopher:// is refused, and so is a line that another bookmark already holds.
        Dim strTitle As String = frmAddBookmark.txtTitle.Text.Trim
        If strTitle.Length > 76 Then strTitle = strTitle.Substring(0, 76) & "..."
        If strTitle = "" Or frmAddBookmark.txtURL.Text.Trim.ToLower.StartsWith("gopher://") = False Then
            MsgBox("Invalid Bookmark - Not Changed", MsgBoxStyle.Exclamation, frmMain.APP_TITLE)
            Exit Sub
        End If
        Dim strLine As String = strTitle.Replace(vbTab, " ") & vbTab & frmAddBookmark.txtURL.Text.Trim
        For intLoop = 0 To lstLines.Count - 1
            If intLoop <> intIndex And lstLines(intLoop).ToLower = strLine.ToLower Then
                MsgBox("Bookmark already exists - Not Changed", MsgBoxStyle.Information, frmMain.APP_TITLE)
                Exit Sub
            End If
        Next
        lstLines(intIndex) = strLine
        Call SaveList()
    End Sub

End Class
