''' <summary>
''' Asked at start while gopher: links are not handled by this program. OK and Cancel come back as
''' the dialog result; CheckBox1 is "do not ask again".
''' </summary>
Public Class frmDefaultChkDlg

End Class
