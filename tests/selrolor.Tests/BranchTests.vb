Imports System.Net

''' <summary>
''' The rules and error paths the service's jobs rest on.
''' </summary>
Public Class BranchTests
    Inherits ServiceTestBase

    ''' <summary>
    ''' Notifications are first all off, then only reservations on; after that, a made-up log-in
    ''' guid makes the server refuse the log-in.
    ''' </summary>
    <Fact>
    Public Sub PollNotifiesOnlyForEnabledServicesAndStopsAtAFailedLogIn()
        ' The seed has open pickup, delivery and reservation orders.
        OrderServiceFresh()
        ' The poll works through a properties object and an order-service client on the instance,
        ' both supplied here.
        Svc.clProperties = New Properties
        Svc.WSvc = New WSvcOrderClient.WSvcOrderClient
        Dim s As CLASSES.CLASS_Settings = SaveLoggedIn()
        s.SeNotificationPickup = False : s.SeNotificationDelivery = False : s.SeNotificationReservation = False
        Properties.SettingsSave(s)
        ' The first poll takes the seed's server commands, which restart the client.
        Run("ThreadTimerOrders")
        ' ClientRuns starts a process named like the client, which the later polls see.
        ClientRuns()
        Run("ThreadTimerOrders")
        ' Open orders exist, but with every notification kind off, no command is written.
        Assert.False(CommandWritten("OPEN_ORDERS_EXISTS"))
        s.SeNotificationReservation = True
        Properties.SettingsSave(s)
        Run("ThreadTimerOrders")
        ' Reservations alone are enough, since the seed holds an open reservation.
        Assert.True(CommandWritten("OPEN_ORDERS_EXISTS"))

        ' Removed so the later check sees only what the next poll writes.
        File.Delete(Path.Combine(Properties.GetDirCommands, "OPEN_ORDERS_EXISTS"))
        ' A random guid matches no log-in on the server.
        s.SeLogInGuid = Guid.NewGuid.ToString
        Properties.SettingsSave(s)
        ' Date.MinValue makes the log-in check due at once instead of after its interval.
        Field("LastCheckLogIn") = Date.MinValue
        Run("ThreadTimerOrders")
        Assert.True(CommandWritten("LOGIN_FALSE"))
        ' After LOGIN_FALSE the poll stops, so no order command is written although reservations
        ' are on.
        Assert.False(CommandWritten("OPEN_ORDERS_EXISTS"))
    End Sub

    <Fact>
    Public Sub UpdateCheckStopsForANewerClientAndRunsAStoredUpdate()
        SaveLoggedIn()
        Directory.CreateDirectory(Properties.GetDirUpdate)
        ' mscorlib (4.x), newer than the server's 1.1.0.0: nothing is fetched.
        File.Copy(GetType(Object).Assembly.Location, Properties.GetFilePathClientExe)
        ' The client's version is compared with the server's, and a newer client means no update
        ' file appears.
        Run("UpdateCheck")
        Assert.False(File.Exists(Properties.GetFilePathUpdateExe))

        ' An older client with a stored update of the server's version runs it without a new download.
        File.Copy(GetType(ServiceClient).Assembly.Location, Properties.GetFilePathClientExe, True)
        ' Stored version info equal to the server's current version makes the existing update
        ' count as downloaded.
        File.WriteAllText(Properties.GetFilePathUpdateXml, SerializationEx.ObjectToXmlString(New CLASSES.CLASS_VersionInfo With {.VerNrServerCurrent = "1.1.0.0"}))
        Dim ran As String = Path.Combine(Root, "ran.txt")
        WriteScript(Properties.GetFilePathUpdateExe, "echo ok > " & ran)
        Run("UpdateCheck")
        Assert.Equal("ok", File.ReadAllText(ran).Trim)
        ' The file still holds this script, so no download replaced it.
        Assert.Contains("echo ok", File.ReadAllText(Properties.GetFilePathUpdateExe))
    End Sub

    <Fact>
    Public Sub PcRestartsOnlyAfterTheIntervalWhenNothingAnswers()
        ' shutdown here is a script in front of PATH that notes its arguments.
        Dim bin As String = Directory.CreateDirectory(Path.Combine(Root, "bin")).FullName
        Dim called As String = Path.Combine(Root, "shutdown.txt")
        WriteScript(Path.Combine(bin, "shutdown"), "echo ""$@"" > " & called)
        Dim pathOld As String = Environment.GetEnvironmentVariable("PATH")
        Dim url As String = Settings.selrolor_WSvcApp_WSvcApp
        Environment.SetEnvironmentVariable("PATH", bin & ":" & pathOld)
        ' Port 9 on loopback gives no answer, so the app-service check fails.
        Settings("selrolor_WSvcApp_WSvcApp") = "http://127.0.0.1:9/WSvcApp.asmx"
        Try
            Properties.SettingsSave(New CLASSES.CLASS_Settings With {.SeRestartIntervall = 60})
            ' 30 minutes since the last restart is under the 60-minute interval: no restart.
            Properties.ValueSet("RESTART", Date.Now.AddMinutes(-30))
            Run("ThreadCheckDNS")
            Assert.False(File.Exists(called))

            Properties.ValueSet("RESTART", Date.Now.AddMinutes(-90))
            Run("ThreadCheckDNS")
            ' The two pings go to www.google.at and www.bing.com; offline neither answers.
            If Not Resolves("www.google.at") AndAlso Not Resolves("www.bing.com") Then
                Assert.True(WaitFor(Function() File.Exists(called)))
                ' shutdown gets restart, force and a one-second timeout.
                Assert.Equal("-r -f -t 01", File.ReadAllText(called).Trim)
                ' A restart stamps RESTART with the current time.
                Assert.InRange(CDate(Properties.ValueGet("RESTART")), Date.Now.AddMinutes(-1), Date.Now)
            End If
        Finally
            ' Restored in Finally, so later tests reach the real service and the normal shutdown.
            Environment.SetEnvironmentVariable("PATH", pathOld)
            Settings("selrolor_WSvcApp_WSvcApp") = url
        End Try
    End Sub

    ''' <summary>
    ''' Any exception, such as an unknown host, counts as not resolving.
    ''' </summary>
    Private Shared Function Resolves(host As String) As Boolean
        Try
            Return Dns.GetHostAddresses(host).Length > 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Offsets: 60 s is under the 2-minute report limit, 600 s is over it, and two days is over 30
    ''' hours.
    ''' </summary>
    <Fact>
    Public Sub ClockDriftIsReportedOverTwoMinutesAndSetOverThirtyHours()
        SaveLoggedIn()
        Svc.WSvc = New WSvcOrderClient.WSvcOrderClient
        Try
            ServeTimeShifted(60)
            Run("TimeSyncNTP", False)
            Assert.DoesNotContain("TimeSync", Log)

            ServeTimeShifted(600)
            ' Date.MinValue makes the check due again; otherwise the last run's time would skip
            ' it.
            Field("TimeSyncLast") = Date.MinValue
            Run("TimeSyncNTP", False)
            Assert.Contains("INFO;TimeSync;TimeSyncNTP - Client Uhrzeit stimmt nicht!", Log)
            Assert.DoesNotContain("ERROR", Log)

            ' Setting the clock needs Windows' kernel32: the attempt ends in the Catch, and the
            ' check is due again on the next tick.
            ServeTimeShifted(2 * 24 * 3600)
            Field("TimeSyncLast") = Date.MinValue
            Run("TimeSyncNTP", False)
            Assert.Contains("ERROR;TimeSync;TimeSyncNTP: SetSystemTime", Log)
            Assert.Equal(Date.MinValue, Field("TimeSyncLast"))
        Finally
            ' Reset in Finally, so later tests read unshifted time from chrony.
            ServeTimeShifted(0)
        End Try
    End Sub

    ''' <summary>
    ''' chrony (stubs/chrony, started with -x) serves its time this many seconds ahead.
    ''' </summary>
    Private Shared Sub ServeTimeShifted(seconds As Integer)
        ' "manual reset" drops earlier manual samples before "settime" gives the shifted local
        ' time.
        For Each command As String In {"manual reset", "settime " & Date.Now.AddSeconds(seconds).ToString("yyyy-MM-dd HH:mm:ss")}
            ' -h sends the command to the daemon's Unix socket.
            Using chronyc As Process = Process.Start(New ProcessStartInfo("chronyc", "-h /tmp/selrolor-chrony/chronyd.sock " & command) With {.UseShellExecute = False, .RedirectStandardOutput = True})
                ' Reading to the end waits for chronyc to finish before the next command.
                chronyc.StandardOutput.ReadToEnd()
            End Using
        Next
    End Sub

    ''' <summary>
    ''' With no client to start, LOGIN_FALSE only logs the failure, while OPEN_ORDERS_EXISTS falls
    ''' back to the sound alert.
    ''' </summary>
    <Fact>
    Public Sub StartFailureFallsBackToTheAlertOnlyForOpenOrders()
        Directory.CreateDirectory(Path.Combine(DirApp, "Sounds"))
        ' The alert sound is put where the service loads it from.
        File.Copy(Path.Combine(Repo, "002_garrarel/src/Sounds/Telefon-2.wav"), Properties.GetFilePathAudioNotification)
        Directory.CreateDirectory(DirData)
        Svc.SendMessageTo(ServiceClient.eMessages.LOGIN_FALSE)
        ' A failed log-in message sets up no sound.
        Assert.Null(Field("clSound"))
        Assert.Contains("ERROR;ServiceClient - SendMessageTo - Full;StartProcessAsCurrentUser: CreateProcessAsUser failed.", Log)

        ' Without a desktop session.
        Dim display As String = Environment.GetEnvironmentVariable("DISPLAY")
        ' With DISPLAY unset, the failure comes from GetSessionUserToken instead.
        Environment.SetEnvironmentVariable("DISPLAY", Nothing)
        Try
            Svc.SendMessageTo(ServiceClient.eMessages.OPEN_ORDERS_EXISTS)
        Finally
            ' Restored in Finally for the other tests.
            Environment.SetEnvironmentVariable("DISPLAY", display)
        End Try
        Assert.NotNull(Field("clSound"))
        Assert.Contains("StartProcessAsCurrentUser: GetSessionUserToken failed.", Log)
    End Sub

End Class
