Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' forms on one UI thread, answers their modal dialogs, and points the program's
''' settings at gopher servers that the tests start on 127.0.0.1. tests/run.sh gives the run a
''' throwaway HOME and registry, so the user's own settings and bookmarks are never touched.
''' </summary>
Module TestSupport

    Private uiHost As Control

    ''' <summary>Runs action on the UI thread and rethrows what it throws.</summary>
    Sub OnUI(action As Action)
        If uiHost Is Nothing Then
            ' Under Mono the program's downloads become files named "temp\~gopher\..." beside TEMP. They stay
            ' out of the home folder, where the save dialogs open: Mono's file dialog can hang when Save is
            ' clicked while it still makes thumbnails of the images it lists.
            Environment.SetEnvironmentVariable("TEMP", Path.Combine(Path.GetTempPath(), "temp"))
            Dim ready As New ManualResetEvent(False)
            Dim uiThread As New Thread(Sub()
                                           uiHost = New Control
                                           uiHost.CreateControl()
                                           ready.Set()
                                           Application.Run()
                                       End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
            ready.WaitOne()
        End If
        Dim err As Exception = Nothing
        uiHost.Invoke(Sub()
                          Try
                              action()
                          Catch ex As Exception
                              err = ex
                          End Try
                      End Sub)
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>
    ''' Stores the settings that LoadSettings reads, as the start script does, and disposes the
    ''' running frmMain so that the next use of frmMain starts the program afresh.
    ''' </summary>
    Sub FreshStart(strHomePage As String, strSearchPage As String, Optional strDefaultCheck As String = "False")
        OnUI(Sub() My.Forms.frmMain = Nothing)
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Telsanor", False)
        For Each strPair As String() In {({"FirstRun", "no"}), ({"HomePage", strHomePage}), ({"SearchPage", strSearchPage}), ({"DefaultCheck", strDefaultCheck})}
            SetRegKey("HKCU", "Software\Telsanor\GopherBrowser", strPair(0), strPair(1))
        Next
    End Sub

    ''' <summary>
    ''' Starts a server for Site, points the settings at it and shows frmMain, which loads its home
    ''' page. The test host's first argument ("--port") then loads as an address-bar search, so the
    ''' home page is opened once more for the test to start from.
    ''' </summary>
    Function StartSite() As GopherServer
        Dim server As New GopherServer(AddressOf Site)
        FreshStart(server.Url & "/", server.Url & "/7/search?")
        OnUI(Sub()
                 frmMain.Show()
                 frmMain.ParseAddressBar(server.Url & "/", True)
             End Sub)
        Return server
    End Function

    ''' <summary>A small site: a home menu with a blank line, a submenu, text, a picture, a binary file and a search.</summary>
    Function Site(strSelector As String) As String
        Select Case strSelector
            Case "/docs"
                Return Menu("iThe docs", Item("0Read me", "/docs/readme.txt"), Item("1Sub", "/docs/sub"))
            Case "/docs/readme.txt", "/docs/readme.txt" & vbTab & "!"
                Return "Read me" & vbCrLf & "aaa" & vbCrLf & "." & vbCrLf
            Case "/docs/sentence.txt"
                Return "It ends with a full stop." & vbLf
            Case "/docs/empty.txt"
                Return "." & vbCrLf
            Case "/docs/run.txt"
                Return New String("x"c, 10000) & vbCrLf
            Case "/images/picture"
                Return "GIF89a" & ChrW(1) & ChrW(0) & ChrW(1) & ChrW(0) & ChrW(128) & New String(ChrW(0), 8) & "!" & ChrW(249) & ChrW(4) & New String(ChrW(0), 5) & "," & New String(ChrW(0), 4) & ChrW(1) & ChrW(0) & ChrW(1) & ChrW(0) & ChrW(0) & ChrW(2) & ChrW(2) & "D" & ChrW(1) & ChrW(0) & ";"
            Case "/files/sample.bin", "/sounds/clip"
                Return "RIFF" & ChrW(0) & ChrW(200) & ChrW(255) & "WAVE"
            Case "/plus"
                Return Menu(Item("0Plus doc", "/docs/readme.txt", "+"), "0No port" & vbTab & "/np" & vbTab & "127.0.0.1" & vbTab)
        End Select
        If strSelector.StartsWith("/search") Then Return Menu("iResults for " & strSelector.Substring(7))
        Return Menu("iWelcome home", Item("1Docs", "/docs"), Item("0Read me", "/docs/readme.txt"), Item("gPicture", "/images/picture"),
                    Item("9Binary", "/files/sample.bin"), Item("7Search", "/search"), Item("1Plus", "/plus"), Item("3Error", "/err"),
                    "8Telnet" & vbTab & "guest" & vbTab & "127.0.0.1" & vbTab & "23", "hWeb" & vbTab & "URL:http://example.org/" & vbTab & "127.0.0.1" & vbTab & "{PORT}",
                    Item("1Typed", "/1/docs"), "", Item("1Bare", "docs"))
    End Function

    ''' <summary>A menu line for this server: type and text, selector, and an optional Gopher+ field.</summary>
    Function Item(strTypeText As String, strSelector As String, Optional strPlus As String = Nothing) As String
        Return strTypeText & vbTab & strSelector & vbTab & "127.0.0.1" & vbTab & "{PORT}" & If(strPlus Is Nothing, "", vbTab & strPlus)
    End Function

    ''' <summary>Clicks a list item as the mouse does, through frmMain's own handler.</summary>
    Sub ClickItem(intIndex As Integer, Optional button As MouseButtons = MouseButtons.Left)
        frmMain.lstMain.Items(intIndex).Selected = True
        Dim handler = GetType(frmMain).GetMethod("lstMain_MouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        handler.Invoke(frmMain, {frmMain.lstMain, New MouseEventArgs(button, 1, 5, 5, 0)})
    End Sub

    ''' <summary>Index of the list item whose text is strText.</summary>
    Function ItemIndex(strText As String) As Integer
        For Each lvi As ListViewItem In frmMain.lstMain.Items
            If lvi.SubItems(1).Text = strText Then Return lvi.Index
        Next
        Return -1
    End Function

    ''' <summary>Answers a "Save As" file dialog with strPath.</summary>
    Sub SaveAs(frm As Form, strPath As String)
        If frm.Text <> "Save As" Then Return
        frm.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strPath
        ClickButton(frm, "Save")
    End Sub

    ''' <summary>A new file name in the temp folder.</summary>
    Function TempFile(strExtension As String) As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & strExtension)
    End Function

    ''' <summary>A gopher address on 127.0.0.1 where nothing listens.</summary>
    Function ClosedUrl() As String
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim intPort As Integer = DirectCast(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return "gopher://127.0.0.1:" & intPort
    End Function

    ''' <summary>A gopher menu: the lines joined by CRLF and ended with ".".</summary>
    Function Menu(ParamArray arrLines() As String) As String
        Return String.Join(vbCrLf, arrLines) & vbCrLf & "." & vbCrLf
    End Function

    ''' <summary>
    ''' All text a form shows: its caption and the text of every control on it. A message box draws its
    ''' message itself, so its text fields are read as well.
    ''' </summary>
    Function FormText(ctl As Control) As String
        Dim strText As String = ctl.Text
        If ctl.GetType.Name = "MessageBoxForm" Then
            For Each field In ctl.GetType.GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Where(Function(f) f.FieldType Is GetType(String))
                strText &= "|" & CStr(field.GetValue(ctl))
            Next
        End If
        For Each child As Control In ctl.Controls
            strText &= "|" & FormText(child)
        Next
        Return strText
    End Function

    ''' <summary>Clicks the button whose caption, without its accelerator "&amp;", is strCaption.</summary>
    Function ClickButton(ctl As Control, strCaption As String) As Boolean
        For Each child As Control In ctl.Controls
            If TypeOf child Is Button AndAlso child.Text.Replace("&", "") = strCaption Then
                DirectCast(child, Button).PerformClick()
                Return True
            End If
            If ClickButton(child, strCaption) Then Return True
        Next
        Return False
    End Function

    ''' <summary>Lets the forms that a test opened without a dialog paint and run their Load code.</summary>
    Sub Pump()
        For intLoop = 1 To 20
            Application.DoEvents()
            Thread.Sleep(10)
        Next
    End Sub

