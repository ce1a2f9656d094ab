' Runs a Gopher browser window: an address from the bar, a bookmark, the command line or a clicked
' menu row is split into host, port, selector and item type. Menus (types 1 and 7) are fetched
' over TCP by GetGopherMenu, while other types go to a separate downloader window or the shell.
' FetchMenu keeps the raw page text in strMenuData, and BuildListView splits it into arrMenuData,
' whose entries line up one to one with lstMain rows, so the hover, click and right-click handlers
' read a row's link by its index. FetchMenu also pushes each menu into the fixed-size history
' array that Back walks, and ParseLink records followed links in the visited list that
' BuildListView colours by. Settings are strings in the current user's registry key and must be
' loaded before BuildListView, which parses the font and colour strings; bookmarks are
' tab-separated lines in a file in My Documents.
Imports System.Net.Sockets
Imports System.IO
Imports System.Reflection

Public Class frmMain

#Region "Globals"

    ''' <summary>
    ''' Caption of the message boxes raised here and name given to the print job; FetchMenu also
    ''' shows it as the bare window title while a page loads.
    ''' </summary>
    Public Const APP_TITLE As String = "Gopher Browser for Windows"
    ''' <summary>
    ''' Substituted for the {VERSION} placeholder in the built-in help page text.
    ''' </summary>
    Public Const APP_VERSION As String = "1.1"
    Public Const APP_AUTHOR As String = "John Doe"
    Public Const APP_EMAIL As String = "gopher@telsanor.example"
    Public Const APP_WEBSITE As String = "http://www.telsanor.example"
    Public Const APP_DATE As String = "15 July 2016"

    ''' <summary>
    ''' Settings are all held as strings, the form they take in the registry; flags such as Autoload
    ''' and DefaultCheck hold "True" or "False" in either case and are compared lower-cased.
    ''' </summary>
    Dim strSettingsHomePage As String = ""
    ''' <summary>
    ''' Prefix to which a typed search query is appended; ShowSettings makes it end in "?".
    ''' </summary>
    Dim strSettingsSearchPage As String = ""
    Dim strSettingsAutoload As String = ""
    ''' <summary>
    ''' Font name and size as "Name, Npt"; BuildListView and ShowSettings cut it apart by position,
    ''' so it has to keep that shape.
    ''' </summary>
    Dim strSettingsDefaultFont As String = ""
    ''' <summary>
    ''' Two True/False words as "Bold|Italic", for example "True|False" for bold only.
    ''' </summary>
    Dim strSettingsDefaultFontStyle As String = ""
    ''' <summary>
    ''' Colours are kept as ColorTranslator HTML strings and turned back into Color values with
    ''' FromHtml each time they are used.
    ''' </summary>
    Dim strSettingsColorText As String = ""
    Dim strSettingsColorBackground As String = ""
    Dim strSettingsColorLinks As String = ""
    Dim strSettingsColorVisited As String = ""
    Dim strSettingsDefaultCheck As String = ""
    ''' <summary>
    ''' Registry path under HKCU; SaveSettings splits it on backslashes and reads its first three
    ''' parts, so it needs at least three levels.
    ''' </summary>
    Public strSettingsKeyPath As String = "Software\Telsanor\GopherBrowser"
    ''' <summary>
    ''' Non-blank lines of the current page, one per lstMain row in the same order, so a row index
    ''' picks its raw menu line.
    ''' </summary>
    Dim arrMenuData() As String
    ''' <summary>
    ''' Raw text of the last page FetchMenu got, or "ERROR" when the fetch failed; rendering,
    ''' copying, saving and printing all read it.
    ''' </summary>
    Dim strMenuData As String = ""
    ''' <summary>
    ''' Set by the Stop button and polled by the read loop in GetGopherMenu; FetchMenu clears it at
    ''' the start of each load.
    ''' </summary>
    Dim blnDoStop As Boolean = False
    ''' <summary>
    ''' Indices 0 to 100 give 101 slots; AddToHistory shifts entries down once slot 100 is used.
    ''' </summary>
    Dim arrHistory(100) As String
    ''' <summary>
    ''' Index of the history entry for the page on screen; -1 before any page has been added.
    ''' </summary>
    Dim intHistoryPointer As Integer = -1
    ''' <summary>
    ''' Visited links as lower-cased "host TAB port TAB selector" keys.
    ''' </summary>
    Dim lstVisitedLinks As New List(Of String)
    ''' <summary>
    ''' Display text of the last menu or search link followed, offered as the title when adding a
    ''' bookmark; Home, Back and Up clear it.
    ''' </summary>
    Dim strLastLinkText As String = ""
    ''' <summary>
    ''' True while the address box has focus after its first click, so only that first click selects
    ''' all the text.
    ''' </summary>
    Dim blnTxtAddressFocus As Boolean = False

#End Region

