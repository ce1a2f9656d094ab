''' <summary>
''' Displays one image file, shrunk to fit within 80% of the screen's working area, and lets the
''' user save a copy of it or open it in another program. ViewImage must run first: it stores the
''' source path, display name, pixel-size text and scale ratio in fields. The SizeChanged handler
''' reads these fields to fit the form and write its caption, and the save and open-with handlers
''' read them to find the file. Closing the form disposes the loaded bitmap and the form itself.
''' </summary>
Public Class frmImageViewer
    Private strFile As String = ""
    Private strDisplayFile As String = ""
    Private strSize As String = ""
    ''' <summary>
    ''' Factor from image pixels to shown pixels. It is 1 unless the image exceeds the size limits,
    ''' and the caption's percentage is read from it.
    ''' </summary>
    Private sngRatio As Single = 1
    Private Sub frmImageViewer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A Bitmap built from a path keeps that file locked until it is disposed.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        Me.Dispose()
    End Sub

    Private Sub frmImageViewer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Public Sub ViewImage(ByVal strFileName As String, ByVal strDisplayFileName As String)
        strFile = strFileName
        strDisplayFile = strDisplayFileName
        ' The path fields are already overwritten by this point, so the save and open-with
        ' handlers act on the new path even though no image was loaded.
        If System.IO.File.Exists(strFile) = False Then
            MsgBox("File does not exist: " & vbNewLine & strFile, MsgBoxStyle.Exclamation, Text)
            Hide()
            Exit Sub
        End If
        Dim intMaxWidth As Integer
        Dim intMaxHeight As Integer
        ' A 1920x1040 working area gives limits of 1536x832.
        intMaxWidth = CInt(My.Computer.Screen.WorkingArea.Width * 0.8)
        intMaxHeight = CInt(My.Computer.Screen.WorkingArea.Height * 0.8)
        Dim bitNewImage As Bitmap
        Dim sngRatioX As Single = 1
        Dim sngRatioY As Single = 1
        Try
            bitNewImage = New Bitmap(strFile)
        Catch excError As Exception
            MsgBox("Error: " & excError.Message & vbNewLine & strFile, MsgBoxStyle.Critical, Text)
            Hide()
            Exit Sub
        End Try
        strSize = bitNewImage.Width & "x" & bitNewImage.Height
        If bitNewImage.Width > intMaxWidth Or bitNewImage.Height > intMaxHeight Then
            sngRatioX = CSng(intMaxWidth / bitNewImage.Width)
            sngRatioY = CSng(intMaxHeight / bitNewImage.Height)
            ' Taking the smaller ratio makes both sides fit. For example, a 3000x1000 image with
            ' limits of 1536x832 gives ratioX 0.512 and ratioY 0.832. The code picks 0.512, so the
            ' box becomes 1536x512.
            If sngRatioY <= sngRatioX Then
                sngRatio = sngRatioY
            Else
                sngRatio = sngRatioX
            End If
            With PictureBox1
                .Width = CInt(bitNewImage.Width * sngRatio)
                .Height = CInt(bitNewImage.Height * sngRatio)
                .SizeMode = PictureBoxSizeMode.StretchImage
            End With

        Else
            sngRatio = 1
            With PictureBox1
                ' AutoSize makes the box take the image's own size once Image is assigned below,
                ' replacing the width and height set here.
                .SizeMode = PictureBoxSizeMode.AutoSize
                .Width = ClientSize.Width
                .Height = ClientSize.Height
            End With
        End If

        With PictureBox1
            .Top = 0
            .Left = 0
            .Image = bitNewImage
        End With
    End Sub
    Private Sub PictureBox1_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.SizeChanged
        Dim sngPercent As Single
        Dim strPercent As String
        Dim strTitle As String
        ' Int truncates, so a ratio of 0.756 shows as 75%. An image that fits is shown at 100%.
        sngPercent = Int(100 * sngRatio)
        strPercent = " @ " & sngPercent & "%"
        ' Only the text after the last backslash is shown. For example, C:\pics\a.png at 800x600
        ' and ratio 1 gives "a.png (800x600px  @ 100%)".
        strTitle = strDisplayFile.Substring(strDisplayFile.LastIndexOf("\") + 1) & " (" & strSize & "px " & strPercent & ")"
        With Me
            ' Sizes the form's client area to exactly the picture box, so the window wraps the
            ' image with no margin.
            .SetClientSizeCore(PictureBox1.Width, PictureBox1.Height)
            .Text = strTitle
        End With

    End Sub


    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim strExt As String
        Dim dResult As DialogResult
        ' The extension is the text after the last dot. A name with no dot yields the whole name,
        ' because LastIndexOf returns -1.
        strExt = strFile.Substring(strFile.LastIndexOf(".") + 1)
        With SaveFileDialog1
            .Filter = strExt.ToUpper & " files|*." & strExt
            .DefaultExt = strExt
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .FileName = strDisplayFile.Substring(strDisplayFile.LastIndexOf("\") + 1)
            dResult = .ShowDialog()
        End With
        If dResult = Windows.Forms.DialogResult.OK Then
            ' File.Copy without its overwrite flag throws when the target exists, so any existing
            ' file is removed first. If that delete fails, the copy is abandoned.
            If System.IO.File.Exists(SaveFileDialog1.FileName) Then
                Try
                    System.IO.File.Delete(SaveFileDialog1.FileName)
                Catch excError As Exception
                    MsgBox("Error:" & excError.Message & vbNewLine & SaveFileDialog1.FileName, MsgBoxStyle.Exclamation, Text)
                    Exit Sub
                End Try
            End If
            Try
                System.IO.File.Copy(strFile, SaveFileDialog1.FileName)
            Catch excError As Exception
                MsgBox("Error:" & excError.Message & vbNewLine & SaveFileDialog1.FileName, MsgBoxStyle.Exclamation, Text)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Matching ignores case, and any extension not listed falls back to PNG.
    ''' </summary>
    Public Function GetImageFormat(ByVal strExt As String) As System.Drawing.Imaging.ImageFormat
        'Determine Image format for saving
        Dim oRetFormat As Imaging.ImageFormat
        oRetFormat = Imaging.ImageFormat.Png
        Select Case strExt.ToUpper
            Case "GIF"
                oRetFormat = Imaging.ImageFormat.Gif
            Case "JPG", "JPEG"
                oRetFormat = Imaging.ImageFormat.Jpeg
            Case "TIF", "TIFF"
                oRetFormat = Imaging.ImageFormat.Tiff
            Case "BMP"
                oRetFormat = Imaging.ImageFormat.Bmp
            Case "PNG"
                oRetFormat = Imaging.ImageFormat.Png
        End Select
        Return oRetFormat
    End Function
    Private Sub OpenWithToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenWithToolStripMenuItem.Click
        Dim pNew As Process = New Process()
        pNew.StartInfo.FileName = "rundll32.exe"
        ' Runs shell32's OpenAs_RunDLL entry point through rundll32, which shows the Windows "Open
        ' with" chooser for the current file.
        pNew.StartInfo.Arguments = "shell32.dll, OpenAs_RunDLL " & strFile & " "
        pNew.Start()

    End Sub
End Class
