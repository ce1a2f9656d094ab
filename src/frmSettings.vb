''' <summary>
''' Lets the user edit a default font and four colours, then closes with a Tag that records which
''' button closed it. The font is held as label text such as "Courier New, 10pt". The font button
''' parses that text to seed the font dialog, writes the choice back in the same format, and warns
''' if the new font looks proportional. Each colour button keeps its own colour in its BackColor,
''' which DoColorSelect edits in place. Apply sets Tag to "Apply" and Reset sets it to "Reset", the
''' latter only after a Yes confirmation; Cancel closes without touching Tag.
''' </summary>
Public Class frmSettings

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Drops the trailing "pt", so "Courier New, 10pt" becomes "Courier New, 10".
        Dim myFont As String = lblDefaultFont.Text.Substring(0, lblDefaultFont.Text.Length - 2)
        ' The name is the text before the comma and the size is the text after ", ", giving
        ' "Courier New" and 10. This parsing runs outside the Try, so label text without a comma
        ' raises an error that the handler below does not catch.
        FontDialog1.Font = New Font(myFont.Substring(0, myFont.IndexOf(",")),
                                    CSng(myFont.Substring(myFont.IndexOf(",") + 2)))
        FontDialog1.ShowColor = False
        FontDialog1.ShowEffects = False
        FontDialog1.ShowApply = False
        Try
            Dim Result As DialogResult = FontDialog1.ShowDialog()
            If Result = Windows.Forms.DialogResult.OK Then
                ' Written in the same "Name, Sizept" form so that the next click can parse it
                ' again.
                lblDefaultFont.Text = FontDialog1.Font.Name & ", " & _
                    FontDialog1.Font.Size & "pt"
                ' The preview keeps the chosen face and style but always at 10pt. The real size is
                ' kept only in the label text.
                lblDefaultFont.Font = New Font(FontDialog1.Font.Name, 10, FontDialog1.Font.Style)

                IsFixedWidth(FontDialog1.Font)
            End If
        Catch ex As Exception
            MsgBox("Invalid Font" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Sub IsFixedWidth(objFont As Font)
        Dim dblWidth1, dblWidth2 As Single
        ' In a fixed-width font, narrow and wide letters are equally wide, so "II" and "WW"
        ' measure the same. This only warns; the chosen font is kept.
        Using objGraphics As Graphics = CreateGraphics()
            dblWidth1 = objGraphics.MeasureString("II", objFont).Width
            dblWidth2 = objGraphics.MeasureString("WW", objFont).Width
        End Using
        ' The widths are compared exactly, so any difference at all triggers the warning.
        If dblWidth1 <> dblWidth2 Then
            MsgBox("'" & objFont.Name & "' may not be a fixed-width font. " & vbCrLf &
                   "If so, Menu Pages and Text Documents will not display correctly.",
                    MsgBoxStyle.Information, "Font Warning")
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        'Apply Changes
        Me.Tag = "Apply"
        ' Tag is set before Close so that it can still be read once the form has closed.
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColorText.Click, _
                btnColorBackground.Click, btnColorVisited.Click, _
                btnColorLinks.Click
        ' One handler serves all four colour buttons; sender is whichever button was clicked.
        DoColorSelect(sender)
    End Sub

    Sub DoColorSelect(ByRef objButton As Object)
        ' Each colour button's BackColor holds its stored colour. This late-bound access needs
        ' Option Strict Off.
        ColorDialog1.Color = objButton.BackColor
        ColorDialog1.FullOpen = True
        Dim Result As DialogResult = ColorDialog1.ShowDialog
        If Result = Windows.Forms.DialogResult.OK Then
            ' Cancelling the dialog leaves the button's colour as it was.
            objButton.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Tag is not changed here, so it keeps whatever value it already had.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        'Cancel Changes
        Me.Close()
    End Sub

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Result As DialogResult = MsgBox("Reset all settings back to their defaults?",
                                            MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Reset Settings")
        If Result = Windows.Forms.DialogResult.Yes Then
            ' Answering No keeps the form open with nothing changed.
            Tag = "Reset"
            Me.Close()
        End If
    End Sub

    Private Sub btnSetHandler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetHandler.Click
        Dim Result As DialogResult = _
        MsgBox("Would you like to set Gopher Browser as the Default Application for Gopher links?" & vbCrLf & _
               vbCrLf & "This action requires Administrative Privileges.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text)
        If Result = Windows.Forms.DialogResult.Yes Then
            frmMain.LaunchSetHandler()
        End If
    End Sub

    Private Sub frmSettings_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Button6.Focus()
    End Sub
End Class
