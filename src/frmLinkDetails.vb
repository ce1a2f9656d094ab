''' <summary>
''' Shows one menu item's fields. frmMain reads Tag after ShowDialog: "DOWNLOAD" or "DETAILS".
''' </summary>
Public Class frmLinkDetails

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        Me.Tag = "DOWNLOAD"
        Me.Close()
    End Sub

    Private Sub btnDetails_Click(sender As Object, e As EventArgs) Handles btnDetails.Click
        Me.Tag = "DETAILS"
        Me.Close()
    End Sub

End Class
