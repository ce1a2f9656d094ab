''' <summary>
''' Downloads one Gopher item over TCP into a local file, then shows or hands off the result
''' according to its item type. RemoteFile must be set before the form loads. Load splits it into
''' server, port, selector and type, picks a destination path, and calls DownloadFile. It then sends
''' text to a text viewer, images to an image viewer and other auto-saved types to
''' frmMain.LaunchFile, and only reports completion for the rest. Button1 sets blnCancel, which the
''' download loop polls between reads while DoEvents keeps the window responsive.
''' </summary>
Public Class frmDownloader

    ''' <summary>
    ''' Tab-separated server, port, selector and item type, read in that order by Load.
    ''' </summary>
    Dim strRemoteFile As String
    Dim strServer As String = ""
    Dim strType As String = ""
    Dim intPort As Integer = 0
    Dim strRequest As String = ""
    Dim strTempFileName As String = ""
    ''' <summary>
    ''' Set only by Button1 and read both inside the download loop and as DownloadFile's return
    ''' value.
    ''' </summary>
    Dim blnCancel As Boolean = False

    Private Sub frmDownloader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' At least four tab-separated fields are needed, or the indexing below throws; a
        ' non-numeric port becomes 0 through Val.
        Dim strParts() As String = Me.strRemoteFile.Split(vbTab)
        Me.strServer = strParts(0)
        Me.intPort = CInt(Val(strParts(1)))
        Me.strRequest = strParts(2)
        Me.strType = strParts(3)

        ' Tabs inside the selector arrive encoded so they survive the tab split above, and are
        ' restored here so the real tab is sent to the server.
        Me.strRequest = Me.strRequest.Replace("<#TAB#>", vbTab)

        ' The last path segment becomes the suggested file name, e.g. "/pics/cat.gif/" trims to
        ' "/pics/cat.gif" and yields "cat.gif".
        Dim strTempRequest() As String = Me.strRequest.TrimEnd("/").Split("/")
        Dim strEndBit As String = strTempRequest(strTempRequest.Length - 1)
        Me.Label3.Text = "gopher://" & Me.strServer & ":" & Me.intPort.ToString & Me.strRequest
        Me.Label4.Text = 0
        ' Shows and repaints now because Load keeps running through the whole download before the
        ' form would otherwise appear.
        Me.Show()
        Me.Refresh()

        Select Case Me.strType
            Case "0"
                'Document
                Me.strTempFileName = IO.Path.GetTempFileName
            ' These types are written to frmMain's temp folder under the cleaned selector name, so
            ' a later item with the same name replaces the earlier file.
            Case "g", "I", "p", "d", "M", "s", "h", ":", ";", "<"
                'Things we would like to auto-save
                Me.strTempFileName = frmMain.GetTempPath & "\" & CleanFileName(strEndBit)
            ' Any other type asks the user where to save; cancelling leaves strTempFileName empty,
            ' so nothing is downloaded and the form just closes.
            Case Else
                Me.SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                Me.SaveFileDialog1.Filter = "All Files|*.*"
                Me.SaveFileDialog1.FileName = CleanFileName(strEndBit)
                Dim DiagResult As Windows.Forms.DialogResult = Me.SaveFileDialog1.ShowDialog
                If DiagResult = Windows.Forms.DialogResult.OK Then
                    Me.strTempFileName = Me.SaveFileDialog1.FileName
                End If
        End Select

        If Me.strTempFileName <> "" Then
            'Download and process it.
            Dim intDownloadRes As Boolean = Me.DownloadFile

            If intDownloadRes = True Then
                'Download succeeded
                Select Case Me.strType
                    Case 0
                        'Open in Gopher Browser Window...
                        Dim frmText As New frmTextViewer
                        frmText.Text = "Gopher Browser - " & Me.Label3.Text
                        frmText.Tag = Me.Label3.Text
                        frmText.TextBox1.BackColor = frmMain.lstMain.BackColor
                        frmText.TextBox1.ForeColor = frmMain.lstMain.ForeColor
                        frmText.TextBox1.Font = frmMain.lstMain.Font
                        frmText.Show()

                        Dim strTextLines As String = ""
                        Using strReader As New IO.StreamReader(Me.strTempFileName)
                            strTextLines = strReader.ReadToEnd
                        End Using
                        ' Collapsing CRLF to LF first and then expanding every LF gives uniform
                        ' CRLF without doubling, e.g. "a\r\nb\n" becomes "a\nb\n" and then
                        ' "a\r\nb\r\n".
                        strTextLines = strTextLines.Replace(vbCrLf, vbLf)
                        strTextLines = strTextLines.Replace(vbLf, vbCrLf)
                        strTextLines = strTextLines.Replace(vbTab, "        ")
                        ' Gopher text ends with a lone "." line. The leading CRLF lets a body that
                        ' is only ".\r\n" match too, and removing three characters drops ".\r\n"
                        ' but keeps the preceding line break, so "hi\r\n.\r\n" becomes "hi\r\n".
                        If (vbCrLf & strTextLines).EndsWith(vbCrLf & "." & vbCrLf) Then
                            strTextLines = strTextLines.Substring(0, strTextLines.Length - 3)
                        End If
                        frmText.TextBox1.Text = strTextLines
                        strTextLines = ""
                        ' The text now lives in the viewer, so the temp copy is removed.
                        IO.File.Delete(Me.strTempFileName)
                    Case "g", "I", "p", "d", "M", "s", "h", ":", ";", "<"

                        'Check if it has extension and if it's images to open in an image viewer window...
                        If Me.strTempFileName.Contains(".") = False Then
                            Dim strEXT As String = ""
                            ' The first 100 bytes are read as ASCII and checked against known
                            ' image signatures in turn; a later match overrides an earlier one, so
                            ' a header containing "JFIF" ends up ".jpg" even after an earlier test
                            ' matched.
                            Dim strFileType As String = Me.CheckFileType(Me.strTempFileName)
                            If strFileType.StartsWith("GIF8") = True Then
                                'GIF
                                strEXT = ".gif"
                            End If
                            If strFileType.StartsWith(Chr(10)) = True Then
                                'PCX
                                strEXT = ".pcx"
                            End If
                            If strFileType.StartsWith("II*") = True Then
                                'TIFF
                                strEXT = ".tif"
                            End If
                            If strFileType.StartsWith("MM") = True Then
                                'TIFF
                                strEXT = ".tif"
                            End If
                            If strFileType.StartsWith("BM") = True Then
                                'BMP
                                strEXT = ".bmp"
                            End If
                            If strFileType.Contains("JFIF") = True Then
                                'JPG
                                strEXT = ".jpg"
                            End If
                            If strFileType.Contains("PNG" & vbCrLf) = True Then
                                'PNG
                                strEXT = ".png"
                            End If
                            If strEXT <> "" Then
                                ' The file is renamed on disk and the field is updated, so the
                                ' extension test below sees the new name.
                                IO.File.Move(Me.strTempFileName, Me.strTempFileName & strEXT)
                                Me.strTempFileName = Me.strTempFileName & strEXT
                            End If
                        End If

                        If Me.strTempFileName.ToLower.EndsWith(".gif") = True Or Me.strTempFileName.ToLower.EndsWith(".jpg") = True Or Me.strTempFileName.ToLower.EndsWith(".jpeg") = True Or Me.strTempFileName.ToLower.EndsWith(".png") = True Or Me.strTempFileName.ToLower.EndsWith(".bmp") = True Or Me.strTempFileName.ToLower.EndsWith(".tif") = True Or Me.strTempFileName.ToLower.EndsWith(".tiff") = True Then
                            'Image
                            Dim frmImage As New frmImageViewer

                            Dim strGUID As String = System.Guid.NewGuid.ToString
                            ' A GUID prefix is added to the file name in the same folder, e.g.
                            ' "C:\t\cat.gif" becomes "C:\t\<guid>_cat.gif"; the viewer receives
                            ' both the moved path and the original name.
                            Dim strNewFile As String = Me.strTempFileName.Substring(0, Me.strTempFileName.LastIndexOf("\") + 1) & strGUID & "_" & Me.strTempFileName.Substring(Me.strTempFileName.LastIndexOf("\") + 1)
                            Try
                                IO.File.Move(Me.strTempFileName, strNewFile)
                            Catch exIO As Exception
                                MsgBox(exIO.Message, MsgBoxStyle.Exclamation, Me.Text)
                                Me.Close()
                                Exit Sub
                            End Try
                            frmImage.Show()
                            frmImage.ViewImage(strNewFile, Me.strTempFileName)
                        Else
                            'Let's not open it in a text file...
                            frmMain.LaunchFile(Me.strTempFileName)
                        End If

                    ' Items saved through the dialog stay where the user put them and are only
                    ' reported.
                    Case Else
                        'Normal Download complete...
                        MsgBox("Download Complete!" & vbCrLf & vbCrLf & Me.strTempFileName, MsgBoxStyle.Information, Me.Text)
                End Select
            End If

        End If

        ' The form closes however the steps above ended.
        Me.Close()

    End Sub

    Public Function CheckFileType(ByVal strFileName As String) As String
        ' VB array bounds are inclusive, so Buffer(99) holds 100 bytes; a shorter file leaves the
        ' remaining bytes zero.
        Dim Length As Integer = 99
        Dim Buffer(Length) As Byte
        Dim strType As String

        Using FS As New IO.FileStream(strFileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
            FS.Read(Buffer, 0, Buffer.Length)
        End Using

        strType = System.Text.Encoding.ASCII.GetString(Buffer)

        Return strType
    End Function

    Public Property RemoteFile() As String
        Get
            Return Me.strRemoteFile
        End Get
        Set(ByVal value As String)
            Me.strRemoteFile = value
        End Set
    End Property

    Public Function CleanFileName(ByVal strFileName As String) As String
        ' Each character that Windows forbids in file names becomes "_", e.g. "a:b?.txt" becomes
        ' "a_b_.txt".
        Dim strUnsafe() As String = {"\", "/", ":", "*", "?", Chr(34), "<", ">", "|"}
        Dim strTempFile As String = strFileName
        For Each strOne As String In strUnsafe
            strTempFile = strTempFile.Replace(strOne, "_")
        Next
        Return strTempFile
    End Function

    Public Function DownloadFile() As Boolean
        Dim objTCP As New System.Net.Sockets.TcpClient

        Try
            ' A failed connection is reported with the host and port, and returns False so Load
            ' skips all processing.
            objTCP.Connect(Me.strServer, Me.intPort)
        Catch exTCP As Exception
            MsgBox("Connection Error: " & exTCP.Message & vbCrLf & "Host: " & Me.strServer & ":" & Me.intPort.ToString, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End Try

        Dim objNet As Net.Sockets.NetworkStream = objTCP.GetStream

        If objNet.CanWrite = True And objNet.CanRead Then
            'Send the request to the server
            Dim strButes() As Byte = System.Text.Encoding.ASCII.GetBytes(Me.strRequest & vbCrLf)
            objNet.Write(strButes, 0, strButes.Length)

            Dim intBufferSize As Short = 8192
            ' The array holds 8193 bytes, but each read asks for at most 8192.
            Dim sngByte(intBufferSize) As Byte
            Dim intDBytes As Short
            Dim intStream As Integer = 0

            Dim objOut As IO.Stream

            Try
                ' File.Create overwrites any existing file at this path.
                objOut = IO.File.Create(Me.strTempFileName)
            Catch exIO As Exception
                MsgBox(exIO.Message, MsgBoxStyle.Exclamation, Me.Text)
                objTCP.Close()
                Return False
            End Try

            ' Starting at 9 makes the first chunk update the byte counter at once; after that the
            ' counter updates on every tenth chunk.
            Dim intX As Integer = 9
            Do
                ' Lets the window take a Cancel click while the file comes in.
                Application.DoEvents()
                ' On cancel the loop ends without reading further, and the partial file is still
                ' closed below; the function then returns False.
                If Me.blnCancel = True Then
                    'Stop Downloading...
                    Me.Close()
                    Exit Do
                End If

                Try
                    ' Any read or write error closes both the socket and the file before returning
                    ' False.
                    intDBytes = objNet.Read(sngByte, 0, intBufferSize)
                    objOut.Write(sngByte, 0, intDBytes)
                Catch exIO As Exception
                    MsgBox(exIO.Message, MsgBoxStyle.Exclamation, Me.Text)
                    objTCP.Close()
                    objOut.Close()
                    Return False
                End Try
                ' A zero-byte read means the server closed the connection, which marks the end of
                ' a Gopher response; the zero-length write just before it has no effect.
                If intDBytes = 0 Then Exit Do
                intStream = intStream + intDBytes
                intX = intX + 1
                If intX = 10 Then
                    'Update every so often...
                    Me.Label4.Text = FormatNumber(intStream, 0, False, False, True)
                    Me.Label4.Refresh()
                    intX = 0
                End If
            Loop

            ' The output file is closed before Load reads, renames or moves it.
            objOut.Close()

            objNet.Close()
            objTCP.Close()

            Me.Refresh()
        End If

        ' A cancelled download is not a finished one.
        Return Not Me.blnCancel

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The flag is only noticed at the next loop pass, after the current read returns.
        Me.blnCancel = True
    End Sub
End Class