#Region "Main Form Functions"

    ''' <summary>
    ''' Removes the temporary download folder when the window closes; the Exit menu item removes it
    ''' itself before ending.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DeleteTempPath()
    End Sub

    ''' <summary>
    ''' Settings are loaded before anything reads them, and the form is shown and repainted before
    ''' any page is fetched, because connecting holds the window until the read loop starts pumping
    ''' messages.
    ''' </summary>
    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.lblStatusBarMessage.Text = ""
        Me.lblStatusBarType.Text = ""
        Call LoadSettings(False)
        Call LoadWindowMetrics()
        Call BuildBookmarkMenu()
        Call BuildToolTips()
        Me.Show()

        ' Grey marks the address box as unfocused, matching what txtAddress_LostFocus sets.
        Me.txtAddress.ForeColor = Color.Gray
        Me.Refresh()

        Dim strTemp As String = GetTempPath()
        Dim arrCmdLine() As String
        Dim strCmdLine As String = ""
        arrCmdLine = Environment.GetCommandLineArgs()
        If arrCmdLine.Length > 1 Then strCmdLine = arrCmdLine(1)

        ' If the home page fetch fails, GetGopherMenu returns "ERROR" and the built-in help page
        ' is shown in its place.
        If strSettingsAutoload.ToLower = "true" Then
            Call FetchHomepage()
            If strMenuData = "ERROR" Then
                Call FetchHelp()
            End If
        End If

        ' Runs after the home page, so an address given on the command line is what ends up on
        ' screen and at the top of history.
        If strCmdLine <> "" Then
            txtAddress.Text = strCmdLine
            ParseAddressBar(txtAddress.Text, True)
        End If

        ' The stored value may be "True" from the defaults or "false" once the user opts out,
        ' hence the lower-cased compare.
        If strSettingsDefaultCheck.ToLower = "true" Then
            DoDefaultCheck()
        End If
    End Sub

    ''' <summary>
    ''' Reads the default value of the gopher protocol's open command under HKCR; if it does not
    ''' name gopherbrowser.exe, the user is asked whether to register this browser.
    ''' </summary>
    Sub DoDefaultCheck()
        Dim drRes As DialogResult
        Dim strCheck As String = ""
        strCheck = GetRegKey("HKCR", "\gopher\shell\open\command", "", "")
        If strCheck.ToLower.Contains("gopherbrowser.exe") = False Then
            drRes = frmDefaultChkDlg.ShowDialog()
            ' A ticked CheckBox1 turns the check off for later starts and is saved whichever
            ' button closed the dialog; only OK launches the handler tool.
            If frmDefaultChkDlg.CheckBox1.Checked = True Then
                strSettingsDefaultCheck = "false"
                Call SaveSettings()
            End If
            If drRes = DialogResult.OK Then
                Call LaunchSetHandler()
            End If
        End If
    End Sub

    Sub LaunchSetHandler()
        ' InStrRev gives the 1-based position of the last backslash, which as a Substring length
        ' keeps that backslash: for C:\Apps\GopherBrowser.exe it is 8, giving C:\Apps\ and then
        ' C:\Apps\SetHandler.exe beside the running program.
        Dim strHandlerAPP As String = Assembly.GetExecutingAssembly.Location
        strHandlerAPP = strHandlerAPP.Substring(0, InStrRev(strHandlerAPP, "\")) & "SetHandler.exe"
        Dim myProcess As New Process
        With myProcess.StartInfo
            .FileName = strHandlerAPP
            ' Started through the shell; a missing file or a refused start lands in the Catch and
            ' is reported.
            .UseShellExecute = True
            .Verb = "open"
        End With
        Try
            myProcess.Start()
        Catch ex As Exception
            MsgBox("Could not apply Registry settings: " & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, APP_TITLE)
        End Try
    End Sub

    Sub BuildToolTips()
        Me.ToolTip1.SetToolTip(Me.Button3, "Go To Home Page")
        Me.ToolTip1.SetToolTip(Me.btnUp, "Go Up a Level in the Site Hierarchy")
        Me.ToolTip1.SetToolTip(Me.btnBack, "Go Back a Page")
        Me.ToolTip1.SetToolTip(Me.btnNav, "Reload Page, Stop Loading or Go To Address")
        Me.ToolTip1.SetToolTip(Me.txtAddress, "Enter a Gopher Address or Search Query")
    End Sub

    ''' <summary>
    ''' Loads a menu and makes it the current page: it shows Stop, takes the text from the built-in
    ''' help when the host is help-pages or from GetGopherMenu otherwise, renders it, records
    ''' history and rewrites the address bar and title. On "ERROR" the old list stays on screen and
    ''' the address bar is emptied. strReq may carry a search as selector TAB query.
    ''' </summary>
    Sub FetchMenu(strGServer As String, intGPort As Integer, strReq As String, blnAddToHistory As Boolean)

        ' Cleared first so a Stop pressed during an earlier load does not end this one.
        blnDoStop = False

        Me.Text = APP_TITLE
        lblStatusBarMessage.Text = "Connecting to " & strGServer & " ..."
        ' Repainted at once because the UI thread is about to wait in Connect.
        StatusStrip1.Refresh()
        Me.Cursor = Cursors.AppStarting

        Call SetNavButton("STOP")

        ' help-pages is a built-in pseudo-host: its pages come from resources and the port is not
        ' used.
        If strGServer = "help-pages" Then
            strMenuData = ShowHelpPage(strReq)
            strMenuData = strMenuData.Replace("{VERSION}", APP_VERSION)
        Else
            strMenuData = GetGopherMenu(strGServer, intGPort, strReq)
        End If

        If strMenuData <> "ERROR" Then

            Call BuildListView(strMenuData)

            ' A search request such as "/find TAB cats" is cut back to "/find", so history and the
            ' address bar keep the selector without the query.
            If strReq.Contains(vbTab) = True Then
                strReq = Split(strReq, vbTab)(0)
            End If

            If blnAddToHistory = True Then
                Call AddToHistory(strGServer, intGPort, strReq)
            End If

            txtAddress.Text = "gopher://" & strGServer & ":" & intGPort.ToString & strReq
            Dim strTitle As String = strGServer & strReq
            ' A root page "myhost/" is titled "[myhost]" rather than "[myhost/]".
            If strTitle.EndsWith("/") Then
                strTitle = strTitle.Substring(0, strTitle.Length - 1)
            End If
            Me.Text = "[" & strTitle & "] - Gopher Browser for Windows"
        Else
            txtAddress.Text = ""
        End If

        Me.Cursor = Cursors.Default
        lblStatusBarMessage.Text = ""

        ' Must follow the address change above, whose TextChanged set the button to GO.
        Call SetNavButton("RELOAD")

        Call CheckHistory()

    End Sub

    ''' <summary>
    ''' Redraws lstMain from raw menu text using the stored font and colours, and refills
    ''' arrMenuData, which the other list handlers index by row. It is rerun with the same
    ''' strMenuData after a resize or a settings change.
    ''' </summary>
    Sub BuildListView(strMenuInfo As String)
        Me.lblStatusBarType.Text = "Gopher"
        Me.lblStatusBarType.ForeColor = SystemColors.ControlDark
        ' String.Split here receives a one-character Char converted from vbCrLf, so it splits on
        ' CR only. Every piece after the first keeps a leading LF, which is why later code trims a
        ' line before reading its type character. Blank pieces are left out, as the list leaves them
        ' out below, so that a row's index is also its line's index here.
        arrMenuData = Array.FindAll(strMenuInfo.Split(vbCrLf), Function(strPiece) strPiece.Trim <> "")
        ' Clear drops the columns as well as the rows, so the columns added next do not pile up on
        ' each rebuild.
        Me.lstMain.Clear()
        Dim strColText As String = "Text"
        Dim strColType As String = "Type"
        Me.lstMain.Columns.Add(strColType, 22)
        ' The text column is sized from the current list width, which is why frmMain_ResizeEnd
        ' rebuilds the list.
        Me.lstMain.Columns.Add(strColText, Me.lstMain.Width - 50)
        Me.lstMain.HeaderStyle = ColumnHeaderStyle.None
        Me.lstMain.GridLines = False
        Me.lstMain.FullRowSelect = True
        Me.lstMain.View = View.Details
        Dim colText, colBack, colLinks, colVisited As Color
        colText = System.Drawing.ColorTranslator.FromHtml(strSettingsColorText)
        colBack = System.Drawing.ColorTranslator.FromHtml(strSettingsColorBackground)
        colLinks = System.Drawing.ColorTranslator.FromHtml(strSettingsColorLinks)
        colVisited = System.Drawing.ColorTranslator.FromHtml(strSettingsColorVisited)
        Me.lstMain.ForeColor = colText
        Me.lstMain.BackColor = colBack
        Dim fntStyle As FontStyle = Nothing
        Dim arrStyle() As String
        arrStyle = strSettingsDefaultFontStyle.Split("|")
        Dim fntType, fntSize As String
        ' With "Courier New, 11pt", dropping the last two characters gives "Courier New, 11", the
        ' name is the part before the comma, and the size starts two characters past it: 11.
        fntSize = strSettingsDefaultFont.Substring(0, strSettingsDefaultFont.Length - 2)
        fntType = fntSize.Substring(0, fntSize.IndexOf(","))
        Dim intFntSize As Single = CType(fntSize.Substring(fntSize.IndexOf(",") + 2), Single)
        ' With neither word "True", fntStyle stays Nothing, which is FontStyle.Regular.
        If arrStyle(0) = "True" And arrStyle(1) <> "True" Then fntStyle = FontStyle.Bold
        If arrStyle(1) = "True" And arrStyle(0) <> "True" Then fntStyle = FontStyle.Italic
        If arrStyle(0) = "True" And arrStyle(1) = "True" Then fntStyle = FontStyle.Italic Or FontStyle.Bold
        Dim fntDocFont As New Font(fntType, intFntSize, fntStyle)
        Dim strType As String = ""
        Dim strDisplayText As String = ""
        Dim colItem As New Color
        Me.lstMain.Font = fntDocFont

        For Each strItem As String In arrMenuData

            If strItem.Trim <> "" Then

                ' A line with no tab is shown as plain text: it gets an "i" type if it lacks one
                ' and NULL fields so the split below has selector, host and port.
                If strItem.Contains(vbTab) = False Then
                    If strItem.Trim.StartsWith("i") = False Then
                        strItem = "i" & strItem
                    End If
                    strItem &= vbTab & "NULL" & vbTab & "NULL" & vbTab
                Else
                    ' More than four fields means an extra Gopher+ field after the port: "1Docs
                    ' TAB /docs TAB myhost TAB 70 TAB +" splits into five, so the status bar shows
                    ' Gopher+.
                    Dim arrPreCalc() As String = strItem.Trim.Split(vbTab)
                    If arrPreCalc.Length > 4 Then
                        lblStatusBarType.Text = "Gopher+"
                        lblStatusBarType.ForeColor = System.Drawing.Color.DarkGreen
                    End If
                    ' The padding keeps arrLink(1) to arrLink(3) in range even when a line ends
                    ' early.
                    strItem &= vbTab & "NULL" & vbTab & "NULL" & vbTab & "NULL" & vbTab
                End If

                ' Trim drops the LF left at the start by the CR split, so the first character
                ' below is the item type and the rest the display text: "0Readme" gives type 0 and
                ' text Readme.
                Dim arrLink() As String = strItem.Trim.Split(vbTab)
                strType = arrLink(0).Substring(0, 1)
                strDisplayText = arrLink(0).Substring(1)

                Dim strLink As ListViewItem = Me.lstMain.Items.Add("")

                ' Each link type picks an image index, with 4 for any type not listed; info lines
                ' get no image and the plain text colour.
                If strType <> "i" Then
                    Select Case strType
                        Case "0", "d"
                            strLink.ImageIndex = 0
                        Case "1"
                            strLink.ImageIndex = 1
                        Case "3"
                            strLink.ImageIndex = 6
                        Case "4", "5", "6"
                            strLink.ImageIndex = 8
                        Case "7"
                            strLink.ImageIndex = 2
                        Case "8"
                            strLink.ImageIndex = 12
                        Case "g", "I", "p", ":"
                            strLink.ImageIndex = 7
                        Case "M", ";"
                            strLink.ImageIndex = 9
                        Case "s", "<"
                            strLink.ImageIndex = 11
                        Case "h"
                            strLink.ImageIndex = 3
                        Case "9"
                            strLink.ImageIndex = 5
                        Case Else
                            strLink.ImageIndex = 4
                    End Select
                    If strType <> "3" Then
                        ' The key is built from the row's own host, port and selector fields, the
                        ' second form ParseLink records, so a followed link keeps the visited
                        ' colour after a rebuild.
                        If Me.IsVisitedLink(arrLink(2) & vbTab & arrLink(3) & vbTab & arrLink(1)) = False Then
                            colItem = colLinks
                        Else
                            colItem = colVisited
                        End If
                    End If
                Else
                    colItem = colText
                End If

                ' SubItems(1) is the text column; column 0 holds only the icon.
                strLink.SubItems.Add(strDisplayText.TrimEnd)
                strLink.ForeColor = colItem

            End If

        Next

        Me.lblStatusBarMessage.Text = ""

        Me.lstMain.Focus()

    End Sub

    ''' <summary>
    ''' The Tag holds the button's state in upper case for btnNav_Click to act on; an unknown ID
    ''' sets the Tag but leaves the image as it was.
    ''' </summary>
    Sub SetNavButton(strID As String)
        Me.btnNav.Tag = strID.ToUpper
        Select Case strID.ToUpper
            Case "GO"
                Me.btnNav.Image = My.Resources.toolbar_go
            Case "STOP"
                Me.btnNav.Image = My.Resources.toolbar_stop
            Case "RELOAD"
                Me.btnNav.Image = My.Resources.toolbar_reload
        End Select
        Me.btnNav.Refresh()
    End Sub

    ''' <summary>
    ''' Appends a line to the log window, showing it if hidden, and scrolls to the end.
    ''' </summary>
    Sub Log(strText As String)
        With frmLog
            If .Visible = False Then .Visible = True
            .txtLog.Text &= strText & vbCrLf
            .txtLog.SelectionStart = .txtLog.Text.Length
            .txtLog.ScrollToCaret()
            .txtLog.Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Sends the selector with CRLF over a new TCP connection and gathers the reply line by line,
    ''' rejoined with CRLF. Reading stops at a line holding only ".", after 100 empty reads in a
    ''' row, or when Stop is pressed. Connect and read failures show a message and return "ERROR",
    ''' the value callers test for.
    ''' </summary>
    Function GetGopherMenu(strServer As String, intPort As Integer, strRequest As String) As String

        Dim blnKeepReading As Boolean = True
        Dim gRetVal As String = ""
        Dim intBytesRead As Integer = 0
        Dim nsStream As NetworkStream
        Dim srStream As StreamReader
        Dim tcpClient As New System.Net.Sockets.TcpClient()

        Try
            tcpClient.Connect(strServer, intPort)
        Catch ex As Exception
            MsgBox("Connection Error: " & ex.Message & vbCrLf & vbCrLf & "Host: " & strServer & ":" & intPort.ToString, MsgBoxStyle.Exclamation, APP_TITLE)
            Return "ERROR"
        End Try

        nsStream = tcpClient.GetStream()
        srStream = New StreamReader(nsStream)

        If nsStream.CanWrite And nsStream.CanRead Then
            ' For a search the request already holds selector TAB query; ASCII encoding turns any
            ' non-ASCII character into "?".
            Dim bytRequest() As Byte = System.Text.Encoding.ASCII.GetBytes(strRequest & vbCrLf)
            nsStream.Write(bytRequest, 0, bytRequest.Length)

            Dim bytResponse(256) As Byte
            Dim intTotalBytesRead As Integer = 0
            Dim strLine As String = ""
            Dim intNullCount As Integer = 0

            While blnKeepReading
                Try
                    strLine = srStream.ReadLine
                Catch ex As Exception
                    MsgBox("Connection Error: " & ex.Message & vbCrLf & vbCrLf & "Host: " & strServer & ":" & intPort.ToString, MsgBoxStyle.Exclamation, APP_TITLE)
                    tcpClient.Close()
                    Return "ERROR"
                End Try
                ' ReadLine returns Nothing once the server has closed, and VB's = treats Nothing
                ' and "" as equal, so end-of-stream reads and real empty lines both count here;
                ' any text line resets the count. The empty lines appended meanwhile are dropped
                ' later by BuildListView.
                If strLine = Nothing Then
                    intNullCount += 1
                Else
                    intNullCount = 0
                End If
                If intNullCount = 100 Then
                    blnKeepReading = False
                End If

                intTotalBytesRead += 256
                ' A lone "." is Gopher's end-of-menu mark and is not kept in the returned text.
                If strLine = "." Then
                    blnKeepReading = False
                Else
                    gRetVal &= strLine & vbCrLf
                End If

                ' Lets the window take a Stop click while the page comes in.
                Application.DoEvents()
                If blnDoStop = True Then blnKeepReading = False
            End While

            tcpClient.Close()
            Return gRetVal

        Else
            If nsStream.CanRead = False Then
                Call Log("cannot not write data to this stream")
                tcpClient.Close()
            Else
                If nsStream.CanWrite = False Then
                    Call Log("cannot read data from this stream")
                    tcpClient.Close()
                End If
            End If
        End If

        Return "ERROR"

    End Function

#End Region

#Region "List Control Methods"

    Private Sub lstMain_Click(sender As Object, e As System.EventArgs) Handles lstMain.Click
        ' Single Left Click
    End Sub

    Private Sub lstMain_DoubleClick(sender As Object, e As System.EventArgs) Handles lstMain.DoubleClick

    End Sub

    ''' <summary>
    ''' Shows the hovered row's target in the status bar; e.Item.Index is usable on arrMenuData
    ''' because the two line up row for row.
    ''' </summary>
    Private Sub lstMain_ItemMouseHover(sender As Object, e As System.Windows.Forms.ListViewItemMouseHoverEventArgs) Handles lstMain.ItemMouseHover
        If arrMenuData(e.Item.Index).Trim = "" Then Exit Sub
        ' Info lines, error lines and lines with no tab have no target, so the status bar is
        ' cleared for them.
        If arrMenuData(e.Item.Index).Contains(vbTab) = True And arrMenuData(e.Item.Index).Trim.Substring(0, 1) <> "i" And arrMenuData(e.Item.Index).Trim.Substring(0, 1) <> "3" Then
            ' Three extra tabs keep arrCalc(1) to arrCalc(3) in range for lines that stop early.
            Dim strCalc As String = arrMenuData(e.Item.Index) & vbTab & vbTab & vbTab
            Dim arrCalc() As String = strCalc.Split(vbTab)
            Dim strTemp As String = "gopher://"
            If arrMenuData(e.Item.Index).Trim.StartsWith("8") Then
                strTemp = "telnet://"
            End If
            If arrCalc(3) = "" Then arrCalc(3) = "70"
            ' A selector of "URL:" plus a target, with or without a leading slash, is shown as the
            ' target alone, since ParseLink hands those to the shell rather than to a Gopher
            ' server.
            If arrCalc(1).ToUpper.StartsWith("/URL:") Then arrCalc(1) = arrCalc(1).Substring(1)
            If arrCalc(1).ToUpper.StartsWith("URL:") Then
                strCalc = arrCalc(1).Substring(4)
            Else
                If arrCalc(1).StartsWith("/") = False Then arrCalc(1) = "/" & arrCalc(1)
                strCalc = strTemp & arrCalc(2) & ":" & arrCalc(3) & arrCalc(1)
            End If
            lblStatusBarMessage.Text = strCalc
        Else
            lblStatusBarMessage.Text = ""
        End If
    End Sub

    Private Sub lstMain_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstMain.MouseClick
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                If lstMain.SelectedIndices.Count > 0 Then
                    If My.Computer.Keyboard.CtrlKeyDown = False Then
                        Call ParseLink(arrMenuData(lstMain.SelectedIndices(0)))
                    Else
                        Dim strTemp As String = arrMenuData(lstMain.SelectedIndices(0)).Trim
                        ' Only type 1 lines with tab fields open in a new window; Ctrl-clicks on
                        ' other rows do nothing.
                        If strTemp.StartsWith("1") And strTemp.Contains(vbTab) Then
                            Dim arrCalc() As String = strTemp.Split(vbTab)
                            If arrCalc(3) = "" Then arrCalc(3) = "70"
                            strTemp = "gopher://" & arrCalc(2) & ":" & arrCalc(3) & arrCalc(1)
                            Dim strAppName As String
                            strAppName = Assembly.GetExecutingAssembly.Location
                            ' Same folder step as LaunchSetHandler: InStrRev's 1-based position
                            ' keeps the trailing backslash.
                            strAppName = strAppName.Substring(0, InStrRev(strAppName, "\")) & "GopherBrowser.exe"
                            Call RunApp(strAppName, strTemp)
                        End If
                    End If
                End If
            Case Windows.Forms.MouseButtons.Right
                If arrMenuData(lstMain.SelectedIndices(0)).Trim.Substring(0, 1) <> "i" Then
                    Call ShowLinkInformation(lstMain.SelectedIndices(0))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Fills the link details dialog from menu line intItemNo and acts on the button it closed
    ''' with, passed back through its Tag.
    ''' </summary>
    Public Sub ShowLinkInformation(intItemNo As Integer)
        Dim strItem As String = arrMenuData(intItemNo)
        ' Four extra tabs keep arrCalc(4), the Gopher+ field, in range; a line without one shows
        ' No and disables the details button.
        strItem &= vbTab & vbTab & vbTab & vbTab

        Dim arrCalc() As String = strItem.Split(vbTab)
        arrCalc(0) = arrCalc(0).Trim

        If arrCalc(3) = "" Then arrCalc(3) = "70"

        frmLinkDetails.lblType.Text = arrCalc(0).Substring(0, 1)
        frmLinkDetails.lblText.Text = arrCalc(0).Substring(1)
        frmLinkDetails.lblSelector.Text = arrCalc(1)
        frmLinkDetails.lblServer.Text = arrCalc(2)
        frmLinkDetails.lblPort.Text = arrCalc(3)
        If arrCalc(4) <> "" Then
            frmLinkDetails.lblGplus.Text = "Yes"
            frmLinkDetails.btnDetails.Enabled = True
        Else
            frmLinkDetails.lblGplus.Text = "No"
            frmLinkDetails.btnDetails.Enabled = False
        End If

        ' Cleared before showing, so a Tag left from an earlier use of the dialog cannot start a
        ' download.
        frmLinkDetails.Tag = ""
        frmLinkDetails.ShowDialog()
        If frmLinkDetails.Tag = "DOWNLOAD" Then
            ' Download fetches the item as type 9, a binary file, whatever its listed type.
            Call DownloadFile(arrCalc(2), arrCalc(3), arrCalc(1), "9")
        End If
        If frmLinkDetails.Tag = "DETAILS" Then
            ' Details asks for the same selector with "<#TAB#>!" appended, fetched as text type 0.
            Call DownloadFile(arrCalc(2), arrCalc(3), arrCalc(1) & "<#TAB#>!", "0")
        End If
    End Sub

    Private Sub lstMain_MouseEnter(sender As Object, e As System.EventArgs) Handles lstMain.MouseEnter
        lblStatusBarMessage.Text = ""
    End Sub

    Private Sub lstMain_MouseLeave(sender As Object, e As System.EventArgs) Handles lstMain.MouseLeave
        lblStatusBarMessage.Text = ""
    End Sub

    Private Sub lstMain_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstMain.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Follows one raw menu line: rows with no tab, info rows and error rows are ignored, host,
    ''' port and selector are normalised, and the type decides between fetching a menu, prompting
    ''' for a search, opening telnet or a URL, or downloading. The link is then recorded as visited
    ''' under two keys.
    ''' </summary>
    Sub ParseLink(strLinkInfo As String)

        If strLinkInfo.Contains(vbTab) = False Then Exit Sub
        If strLinkInfo.Trim.Substring(0, 1) = "i" Then Exit Sub
        If strLinkInfo.Trim.Substring(0, 1) = "3" Then Exit Sub

        ' Recolours the clicked row at once; SubItems(0) is the item itself, so this sets the
        ' row's text colour.
        lstMain.SelectedItems(0).SubItems(0).ForeColor = System.Drawing.ColorTranslator.FromHtml(strSettingsColorVisited)
        Dim arrLink() As String
        arrLink = strLinkInfo.Trim.Split(vbTab)
        If arrLink.Length < 4 Then Exit Sub
        Dim strType As String = arrLink(0).Substring(0, 1)
        Dim strDisplayText As String = arrLink(0).Substring(1)
        Dim strRequest As String = ""
        Dim intPort As Integer = 0
        Dim strServer As String = ""

        strServer = arrLink(2)
        ' Val reads the leading digits and gives 0 for an empty or non-numeric port, which becomes
        ' 70 below.
        intPort = Val(arrLink(3))
        strRequest = arrLink(1)
        ' Selectors get a leading slash, except for type h, whose "URL:" selector is tested below.
        If strRequest.StartsWith("/") = False And strType <> "h" Then strRequest = "/" & strRequest
        If intPort = 0 Then intPort = 70

        ' A selector whose third character is a slash, such as "/1/docs", loses its first two
        ' characters and becomes "/docs".
        If strRequest.Length > 2 Then
            If strRequest.Substring(2, 1) = "/" And strRequest.Substring(0, 1) = "/" Then
                strRequest = strRequest.Substring(2)
            End If
        End If

        Select Case strType
            Case "1"
                Call FetchMenu(strServer, intPort, strRequest, True)
                strLastLinkText = strDisplayText
            Case "3"
                Exit Sub
            Case "7"
                ' InputBox returns "" on Cancel, so cancelling or entering nothing sends no
                ' search. The query goes after a tab, and the results are not added to history.
                Dim strParameter As String = InputBox(strDisplayText, APP_TITLE)
                If strParameter = "" Then Exit Sub
                Call FetchMenu(strServer, intPort, strRequest & vbTab & strParameter, False)
                strLastLinkText = strDisplayText
            Case "8"
                Call LaunchFile("telnet://" & strServer & ":" & intPort.ToString)
            Case "0", "g", "I", "p", "m", "s", "d", ":", ";", "<"
                Call DownloadFile(strServer, intPort, strRequest, strType)
            Case "h"
                If strRequest.ToUpper.StartsWith("/URL:") Then strRequest = strRequest.Substring(1)
                If strRequest.ToUpper.StartsWith("URL:") Then
                    Dim strTarget As String = strRequest.Substring(4).Trim
                    Dim uriTarget As Uri = Nothing
                    ' Only absolute http, https, ftp, mailto or gopher targets reach the shell;
                    ' anything else is dropped without a message.
                    If Uri.TryCreate(strTarget, UriKind.Absolute, uriTarget) AndAlso (uriTarget.Scheme = Uri.UriSchemeHttp OrElse uriTarget.Scheme = Uri.UriSchemeHttps OrElse uriTarget.Scheme = Uri.UriSchemeFtp OrElse uriTarget.Scheme = Uri.UriSchemeMailto OrElse uriTarget.Scheme = Uri.UriSchemeGopher) Then
                        Call LaunchFile(strTarget)
                    End If
                Else
                    Call DownloadFile(strServer, intPort, strRequest, strType)
                End If
            Case Else
                Call DownloadFile(strServer, intPort, strRequest, strType)
        End Select

        ' The normalised form: "1Docs TAB docs TAB myhost TAB 70" is stored as "myhost TAB 70 TAB
        ' /docs", while the raw key below is "myhost TAB 70 TAB docs".
        Call AddVisitedLink(strServer & vbTab & intPort & vbTab & strRequest)
        ' BuildListView looks a link up by its menu line's own fields, so those are recorded too.
        Call AddVisitedLink(arrLink(2) & vbTab & arrLink(3) & vbTab & arrLink(1))

    End Sub

#End Region

#Region "Main Form Functions"

    Private Sub frmMain_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Call ResizeControls()
    End Sub

    ''' <summary>
    ''' Lays out the controls by hand: the list fills the client area from 67 pixels down to the
    ''' status strip, and the address box stretches to 10 pixels short of the Go button, which sits
    ''' 35 pixels from the right edge.
    ''' </summary>
    Sub ResizeControls()
        Me.lstMain.Left = 0
        Me.lstMain.Top = 67
        Me.lstMain.Width = Me.ClientSize.Width
        Me.lstMain.Height = Me.ClientSize.Height - Me.lstMain.Top - Me.StatusStrip1.Height
        Me.btnNav.Left = Me.ClientSize.Width - 35
        Me.txtAddress.Width = Me.ClientSize.Width - Me.txtAddress.Left - Me.btnNav.Width - 10
        Me.lblStatusBarMessage.Width = Me.ClientSize.Width - 80
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Cleared so a bookmark added from the home page takes its title from the host.
        strLastLinkText = ""
        Call FetchHomepage()
    End Sub

    Sub FetchHomepage()
        Call ParseAddressBar(strSettingsHomePage, True)
    End Sub

    Private Sub frmMain_ResizeEnd(sender As Object, e As System.EventArgs) Handles Me.ResizeEnd
        ' The list is rebuilt only when the drag ends, since BuildListView sizes the text column
        ' from the list's width.
        If Me.Visible = True Then Call BuildListView(strMenuData)
        ' Only the normal window size is stored, so a maximised or minimised window does not
        ' overwrite it.
        If Me.WindowState = FormWindowState.Normal Then
            Call SaveWindowMetrics()
        End If
    End Sub

#End Region

#Region "Text Box Functions"

    Private Sub txtAddress_Click(sender As Object, e As System.EventArgs) Handles txtAddress.Click
        ' The first click after focus selects the whole address; later clicks place the caret
        ' until the box loses focus.
        If txtAddress.Text <> "" And blnTxtAddressFocus = False Then txtAddress.SelectAll()
        blnTxtAddressFocus = True
    End Sub

    Private Sub txtAddress_GotFocus(sender As Object, e As System.EventArgs) Handles txtAddress.GotFocus
        ' Black text shows the box is active, and the list selection is cleared.
        txtAddress.ForeColor = Color.Black
        lstMain.SelectedItems.Clear()
    End Sub

    Private Sub txtAddress_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.vbCr Then
            ' Enter Pressed
            e.Handled = True
            ' Enter navigates and adds to history; marking the key handled keeps the box from
            ' taking it.
            Call ParseAddressBar(txtAddress.Text, True)
        End If
    End Sub

    Private Sub txtAddress_LostFocus(sender As Object, e As System.EventArgs) Handles txtAddress.LostFocus
        txtAddress.ForeColor = Color.Gray
        blnTxtAddressFocus = False
    End Sub

    ''' <summary>
    ''' Any change, including ones made in code, switches the button to GO.
    ''' </summary>
    Private Sub txtAddress_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAddress.TextChanged
        Me.SetNavButton("GO")
    End Sub

    ''' <summary>
    ''' Hands a URL or file to the shell's registered handler with the open verb; failures are
    ''' shown, not thrown.
    ''' </summary>
    Sub LaunchFile(strFileName As String)
        Dim myProcess As New Process
        With myProcess.StartInfo
            .FileName = strFileName
            .UseShellExecute = True
            .Verb = "open"
        End With
        Try
            myProcess.Start()
        Catch ex As Exception
            MsgBox("Unable to open file: " & strFileName & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, APP_TITLE)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a program directly with the given arguments; used to open more browser windows.
    ''' </summary>
    Sub RunApp(strAppName As String, Optional strParam As String = "")
        Dim myProcess As New Process
        With myProcess.StartInfo
            .FileName = strAppName
            .Arguments = strParam
        End With
        Try
            myProcess.Start()
        Catch ex As Exception
            MsgBox("Unable to open file: " & strAppName & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, APP_TITLE)
        End Try
    End Sub

    Private Sub btnNav_Click(sender As System.Object, e As System.EventArgs) Handles btnNav.Click
        ' STOP only sets the flag, which GetGopherMenu's loop sees after its next line. RELOAD
        ' refetches without a new history entry; GO adds one.
        Select Case btnNav.Tag.ToString.ToUpper
            Case "STOP"
                blnDoStop = True
            Case "RELOAD"
                Call ParseAddressBar(txtAddress.Text, False)
            Case "GO"
                Call ParseAddressBar(txtAddress.Text, True)
        End Select
    End Sub

    Sub ParseAddressBar(strAddress As String, blnAddToHistory As Boolean)
        strAddress = strAddress.Trim
        Dim arrAddress() As String = New String() {}
        Dim intPort As Integer
        Dim strSelector As String
        Dim strSet() As String = New String() {}
        Dim strServer As String = ""
        intPort = 70
        strSelector = ""

        ' A bare word such as cats has no slash or dot and goes to the search branch.
        If strAddress.ToLower.StartsWith("gopher://") Or strAddress.Contains("/") Or strAddress.Contains(".") Then
            If strAddress.ToLower.StartsWith("gopher://") = False Then
                strAddress = "gopher://" & strAddress
                txtAddress.Text = strAddress
            End If
            strAddress = strAddress.Substring(9)
            ' myhost:70 becomes myhost:70/, so the server part splits off and the selector is "/".
            If strAddress.Contains("/") = False Then strAddress &= "/"
            arrAddress = strAddress.Split("/")
            strServer = arrAddress(0).Trim
            ' The selector is everything after the server part, keeping its leading slash.
            strSelector = strAddress.Substring(strServer.Length)
            ' Adding :70 makes sure the split below has a port part.
            If Not strServer.Contains(":") Then
                strServer = strServer & ":70"
            End If
            strSet = strServer.Split(":")
            strServer = strSet(0)
            Try
                intPort = Val(strSet(1))
            Catch ex As Exception
                intPort = 70
            End Try

            ' Val gives 0 for an empty or non-numeric port, as in "myhost:", and 0 is taken as 70.
            If intPort = 0 Then intPort = 70
            Dim strType = "1"

            If strSelector.Length > 2 Then
                If strSelector.Substring(2, 1) = "/" Then
                    strType = strSelector.Substring(1, 1)
                    strSelector = strSelector.Substring(2)
                End If
            End If

            ' Menus and searches are fetched and shown; a type 7 address in the bar is sent as its
            ' selector, with no prompt for a query.
            If strType = "1" Or strType = "7" Then
                FetchMenu(strServer, intPort, strSelector, blnAddToHistory)
            Else
                Call DownloadFile(strServer, intPort, strSelector, strType)
                Exit Sub
            End If
        Else
            Dim strText As String
            ' A plus stands for a space: red+fish gives a selector ending in the search page's "?"
            ' followed by "red fish". The query is read from the address box itself.
            strText = strSettingsSearchPage & Me.txtAddress.Text.Trim.Replace("+", " ")
            ' A search page not written as a gopher address is read as one, so the call below takes
            ' the address branch and does not come back here.
            If strText.ToLower.StartsWith("gopher://") = False Then strText = "gopher://" & strText
            ParseAddressBar(strText, True)
        End If
    End Sub

#End Region

#Region "History Functions"

    Sub AddToHistory(strServer As String, intPort As Integer, strRequest As String)
        If strRequest.StartsWith("/") = False Then strRequest = "/" & strRequest
        If intHistoryPointer = 100 Then
            For intLoop = 1 To 100
                arrHistory(intLoop - 1) = arrHistory(intLoop)
            Next
            intHistoryPointer = 99
        End If
        If intHistoryPointer <= 99 Then
            intHistoryPointer += 1
            arrHistory(intHistoryPointer) = "gopher://" & strServer & ":" & intPort & strRequest
        End If
    End Sub

    ''' <summary>
    ''' Steps the pointer back one and returns that entry, the page before the current one; at 0 or
    ''' -1 it returns "" and the pointer stays put.
    ''' </summary>
    Function GetFromHistory() As String
        Dim strTemp As String = ""
        If intHistoryPointer > 0 Then
            intHistoryPointer -= 1
            strTemp = arrHistory(intHistoryPointer)
        End If
        Return strTemp
    End Function

    Sub CheckHistory()
        ' Back is greyed when the current page is the first entry.
        If intHistoryPointer = 0 Then
            btnBack.Image = My.Resources.toolbar_back_grey2
        Else
            btnBack.Image = My.Resources.toolbar_back
        End If

        Dim arrTemp() As String = Me.txtAddress.Text.TrimEnd("/").Split("/")
        If arrTemp.Length < 4 Then
            btnUp.Image = My.Resources.toolbar_up_grey2
        Else
            btnUp.Image = My.Resources.toolbar_up
        End If
        btnBack.Refresh()
    End Sub

    Private Sub btnBack_Click(sender As System.Object, e As System.EventArgs) Handles btnBack.Click, PreviousMToolStripMenuItem.Click
        Dim strTemp As String = ""
        strTemp = GetFromHistory()
        If strTemp <> "" Then
            strLastLinkText = ""
            txtAddress.Text = strTemp
            txtAddress.Refresh()
            ' Reloads without adding to history, so the pointer stays on the page just reached.
            Call ParseAddressBar(strTemp, False)
        End If
    End Sub

    Private Sub btnUp_Click(sender As System.Object, e As System.EventArgs) Handles btnUp.Click
        Call GotoUpOneLevel()
    End Sub

    Sub GotoUpOneLevel()
        Dim strTemp As String = Me.txtAddress.Text
        If strTemp.ToLower.StartsWith("gopher://") Then strTemp = strTemp.Substring(9)
        strTemp = strTemp.TrimEnd("/")
        Dim arrTemp() As String = strTemp.Split("/")
        If arrTemp.Length > 1 Then
            strTemp = ""
            For intLoop = 0 To arrTemp.Length - 2
                strTemp &= arrTemp(intLoop) & "/"
            Next
            strTemp = strTemp.TrimEnd("/")
            txtAddress.Text = "gopher://" & strTemp
            Call ParseAddressBar(txtAddress.Text, True)
            strLastLinkText = ""
        End If
    End Sub

#End Region

#Region "Menu Bar Functions"

    Private Sub GopherToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GopherToolStripMenuItem.Click

    End Sub

    Sub DownloadFile(strRemoteServer As String, intPort As Integer, strRemoteRequest As String, strRemoteType As String)
        ' Each call opens its own non-modal downloader, so several downloads can run at once; the
        ' item goes over as host, port, selector and type joined by tabs.
        Dim frmDown As New frmDownloader
        frmDown.RemoteFile = strRemoteServer & vbTab & intPort.ToString & vbTab & strRemoteRequest & vbTab & strRemoteType
        frmDown.Show()
        frmDown.Focus()
        frmDown.Refresh()
    End Sub

    Function GetTempPath() As String
        Dim strTempPath As String
        ' Folder ~gopher under the TEMP directory, created whenever it is missing.
        strTempPath = Environment.GetEnvironmentVariable("TEMP") & "\~gopher"
        If Directory.Exists(strTempPath) = False Then
            Directory.CreateDirectory(strTempPath)
        End If
        Return strTempPath
    End Function

    ''' <summary>
    ''' Deletes the temp folder and everything in it; errors such as files still in use are ignored.
    ''' </summary>
    Sub DeleteTempPath()
        Dim strTempPath As String = GetTempPath()
        Try
            Directory.Delete(strTempPath, True)
        Catch ex As Exception

        End Try

    End Sub

    Sub AddVisitedLink(strLinkText As String)
        ' Keys are lower-cased on the way in and on lookup, so matching ignores case and each key
        ' is stored once.
        If lstVisitedLinks.Contains(strLinkText.ToLower) = False Then lstVisitedLinks.Add(strLinkText.ToLower)
    End Sub

    Function IsVisitedLink(strLinkText As String) As Boolean
        Dim blnSearch As Boolean = False
        If lstVisitedLinks.Contains(strLinkText.ToLower) = True Then blnSearch = True
        Return blnSearch
    End Function

    Private Sub AboutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Call ShowAboutDialog()
    End Sub

    Sub ShowAboutDialog()
        frmAbout.ShowDialog()
    End Sub

    Private Sub GotoHomepageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GotoHomepageToolStripMenuItem.Click
        Call FetchHomepage()
    End Sub

    Private Sub GoUpOneLevelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GoUpOneLevelToolStripMenuItem.Click
        Call GotoUpOneLevel()
    End Sub

    Private Sub NewWindowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewWindowToolStripMenuItem.Click
        ' Starts another copy of this program with no address; it opens its home page if Autoload
        ' is on.
        Call RunApp(Assembly.GetExecutingAssembly.Location, "")
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' The temp folder is removed before End stops the program.
        Call DeleteTempPath()
        End
    End Sub

    Private Sub EditToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditToolStripMenuItem.Click

    End Sub

    Private Sub CopyAllToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyAllToolStripMenuItem.Click
        Clipboard.SetText(Me.BuildCleanMenu(strMenuData))
    End Sub

    ''' <summary>
    ''' Turns raw menu text into the display text alone, one line per input line: "0Readme TAB /r
    ''' TAB myhost TAB 70" becomes "Readme". Blank lines stay blank, and the LF left at each line
    ''' start by the CR split is trimmed off.
    ''' </summary>
    Function BuildCleanMenu(strRawMenuData As String) As String
        Dim strCleanMenu As String = ""
        Dim arrLinesBreak() As String = New String() {}
        Dim arrSplit() As String = New String() {}
        Dim strTempStr As String = ""

        arrLinesBreak = strRawMenuData.Split(vbCr)
        For Each strLine As String In arrLinesBreak
            strLine &= vbTab & vbTab & vbTab
            arrSplit = strLine.Split(vbTab)
            strTempStr = arrSplit(0).Trim
            If strTempStr <> "" Then strTempStr = strTempStr.Substring(1)
            strCleanMenu &= strTempStr & vbCrLf
        Next

        Return strCleanMenu

    End Function

    Private Sub CopySelectedLineToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopySelectedLineToolStripMenuItem.Click
        If (lstMain.SelectedItems.Count > 0) And (lstMain.Focus = True) Then
            ' SubItems(1) is the display text column built by BuildListView.
            Dim strSelText = lstMain.SelectedItems(0).SubItems(1).Text.Trim
            If strSelText.Length <> 0 Then Clipboard.SetText(strSelText)
        ElseIf (txtAddress.Focus = True) Then
            Clipboard.SetText(txtAddress.SelectedText)
        End If
    End Sub

    Sub SaveMenuAs()
        Dim strFilename As String = txtAddress.Text.ToLower
        strFilename = strFilename.Replace("gopher://", "")
        strFilename = CleanFileName(strFilename)
        strFilename = strFilename.TrimEnd("_")
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SaveFileDialog1.Filter = "Plain Text File|*.txt|Gophermap Source|*.gfr"
        SaveFileDialog1.FileName = strFilename

        Dim drMbResult As DialogResult
        drMbResult = SaveFileDialog1.ShowDialog
        If drMbResult = DialogResult.OK Then
            Try
                Using srWriteFile As New StreamWriter(SaveFileDialog1.FileName)
                    ' A .txt file gets the display text only, via BuildCleanMenu; any other name,
                    ' such as a .gfr, gets the server's raw menu lines.
                    If SaveFileDialog1.FileName.ToLower.EndsWith(".txt") Then
                        srWriteFile.Write(BuildCleanMenu(strMenuData))
                    Else
                        srWriteFile.Write(strMenuData)
                    End If
                End Using
            Catch ex As Exception
                MsgBox("Cannot save to file." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, APP_TITLE)
            End Try
        End If
    End Sub

    Sub CreateShortcut()
        Dim strFilename As String = txtAddress.Text.ToLower
        strFilename = strFilename.Replace("gopher://", "")
        strFilename = CleanFileName(strFilename)
        strFilename = strFilename.Replace(".", "-").Replace(" ", "_")
        strFilename = strFilename.TrimEnd("_")
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SaveFileDialog1.Filter = "Internet Shortcut|*.url"
        SaveFileDialog1.FileName = strFilename

        Dim drMbResult As DialogResult
        drMbResult = SaveFileDialog1.ShowDialog
        If drMbResult = DialogResult.OK Then
            Try
                Using srWriteFile As New StreamWriter(SaveFileDialog1.FileName)
                    If SaveFileDialog1.FileName.ToLower.EndsWith(".url") Then
                        srWriteFile.WriteLine("[InternetShortcut]")
                        ' The address is written lower-cased, with each space as %20.
                        srWriteFile.WriteLine("URL=" & txtAddress.Text.ToLower.Replace(" ", "%20"))
                    End If
                End Using
            Catch ex As Exception
                MsgBox("Cannot save to file." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, APP_TITLE)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Replaces each character Windows forbids in file names with an underscore.
    ''' </summary>
    Function CleanFileName(strFileName As String) As String
        Dim strCleanName As String = strFileName
        Dim arrIllegal() As String = New String() {}
        arrIllegal = New String() {"\", "/", ":", "*", "?", """", "<", ">", "|"}
        For Each strIllegal As String In arrIllegal
            strCleanName = strCleanName.Replace(strIllegal, "_")
        Next
        Return strCleanName
    End Function

    Private Sub SaveAsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Call SaveMenuAs()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Dim printStatus As DialogResult
        printStatus = PrintDialog1.ShowDialog()
        If printStatus = DialogResult.OK Then
            ' PrintPage reads its text from TextBox1, so it is filled before printing starts.
            TextBox1.Text = BuildCleanMenu(strMenuData)
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Prints one page of TextBox1 per call, setting HasMorePages until the text runs out. The
    ''' position reached is kept in the chars and _tindex fields between calls and put back to 0
    ''' after the last page, so the next print or preview starts at the top. With WordWrap off it
    ''' prints whole lines, clipped with an ellipsis; with it on it measures how much text fits and
    ''' breaks at a space or line feed.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim txtLine As Integer
        Dim bounds As Rectangle
        Dim stringRect As Integer
        Dim formatRange As StringFormat
        Dim fill, lines, printHeight, X, Y, printWidth As Integer
        Dim fnt As Font = New Font("Courier New", 9)
        With PrintDocument1.DefaultPageSettings
            printHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            printWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            X = PrintDocument1.DefaultPageSettings.Margins.Left
            Y = PrintDocument1.DefaultPageSettings.Margins.Top
        End With
        PrintDocument1.DocumentName = APP_TITLE

        ' PaperSize does not swap with orientation, so in landscape the printable width and height
        ' are swapped here.
        If PrintDocument1.DefaultPageSettings.Landscape Then
            fill = printHeight
            printHeight = printWidth
            printWidth = fill
        End If

        ' Number of whole font-height rows that fit the printable height, rounded.
        lines = Math.Round(printHeight / fnt.Height)
        bounds = New Rectangle(X, Y, printWidth, printHeight)
        Dim i As Integer
        Dim r As RectangleF

        If TextBox1.WordWrap = False Then
            formatRange = New StringFormat(StringFormatFlags.NoWrap)
            formatRange.Trimming = StringTrimming.EllipsisWord
            ' Prints from line _tindex to the page's last row, or to the text's last line if that
            ' comes first, each in its own row one font height tall.
            For i = _tindex To Math.Min(_tindex + lines - 1, TextBox1.Lines.Length - 1)
                e.Graphics.DrawString(TextBox1.Lines(i), fnt, Brushes.Black, New RectangleF(X, Y + fnt.Height * (i - _tindex), printWidth, fnt.Height), formatRange)
            Next
            _tindex += lines
            If _tindex >= TextBox1.Lines.Length Then
                e.HasMorePages = False
                _tindex = 0
            Else
                e.HasMorePages = True
            End If
        Else
            formatRange = New StringFormat(StringFormatFlags.LineLimit)
            ' MeasureString reports in stringRect how many characters from position chars fit the
            ' printable area.
            e.Graphics.MeasureString(Mid(TextBox1.Text, chars + 1), fnt, New SizeF(printWidth, printHeight), formatRange, stringRect, lines)
            If chars + stringRect < TextBox1.Text.Length Then
                ' If the page would end inside a word, stringRect steps back to the last space or
                ' line feed, and the +1 below keeps that character on this page: if 120 characters
                ' fit and the last space is at offset 115, the page takes 116.
                If TextBox1.Text.Substring(chars + stringRect, 1) <> " " And TextBox1.Text.Substring(chars + stringRect, 1) <> vbLf Then
                    While stringRect > 0
                        If TextBox1.Text.Substring(chars + stringRect, 1) = " " Or TextBox1.Text.Substring(chars + stringRect, 1) = vbLf Then
                            Exit While
                        End If
                        stringRect -= 1
                    End While
                    stringRect += 1
                End If

            End If

            e.Graphics.DrawString(TextBox1.Text.Substring(chars, stringRect), fnt, Brushes.Black, bounds, formatRange)
            chars += stringRect

            If chars < TextBox1.Text.Length Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                ' Reset for the next print job.
                chars = 0
            End If
        End If
        fnt.Dispose()
        formatRange.Dispose()
    End Sub

    ''' <summary>
    ''' Character offset reached in TextBox1.Text, used when WordWrap is on.
    ''' </summary>
    Dim chars As Integer = 0
    ''' <summary>
    ''' Line index reached in TextBox1.Lines, used when WordWrap is off.
    ''' </summary>
    Dim _tindex As Integer = 0

    Private Sub PrintPreviewToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        ' The preview drives the same PrintPage handler, so it needs TextBox1 filled first.
        TextBox1.Text = BuildCleanMenu(strMenuData)
        With PrintPreviewDialog1
            .Width = Me.Width
            .Height = Me.Height
        End With
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        Call ShowSettings()
    End Sub

    ''' <summary>
    ''' Copies the current settings into frmSettings and shows it; on Apply it reads them back as
    ''' strings, saves them and redraws the page, and on Reset it restores and saves the defaults.
    ''' </summary>
    Sub ShowSettings()

        frmSettings.Tag = ""
        Dim arrStyle() As String
        Dim fntStyle As FontStyle = Nothing
        arrStyle = strSettingsDefaultFontStyle.Split("|")
        Dim fntType, fntSize As String
        fntSize = strSettingsDefaultFont.Substring(0, strSettingsDefaultFont.Length - 2)
        fntType = fntSize.Substring(0, fntSize.IndexOf(","))
        ' The sample label is drawn at size 10; the stored size is shown in its text.
        Dim intFntSize As Single = 10
        If arrStyle(0) = "True" And arrStyle(1) <> "True" Then fntStyle = FontStyle.Bold
        If arrStyle(1) = "True" And arrStyle(0) <> "True" Then fntStyle = FontStyle.Italic
        If arrStyle(0) = "True" And arrStyle(1) = "True" Then fntStyle = FontStyle.Italic Or FontStyle.Bold
        Dim fntDocFont As New Font(fntType, intFntSize, fntStyle)

        With frmSettings
            .txtHomePage.Text = strSettingsHomePage
            ' The "True" or "False" string converts to the checkbox's Boolean.
            .chkAutoload.Checked = strSettingsAutoload
            .txtSearchPage.Text = strSettingsSearchPage
            .lblDefaultFont.Text = strSettingsDefaultFont
            .lblDefaultFont.Font = fntDocFont
            .btnColorText.BackColor = System.Drawing.ColorTranslator.FromHtml(strSettingsColorText)
            .btnColorBackground.BackColor = System.Drawing.ColorTranslator.FromHtml(strSettingsColorBackground)
            .btnColorLinks.BackColor = System.Drawing.ColorTranslator.FromHtml(strSettingsColorLinks)
            .btnColorVisited.BackColor = System.Drawing.ColorTranslator.FromHtml(strSettingsColorVisited)
        End With

        frmSettings.ShowDialog()
        If frmSettings.Tag = "Apply" Then
            With frmSettings
                strSettingsHomePage = .txtHomePage.Text.Trim
                strSettingsAutoload = .chkAutoload.Checked.ToString
                strSettingsSearchPage = .txtSearchPage.Text.Trim
                strSettingsDefaultFont = .lblDefaultFont.Text
                ' Written back in the same "Bold|Italic" form BuildListView splits.
                strSettingsDefaultFontStyle = .lblDefaultFont.Font.Bold.ToString & "|" & .lblDefaultFont.Font.Italic.ToString
                strSettingsColorText = System.Drawing.ColorTranslator.ToHtml(.btnColorText.BackColor)
                strSettingsColorBackground = System.Drawing.ColorTranslator.ToHtml(.btnColorBackground.BackColor)
                strSettingsColorLinks = System.Drawing.ColorTranslator.ToHtml(.btnColorLinks.BackColor)
                strSettingsColorVisited = System.Drawing.ColorTranslator.ToHtml(.btnColorVisited.BackColor)
            End With

            ' The search page is made to end in "?", so a query is appended right after it.
            If strSettingsSearchPage.Trim.EndsWith("?") = False Then strSettingsSearchPage &= "?"

            Call SaveSettings()
            Call BuildListView(strMenuData)
        End If

        If frmSettings.Tag = "Reset" Then
            ' LoadSettings(True) sets the defaults and saves them over the stored values.
            Call LoadSettings(True)
            Call BuildListView(strMenuData)
        End If

    End Sub

    ''' <summary>
    ''' Sets every setting to its default, then either saves those defaults, on a first run or when
    ''' forced, or replaces each with its stored value. A missing FirstRun value reads as "yes"; a
    ''' missing single value keeps its default.
    ''' </summary>
    Sub LoadSettings(blnForce As Boolean)
        strSettingsHomePage = "gopher://gopher.floodgap.com:70/"
        strSettingsAutoload = "True"
        strSettingsSearchPage = "gopher://gopher.floodgap.com:70/v2/vs?"
        strSettingsDefaultFont = "Courier New, 11pt"
        strSettingsDefaultFontStyle = "False|False"
        strSettingsColorText = System.Drawing.ColorTranslator.ToHtml(Color.Black)
        strSettingsColorBackground = System.Drawing.ColorTranslator.ToHtml(Color.White)
        strSettingsColorLinks = System.Drawing.ColorTranslator.ToHtml(Color.Blue)
        strSettingsColorVisited = System.Drawing.ColorTranslator.ToHtml(Color.Purple)
        strSettingsDefaultCheck = "True"

        Dim strIsFirstRun As String = "no"
        If blnForce = False Then
            strIsFirstRun = GetRegKey("HKCU", strSettingsKeyPath, "FirstRun", "yes")
        Else
            strIsFirstRun = "yes"
        End If
        If strIsFirstRun = "yes" Then
            Call SaveSettings()
        Else
            strSettingsHomePage = GetRegKey("HKCU", strSettingsKeyPath, "HomePage", strSettingsHomePage)
            strSettingsAutoload = GetRegKey("HKCU", strSettingsKeyPath, "Autoload", strSettingsAutoload)
            strSettingsSearchPage = GetRegKey("HKCU", strSettingsKeyPath, "SearchPage", strSettingsSearchPage)
            strSettingsDefaultFont = GetRegKey("HKCU", strSettingsKeyPath, "DefaultFont", strSettingsDefaultFont)
            strSettingsDefaultFontStyle = GetRegKey("HKCU", strSettingsKeyPath, "DefaultFontStyle", strSettingsDefaultFontStyle)
            strSettingsColorText = GetRegKey("HKCU", strSettingsKeyPath, "ColorText", strSettingsColorText)
            strSettingsColorBackground = GetRegKey("HKCU", strSettingsKeyPath, "ColorBackground", strSettingsColorBackground)
            strSettingsColorLinks = GetRegKey("HKCU", strSettingsKeyPath, "ColorLinks", strSettingsColorLinks)
            strSettingsColorVisited = GetRegKey("HKCU", strSettingsKeyPath, "ColorVisited", strSettingsColorVisited)
            strSettingsDefaultCheck = GetRegKey("HKCU", strSettingsKeyPath, "DefaultCheck", strSettingsDefaultCheck)
        End If
    End Sub

    Sub SaveSettings()
        ' The key path is created one level at a time: the second part under the first, then the
        ' third under those two.
        Dim arrRegKey() As String = strSettingsKeyPath.Split("\")
        CreateRegSubKey("HKCU", arrRegKey(0), arrRegKey(1))
        CreateRegSubKey("HKCU", arrRegKey(0) & "\" & arrRegKey(1), arrRegKey(2))
        ' FirstRun becomes "no" so the next LoadSettings reads stored values instead of rewriting
        ' defaults.
        SetRegKey("HKCU", strSettingsKeyPath, "FirstRun", "no")
        SetRegKey("HKCU", strSettingsKeyPath, "HomePage", strSettingsHomePage)
        SetRegKey("HKCU", strSettingsKeyPath, "Autoload", strSettingsAutoload)
        SetRegKey("HKCU", strSettingsKeyPath, "SearchPage", strSettingsSearchPage)
        SetRegKey("HKCU", strSettingsKeyPath, "DefaultFont", strSettingsDefaultFont)
        SetRegKey("HKCU", strSettingsKeyPath, "DefaultFontStyle", strSettingsDefaultFontStyle)
        SetRegKey("HKCU", strSettingsKeyPath, "ColorText", strSettingsColorText)
        SetRegKey("HKCU", strSettingsKeyPath, "ColorBackground", strSettingsColorBackground)
        SetRegKey("HKCU", strSettingsKeyPath, "ColorLinks", strSettingsColorLinks)
        SetRegKey("HKCU", strSettingsKeyPath, "ColorVisited", strSettingsColorVisited)
        SetRegKey("HKCU", strSettingsKeyPath, "DefaultCheck", strSettingsDefaultCheck)
    End Sub

    Sub SaveWindowMetrics()
        ' Stored as "Top:Left:Width:Height", for example "100:200:800:600".
        Dim strString As String = Me.Top & ":" & Me.Left & ":" & Me.Width & ":" & Me.Height
        SetRegKey("HKCU", strSettingsKeyPath, "MainWindowInfo", strString)
    End Sub

    Sub LoadWindowMetrics()
        ' The current geometry is the fallback, so with nothing stored the window keeps its place
        ' and size; each stored part converts from text to an integer.
        Dim strString As String = Me.Top & ":" & Me.Left & ":" & Me.Width & ":" & Me.Height
        Dim arrPos() As String = New String() {}
        strString = GetRegKey("HKCU", strSettingsKeyPath, "MainWindowInfo", strString)
        arrPos = strString.Split(":")
        Me.Top = arrPos(0)
        Me.Left = arrPos(1)
        Me.Width = arrPos(2)
        Me.Height = arrPos(3)
    End Sub

#End Region

#Region "Bookmark Code"

    ''' <summary>
    ''' Rebuilds the Bookmarks menu: Add and Manage entries, a separator, then one item per "title
    ''' TAB address" line of the bookmark file, each tagged with its address for BookMarkMenu_Click.
    ''' </summary>
    Sub BuildBookmarkMenu()
        ' Dispose takes an item out of the drop-down, so the count falls until the menu is empty.
        While BookmarksToolStripMenuItem.DropDownItems.Count <> 0
            BookmarksToolStripMenuItem.DropDownItems.Item(0).Dispose()
        End While

        Dim strAdd As New ToolStripMenuItem
        strAdd.Text = "&Add Bookmark... "
        strAdd.Tag = "#ADD#"
        ' Ctrl+D adds a bookmark from anywhere in the window.
        strAdd.ShortcutKeys = Keys.Control Or Keys.D
        AddHandler strAdd.Click, AddressOf BookMarkMenu_Click
        BookmarksToolStripMenuItem.DropDownItems.Add(strAdd)

        Dim strManage As New ToolStripMenuItem
        strManage.Text = "&Manage Bookmarks... "
        strManage.Tag = "#MANAGE#"
        AddHandler strManage.Click, AddressOf BookMarkMenu_Click
        BookmarksToolStripMenuItem.DropDownItems.Add(strManage)

        BookmarksToolStripMenuItem.DropDownItems.Add("-")

        Dim strBookmarks As String = Me.LoadBookmarkFile
        Dim arrBookmarks() As String
        arrBookmarks = Split(strBookmarks, vbNewLine)

        Dim arrSplit() As String = New String() {}

        With Me.BookmarksToolStripMenuItem
            For Each strItem As String In arrBookmarks
                ' Lines without a tab, such as blanks, are skipped.
                If strItem.Contains(vbTab) = True Then
                    arrSplit = strItem.Split(vbTab)
                    Dim strMenu As New ToolStripMenuItem
                    strMenu.Text = arrSplit(0)
                    strMenu.Tag = arrSplit(1)
                    AddHandler strMenu.Click, AddressOf BookMarkMenu_Click
                    .DropDownItems.Add(strMenu)
                    strMenu = Nothing
                End If
            Next
        End With

    End Sub

    Public Sub BookMarkMenu_Click(sender As Object, e As EventArgs)
        Dim tsmiSelected As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        ' The tags "#ADD#" and "#MANAGE#" mark the fixed entries; any other tag is a bookmark's
        ' address.
        Select Case tsmiSelected.Tag
            Case "#ADD#"
                Call DoAddBookmark()
            Case "#MANAGE#"
                frmManageBookmarks.ShowDialog()
                ' Rebuilt after the dialog so changes made there appear in the menu.
                Call BuildBookmarkMenu()
            Case Else
                Call ParseAddressBar(tsmiSelected.Tag, True)
        End Select

    End Sub

    ''' <summary>
    ''' Offers the current address with a suggested title, checks the result, and writes it into the
    ''' bookmark file in sorted order, skipping exact duplicates.
    ''' </summary>
    Public Sub DoAddBookmark()

        frmAddBookmark.Text = "Add Bookmark"
        frmAddBookmark.btnOK.Text = "&Add"
        frmAddBookmark.txtURL.Text = Me.txtAddress.Text.Trim
        Dim strPotentialTitle As String = Me.strLastLinkText
        If strPotentialTitle = "" Then
            strPotentialTitle = Split(Me.txtAddress.Text.Trim & "///", "/")(2)
            If strPotentialTitle.Contains(":") Then
                strPotentialTitle = Split(strPotentialTitle, ":")(0)
            End If
        End If
        frmAddBookmark.txtTitle.Text = strPotentialTitle

        frmAddBookmark.ShowDialog()
        If frmAddBookmark.Tag <> "OK" Then Exit Sub

        ' Titles over 76 characters keep the first 76 and get "...".
        If frmAddBookmark.txtTitle.Text.Trim.Length > 76 Then frmAddBookmark.txtTitle.Text = frmAddBookmark.txtTitle.Text.Trim.Substring(0, 76) & "..."

        If frmAddBookmark.txtTitle.Text.Trim = "" Or frmAddBookmark.txtURL.Text.Trim.ToLower.StartsWith("gopher://") = False Then
            MsgBox("Invalid Bookmark - Not Added", MsgBoxStyle.Exclamation, Me.APP_TITLE)
            Exit Sub
        End If

        ' Tabs in the title become spaces, since the tab separates title from address in the file.
        Dim strAdd As String = frmAddBookmark.txtTitle.Text.Trim.Replace(vbTab, " ") & vbTab & frmAddBookmark.txtURL.Text.Trim
        Dim strBookmarks As String = Me.LoadBookmarkFile
        ' A file that could not be read is left as it is rather than saved over.
        If strBookmarks Is Nothing Then Exit Sub
        Dim arrBookmarks() As String
        arrBookmarks = Split(strBookmarks, vbNewLine)
        Dim blnAlreadyExists As Boolean = False
        For Each strItem As String In arrBookmarks
            ' The whole line, title and address, is compared ignoring case, so the same address
            ' under another title is still added.
            If strItem.ToLower = strAdd.ToLower Then blnAlreadyExists = True
        Next

        If blnAlreadyExists Then
            MsgBox("Bookmark already exists - Not Added", MsgBoxStyle.Information, Me.APP_TITLE)
            Exit Sub
        End If

        If strBookmarks.EndsWith(vbNewLine) = False Then
            strBookmarks &= vbNewLine
        End If

        strBookmarks &= strAdd & vbNewLine

        arrBookmarks = Split(strBookmarks, vbNewLine)

        ' Sorting whole lines orders the bookmarks by title, which comes first.
        System.Array.Sort(arrBookmarks)

        Dim strSaveData As String = ""

        ' Only lines with a tab are written, which drops the blank entries the split leaves.
        For Each strItem As String In arrBookmarks
            If strItem.Contains(vbTab) = True Then
                strSaveData &= strItem & vbNewLine
            End If
        Next

        Call Me.SaveBookmarkFile(strSaveData)

        Call Me.BuildBookmarkMenu()

    End Sub

    ''' <summary>
    ''' Returns "" when the file does not exist, and Nothing after showing a message on a read error.
    ''' </summary>
    Function LoadBookmarkFile() As String
        Dim strHoldString As String = ""
        ' My Documents\GopherBrowser.bmk, the same file SaveBookmarkFile writes.
        Dim strFilename As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\GopherBrowser.bmk"
        If File.Exists(strFilename) = False Then
            Return ""
        End If
        Try
            Using myStream As StreamReader = New StreamReader(strFilename)
                strHoldString = myStream.ReadToEnd
            End Using
        Catch ex As Exception
            MsgBox("Error reading '" & strFilename & "'" & vbCrLf & ex.Message)
            strHoldString = Nothing
        End Try
        Return strHoldString
    End Function

    Sub SaveBookmarkFile(strBookmarkData As String)
        Dim strFilename As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\GopherBrowser.bmk"
        Try
            ' The whole file is replaced with the given text.
            Using myStream As StreamWriter = New StreamWriter(strFilename)
                myStream.Write(strBookmarkData)
            End Using
        Catch ex As Exception
            MsgBox("Error writing '" & strFilename & "'" & vbCrLf & ex.Message)
        End Try
    End Sub

#End Region

#Region "Help Pages"

    ''' <summary>
    ''' Returns the about page resource for /about, / or an empty selector, and "" for any other
    ''' name, which FetchMenu shows as an empty page.
    ''' </summary>
    Function ShowHelpPage(strPageName As String) As String
        Dim strDesc As String = ""

        Select Case strPageName.ToLower
            Case "/about", "/", ""
                strDesc = My.Resources.about
        End Select

        Return strDesc

    End Function

    Sub FetchHelp()
        ParseAddressBar("gopher://help-pages", False)
    End Sub

    Private Sub ViewHelpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ViewHelpToolStripMenuItem.Click
        FetchHelp()
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub CreateShortcutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CreateShortcutToolStripMenuItem.Click
        Call CreateShortcut()
    End Sub

#End Region

End Class
