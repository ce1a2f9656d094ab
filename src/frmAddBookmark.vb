''' <summary>
''' Serves for adding and for editing a bookmark; the caller sets the caption and btnOK's text.
''' Tag is "OK" only when btnOK closed the dialog.
''' </summary>
Public Class frmAddBookmark

    Private Sub frmAddBookmark_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The same instance is shown again, so an earlier "OK" is cleared on every showing.
        If Me.Visible Then Me.Tag = ""
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Tag = "OK"
        Me.Close()
    End Sub

End Class
