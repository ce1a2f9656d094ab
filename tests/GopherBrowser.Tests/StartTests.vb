Imports System.IO

''' <summary>Start: home page, command-line URL, help page, settings and window bounds.</summary>
Public Class StartTests

    ''' <summary>
    ''' The program runs as a separate mono process with the docs address as its argument. The
    ''' server must see the home page request first and the argument's request second.
    ''' </summary>
    <Fact>
    Sub ProgramStartLoadsTheHomePageThenTheArgumentUrl()
        Using server As New GopherServer(AddressOf Site)
            FreshStart(server.Url & "/", server.Url & "/7/search?")
            ' The folder is found by climbing five levels from the test's base directory to the
            ' program's Debug build output, where GopherBrowser.exe is started.
            Dim strFolder As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../src/bin/Debug/net48"))
            Dim program As Process = Process.Start(New ProcessStartInfo("mono", "GopherBrowser.exe " & server.Url & "/1/docs") With {.WorkingDirectory = strFolder, .UseShellExecute = False})
            Try
                ' Waits at most 300 times 100 ms, about 30 seconds, for two requests. The assert
                ' still runs after a timeout, so a slow start fails on Equal instead of hanging.
                For intWait = 1 To 300
                    If server.Requests.Count >= 2 Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Assert.Equal({"/", "/docs"}, server.Requests.Take(2))
            Finally
                ' Killing the process in Finally stops the browser from outliving a failed assert.
                program.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Sub NewWindowStartsASecondBrowserProcess()
        Using server As GopherServer = StartSite()
            ' StartSite has already fetched the home page, so the list is cleared and the "/"
            ' awaited below can only come from the new window.
            server.Requests.Clear()
            OnUI(Sub() frmMain.NewWindowToolStripMenuItem.PerformClick())
            ' This is the same 30-second poll as above, ended as soon as any process requests the
            ' home page.
            For intWait = 1 To 300
                If server.Requests.Contains("/") Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ' The program runs itself again with mono: here, the test assembly that holds its code.
            Dim lstSecond As List(Of Process) = Process.GetProcesses.Where(Function(p) File.Exists("/proc/" & p.Id & "/cmdline") AndAlso
                                                                               (File.ReadAllText("/proc/" & p.Id & "/cmdline") & ChrW(0)).Split(ChrW(0))(1) = GetType(frmMain).Assembly.Location).ToList
            ' Found processes are killed before the asserts, so none is left running when one
            ' fails. Appending a NUL before splitting makes element 1 exist even for an empty
            ' command line.
            lstSecond.ForEach(Sub(p) p.Kill())
            Assert.Single(lstSecond)
            Assert.Contains("/", server.Requests)
        End Using
    End Sub

    <Fact>
    Sub UnreachableHomePageShowsTheHelpPageWithItsVersion()
        ' Nothing listens on this port, so the home page set below cannot be loaded.
        Dim strUrl As String = ClosedUrl()
        FreshStart(strUrl & "/", strUrl & "/7/search?")
        OnUI(Sub()
                 Using answer As New DialogAnswerer
                     frmMain.Show()
                     ' Exactly two modal dialogs must appear while Show runs; the answerer records
                     ' each one and closes it.
                     Assert.Equal(2, answer.Seen.Count)
                 End Using
                 ' SubItems(1) is the text column, the same one ItemIndex reads.
                 Assert.Equal("Gopher Browser for Windows - version 1.1", frmMain.lstMain.Items(0).SubItems(1).Text)
             End Sub)
    End Sub

    <Fact>
    Sub AppliedSettingsAreSavedRedrawnAndReadAtTheNextStart()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     ' The answer fills the settings dialog's fields and clicks Apply, all before
                     ' the dialog closes.
                     Using answer As New DialogAnswerer(Sub(frm)
                                                            frmSettings.txtHomePage.Text = server.Url & "/docs"
                                                            frmSettings.txtSearchPage.Text = server.Url & "/7/find"
                                                            frmSettings.btnColorBackground.BackColor = Color.Yellow
                                                            frmSettings.lblDefaultFont.Text = "Courier New, 14pt"
                                                            ClickButton(frm, "Apply")
                                                        End Sub)
                         frmMain.SettingsToolStripMenuItem.PerformClick()
                     End Using
                     Assert.Equal(Color.Yellow.ToArgb, frmMain.lstMain.BackColor.ToArgb)
                     Assert.Equal(14, frmMain.lstMain.Font.Size)
                     ' "/7/find" was typed, but "/7/find?" is read from the registry.
                     Assert.Equal(server.Url & "/7/find?", GetRegKey("HKCU", frmMain.strSettingsKeyPath, "SearchPage", ""))

                     ' Clearing the default instance makes the next use of frmMain a new form,
                     ' which reads the saved settings again.
                     My.Forms.frmMain = Nothing
                     server.Requests.Clear()
                     frmMain.Show()
                     ' The new form's first request is the saved home page, not the "/" set by
                     ' StartSite.
                     Assert.Equal("/docs", server.Requests(0))
                     Assert.Equal(Color.Yellow.ToArgb, frmMain.lstMain.BackColor.ToArgb)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Sub WindowBoundsSavedAtResizeEndAreRestoredAtTheNextStart()
        Using server As GopherServer = StartSite()
            OnUI(Sub()
                     frmMain.Bounds = New Rectangle(40, 50, 700, 500)
                     ' Setting Bounds in code raises no ResizeEnd, so the protected OnResizeEnd is
                     ' called through reflection to run the form's saving of its bounds.
                     GetType(Form).GetMethod("OnResizeEnd", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmMain, {EventArgs.Empty})
                     My.Forms.frmMain = Nothing
                     frmMain.Show()
                     ' The new form must come back with exactly the rectangle saved above.
                     Assert.Equal(New Rectangle(40, 50, 700, 500), frmMain.Bounds)
                 End Sub)
        End Using
    End Sub

End Class
