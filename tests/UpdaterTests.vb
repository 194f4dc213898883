' Each test runs the updater as a user starts it: Sub Main finds the installation that the test writes
' through the WScript.Shell stand-in, fetches history.txt from the update server stand-in, and the test
' works the window that opens.
Public Class UpdaterTests
    ''' <summary>
    ''' The web folder is shared by every test and named with a new GUID, so parallel runs never
    ''' share files; served mirrors the URL path updates/updates2017/inksep under it.
    ''' </summary>
    Private Shared ReadOnly web As String = Path.Combine(Path.GetTempPath(), "inksep-web-" & Guid.NewGuid().ToString("N"))
    Private Shared ReadOnly served As String = Path.Combine(web, "updates", "updates2017", "inksep")
    ''' <summary>
    ''' Port 0 lets the system pick a free port; the constructor reads that port back from
    ''' LocalEndpoint for the proxy.
    ''' </summary>
    Private Shared ReadOnly server As Sockets.TcpListener = stubs.UpdateServer.Start(web, 0)
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own root, installation and
    ''' marker.
    ''' </summary>
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), "inksep-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly install As String = Path.Combine(root, "install")
    ''' <summary>
    ''' The fake installer script touches this file, which is how a test sees that the installer was
    ''' started.
    ''' </summary>
    Private ReadOnly marker As String = Path.Combine(root, "installer started")
    Private ReadOnly saved As String = Path.Combine(root, "saved installer.Exe")
    Private Const installerName As String = "Inkseps Importer 1.2.0 Final.Exe" ' the name that OK on "new" asks for

    ''' <summary>
    ''' Lays out an installation of version 1.1.0 while the server offers 1.2.0, so without changes
    ''' a run finds an update.
    ''' </summary>
    Public Sub New()
        Dim assets = Path.Combine(root, "corel", "Inkseps Importer 1 Assets")
        Directory.CreateDirectory(assets)
        Directory.CreateDirectory(install)
        Directory.CreateDirectory(served)
        ' The uninstall ini holds the installation folder followed by CRLF.
        File.WriteAllText(Path.Combine(assets, "InksepsImporterUninstall.ini"), install & vbCrLf)
        File.WriteAllText(Path.Combine(install, "history.txt"), "Version 1.1.0" & vbCrLf)
        Serve("1.2.0")
        Environment.SetEnvironmentVariable("PROGRAMFILES", root)
        ' The default proxy is process-wide: every WebRequest goes to the local server, which
        ' resolves the full URL in the request line against the web folder.
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", CType(server.LocalEndpoint, IPEndPoint).Port)
    End Sub

    ''' <summary>
    ''' Each case gives the served version, the download record (none, an existing installer, or a
    ''' path that is not there), the expected panel, its auto-sized labels and the button that
    ''' closes it; "gone" falls back to the same panel as having no download.
    ''' </summary>
    <Theory>
    <InlineData("1.2.0", "", "pn_newAvilable", "1.1.0 1.2.0", "Button3")>
    <InlineData("1.1.0", "", "pn_updtodate", "", "btn_okUpToDate")>
    <InlineData("1.2.0", "exists", "pn_InstallVersion", "1.2.0", "Button2")>
    <InlineData("1.2.0", "gone", "pn_newAvilable", "1.1.0 1.2.0", "Button3")>
    Public Sub StartOpensThePanelOfTheServedVersionAndItsButtonCloses(version As String, download As String, panel As String, versions As String, closer As String)
        Serve(version)
        If download <> "" Then Record(If(download = "exists", Installer(), Path.Combine(root, "gone.Exe")))
        Dim shown = ""
        RunMain(Sub(f)
                    Dim window = CType(f, frm_updates)
                    Dim visible = ShownPanel(window) ' its version labels size themselves
                    ' Reversing the label order yields, for the first case, "pn_newAvilable|1.1.0
                    ' 1.2.0".
                    shown = visible.Name & "|" & String.Join(" ", visible.Controls.OfType(Of Label)().Where(Function(l) l.AutoSize).Select(Function(l) l.Text).Reverse())
                    ' Clicking the closer must close the window, otherwise RunMain ends with a
                    ' timeout.
                    CType(visible.Controls(closer), Button).PerformClick()
                End Sub)
        Assert.Equal(panel & "|" & versions, shown)
    End Sub

    <Fact>
    Public Sub OkOnNewDownloadsTheInstallerWithProgressAndRecordsIt()
        ' The upper bound 1499999 gives 1,500,000 bytes, and seed 7 makes the content the same on
        ' every run.
        Dim content(1499999) As Byte
        Call New Random(7).NextBytes(content)
        File.WriteAllBytes(Path.Combine(served, installerName), content)
        Dim shown = ""
        RunMain(Sub(f)
                    ' The only other window in this flow is the save dialog.
                    If TypeOf f IsNot frm_updates Then
                        SaveAs(f, saved)
                        Return
                    End If
                    Dim window = CType(f, frm_updates)
                    If window.pn_newAvilable.Visible Then window.Button4.PerformClick()
                    If window.pn_InstallVersion.Visible Then
                        ' Read only once the install panel shows, that is after the download has
                        ' ended.
                        shown = window.ProgressBar1.Value & "% " & window.lbl_counter.Text & " of " & window.lbl_Total.Text & ", install " & window.lbl_latestVersion.Text
                        window.Button2.PerformClick()
                    End If
                End Sub)
        ' 1.5 is concatenated as a Double, so its decimal separator follows the current culture.
        Assert.Equal("100% " & 1.5 & " MB of " & 1.5 & " MB, install 1.2.0", shown)
        Assert.Equal(content, File.ReadAllBytes(saved))
        Assert.Contains(saved, File.ReadAllText(Path.Combine(install, "update.txt")))
    End Sub

    <Fact>
    Public Sub AFailedDownloadIsReportedAndNotOfferedForInstall()
        ' Without the file the server answers 404, so the download fails.
        File.Delete(Path.Combine(served, installerName))
        Dim steps As New List(Of String)
        RunMain(Sub(f)
                    Dim window = TryCast(f, frm_updates)
                    If f.Text = "Save As" Then
                        SaveAs(f, saved)
                    ElseIf window Is Nothing Then
                        steps.Add("message")
                        f.Close()
                    ElseIf window.pn_newAvilable.Visible And steps.Count = 0 Then
                        steps.Add("OK")
                        window.Button4.PerformClick()
                    ElseIf Not window.pn_DownloadUpdate.Visible Then
                        steps.Add(ShownPanel(window).Name)
                        window.Close()
                    End If
                End Sub)
        Assert.Equal({"OK", "message", "pn_newAvilable"}, steps)
        Assert.DoesNotContain(saved, File.ReadAllText(Path.Combine(install, "update.txt")))
    End Sub

    <Fact>
    Public Sub CancelWhileDownloadingClosesAndStopsTheDownload()
        Dim canceled = False
        ' Any window other than the program's and the save dialog is taken as the message after
        ' cancel.
        File.WriteAllBytes(Path.Combine(served, installerName), New Byte(1499999) {})
        RunMain(Sub(f)
                    If TypeOf f Is frm_updates Then
                        CType(f, frm_updates).Button4.PerformClick()
                        ' Cancel follows at once; OK may open the modal save dialog first, which
                        ' later ticks answer.
                        CType(f, frm_updates).Button5.PerformClick()
                    ElseIf f.Text = "Save As" Then
                        SaveAs(f, saved)
                    Else
                        ' The partial file must still exist when the message shows; the asserts
                        ' then require it to be gone afterwards.
                        canceled = File.Exists(saved)
                        f.Close()
                    End If
                End Sub, Function() canceled)
        Assert.True(canceled)
        Assert.False(File.Exists(saved))
    End Sub

    <Fact>
    Public Sub OkOnInstallEndsTheDrawingProgramAndStartsTheInstaller()
        Dim drawing = Path.Combine(root, "CorelDRW")
        ' A copy of sleep named CorelDRW gives a running process with that name for 60 seconds.
        File.Copy("/bin/sleep", drawing)
        Dim running = Process.Start(drawing, "60")
        Record(Installer())
        RunMain(Sub(f) CType(f, frm_updates).Button1.PerformClick())
        ' The drawing process must end within 5 seconds of OK.
        Assert.True(running.WaitForExit(5000))
        Assert.True(Threading.SpinWait.SpinUntil(Function() File.Exists(marker), 5000))
    End Sub

    <Fact>
    Public Sub TheDontCheckBoxIsStoredAndRestored()
        Dim restored As New List(Of String)
        Dim toggle = Sub(f As Form)
                         Dim window = CType(f, frm_updates)
                         restored.Add(ShownPanel(window).Name & " " & window.CheckBox1.Checked)
                         window.CheckBox1.Checked = Not window.CheckBox1.Checked
                         window.Close()
                     End Sub
        RunMain(toggle)
        RunMain(toggle)
        RunMain(toggle)
        Record(Installer()) ' a finished download leaves the choice NUL-filled
        RunMain(toggle)
        RunMain(toggle)
        ' Runs one to three alternate False, True, False, showing the box is stored and restored;
        ' after Record it reads False again.
        Assert.Equal({"pn_newAvilable False", "pn_newAvilable True", "pn_newAvilable False", "pn_InstallVersion False", "pn_InstallVersion True"}, restored)
    End Sub

    <Fact>
    Public Sub LangIni1034GivesTheSpanishFace()
        Dim titles As New List(Of String)
        Dim read = Sub(f As Form)
                       titles.Add(CType(f, frm_updates).lblNewUpd.Text & " / " & CType(f, frm_updates).CheckBox1.Text)
                       f.Close()
                   End Sub
        RunMain(read)
        File.WriteAllText(Path.Combine(install, "lang.ini"), "1034" & vbCrLf)
        RunMain(read)
        Assert.Equal({"NEW UPDATE AVILABLE / Don't check for updates automatically at the beggining",
                      "NUEVA ACTUALIZACION DISPONIBLE / No buscar actualizaciones automáticamente al iniciar"}, titles)
    End Sub

    <Fact>
    Public Sub VersionsAreReadAndStrippedToTheirDigits()
        ' A missing history file yields an empty version.
        Assert.Equal("", wathVersion(Path.Combine(root, "missing history.txt")))
        ' Only digits remain: " 1.10.0 " becomes "1100".
        Assert.Equal("1100", StripNumber(" 1.10.0 "))
    End Sub

    Private Sub Serve(version As String)
        File.WriteAllText(Path.Combine(served, "history.txt"), "Version " & version & vbCrLf)
    End Sub

    ' A downloaded installer: a script that leaves a mark when it is started.
    Private Function Installer() As String
        Dim file = Path.Combine(root, installerName)
        ' A shell script that touches the marker stands in for the installer; chmod makes it
        ' executable so starting it runs it.
        IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & "touch """ & marker & """" & vbLf)
        Process.Start("chmod", "+x """ & file & """").WaitForExit()
        Return file
    End Function

    ' Writes update.txt's record as a finished download leaves it: the saved path, the choice never set.
    Private Sub Record(download As String)
        Dim reg As registro
        reg.path = download
        reg.remember = ""
        ' FreeFile gives an unused file number; the file opens in random mode with one record of
        ' Len(reg) bytes, written as record 1.
        Dim i = FreeFile()
        FileOpen(i, Path.Combine(install, "update.txt"), OpenMode.Random, , , Len(reg))
        FilePut(i, reg, 1)
        FileClose(i)
    End Sub

    ' The one panel that the window shows.
    Private Shared Function ShownPanel(window As frm_updates) As Panel
        ' Single throws when no panel or more than one is visible, which fails the test.
        Return window.Controls.OfType(Of Panel)().Single(Function(p) p.Visible)
    End Function

    ' Answers the save dialog: the proposed name gives way to a full path, then Save.
    Private Shared Sub SaveAs(dialog As Form, file As String)
        ' The combo box is found by the proposed file name and gets the full path instead.
        dialog.Controls.OfType(Of ComboBox)().Single(Function(c) c.Text = installerName).Text = file
        dialog.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Save").PerformClick()
    End Sub

    ' Runs Sub Main; each tick hands the newest open window to act, outside the tick so that act may open
    ' a modal window, until the program's window closes and, when given, settled holds.
    ' What act throws, or a window left open too long, fails the test.
    Private Shared Sub RunMain(act As Action(Of Form), Optional settled As Func(Of Boolean) = Nothing)
        Dim failure As Exception = Nothing
        Dim deadline = Date.Now.AddSeconds(20)
        ' This Windows Forms timer ticks on the UI thread while Main or any modal window pumps
        ' messages.
        Dim ticker As New Timer With {.Interval = 200}
        AddHandler ticker.Tick, Sub()
                                    ' The last visible entry of OpenForms is taken as the newest
                                    ' window.
                                    Dim newest = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(w) w.Visible)
                                    If newest Is Nothing Then Return
                                    ' BeginInvoke lets the tick return before act runs, so a modal
                                    ' window opened by act does not stop later ticks.
                                    newest.BeginInvoke(Sub()
                                                           Try
                                                               If Date.Now > deadline Then Throw New TimeoutException(newest.Text & " stays open")
                                                               act(newest)
                                                           Catch ex As Exception
                                                               ' Only the first failure is kept; closing the window
                                                               ' lets Main return so it can be rethrown.
                                                               failure = If(failure, ex)
                                                               newest.Close()
                                                           End Try
                                                       End Sub)
                                End Sub
        ticker.Start()
        ' Reset so each run starts as a fresh process would.
        flagAlreadyDowload = False ' as in a new process
        mainModule.Main()
        ' Without settled the loop ends at once; with it, DoEvents keeps ticks firing until it
        ' holds or the deadline passes.
        Do Until settled Is Nothing OrElse settled() OrElse Date.Now > deadline
            Application.DoEvents()
        Loop
        ticker.Dispose()
        ' Rethrown on the test thread so xUnit reports it.
        If failure IsNot Nothing Then Throw failure
    End Sub
End Class
