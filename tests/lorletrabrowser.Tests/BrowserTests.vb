Imports System.IO

''' <summary>
''' Each test runs the browser program's Main inside the test process. The runtime lookup is steered
''' through WEBVIEW2_BROWSER_EXECUTABLE_FOLDER, and the test reads back the CSV rows that Main
''' appends to the log.
''' </summary>
Public Class BrowserTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets a fresh folder, so the runtime exe and copied files of one test
    ''' never meet another's. Dispose deletes it with all contents.
    ''' </summary>
    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath, "lorletrabrowser.Tests." & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' The log is named after the running process, so here it is one file shared by every test;
    ''' RunMain therefore counts rows before each call.
    ''' </summary>
    Private ReadOnly LogFile As String = Path.Combine(Path.GetTempPath, Process.GetCurrentProcess.ProcessName & ".csv")

    Public Sub New()
        Directory.CreateDirectory(Dir)
        ' Every test starts with no runtime found, and tests that need one call SetRuntime(True)
        ' themselves.
        SetRuntime(False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clears the variable for the whole process, so a runtime set by one test is not seen by
        ' the next.
        Environment.SetEnvironmentVariable("WEBVIEW2_BROWSER_EXECUTABLE_FOLDER", Nothing)
        Directory.Delete(Dir, True)
    End Sub

    ' The stand-in runtime counts as installed when its folder holds msedgewebview2.exe.
    Private Sub SetRuntime(installed As Boolean)
        If installed Then File.WriteAllText(Path.Combine(Dir, "msedgewebview2.exe"), "")
        Environment.SetEnvironmentVariable("WEBVIEW2_BROWSER_EXECUTABLE_FOLDER", If(installed, Dir, Nothing))
    End Sub

    ' Runs Main and returns the log rows it wrote.
    Private Function RunMain(ParamArray args() As String) As String
        ' Rows already in the shared log are skipped, so only this call's rows come back; with no
        ' file yet the count is 0. Example: 40 rows before and 43 after give the last 3.
        Dim before As Integer = If(File.Exists(LogFile), File.ReadAllLines(LogFile).Length, 0)
        ' Windows that Main shows are answered by the OnWindows timer, which must already be
        ' running when Main is called.
        modMain.Main(args)
        Return String.Join(vbLf, File.ReadAllLines(LogFile).Skip(before))
    End Function

    ' Hands each window the program shows, in turn, to the next action; after 5 s it closes whatever is left.
    Private Function OnWindows(ParamArray actions() As Action(Of Form)) As Timer
        ' Forms already handed to an action; its count also gives the index of the next action.
        Dim seen As New List(Of Form)
        Dim started As Date = Date.Now
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               ' A copy of OpenForms is walked, because closing a form inside the
                               ' loop changes the collection.
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   ' Once 5 s have passed, every open form is closed on each tick,
                                   ' so a test whose windows got no action, or too few, still
                                   ' ends.
                                   If Date.Now - started > TimeSpan.FromSeconds(5) Then
                                       f.Close()
                                   ElseIf f.Visible AndAlso Not seen.Contains(f) AndAlso seen.Count < actions.Length Then
                                       seen.Add(f)
                                       ' The form is added first, so seen.Count - 1 picks its
                                       ' action: the first window gets actions(0), the second
                                       ' actions(1).
                                       actions(seen.Count - 1)(f)
                                   End If
                               Next
                           End Sub
        t.Start()
        ' The caller disposes the timer through Using once Main returns, which stops further
        ' ticks.
        Return t
    End Function

    Private Function Shows(browser As Form) As String
        ' The window must be the program's browser form; any other form fails this cast.
        Dim b As frmBrowser = CType(browser, frmBrowser)
        ' Closed at once so Main can go on; source and border style are then read from the closed
        ' form.
        b.Close()
        Return b.WebView21.Source.AbsoluteUri & " " & b.FormBorderStyle.ToString
    End Function

    <Fact>
    Public Sub OpensUrlOrStartPageInFixedWindow()
        SetRuntime(True)
        Dim shown As New List(Of String)
        Dim rows As String
        ' Two actions, one for each Main call: each call's browser window is recorded and closed.
        Using OnWindows(Sub(f) shown.Add(Shows(f)), Sub(f) shown.Add(Shows(f)))
            rows = RunMain("https://example.org/x")
            rows &= RunMain()
        End Using
        ' A URL argument opens that URL in a sizable window; no argument opens the start page in a
        ' fixed dialog.
        Assert.Equal({"https://example.org/x Sizable", "https://www.shop.example/ FixedDialog"}, shown)
        Assert.Contains("""open URL (https://example.org/x)""", rows)
    End Sub

    <Fact>
    Public Sub UrlContainingInstallOpensBrowser()
        SetRuntime(True)
        Dim shown As New List(Of String)
        Dim rows As String
        Using OnWindows(Sub(f) shown.Add(Shows(f)))
            rows = RunMain("www.shop.example/install")
        End Using
        Assert.Equal({"http://www.shop.example/install Sizable"}, shown)
        Assert.DoesNotContain("SetupWebView2", rows)
    End Sub

    <Fact>
    Public Sub BrowserClosesItselfAfterItsSeconds()
        Dim watch As Stopwatch = Stopwatch.StartNew
        ' There are no actions, so the timer would close the window only after 5 s; a shorter run
        ' shows the form closed itself.
        Using OnWindows()
            Application.Run(New frmBrowser("https://example.org", 1))
        End Using
        ' 900 ms leaves room for a 1 s timer firing slightly early, and 4000 stays under the 5 s
        ' forced close.
        Assert.InRange(watch.ElapsedMilliseconds, 900, 4000)
    End Sub

    <Fact>
    Public Sub InstallRunsSetupBesideTheProgram()
        ' The setup is looked for beside the started exe, so the program runs as its own process here.
        For Each name As String In {"lorletrabrowser.exe", "ObreTro.FunctionLib.dll", "Microsoft.Web.WebView2.dll"}
            ' The exe and the two libraries it loads are copied, so the program starts from Dir,
            ' where the setup lies.
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), Path.Combine(Dir, name))
        Next
        Dim marker As String = Path.Combine(Dir, "marker")
        Dim setup As String = Path.Combine(Dir, "MicrosoftEdgeWebview2Setup.exe")
        ' A shell script under the setup's name writes its arguments to marker, showing what the
        ' program passed.
        File.WriteAllText(setup, "#!/bin/sh" & vbLf & "echo ""$@"" > '" & marker & "'" & vbLf)
        Process.Start("chmod", "+x """ & setup & """").WaitForExit()

        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(Dir, "lorletrabrowser.exe") & """ install") With {.UseShellExecute = False}
        ' The child inherits no runtime folder, so it takes the setup path.
        start.EnvironmentVariables.Remove("WEBVIEW2_BROWSER_EXECUTABLE_FOLDER")
        Assert.True(Process.Start(start).WaitForExit(20000))
        ' The setup may still be running after the program exits, so marker is polled up to 50 ×
        ' 100 ms = 5 s.
        For i As Integer = 1 To 50
            If File.Exists(marker) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("install", File.ReadAllText(marker).Trim)
    End Sub

    <Fact>
    Public Sub InstallDoesNothingWhenRuntimePresentOrSetupRunning()
        SetRuntime(True)
        Dim rows As String = RunMain("install")
        Assert.DoesNotContain("SetupWebView2", rows)
        Assert.DoesNotContain("ERROR", rows)

        ' A running program of the setup's name counts as a running setup.
        SetRuntime(False)
        Dim running As String = Path.Combine(Dir, "MicrosoftEdgeWebview2Setup.exe")
        ' A copy of sleep under the setup's file name, run for 30 s, appears as a process of that
        ' name.
        File.Copy("/bin/sleep", running)
        Using setup As Process = Process.Start(running, "30")
            Try
                rows = RunMain("/silent", "install")
            Finally
                ' Killed in Finally, so the 30 s process ends even when Main throws.
                setup.Kill()
            End Try
        End Using
        Assert.DoesNotContain("SetupWebView2", rows)
        Assert.DoesNotContain("ERROR", rows)
    End Sub

    <Fact>
    Public Sub OffersSetupWhenRuntimeMissing()
        Dim captions As New List(Of String)
        ' Setting DialogResult closes a modal dialog with that result; the caption is noted first.
        Dim answer = Sub(f As Form, result As DialogResult)
                         captions.Add(f.Text)
                         f.DialogResult = result
                     End Sub
        Dim rows As String
        ' No declines the setup, and Main then opens no browser.
        Using OnWindows(Sub(f) answer(f, DialogResult.No))
            rows = RunMain()
        End Using
        Assert.Equal({"WebView2 wird benötigt!"}, captions)
        Assert.DoesNotContain("open URL", rows)

        ' Yes looks for the setup beside the started exe: beside the test runner there is none.
        Using OnWindows(Sub(f) answer(f, DialogResult.Yes), Sub(f) answer(f, DialogResult.OK))
            rows = RunMain("https://example.org/x")
        End Using
        ' The captions gather over both runs: No in the first, then Yes and an uncaptioned message
        ' in the second.
        Assert.Equal({"WebView2 wird benötigt!", "WebView2 wird benötigt!", ""}, captions)
        Assert.Contains("""ERROR"";""Sub Main: Setup Datei für WebView2 existiert leider nicht""", rows)
    End Sub

    <Fact>
    Public Sub LogsRowToCsvInTempFolder()
        Dim text As String = "Test ""quoted"" " & Guid.NewGuid.ToString
        Logging.Add(Logging.eLogType.WARNING, text)
        ' Quotes inside the text are removed rather than doubled, and five empty columns follow,
        ' matching the eight-column header.
        Assert.EndsWith("""WARNING"";""" & text.Replace("""", "") & """;"""";"""";"""";"""";""""", File.ReadAllLines(LogFile).Last)
    End Sub

    <Fact>
    Public Sub LogOverOneMillionBytesStartsAnewWithHeader()
        ' 1 000 001 bytes without a line break, one byte over a million.
        File.WriteAllText(LogFile, New String("x"c, 1000001))
        Logging.Add(Logging.eLogType.INFO, "neu")
        Dim lines() As String = File.ReadAllLines(LogFile)
        ' Only the header and the new row remain, so the old content was dropped.
        Assert.Equal(2, lines.Length)
        ' TrimStart strips a byte order mark the new file may begin with.
        Assert.Equal("""Date"";""Type"";""Text"";""UserGuid"";""LoginToken"";""Class"";""Function"";""TextDetail""", lines(0).TrimStart(ChrW(&HFEFF)))
    End Sub

End Class
