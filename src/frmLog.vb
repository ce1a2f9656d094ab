''' <summary>
''' Messages from frmMain.Log, appended to txtLog.
''' </summary>
Public Class frmLog

End Class
