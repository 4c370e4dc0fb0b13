Imports ObreTro.FunctionLib.FunctionsEx

''' <summary>
''' One test per job of the service, through ServiceClient's own methods.
''' </summary>
Public Class JobTests
    Inherits ServiceTestBase

    ''' <summary>
    ''' The client is started with -minimize only while the data folder is missing; once it exists,
    ''' OnStart leaves the client alone.
    ''' </summary>
    <Fact>
    Public Sub StartAndStopTheTimersAndStartTheClientWhenTheDataFolderIsMissing()
        Dim args As String = Path.Combine(DirApp, "args.txt")
        ' The script writes its arguments to args.txt in its working folder, which is read back
        ' from DirApp.
        WriteScript(Properties.GetFilePathClientExe, "echo ""$@"" > args.txt")
        ' CObj makes Invoke take the empty array as the one argument, not as the whole argument
        ' list.
        Run("OnStart", CObj(New String() {}))
        Assert.NotNull(Field("TimerOrders"))
        ' The client starts on its own, so its output is polled.
        Assert.True(WaitFor(Function() File.Exists(args)))
        Assert.Equal("-minimize", File.ReadAllText(args).Trim)
        Run("OnStop")
        ' OnStop drops the timer and the service client.
        Assert.Null(Field("TimerOrders"))
        Assert.Null(Svc.WSvc)

        File.Delete(args)
        Directory.CreateDirectory(DirData)
        Run("OnStart", CObj(New String() {}))
        ' One second gives a start, had there been one, time to write args.txt.
        Threading.Thread.Sleep(1000)
        Run("OnStop")
        Assert.False(File.Exists(args))
        Assert.Contains("INFO;OnStart;Start Service", Log)
        Assert.Contains("INFO;OnStop;Ende Service", Log)
    End Sub

    <Fact>
    Public Sub OrderPollRunsTheServerCommandsAndRestartsTheClient()
        ' The fresh seed holds the pending commands DESKTOP_APP_RESTART, DESKTOP_CLEAR_NTF_FILE and DESKTOP_APP_START.
        OrderServiceFresh()
        SaveLoggedIn()
        ' Only the file's existence matters, since the server's DESKTOP_CLEAR_NTF_FILE command
        ' deletes it.
        File.WriteAllText(Properties.GetFilePathOrderNotifications, "<x/>")
        ClientRuns(True)
        Dim args As String = Path.Combine(DirApp, "args.txt")
        ' >> appends, so arguments from every start remain, and -maximize must be among them.
        WriteScript(Properties.GetFilePathClientExe, "echo ""$@"" >> args.txt")
        Svc.clProperties = New Properties
        Svc.WSvc = New WSvcOrderClient.WSvcOrderClient
        Run("ThreadTimerOrders")
        Assert.False(File.Exists(Properties.GetFilePathOrderNotifications))
        ' The killed client is started again, not told to show its window.
        Assert.False(CommandWritten("OPEN_MAIN"))
        Assert.True(WaitFor(Function() File.Exists(args) AndAlso File.ReadAllText(args).Contains("-maximize")))
    End Sub

    <Fact>
    Public Sub UpdateCheckDownloadsAndChecksTheUpdate()
        SaveLoggedIn()
        Directory.CreateDirectory(Properties.GetDirUpdate)
        ' selrolor.exe (1.0.0.0) as a client older than the server's 1.1.0.0.
        File.Copy(GetType(ServiceClient).Assembly.Location, Properties.GetFilePathClientExe)
        ClientRuns()
        Run("UpdateCheck")
        Dim served As String = Path.Combine(Repo, "stubs/OrderService/update/garrarel-update.txt")
        ' Equal SHA-256 hashes show the served file arrived byte for byte.
        Assert.Equal(GetHashFromFile(served, eHashType.SHA256), GetHashFromFile(Properties.GetFilePathUpdateExe, eHashType.SHA256))
        Assert.Contains("<VerNrServerCurrent>1.1.0.0</VerNrServerCurrent>", File.ReadAllText(Properties.GetFilePathUpdateXml))
        ' The served text file cannot run as the updater, so the client hears of the new version.
        Assert.True(CommandWritten("NEW_VERSION"))
    End Sub

    <Fact>
    Public Sub ConnectionCheckAsksTheAppServiceAndFlushesDnsWithoutAnswer()
        Directory.CreateDirectory(DirData)
        ' The real app service answers, so no failure is logged.
        Run("ThreadCheckDNS")
        Assert.DoesNotContain("nicht erfolgreich", Log)

        Dim url As String = Settings.selrolor_WSvcApp_WSvcApp
        ' Port 9 on loopback gives no answer.
        Settings("selrolor_WSvcApp_WSvcApp") = "http://127.0.0.1:9/WSvcApp.asmx"
        Try
            Run("ThreadCheckDNS")
        Finally
            Settings("selrolor_WSvcApp_WSvcApp") = url
        End Try
        Assert.Contains("nicht erfolgreich. DNS Cache wird geleert.", Log)
        ' DnsFlushResolverCache needs Windows' dnsapi.dll.
        Assert.Contains("ERROR;ServiceClient - ThreadCheckDNS;dnsapi.dll", Log)
    End Sub

    <Fact>
    Public Sub ClockCheckReadsTheTimeBySntp()
        Directory.CreateDirectory(DirData)
        ' chrony serves unshifted time here, so SNTP and the local clock agree within 5 s.
        Assert.InRange((TimeSync.GetSNTP - Date.Now).TotalSeconds, -5, 5)
        Run("TimeSyncNTP", False)
        ' A successful check stamps TimeSyncLast with the current time.
        Assert.InRange(CDate(Field("TimeSyncLast")), Date.Now.AddSeconds(-10), Date.Now)
        ' A matching clock leaves no TimeSync row.
        Assert.DoesNotContain("TimeSync", Log)
    End Sub

    <Fact>
    Public Sub SoundAlertWhenTheClientCannotStartUntilItRuns()
        Directory.CreateDirectory(DirData)
        Directory.CreateDirectory(Path.Combine(DirApp, "Sounds"))
        File.Copy(Path.Combine(Repo, "002_garrarel/src/Sounds/Telefon-2.wav"), Properties.GetFilePathAudioNotification)
        ' DirApp holds no garrarel.exe.
        Svc.SendMessageTo(ServiceClient.eMessages.OPEN_ORDERS_EXISTS)
        ' The failed start sets up both the sound and the notification timer.
        Assert.NotNull(Field("clSound"))
        Assert.NotNull(Field("TimerOrdersNotification"))
        Assert.Contains("CreateProcessAsUser failed.", Log)

        ' Waiting first lets the sound loop start, so the tick's stop takes effect.
        AlertPlays()
        ClientRuns()
        ' Nothing is passed as sender; with the client now running, the tick drops the sound and
        ' its timer.
        Run("TimerOrdersNotification_Tick", New Object() {Nothing})
        Assert.Null(Field("clSound"))
        Assert.Null(Field("TimerOrdersNotification"))
    End Sub

End Class
