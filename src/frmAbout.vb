''' <summary>
''' Fills the About box's title and information labels from frmMain's application constants when the
''' form loads.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTitle.Text = frmMain.APP_TITLE
        lblInfo.Text = "Version " & frmMain.APP_VERSION & vbCrLf & frmMain.APP_DATE & vbCrLf & vbCrLf &
            frmMain.APP_AUTHOR & vbCrLf & frmMain.APP_EMAIL & vbCrLf & frmMain.APP_WEBSITE
    End Sub

End Class