End Module

''' <summary>
''' Answers every modal dialog the program opens while it lives, from a timer on the UI thread:
''' records the dialog's text, then hands it to the answer (which clicks or fills it) or closes it.
''' Create and dispose it on the UI thread.
''' </summary>
Class DialogAnswerer
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Private WithEvents tmrCheck As New Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly answer As Action(Of Form)
    Private ReadOnly inHand As New HashSet(Of Form)

    Sub New(Optional answerWith As Action(Of Form) = Nothing)
        answer = answerWith
        tmrCheck.Start()
    End Sub

    Private Sub tmrCheck_Tick(sender As Object, e As EventArgs) Handles tmrCheck.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            ' The answer runs from the dialog's own message loop, so that a dialog it opens in turn is
            ' answered by a later tick.
            If frm.Modal AndAlso frm.Visible AndAlso inHand.Add(frm) Then
                Seen.Add(FormText(frm))
                frm.BeginInvoke(Sub()
                                    If answer IsNot Nothing Then answer(frm)
                                    If frm.Visible Then frm.Close()
                                    inHand.Remove(frm)
                                End Sub)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrCheck.Dispose()
    End Sub

End Class

''' <summary>
''' A gopher server on 127.0.0.1 with a free port. Each connection's selector line is recorded and
''' answered with what the pages function returns for it (a string of bytes 0 to 255): at once, or
''' with Pause set, 64 bytes at a time with that many milliseconds between them.
''' </summary>
Class GopherServer
    Implements IDisposable

    Public ReadOnly Requests As New List(Of String)
    Public ReadOnly Port As Integer
    Public Pause As Integer = 0
    Private ReadOnly listener As New TcpListener(IPAddress.Loopback, 0)
    Private ReadOnly pages As Func(Of String, String)

    Sub New(answerPages As Func(Of String, String))
        pages = answerPages
        listener.Start()
        Port = DirectCast(listener.LocalEndpoint, IPEndPoint).Port
        Dim serveThread As New Thread(AddressOf Serve) With {.IsBackground = True}
        serveThread.Start()
    End Sub

    ReadOnly Property Url As String
        Get
            Return "gopher://127.0.0.1:" & Port
        End Get
    End Property

    Private Sub Serve()
        Try
            Do
                Using client As TcpClient = listener.AcceptTcpClient()
                    Dim stream As NetworkStream = client.GetStream()
                    Dim strSelector As String = New StreamReader(stream, Text.Encoding.ASCII).ReadLine()
                    SyncLock Requests
                        Requests.Add(strSelector)
                    End SyncLock
                    Dim bytAnswer() As Byte = Text.Encoding.GetEncoding(28591).GetBytes(pages(strSelector).Replace("{PORT}", Port.ToString))
                    Dim intChunk As Integer = If(Pause = 0, Math.Max(bytAnswer.Length, 1), 64)
                    Try
                        For intAt As Integer = 0 To bytAnswer.Length - 1 Step intChunk
                            stream.Write(bytAnswer, intAt, Math.Min(intChunk, bytAnswer.Length - intAt))
                            Thread.Sleep(Pause)
                        Next
                    Catch ex As IOException
                        ' The client closed the connection before the whole answer was sent.
                    End Try
                End Using
            Loop
        Catch ex As SocketException
            ' The listener was stopped.
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
    End Sub

End Class
