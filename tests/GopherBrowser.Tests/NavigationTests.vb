''' <summary>Opening addresses, searching, following and hovering items, and history.</summary>
Public Class NavigationTests

    <Fact>
    Sub AddressBarOpensHostsSelectorsAndTypedUrls()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     ' A bare host:port opens the root selector, and the address bar is rewritten
                     ' as a full gopher URL ending in "/".
                     frmMain.ParseAddressBar("127.0.0.1:" & server.Port, True)
                     Assert.Equal("/", server.Requests.Last)
                     Assert.Equal(server.Url & "/", frmMain.txtAddress.Text)
                     ' A path after the host is sent as the selector.
                     frmMain.ParseAddressBar("127.0.0.1:" & server.Port & "/docs", True)
                     Assert.Equal("/docs", server.Requests.Last)
                     ' In a full URL the first path segment is the item type, 1 here, and it is
                     ' dropped from the selector that is sent.
                     frmMain.ParseAddressBar(server.Url & "/1/plus", True)
                     Assert.Equal("/plus", server.Requests.Last)
                     ' The caption is host plus selector in brackets; the status bar names the
                     ' protocol, Gopher+ here and plain Gopher for /docs at the end.
                     Assert.Equal("[127.0.0.1/plus] - Gopher Browser for Windows", frmMain.Text)
                     Assert.Equal("Gopher+", frmMain.lblStatusBarType.Text)

                     ' Type 0 is a text file: it opens in a separate viewer, and the address bar
                     ' keeps the last menu page.
                     frmMain.ParseAddressBar(server.Url & "/0/docs/readme.txt", True)
                     Pump()
                     Dim viewer As frmTextViewer = Application.OpenForms.OfType(Of frmTextViewer).Last
                     viewer.Close()
                     Assert.Equal(server.Url & "/plus", frmMain.txtAddress.Text)
                     frmMain.ParseAddressBar(server.Url & "/docs", True)
                     Assert.Equal("Gopher", frmMain.lblStatusBarType.Text)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub FailedConnectionKeepsThePageAndHistoryAndClearsTheAddress()
        ' A URL whose connection is expected to fail.
        Dim strClosed As String = ClosedUrl() & "/"
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     frmMain.ParseAddressBar(server.Url & "/docs", True)
                     Using answer As New DialogAnswerer
                         frmMain.ParseAddressBar(strClosed, True)
                         ' Exactly one message, a connection error, is expected.
                         Assert.Contains("Connection Error", answer.Seen.Single)
                     End Using
                     ' The address bar is emptied while the list still shows /docs; if the failed
                     ' address had been recorded, Back would lead to /docs instead of the root.
                     Assert.Equal("", frmMain.txtAddress.Text)
                     Assert.Equal("The docs", frmMain.lstMain.Items(0).SubItems(1).Text)
                     frmMain.btnBack.PerformClick()
                     Assert.Equal(server.Url & "/", frmMain.txtAddress.Text)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub SearchesGoToTheSearchPageOrTheSearchItemWithTheQuery()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     ' Text that is no address is a search: "+" becomes a space and the query is
                     ' appended to the search page's selector.
                     frmMain.txtAddress.Text = "gopher+holes"
                     frmMain.btnNav.PerformClick()
                     Assert.Equal("/search?gopher holes", server.Requests.Last)
                     Assert.Equal("Results for ?gopher holes", frmMain.lstMain.Items(0).SubItems(1).Text)

                     frmMain.ParseAddressBar(server.Url & "/", True)
                     Dim strQuery As String = "words"
                     ' strQuery is read when the dialog appears, so changing it later changes the
                     ' next answer.
                     Using answer As New DialogAnswerer(Sub(frm)
                                                            frm.Controls.OfType(Of TextBox).First.Text = strQuery
                                                            ClickButton(frm, "OK")
                                                        End Sub)
                         ClickItem(ItemIndex("Search"))
                         ' A type-7 item sends its selector, a tab and the query.
                         Assert.Equal("/search" & vbTab & "words", server.Requests.Last)
                         Dim intRequests As Integer = server.Requests.Count
                         frmMain.ParseAddressBar(server.Url & "/", True)
                         ' An empty query must send nothing: the only new request is the reload of
                         ' the root page just before.
                         strQuery = ""
                         ClickItem(ItemIndex("Search"))
                         Assert.Equal(intRequests + 1, server.Requests.Count)
                     End Using
                 End Sub)

            ' A search page that is no address (no "/", "." or gopher://) is tried as a host. The
            ' test host's first argument, "--port", is searched for at the start.
            FreshStart(server.Url & "/", "search?")
            OnUI(Sub()
                     Using answer As New DialogAnswerer
                         frmMain.Show()
                         frmMain.txtAddress.Text = "holes"
                         frmMain.btnNav.PerformClick()
                         ' With no port in the host, 70 is used, and the connection error names
                         ' that host.
                         Assert.Contains("Host: search?holes:70", answer.Seen.Last)
                     End Using
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub StopEndsASlowPageAndCancelEndsASlowDownload()
        ' 200 info lines, so a page cut off early has fewer items.
        Dim strPage As String = Menu(Enumerable.Range(1, 200).Select(Function(i) "iLine " & i).ToArray)
        ' Pause slows the second server's answer, giving the timers below time to fire during the
        ' transfer.
        Using server As GopherServer = StartSite(), slow As New GopherServer(Function(s) strPage) With {.Pause = 50}
            Dim strSaved As String = TempFile(".bin")
            OnUI(Sub()
                     Using tmrStop As New Windows.Forms.Timer With {.Interval = 300}
                         ' While a page loads, the Go button acts as Stop; a Forms timer ticks
                         ' only if the load keeps the message loop running.
                         AddHandler tmrStop.Tick, Sub() frmMain.btnNav.PerformClick()
                         tmrStop.Start()
                         frmMain.ParseAddressBar(slow.Url & "/", True)
                     End Using
                     ' Between 1 and 199 items shows the load stopped partway, neither before the
                     ' first line nor after the last.
                     Assert.InRange(frmMain.lstMain.Items.Count, 1, 199)

                     Using tmrCancel As New Windows.Forms.Timer With {.Interval = 300}, answer As New DialogAnswerer(Sub(frm) SaveAs(frm, strSaved))
                         ' Button1 of each open downloader window is pressed, cancelling the
                         ' download in progress.
                         AddHandler tmrCancel.Tick, Sub() Application.OpenForms.OfType(Of frmDownloader).ToList.ForEach(Sub(frm) frm.Button1.PerformClick())
                         tmrCancel.Start()
                         ' Type 9 is binary, so the page is saved as a file and the single dialog
                         ' seen is the save dialog.
                         frmMain.DownloadFile("127.0.0.1", slow.Port, "/", "9")
                         Assert.Single(answer.Seen)
                     End Using
                     ' The saved file is shorter than the full page, so the cancel took effect.
                     Assert.True(New IO.FileInfo(strSaved).Length < strPage.Length)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub FollowedItemsOpenMenusTextAndDownloadsAndAreColouredVisited()
        Using server As GopherServer = StartSite()
            Dim strSaved As String = TempFile(".bin")
            OnUI(Sub()
                     ' Three differently written links to /docs must each open the same menu.
                     For Each strItem As String In {"Typed", "Bare", "Docs"}
                         frmMain.ParseAddressBar(server.Url & "/", True)
                         ClickItem(ItemIndex(strItem))
                         Assert.Equal("/docs", server.Requests.Last)
                         Assert.Equal("The docs", frmMain.lstMain.Items(0).SubItems(1).Text)
                     Next
                     frmMain.ParseAddressBar(server.Url & "/", True)
                     ' Followed items are purple and unfollowed ones blue.
                     Assert.Equal(Color.Purple.ToArgb, frmMain.lstMain.Items(ItemIndex("Docs")).ForeColor.ToArgb)
                     Assert.Equal(Color.Blue.ToArgb, frmMain.lstMain.Items(ItemIndex("Binary")).ForeColor.ToArgb)

                     Dim intRequests As Integer = server.Requests.Count
                     ' An error item and an info line are not followed: the request count must not
                     ' change.
                     ClickItem(ItemIndex("Error"))
                     ClickItem(ItemIndex("Welcome home"))
                     Assert.Equal(intRequests, server.Requests.Count)

                     ClickItem(ItemIndex("Read me"))
                     Pump()
                     Dim viewer As frmTextViewer = Application.OpenForms.OfType(Of frmTextViewer).Last
                     ' The viewer shows the file's lines with CRLF endings and takes the list's
                     ' font and background.
                     Assert.Equal("Read me" & vbCrLf & "aaa" & vbCrLf, viewer.TextBox1.Text)
                     Assert.Equal(frmMain.lstMain.Font, viewer.TextBox1.Font)
                     Assert.Equal(frmMain.lstMain.BackColor, viewer.TextBox1.BackColor)
                     viewer.Close()
                     frmMain.ParseAddressBar(server.Url & "/0/docs/sentence.txt", True)
                     Pump()
                     viewer = Application.OpenForms.OfType(Of frmTextViewer).Last
                     ' The sentence's own final full stop must survive.
                     Assert.Equal("It ends with a full stop." & vbCrLf, viewer.TextBox1.Text)
                     viewer.Close()
                     frmMain.ParseAddressBar(server.Url & "/0/docs/empty.txt", True)
                     Pump()
                     viewer = Application.OpenForms.OfType(Of frmTextViewer).Last
                     ' An empty file gives an empty viewer.
                     Assert.Equal("", viewer.TextBox1.Text)
                     viewer.Close()

                     Using answer As New DialogAnswerer
                         ClickItem(ItemIndex("Telnet"))
                         Assert.Contains("telnet://127.0.0.1:23", answer.Seen.Single)
                     End Using
                     Using answer As New DialogAnswerer(Sub(frm) SaveAs(frm, strSaved))
                         ClickItem(ItemIndex("Binary"))
                         Assert.Equal(2, answer.Seen.Count)
                     End Using
                     ' Code page 28591 is ISO-8859-1, which maps each byte to one character, so
                     ' the raw bytes can be compared with the site's string.
                     Assert.Equal(Site("/files/sample.bin"), IO.File.ReadAllText(strSaved, Text.Encoding.GetEncoding(28591)))
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub HoveringAnItemShowsItsGopherTelnetOrUrlAddress()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     ' The hover handler is private, so it is fetched by reflection and called
                     ' with a constructed hover event for each item.
                     Dim hover = GetType(frmMain).GetMethod("lstMain_ItemMouseHover", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                     Dim lstShown As New List(Of String)
                     For Each strItem As String In {"Docs", "Telnet", "Web", "Welcome home"}
                         hover.Invoke(frmMain, {frmMain.lstMain, New ListViewItemMouseHoverEventArgs(frmMain.lstMain.Items(ItemIndex(strItem)))})
                         lstShown.Add(frmMain.lblStatusBarMessage.Text)
                     Next
                     ' A gopher item shows its URL, telnet shows host, port and selector, the web
                     ' item shows its http address, and an info line clears the message.
                     Assert.Equal({server.Url & "/docs", "telnet://127.0.0.1:23/guest", "http://example.org/", ""}, lstShown)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub HistoryGoesBackUpHomeAndReloadsAndGreysWhatIsNotPossible()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     ' A button counts as greyed out when its image's top-left pixel has red 192.
                     Dim isGrey = Function(btn As Button) DirectCast(btn.Image, Bitmap).GetPixel(0, 0).R = 192
                     frmMain.ParseAddressBar(server.Url & "/docs/sub", True)
                     ' /docs/sub has parents, so Up is enabled; two steps up reach / and Up greys.
                     Assert.False(isGrey(frmMain.btnUp))
                     frmMain.btnUp.PerformClick()
                     Assert.Equal("/docs", server.Requests.Last)
                     ' The menu item is expected to do the same as btnUp.
                     frmMain.GoUpOneLevelToolStripMenuItem.PerformClick()
                     Assert.Equal("/", server.Requests.Last)
                     Assert.True(isGrey(frmMain.btnUp))

                     frmMain.ParseAddressBar(server.Url & "/plus", True)
                     ' btnNav on a loaded page reloads it, so the last two requests are both
                     ' /plus.
                     frmMain.btnNav.PerformClick()
                     Assert.Equal({"/plus", "/plus"}, server.Requests.Skip(server.Requests.Count - 2))
                     frmMain.btnBack.PerformClick()
                     Assert.Equal(server.Url & "/", frmMain.txtAddress.Text)
                     ' Button3 also lands on the root page.
                     frmMain.Button3.PerformClick()
                     Assert.Equal(server.Url & "/", frmMain.txtAddress.Text)

                     ' Pops entries until the history returns "" for empty.
                     While frmMain.GetFromHistory() <> ""
                     End While
                     frmMain.btnBack.PerformClick()
                     ' False loads the page without recording it, so history stays empty and Back
                     ' stays grey.
                     frmMain.ParseAddressBar(server.Url & "/docs", False)
                     Assert.True(isGrey(frmMain.btnBack))

                     ' p1 to p104 are the pages left behind; with at most 100 kept, the 100th step
                     ' back reaches p5 and the next finds the history empty.
                     For intPage = 1 To 105
                         frmMain.ParseAddressBar(server.Url & "/p" & intPage, True)
                     Next
                     Dim strOldest As String = ""
                     For intBack = 1 To 100
                         strOldest = frmMain.GetFromHistory()
                     Next
                     Assert.Equal(server.Url & "/p5", strOldest)
                     Assert.Equal("", frmMain.GetFromHistory())
                 End Sub)
        End Using
    End Sub

End Class
