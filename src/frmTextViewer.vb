''' <summary>
''' A text viewer window that shows text in TextBox1 and can save it to a .txt file, print it,
''' preview it, toggle word wrap, copy the selection and search it. Menu items and toolbar buttons
''' call the same DoSave, DoPrint, DoPrintPreview, DoWrap and DoSearch routines.
''' PrintDocument1_PrintPage paginates in one of two modes chosen by TextBox1.WordWrap, keeping its
''' place in static counters between page events. Window position and size go to the registry when a
''' resize ends and are read back on load. Search results live in form fields shared by DoSearch,
''' SelectFoundItem and the next and previous buttons.
''' </summary>
Public Class frmTextViewer
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress

    End Sub

    Private Sub TextBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseClick

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub frmTextViewer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        TextBox1.SelectAll()

    End Sub

    Private Sub CopySelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopySelectedToolStripMenuItem.Click
        ' The menu's copy command reuses the toolbar copy handler, so both show the same message
        ' when nothing is selected.
        ToolStripButton5_Click(sender, e)
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        DoSave()
    End Sub

    Sub DoSave()
        ' Me.Tag must hold a path string before this runs; the part after its last "/" becomes the
        ' suggested file name, so "docs/readme.txt" offers "readme.txt".
        Dim strFilePath As String = Me.Tag.ToString
        Dim dr As DialogResult

        strFilePath = strFilePath.Trim
        ' A tag with no slash is wrapped so the LastIndexOf below finds one and offers the whole
        ' name; the added trailing space is trimmed off when the name is set.
        If Not strFilePath.Contains("/") Then
            strFilePath = "/" & strFilePath & " "
        End If

        'set up save as dialog box
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SaveFileDialog1.Filter = "Plain Text File|*.txt"
        SaveFileDialog1.FileName = strFilePath.Substring(strFilePath.LastIndexOf("/") + 1).Trim()

        'get dr result
        dr = SaveFileDialog1.ShowDialog()

        'if user picks an option other than "not saving", then save
        If dr = Windows.Forms.DialogResult.OK Then
            Try
                ' The Using block closes the file even when Write throws, and the Catch reports
                ' the error without reopening the dialog.
                Using sw As New System.IO.StreamWriter(SaveFileDialog1.FileName)
                    sw.Write(TextBox1.Text)
                End Using
            Catch ex As Exception
                MsgBox("Cannot save to file." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            End Try
        End If

        ' Puts the caret after the last character once the dialog has closed.
        TextBox1.SelectionStart = TextBox1.Text.Length

    End Sub
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        DoPrint()
    End Sub
    Sub DoPrint()
        Dim dr As DialogResult

        dr = PrintDialog1.ShowDialog
        If dr = Windows.Forms.DialogResult.OK Then
            ' Print raises PrintPage once per page for as long as the handler sets HasMorePages to
            ' True.
            PrintDocument1.Print()
        End If

        TextBox1.SelectionStart = TextBox1.Text.Length
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' Static, so both counters survive between page events and between print jobs; each mode
        ' resets its own counter after its last page so the next job starts from the top.
        Static c, d As Integer
        ' c is offset of next character to print
        ' d is index of next Line to print

        Dim fnt As New Font("Courier New", 9)

        Dim X, Y, w, h As Integer
        With PrintDocument1.DefaultPageSettings
            ' Calculate printable area respecting margins
            h = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            w = .PaperSize.Width - .Margins.Left - .Margins.Right
            X = PrintDocument1.DefaultPageSettings.Margins.Left
            Y = PrintDocument1.DefaultPageSettings.Margins.Top
        End With

        PrintDocument1.DocumentName = Me.Text

        ' PaperSize is given in portrait orientation, so the printable width and height are
        ' swapped for landscape pages.
        If PrintDocument1.DefaultPageSettings.Landscape Then
            Dim temp = h
            h = w
            w = temp
        End If

        ' The division gives a Double that is rounded when stored, so a height of 900 with a font
        ' height of 14 gives 64.29, which becomes 64 lines.
        Dim Lines As Integer = h / fnt.Height
        ' As many Lines as will fit

        Dim ra As New Rectangle(PrintDocument1.DefaultPageSettings.Margins.Left,
            PrintDocument1.DefaultPageSettings.Margins.Top,
            w,
            h)

        Dim ln As Integer

        Dim fmt As Drawing.StringFormat
        If Not TextBox1.WordWrap Then

            ' Format Lines with ellipsis for those that are longer than the printable area
            fmt = New StringFormat(StringFormatFlags.NoWrap)
            fmt.Trimming = StringTrimming.EllipsisWord

            For ln = d To Math.Min(d + Lines - 1, TextBox1.Lines.Length - 1)
                ' Each line gets its own one-line rectangle, so with NoWrap a long line ends in an
                ' ellipsis instead of spilling onto the next line.
                e.Graphics.DrawString(TextBox1.Lines(ln), fnt, Brushes.Black,
                    New RectangleF(X,
                                   Y + fnt.Height * (ln - d), w, fnt.Height), fmt)
            Next

            d = d + Lines

            If d < TextBox1.Lines.Length Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                d = 0
            End If
        Else

            fmt = New Drawing.StringFormat(StringFormatFlags.LineLimit)

            ' Find out how many characters can be printed in the area
            Dim Chars, Ln2 As Integer
            ' Mid is 1-based, hence c + 1; with LineLimit, Chars returns how many characters
            ' starting at offset c fit in whole lines within w by h.
            e.Graphics.MeasureString(Mid(TextBox1.Text, c + 1), fnt,
            New SizeF(w, h), fmt, Chars, Ln2)

            If c + Chars < TextBox1.Text.Length Then
                ' If the first character that does not fit is not a space or line feed, the page
                ' would end inside a word, so the break is moved back.
                If Not (TextBox1.Text.Substring(c + Chars, 1) = " ") And Not (TextBox1.Text.Substring(c + Chars, 1) = vbLf) Then
                    ' Example: c = 0, 100 characters fit and the text has a space at index 95, so
                    ' Chars walks back to 95 and then becomes 96. If nothing fits at all, the Max
                    ' still yields one character, so c advances on every page.
                    Dim intFits As Integer = Chars

                    While Chars > 0
                        If TextBox1.Text.Substring(c + Chars, 1) = " " Or TextBox1.Text.Substring(c + Chars, 1) = vbLf Then Exit While
                        Chars = Chars - 1
                    End While

                    ' This keeps the separator on the current page, so the next page does not
                    ' start with it. A page with no space or line feed to break at is cut where it
                    ' is full.
                    If Chars = 0 Then Chars = Math.Max(intFits, 1) - 1
                    Chars = Chars + 1
                End If
            End If
            ' Print the text
            e.Graphics.DrawString(TextBox1.Text.Substring(c, Chars), fnt, Brushes.Black, ra, fmt)

            'Adjust My counter
            c = c + Chars

            'decide if we need more pages
            If c < TextBox1.Text.Length Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                ' Resetting here matters because a preview followed by a print reuses the same
                ' counters.
                c = 0
            End If
        End If
        ' The font and format are created for each page, so they are disposed at the end of each
        ' page event.
        fnt.Dispose()
        fmt.Dispose()
    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        DoPrintPreview()
    End Sub
    Sub DoPrintPreview()
        With PrintPreviewDialog1
            ' The preview opens at the viewer's own size.
            .Width = Me.Width
            .Height = Me.Height
        End With
        ' The preview renders through the same PrintPage handler as printing, so the pagination
        ' counters are shared.
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowDialog()
        TextBox1.SelectionStart = TextBox1.Text.Length
    End Sub

    Private Sub PrintPreviewToolStripMenuItem_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.DropDownOpening

    End Sub

    Private Sub frmTextViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadWindowMetrics()
        ResizeControls()
    End Sub

    Sub SaveWindowMetrics()
        Dim strConfig As String

        'Save the window configuration
        strConfig = Me.Top & ":" & Me.Left & ":" & Me.Width & ":" & Me.Height
        SetRegKey("HKCU", frmMain.strSettingsKeyPath, "ViewerWindowInfo", strConfig)

    End Sub
    Sub LoadWindowMetrics()
        Dim strBits() As String
        Dim strConfig As String

        'Load the window's positioning information
        strConfig = Me.Top & ":" & Me.Left & ":" & Me.Width & ":" & Me.Height
        strConfig = GetRegKey("HKCU", frmMain.strSettingsKeyPath, "ViewerWindowInfo", strConfig)
        ' The stored value must have at least four colon-separated parts; each part is converted
        ' implicitly to Integer, so a non-numeric part throws.
        strBits = strConfig.Split(":")
        Me.Top = strBits(0)
        Me.Left = strBits(1)
        Me.Width = strBits(2)
        Me.Height = strBits(3)
    End Sub

    Private Sub frmTextViewer_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ResizeControls()
    End Sub

    ''' <summary>
    ''' Saving on ResizeEnd writes the registry once per finished drag rather than on every Resize
    ''' event.
    ''' </summary>
    Private Sub frmTextViewer_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        SaveWindowMetrics()
    End Sub

    Sub ResizeControls()
        TextBox1.Left = 0
        ' The text box fills the client area below the tool strip and the menu strip; a 600-high
        ' client with strips of 25 and 24 gives Top 49 and Height 551.
        TextBox1.Top = ToolStrip1.Height + MenuStrip1.Height
        TextBox1.Width = Me.ClientSize.Width
        TextBox1.Height = Me.ClientSize.Height - TextBox1.Top
    End Sub

    Private Sub WordWrapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordWrapToolStripMenuItem.Click
        DoWrap()
    End Sub
    Sub DoWrap()
        ' The menu check and toolbar button are kept in step with WordWrap, which also decides the
        ' printing mode.
        If TextBox1.WordWrap = False Then
            TextBox1.WordWrap = True
            WordWrapToolStripMenuItem.Checked = True
            ToolStripButton6.Checked = True
        Else
            TextBox1.WordWrap = False
            WordWrapToolStripMenuItem.Checked = False
            ToolStripButton6.Checked = False
        End If

        TextBox1.SelectionStart = TextBox1.Text.Length
    End Sub
    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

    End Sub

    Private Sub DocumentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocumentToolStripMenuItem.Click

    End Sub


    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        DoSave()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        DoPrintPreview()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        DoPrint()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        TextBox1.SelectAll()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Try
            ' Clipboard.SetText throws on an empty string, which is how an empty selection reaches
            ' the message.
            Clipboard.SetText(TextBox1.SelectedText)
        Catch ex As Exception
            MsgBox("Cannot Copy; No Text Selected", MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        DoWrap()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Me.Close()
    End Sub

    Private Sub ToolStripTextBox1_Click(sender As Object, e As EventArgs) Handles ToolStripTextBox1.Click

    End Sub

    Private Sub ToolStripTextBox1_GotFocus(sender As Object, e As EventArgs) Handles ToolStripTextBox1.GotFocus
        ' "Search..." is a gray placeholder; DoSearch ignores it, so it must match the text set in
        ' LostFocus.
        If ToolStripTextBox1.Text = "Search..." Then
            ToolStripTextBox1.Text = ""
        End If
        ToolStripTextBox1.ForeColor = Color.Black
    End Sub

    Private Sub ToolStripTextBox1_LostFocus(sender As Object, e As EventArgs) Handles ToolStripTextBox1.LostFocus
        If ToolStripTextBox1.Text = "" Then
            ToolStripTextBox1.Text = "Search..."
        End If
        ToolStripTextBox1.ForeColor = Color.Gray
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        DoSearch()
    End Sub

    ''' <summary>
    ''' Each entry has the form "start:length"; the total is -1 until the first search runs.
    ''' </summary>
    Dim arrSearchMatches() As String = New String() {}
    Dim intSearchSelected As Integer = -1
    Dim intSearchTotal As Integer = -1

    Sub DoSearch()
        If ToolStripTextBox1.Text = "Search..." Or ToolStripTextBox1.Text.Trim = "" Then
            Return
        End If

        ' Lower-casing both the search term and the text makes matching case-insensitive.
        Dim strSearchFor As String = ToolStripTextBox1.Text.Trim.ToLower
        Dim intLastFound As Integer = 0
        Dim intFound As Integer = -1
        Dim strCheck As String = TextBox1.Text.ToLower

        Dim blnFoundOne As Boolean = False

        intSearchTotal = 0
        Dim strMatches As String = ""
        Do
            intFound = -1
            intFound = strCheck.IndexOf(strSearchFor, intLastFound)
            If intFound >= 0 Then
                blnFoundOne = True
                ' Searching "cat" in "Cat and cat" builds "0:3;8:3;".
                strMatches &= intFound.ToString & ":" & strSearchFor.Length.ToString & ";"
                ' Advancing by one rather than by the match length counts overlapping matches, so
                ' "aa" in "aaa" is found at 0 and at 1.
                intLastFound = intFound + 1
                intSearchTotal += 1
            End If
        Loop While intFound <> -1

        If blnFoundOne Then
            ' Dropping the trailing ";" keeps Split from adding an empty last entry.
            If strMatches.EndsWith(";") Then
                strMatches = strMatches.Substring(0, strMatches.Length - 1)
            End If

            arrSearchMatches = strMatches.Split(";")
            intSearchSelected = 0
            SelectFoundItem()
        Else
            MsgBox("No match found.", MsgBoxStyle.Information, Me.Text)
        End If

    End Sub

    Sub SelectFoundItem()
        If intSearchSelected < 0 Then
            intSearchSelected = 0
        End If

        ' Stepping past the last match shows a message and moves the index back, so Previous still
        ' works from the last match; an index below 0 is clamped to the first match.
        If intSearchSelected >= intSearchTotal Then
            MsgBox("No more matches found.", MsgBoxStyle.Information, Me.Text)
            intSearchSelected = intSearchSelected - 1
            Return
        End If

        Dim MatchInfo As String = arrSearchMatches(intSearchSelected)
        Dim strBits() As String = MatchInfo.Split(":")

        ' Val turns the stored "start:length" parts back into numbers for the selection.
        TextBox1.SelectionStart = Val(strBits(0))
        TextBox1.SelectionLength = Val(strBits(1))

        TextBox1.ScrollToCaret()

    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        ' Before any search the total is -1, so Next moves the index from -1 to 0, shows "No more
        ' matches found." and steps back to -1.
        intSearchSelected = intSearchSelected + 1
        SelectFoundItem()
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        intSearchSelected = intSearchSelected - 1
        SelectFoundItem()
    End Sub

End Class
