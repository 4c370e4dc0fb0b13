' Runs as a Windows service that polls a web service every minute for open orders and server
' commands, and starts or signals a desktop UI in the logged-on user's session. A single 60-second
' timer hands the work to new threads: the order poll on every tick, an update check every 15
' minutes, a connectivity and DNS check every 10 minutes, and an SNTP clock check every 3 hours.
' Each job keeps its own last-run time in a field. The order poll, update check and time sync also
' share busy flags through fields of the service instance. Messages reach the UI in one of two
' ways: by launching its executable, or, when it already runs, by writing an empty file named
' after the message into a commands directory. Updates are downloaded, checked against a SHA-256
' hash, cached beside an XML that describes their version, and run only when no process with the
' updater's name is running.
Imports System.ServiceProcess
Imports System.IO
Imports System.Threading
Imports System.Net
Imports ObreTro.FunctionLib.Cryptography
Imports ObreTro.FunctionLib
Imports ObreTro.FunctionLib.FunctionsEx
Imports System.Security.Permissions
Imports System.Runtime.InteropServices

''' <summary>
''' Windows service whose periodic jobs all share the fields below, because every callback and
''' thread works on the one instance created in Main.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class ServiceClient
    Inherits System.ServiceProcess.ServiceBase

    ''' <summary>
    ''' Messages for the UI. SendMessageTo uses the member name, not its number, as the command file
    ''' name. Only OPEN_MAIN changes how the UI is launched.
    ''' </summary>
    Friend Enum eMessages
        [NOTHING] = 50000
        OPEN_MAIN = 50010
        OPEN_ORDERS_EXISTS = 50025
        NO_INTERNET = 50030
        MIRIRIA_SERVER_UNAVAILABLE = 50040
        LOGIN_FALSE = 50050
        NEW_VERSION = 50060
    End Enum

    ''' <summary>
    ''' Win32 DNS client call that empties the resolver cache. ThreadCheckDNS uses it after the
    ''' connectivity checks fail.
    ''' </summary>
    <DllImport("dnsapi.dll")> _
    Public Shared Function DnsFlushResolverCache() As UInt32
    End Function

#Region "Variablen"

    ''' <summary>
    ''' Set to True for the whole run of ThreadTimerOrders and cleared in its Finally block.
    ''' </summary>
    Private ThTimerOrders As Boolean
    ''' <summary>
    ''' Set while UpdateCheck runs, so a thread started by a later tick returns at once instead of
    ''' checking or downloading in parallel.
    ''' </summary>
    Private ThUpdateCheckStarted As Boolean
    ''' <summary>
    ''' Drives every periodic job. Created in OnStart and disposed in OnStop.
    ''' </summary>
    Private TimerOrders As Threading.Timer
    ''' <summary>
    ''' Exists only while the notification sound loops. It checks every 10 s for the UI and, once
    ''' the UI runs, stops the sound and disposes itself.
    ''' </summary>
    Private TimerOrdersNotification As Threading.Timer
    ''' <summary>
    ''' Fires first after 1,000,000 ms (about 16.7 minutes) and then at the same interval.
    ''' </summary>
    Private TimerSettingsServer As Threading.Timer

    ''' <summary>
    ''' Shared web-service client for the order poll, login check and time-sync logging. UpdateCheck
    ''' uses and disposes its own instance instead.
    ''' </summary>
    Friend WSvc As selrolor.WSvcOrderClient.WSvcOrderClient


    ''' <summary>
    ''' Holds LogInStatus. CheckLoginStatus writes it and ThreadTimerOrders reads it, so it must
    ''' exist before the first order tick.
    ''' </summary>
    Friend clProperties As Properties
    ''' <summary>
    ''' Set at the start of every UpdateCheck run, even one that exits early. So a missing update
    ''' directory still waits 15 minutes before the next try.
    ''' </summary>
    Private LastUpdateCheck As DateTime

    Private LastCheckInternet As DateTime
    ''' <summary>
    ''' Set before the login call, so a failed or throwing check also waits 30 minutes before it is
    ''' repeated.
    ''' </summary>
    Private LastCheckLogIn As DateTime
    ''' <summary>
    ''' Set at the start of ThreadCheckDNS, which spaces the checks 10 minutes apart from when they
    ''' start.
    ''' </summary>
    Private LastCheckDNSCache As DateTime
    Private DomainCheckDNSCache As String

    ''' <summary>
    ''' Busy flag for TimeSyncNTP. It covers both the timer thread and the forced calls made from
    ''' other threads.
    ''' </summary>
    Private TimeSyncIsRunning As Boolean
    Private TimeSyncLast As DateTime

    ''' <summary>
    ''' Lets ThreadCheckDNS hold off automatic PC restarts during the first 5 minutes after the
    ''' service starts.
    ''' </summary>
    Private ServiceStarted As DateTime

    ''' <summary>
    ''' Player for the looping notification sound. OrderNotification_Check creates it and
    ''' OrderNotification_Clear stops and disposes it.
    ''' </summary>
    Private clSound As Media.SoundPlayer

#End Region

#Region "Component Designer"

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ServiceName = "lorletra-service"
    End Sub

#End Region

#Region "START / STOP"

    ''' <summary>
    ''' Process entry point. It is Shared, so errors are logged through the shared
    ''' Properties.LogWrite, without any instance state.
    ''' </summary>
    <MTAThread()> _
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Shared Sub Main()
        Try
            Dim ServicesToRun() As ServiceBase
            ' More than one NT Service may run within the same process. To add
            ' another service to this process, change the following line to
            ' create a second service object. For example,
            '
            '   ServicesToRun = New ServiceBase () {New Service1, New MySecondUserService}
            '
            ServicesToRun = New ServiceBase() {New ServiceClient}

            ' Blocks and hands control to the Service Control Manager until the service stops.
            ServiceBase.Run(ServicesToRun)
        Catch ex As Exception
            Properties.LogWrite("ServiceClient - Main", ex.Message, Properties.eLogType.ERROR, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the state the timer callbacks need, starts the timers, and may launch the UI. Any
    ''' exception is logged and not rethrown.
    ''' </summary>
    Protected Overrides Sub OnStart(ByVal args() As String)
        Try
            ServiceStarted = Date.Now
            Properties.LogWrite("OnStart", "Start Service", Properties.eLogType.INFO, Nothing)

            ' Must be created before TimerOrders fires, because ThreadTimerOrders reads
            ' clProperties.LogInStatus.
            clProperties = New Properties

            WSvc = New WSvcOrderClient.WSvcOrderClient

            ThTimerOrders = False
            ThUpdateCheckStarted = False
            TimeSyncIsRunning = False

            Dim delegateTimerSettingsServer As New TimerCallback(AddressOf TimerSettingsServer_Tick)
            TimerSettingsServer = New Threading.Timer(delegateTimerSettingsServer, Nothing, 1000000, 1000000)

            Dim delegateTimerOrders As New TimerCallback(AddressOf TimerOrders_Tick)
            ' The first order poll runs 60 s after start and then every 60 s, on a thread-pool
            ' thread.
            TimerOrders = New Threading.Timer(delegateTimerOrders, Nothing, 60000, 60000)

            ' The UI is launched minimized only when the data directory does not yet exist and no
            ' UI process runs.
            If Directory.Exists(Properties.GetDirData) = False Then
                Dim clProcessName As String = Path.GetFileNameWithoutExtension(Properties.constOrderClientUIAppName)
                If ProcessRunningTimes(clProcessName) = 0 Then
                    ProcessExtensions.ProcessExtensions.StartProcessAsCurrentUser(Properties.GetFilePathClientExe, "-minimize", Path.GetDirectoryName(Properties.GetFilePathClientExe), True)
                End If
            Else
            End If

            ' Calls TimerSettingsServer_Tick once right away on its own thread, with Nothing as
            ' state, instead of waiting for the long first timer interval.
            Dim timerThread As New System.Threading.Thread(AddressOf TimerSettingsServer_Tick)
            timerThread.Start()

        Catch ex As Exception
            Properties.LogWrite("ServiceClient - OnStart", ex.Message, Properties.eLogType.ERROR, Nothing)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Disposes the order timer first so that no new poll is scheduled. It then stops any looping
    ''' sound and releases the shared web-service client.
    ''' </summary>
    Protected Overrides Sub OnStop()
        Try
            Properties.LogWrite("OnStop", "Ende Service", Properties.eLogType.INFO, Nothing)

            If Not TimerOrders Is Nothing Then
                TimerOrders.Dispose()
                TimerOrders = Nothing
            End If

            OrderNotification_Clear()

            If Not WSvc Is Nothing Then
                WSvc.Dispose()
                WSvc = Nothing
            End If

        Catch ex As Exception
            Properties.LogWrite("OnStop", ex.Message, Properties.eLogType.ERROR, Nothing)
        End Try
    End Sub

#End Region

#Region "TIMER"

    Private Sub TimerSettingsServer_Tick(ByVal state As Object)
    End Sub

    ''' <summary>
    ''' Runs every 10 s while the sound loops. When at least one UI process exists,
    ''' OrderNotification_Clear stops the sound and disposes this timer.
    ''' </summary>
    Private Sub TimerOrdersNotification_Tick(ByVal state As Object)
        Try
            Dim clProcessName As String = Path.GetFileNameWithoutExtension(Properties.constOrderClientUIAppName)
            Dim ClientInProgress As Boolean = (ProcessRunningTimes(clProcessName) > 0)

            If ClientInProgress = True Then
                OrderNotification_Clear()
            End If

        Catch ex As Exception
            Properties.LogWrite("ServiceClient - TimerOrdersNotification_Tick", ex.Message, Properties.eLogType.ERROR, Nothing)
        End Try
    End Sub

#Region "TimerOrders_Tick"

    ''' <summary>
    ''' Only starts jobs on new threads and returns. Each job decides on its own whether it is due
    ''' or already running, using the interval checks here and its own flags.
    ''' </summary>
    Private Sub TimerOrders_Tick(ByVal state As Object)

        Try

            Properties.LogWrite("TimerOrders_Tick", "Timer startet", Properties.eLogType.INFO, Nothing)


            ' Recreates the shared client if it is Nothing, for example after OnStop released it.
            If WSvc Is Nothing Then
                WSvc = New WSvcOrderClient.WSvcOrderClient
            End If

            ' The order poll is started on every tick, once a minute.
            Dim tr_timerThread As New System.Threading.Thread(AddressOf ThreadTimerOrders)
            tr_timerThread.Start()

            ' LastUpdateCheck starts as DateTime.MinValue, so the first tick always checks. It is
            ' set inside UpdateCheck.
            If LastUpdateCheck.AddMinutes(15) < DateTime.Now Then
                Dim tr_UpdateCheck As New System.Threading.Thread(AddressOf UpdateCheck)
                tr_UpdateCheck.Start()
            End If

            ' Connectivity check at most once every 10 minutes, measured from the start of the
            ' last check.
            If LastCheckDNSCache.AddMinutes(10) < DateTime.Now Then
                Dim tr_ThreadCheckDNS As New System.Threading.Thread(AddressOf ThreadCheckDNS)
                tr_ThreadCheckDNS.Start()
            End If

            ' TimeSyncNTP repeats this 3-hour check itself, so a thread started here returns early
            ' if another sync has just run.
            If TimeSyncLast.AddHours(3) < DateTime.Now Then
                Dim tr_TimeSyncNTP As New System.Threading.Thread(AddressOf TimeSyncNTP)
                tr_TimeSyncNTP.Start()
            End If

            ' While the clock reads earlier than a fixed cutoff date, a forced sync runs on this
            ' timer thread itself, before the callback returns.
            If DateTime.Now < New Date(2022, 1, 1) Then
                TimeSyncNTP(True)
            End If

        Catch ex As Exception
            Properties.LogWrite("ServiceClient - TimerService_Tick", ex.Message, Properties.eLogType.ERROR, Nothing)
        End Try
    End Sub

#Region "TimerThread"

    ''' <summary>
    ''' Treats the service as online only if the web service's IsAppActive returns True. A thrown
    ''' exception counts as offline. Only when offline does it ping two public hosts, possibly
    ''' restart the PC, and flush the DNS and ARP caches.
    ''' </summary>
    Private Sub ThreadCheckDNS()
        Try
            LastCheckDNSCache = DateTime.Now

            Dim InternetConnection As Boolean = False
            Dim tr_WSvcApp As WSvcApp.WSvcApp = Nothing
            Try
                tr_WSvcApp = New WSvcApp.WSvcApp
                If tr_WSvcApp.IsAppActive = True Then
                    InternetConnection = True
                End If

            Catch ex As Exception
            Finally
                If Not tr_WSvcApp Is Nothing Then
                    tr_WSvcApp.Dispose()
                    tr_WSvcApp = Nothing
                End If
            End Try

            If InternetConnection = False Then
                Properties.LogWrite("ServiceClient - ThreadCheckDNS", "PING '" & DomainCheckDNSCache & "' nicht erfolgreich. DNS Cache wird geleert.", Properties.eLogType.WARNING, Nothing)

                ' Each ping waits up to 5 s. An exception leaves the result False, the same as a
                ' failed ping.
                Dim PingSuccess As Boolean = False
                Try
                    Dim strServerAddressPrimary As String = "www.google.at"
                    If My.Computer.Network.Ping(strServerAddressPrimary, 5000) Then
                        PingSuccess = True
                        Properties.LogWrite("ServiceClient - ThreadCheckDNS", "PING '" & strServerAddressPrimary & "' erfolgreich. DNS Cache wird geleert.", Properties.eLogType.WARNING, Nothing)
                    Else
                        PingSuccess = False
                        Properties.LogWrite("ServiceClient - ThreadCheckDNS", "PING '" & strServerAddressPrimary & "' nicht erfolgreich. DNS Cache wird geleert.", Properties.eLogType.WARNING, Nothing)
                    End If

                Catch ex As Exception
                End Try

                Dim PingSuccess2 As Boolean = False
                Try
                    Dim strServerAddressSecond = "www.bing.com"
                    PingSuccess2 = My.Computer.Network.Ping(strServerAddressSecond, 5000)
                Catch ex As Exception
                End Try

                Try
                    Dim clSettings As CLASSES.CLASS_Settings = Properties.SettingsRead()
                    ' An automatic restart needs all of these: an interval above 0, more than 5
                    ' minutes since service start, failure of all three checks, and a last restart
                    ' older than the interval. Example: with an interval of 30 and a stored
                    ' RESTART of 10:00, a check at 10:20 does nothing and one at 10:31 restarts.
                    If clSettings.SeRestartIntervall > 0 AndAlso
                            ServiceStarted.AddMinutes(5) < Date.Now Then
                        If PingSuccess = False AndAlso
                           PingSuccess2 = False AndAlso
                           InternetConnection = False Then

                            Dim tr_Key As String = "RESTART"
                            Dim tr_dtDefault As New Date(1900, 1, 1)
                            ' If ValueGet returns the default date, the first qualifying failure
                            ' restarts at once, because that date plus the interval is long past.
                            Dim tr_dtFromFile As DateTime = CDate(Properties.ValueGet(tr_Key, tr_dtDefault))

                            If tr_dtFromFile.AddMinutes(clSettings.SeRestartIntervall) < Date.Now Then
                                Properties.LogWrite("ServiceClient - RESTART PC NO CONNECTION", Date.Now, Properties.eLogType.INFO, Nothing)
                                ' The restart time is stored before shutdown is started, so after
                                ' the reboot the interval counts from this restart.
                                Properties.ValueSet("RESTART", Date.Now)
                                FunctionsLocal.ProcessStart("shutdown", 0, False, "-r -f -t 01", ProcessWindowStyle.Normal, False, Nothing, False)
                                ' Returning here skips the cache flush, since the PC is about to
                                ' reboot.
                                Exit Sub
                            End If

                        End If
                    End If

                Catch ex As Exception
                    Properties.LogWrite("ServiceClient - ThreadCheckDNS-Part 2", ex.Message, Properties.eLogType.ERROR, Nothing)
                End Try

                ' The DNS cache is flushed from the service. The ARP cache is cleared twice: once
                ' through a process in the user's session and once through a process started by
                ' the service.
                DnsFlushResolverCache()
                ProcessExtensions.ProcessExtensions.StartProcessAsCurrentUser("cmd.exe", "/C " & "netsh interface ip delete arpcache", "C:\Windows\System32", False)
                ProcessExtensions.ProcessExtensions.StartProcess("cmd.exe", 0, True, "/C " & "netsh interface ip delete arpcache", ProcessWindowStyle.Minimized, False, "C:\Windows\System32", True, False, False, False)
            End If

        Catch ex As Exception
            Properties.LogWrite("ServiceClient - ThreadCheckDNS", ex.Message, Properties.eLogType.ERROR, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each poll first stops any looping sound. It then rechecks login if 30 minutes have passed,
    ''' reads the open-order count and server commands, runs the commands, and tells the UI about
    ''' open orders that match the enabled notification types.
    ''' </summary>
    Private Sub ThreadTimerOrders()
        If ThTimerOrders = True Then
            Properties.LogWrite("ServiceClient - ThreadTimerOrders", "Sub bereits gestartet", Properties.eLogType.INFO, Nothing)
        End If

        Try
            ThTimerOrders = True

            ' A sound only restarts later through SendMessageTo, when the UI still cannot be
            ' started in the user's session.
            OrderNotification_Clear()

            '======================================================================================================
            'BEGIN LOGIN STATUS CHECK
            '======================================================================================================
            If LastCheckLogIn.AddMinutes(30) < DateTime.Now Then
                LastCheckLogIn = DateTime.Now
                CheckLoginStatus()
                If clProperties.LogInStatus = WSvcOrderClient.eLogin.FALSE Then
                    SendMessageTo(eMessages.LOGIN_FALSE)
                    ' Only this tick's poll is skipped. Later ticks within 30 minutes skip the
                    ' login block and poll orders again.
                    Exit Sub
                End If
            End If

            Dim cServerCommands As String = String.Empty
            ' The call returns the open-order count and fills cServerCommands with the commands
            ' the server sends to this client.
            Dim CountOrders As Integer = WSvc.GetOrdersOpenCountV2(Properties.GetKeyEncrypted, Properties.GetAutoLoginEncrypted, cServerCommands)
            Try
                ' Commands are found by substring match on the enum names, so one string can carry
                ' several. They run in this order: restart UI, delete the notification file, force
                ' a time sync, open the UI, restart the PC.
                If String.IsNullOrWhiteSpace(cServerCommands) = False Then
                    If cServerCommands.Contains(CLASSES.eClientCommands.DESKTOP_APP_RESTART.ToString) Then
                        Dim clProcessName As String = Path.GetFileNameWithoutExtension(Properties.constOrderClientUIAppName)
                        Dim clProcesses() As Process = Process.GetProcessesByName(clProcessName)
                        For Each clProcess As Process In clProcesses
                            clProcess.Kill()
                        Next
                        ' Kill does not wait: the start below must no longer find the killed UI (10 s at most).
                        Dim clKilled As Date = Date.Now
                        Do While ProcessRunningTimes(clProcessName) > 0 AndAlso Date.Now < clKilled.AddSeconds(10)
                            Thread.Sleep(100)
                        Loop
                    End If

                    If cServerCommands.Contains(CLASSES.eClientCommands.DESKTOP_CLEAR_NTF_FILE.ToString) Then
                        If File.Exists(Properties.GetFilePathOrderNotifications) = True Then File.Delete(Properties.GetFilePathOrderNotifications)
                    End If

                    If cServerCommands.Contains(CLASSES.eClientCommands.DESKTOP_SYNC_TIME.ToString) Then
                        TimeSyncNTP(True)
                    End If

                    If cServerCommands.Contains(CLASSES.eClientCommands.DESKTOP_APP_START.ToString) Then
                        SendMessageTo(eMessages.OPEN_MAIN)
                    End If

                    If cServerCommands.Contains(CLASSES.eClientCommands.DESKTOP_PC_RESTART.ToString) Then
                        ' The PC restarts after a 10-second delay, so the rest of this poll still
                        ' runs.
                        Process.Start("shutdown", "-r -f -t 10")
                    End If
                End If
            Catch ex As Exception
                Properties.LogWrite("ServiceClient - TimerServiceThread (ServerCommands)", ex.Message, Properties.eLogType.ERROR, Nothing)
            End Try


            If CountOrders > 0 Then
                Dim tr_OrderNotificationExists As Boolean = True
                Try
                    Dim clSettings As CLASSES.CLASS_Settings = Properties.SettingsRead()
                    ' When all three notification types are on, every order counts. The per-order
                    ' download is then skipped by jumping to NEXT_CHECK.
                    If clSettings.SeNotificationPickup = True AndAlso
                    clSettings.SeNotificationDelivery = True AndAlso
                    clSettings.SeNotificationReservation = True Then
                        GoTo NEXT_CHECK
                    End If

                    Dim CountOrdersByNotifications As Integer = 0
                    Dim tr_Orders As String = WSvc.GetOrdersOpen(Properties.GetKeyEncrypted, Properties.GetAutoLoginEncrypted, String.Empty, True)
                    ' The order list arrives encrypted. It is decrypted with the client password
                    ' and deserialized from XML into minimal order records.
                    Dim tr_OrdersListDE As List(Of CLASSES.CLASS_OrdersMin) = SerializationEx.XmlStringToObject(New List(Of CLASSES.CLASS_OrdersMin), DecryptString(tr_Orders, Properties.constOrderClientPassword, Nothing))
                    If Not tr_OrdersListDE Is Nothing AndAlso
                        tr_OrdersListDE.Count > 0 Then
                        ' An order counts unless its type is switched off, and an unknown type
                        ' always counts. Example: with pickup off, orders PICKUP and DELIVERY give
                        ' 1, so the UI is told. A single PICKUP order gives 0, so nothing is sent.
                        For Each tr_Order As CLASSES.CLASS_OrdersMin In tr_OrdersListDE
                            If tr_Order.OmService = CLASSES.eServices.PICKUP.ToString AndAlso
                                clSettings.SeNotificationPickup = False Then
                                Continue For
                            ElseIf tr_Order.OmService = CLASSES.eServices.DELIVERY.ToString AndAlso
                                clSettings.SeNotificationDelivery = False Then
                                Continue For
                            ElseIf tr_Order.OmService = CLASSES.eServices.RESERVATION.ToString AndAlso
                                clSettings.SeNotificationReservation = False Then
                                Continue For
                            Else
                                CountOrdersByNotifications += 1
                            End If

                        Next

                        ' A null or empty list, or an exception while reading it, leaves
                        ' tr_OrderNotificationExists True, so the UI is still told.
                        If CountOrdersByNotifications = 0 Then tr_OrderNotificationExists = False
                    End If
                    tr_OrdersListDE = Nothing

                Catch ex As Exception
                    Properties.LogWrite("ServiceClient - TimerServiceThread - CheckNotifications", ex.Message, Properties.eLogType.ERROR, Nothing)
                End Try
NEXT_CHECK:
                If tr_OrderNotificationExists = True Then
                    SendMessageTo(eMessages.OPEN_ORDERS_EXISTS)
                End If
            End If

        Catch ex As Exception
            Properties.LogWrite("ServiceClient - TimerServiceThread", ex.Message, Properties.eLogType.ERROR, Nothing)
        Finally
            ' Runs after every outcome, including the early Exit Sub on a failed login.
            ThTimerOrders = False
        End Try
    End Sub

    ''' <summary>
    ''' Fallback used when the UI cannot be started. It plays the audio file in a loop from the
    ''' service and starts the 10-second timer that stops the sound once the UI appears.
    ''' </summary>
    Private Sub OrderNotification_Check()
        Try
            ' Clearing first means at most one player and one watcher timer exist at a time.
            OrderNotification_Clear()

            Dim clFilePath As String = Properties.GetFilePathAudioNotification
            ' Without the audio file, no sound plays and no watcher timer is created.
            If File.Exists(clFilePath) = False Then
                Exit Sub
            End If

            clSound = New Media.SoundPlayer(clFilePath)
            clSound.PlayLooping()

            Dim delegateTimerOrdersNotification As New TimerCallback(AddressOf TimerOrdersNotification_Tick)
            TimerOrdersNotification = New Threading.Timer(delegateTimerOrdersNotification, Nothing, 10000, 10000)

        Catch ex As Exception
            Properties.LogWrite("ServiceClient - OrderNotification_Check", ex.Message, Properties.eLogType.ERROR, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the player and the watcher timer if they exist. With nothing active it only writes
    ''' the log entry, so OnStop, each poll and the watcher timer can all call it.
    ''' </summary>
    Private Sub OrderNotification_Clear()
        Try
            If Not clSound Is Nothing Then
                Try
                    clSound.Stop()
                Catch ex As Exception

                End Try
                ' Stop errors are ignored so that Dispose and clearing the field still happen.
                clSound.Dispose()
                clSound = Nothing
            End If

            If Not TimerOrdersNotification Is Nothing Then
                TimerOrdersNotification.Dispose()
                TimerOrdersNotification = Nothing
            End If

            Properties.LogWrite("ServiceClient - OrderNotification_Clear", "Ende", Properties.eLogType.INFO, Nothing)
        Catch ex As Exception
            Properties.LogWrite("ServiceClient - OrderNotification_Clear", ex.Message, Properties.eLogType.ERROR, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Without a stored login GUID, the status is set to FALSE with no server call. If the call
    ''' throws, the status becomes NOT_CONNECTED, which ThreadTimerOrders does not treat as a failed
    ''' login, so polling goes on.
    ''' </summary>
    Private Sub CheckLoginStatus()
        Dim strLogInGUID As String = String.Empty
        Try

            strLogInGUID = Properties.SettingsRead.SeLogInGuid

            If Not String.IsNullOrWhiteSpace(strLogInGUID) = True Then
                ' The GUID is encrypted with the same client password that is used to decrypt
                ' server replies.
                clProperties.LogInStatus = WSvc.LogIn(Properties.GetKeyEncrypted, String.Empty, String.Empty, EncryptString(strLogInGUID, Properties.constOrderClientPassword, Nothing), True)
            Else
                clProperties.LogInStatus = WSvcOrderClient.eLogin.FALSE
            End If

        Catch ex As Exception
            Properties.LogWrite("ServiceClient - CheckLoginStatus", ex.Message, Properties.eLogType.ERROR, Nothing)
            clProperties.LogInStatus = WSvcOrderClient.eLogin.NOT_CONNECTED
        End Try
    End Sub

#End Region

#End Region

#End Region

#Region "UpdateCheck"

    ''' <summary>
    ''' Gets the newest server version for the installed UI. It then reuses a cached update, or
    ''' downloads, checks and caches a new one, and starts it through UpdateExecute. Both flag and
    ''' client are released in Finally, whatever the exit path.
    ''' </summary>
    Private Sub UpdateCheck()
        If ThUpdateCheckStarted = True Then
            Exit Sub
        End If

        Properties.LogWrite("ServiceClient - UpdateCheck", "Start", Properties.eLogType.INFO, Nothing)

        Dim tr_WSvc As WSvcOrderClient.WSvcOrderClient = Nothing

        Try
            ThUpdateCheckStarted = True
            LastUpdateCheck = DateTime.Now

            ' With no update directory the run ends here. Finally still clears the busy flag.
            If Directory.Exists(Properties.GetDirUpdate) = False Then
                Exit Sub
            End If

            tr_WSvc = New WSvcOrderClient.WSvcOrderClient()

            Dim tr_VerClient As Version = GetFileVersionInfo(Properties.GetFilePathClientExe)
            Dim tr_VersionClientString As String = tr_VerClient.Major & "." & tr_VerClient.Minor & "." & tr_VerClient.Build & "." & tr_VerClient.Revision
            Dim clSettings As CLASSES.CLASS_Settings = Properties.SettingsRead()
            Dim clErrorMessage As String = String.Empty
            Dim tr_VersionAsString As String = tr_WSvc.UpdateProgramVersion_Get(Properties.GetKeyEncrypted, Properties.constOrderClientUIAppName, tr_VersionClientString, clSettings.SeIsBeta, Properties.GetAutoLoginEncrypted, clErrorMessage)
            Dim tr_VerInfoServer As CLASSES.CLASS_VersionInfo = SerializationEx.XmlStringToObject(New CLASSES.CLASS_VersionInfo, DecryptString(tr_VersionAsString, Properties.constOrderClientPassword, Nothing))
            Dim tr_VersionServerString As String = tr_VerInfoServer.VerNrServerCurrent
            ' On the beta channel the server's beta version is used if it is given. Otherwise the
            ' current version is used.
            If clSettings.SeIsBeta = True AndAlso String.IsNullOrWhiteSpace(tr_VerInfoServer.VerNrServerBeta) = False Then
                tr_VersionServerString = tr_VerInfoServer.VerNrServerBeta
            End If

            ' Only a server version higher than the installed one (FIRST) gets past this point.
            If GetVersionHigher(tr_VersionServerString, tr_VersionClientString) = FunctionsEx.eVersionHigher.SECOND OrElse
                GetVersionHigher(tr_VersionServerString, tr_VersionClientString) = FunctionsEx.eVersionHigher.EQUAL Then
                Exit Sub
            End If


            ' A download stored earlier is described by the update XML. If the server version
            ' compared with it gives EQUAL or SECOND, the stored exe is run with no new download.
            ' Otherwise the XML is deleted and a new download follows.
            If File.Exists(Properties.GetFilePathUpdateXml) = True Then
                ' Read with Encoding.Default, the same encoding used to write it below.
                Dim tr_UpdateXml As CLASSES.CLASS_VersionInfo = SerializationEx.XmlStringToObject(New CLASSES.CLASS_VersionInfo, My.Computer.FileSystem.ReadAllText(Properties.GetFilePathUpdateXml, System.Text.Encoding.Default))
                Dim tr_Version_UpdateXmlString As String = tr_UpdateXml.VerNrServerCurrent
                If clSettings.SeIsBeta = True AndAlso String.IsNullOrWhiteSpace(tr_UpdateXml.VerNrServerBeta) = False Then
                    tr_Version_UpdateXmlString = tr_UpdateXml.VerNrServerBeta
                End If

                Select Case GetVersionHigher(tr_VersionServerString, tr_Version_UpdateXmlString)
                    Case FunctionsEx.eVersionHigher.EQUAL, FunctionsEx.eVersionHigher.SECOND
                        UpdateExecute(Properties.GetFilePathUpdateExe)
                        Exit Sub
                    Case Else
                        File.Delete(Properties.GetFilePathUpdateXml)
                End Select
            End If


            If GetVersionHigher(tr_VersionServerString, tr_VersionClientString) = FunctionsEx.eVersionHigher.FIRST Then
                Dim tr_PathToDownload As String = String.Empty
                Dim tr_Hash As String = String.Empty
                Dim tr_PathToDownloadEncrypted As String = tr_WSvc.UpdateProgramPath_Get(Properties.GetKeyEncrypted, Properties.constOrderClientUIAppName, clSettings.SeIsBeta, Properties.GetAutoLoginEncrypted, clErrorMessage, tr_Hash)
                ' If the server gives no path, tr_PathToDownload stays empty and nothing is
                ' downloaded.
                If Not String.IsNullOrWhiteSpace(tr_PathToDownloadEncrypted) Then tr_PathToDownload = DecryptString(tr_PathToDownloadEncrypted, Properties.constOrderClientPassword, Nothing)

                If Not String.IsNullOrWhiteSpace(tr_PathToDownload) Then
                    Dim tr_PathToDownloadFull As String = FunctionsLocal.DownloadFile(tr_PathToDownload, Nothing, Nothing)
                    If Not String.IsNullOrWhiteSpace(tr_PathToDownloadFull) Then

                        ' The server hash and the file's SHA-256 are compared case-insensitively.
                        ' On a mismatch nothing is cached or run, and the next try comes on a
                        ' later check.
                        If tr_Hash.ToLower <> GetHashFromFile(tr_PathToDownloadFull, eHashType.SHA256).ToLower() Then
                            Exit Sub
                        Else
                            ' The verified file replaces the cached exe. The server's version info
                            ' is then saved as the update XML, so later runs can reuse this
                            ' download without fetching it again.
                            File.Copy(tr_PathToDownloadFull, Properties.GetFilePathUpdateExe, True)
                            File.Delete(tr_PathToDownloadFull)
                            Dim tr_VerInfo As String = SerializationEx.ObjectToXmlString(tr_VerInfoServer)
                            My.Computer.FileSystem.WriteAllText(Properties.GetFilePathUpdateXml, tr_VerInfo, False, System.Text.Encoding.Default)
                            UpdateExecute(Properties.GetFilePathUpdateExe)
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Errors reported by the server calls are logged only when the run reaches this point
            ' instead of exiting earlier.
            If String.IsNullOrWhiteSpace(clErrorMessage) = False Then
                Properties.LogWrite("ServiceClient - UpdateCheck - ErrorMessage", clErrorMessage, Properties.eLogType.ERROR, Nothing)
            End If

        Catch ex As Exception
            Properties.LogWrite("ServiceClient - UpdateCheck", ex.Message, Properties.eLogType.ERROR, Nothing)
        Finally
            Try
                If Not tr_WSvc Is Nothing Then
                    tr_WSvc.Dispose()
                    tr_WSvc = Nothing
                End If
            Catch ex As Exception

            End Try

            ThUpdateCheckStarted = False
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing while a process with the updater's file name runs. Otherwise it copies the
    ''' updater to the temp folder and starts the copy hidden, leaving the cached file in the update
    ''' folder.
    ''' </summary>
    Private Sub UpdateExecute(_UpdatePath As String)
        Dim clProcessName As String = Path.GetFileNameWithoutExtension(_UpdatePath)
        Dim ClientInProgress As Boolean = (ProcessRunningTimes(clProcessName) > 0)

        If ClientInProgress = False Then
            Try
                Properties.LogWrite("ServiceClient - UpdateExecute", "Start", Properties.eLogType.INFO, Nothing)

                Dim strUpdaterPath = Path.Combine(Path.GetTempPath, Path.GetFileName(_UpdatePath))
                File.Copy(_UpdatePath, strUpdaterPath, True)

                selrolor.ProcessExtensions.ProcessExtensions.StartProcess(strUpdaterPath, 1000000, False, Nothing, ProcessWindowStyle.Hidden, True, Path.GetDirectoryName(strUpdaterPath), True, False, False, False)

                Properties.LogWrite("ServiceClient - UpdateExecute", "Ende", Properties.eLogType.INFO, Nothing)

            Catch ex As Exception
                Properties.LogWrite("ServiceClient - UpdateExecute", ex.Message, Properties.eLogType.ERROR, Nothing)

                ' If starting the updater fails, the UI is told that a new version exists.
                SendMessageTo(eMessages.NEW_VERSION)
            End Try
        End If
    End Sub

#End Region

#Region "TimeSyncNTP"

    ''' <summary>
    ''' Compares the clock with SNTP time. Without _SetSystemTime it runs at most once every 3 hours
    ''' and corrects only large drifts. With _SetSystemTime every drift over 120 s is corrected.
    ''' Each drift is logged locally and sent to the server.
    ''' </summary>
    Private Sub TimeSyncNTP(Optional _SetSystemTime As Boolean = False)
        If TimeSyncIsRunning = True Then
            Exit Sub
        End If

        Try
            If _SetSystemTime = False AndAlso
                TimeSyncLast.AddHours(3) > Date.Now Then
                Exit Sub
            End If

            TimeSyncIsRunning = True

            Dim tr_Time As DateTime = TimeSync.GetSNTP()
            Dim tr_ClientTime As DateTime = DateTime.Now

            ' A server time at or before a fixed early threshold counts as invalid. TimeSyncLast
            ' is not updated, so the next tick tries again.
            If tr_Time <= New Date(2010, 1, 1) Then
                Exit Sub
            End If

            ' Within ±120 s nothing is done. Example: a clock 90 s fast is left as it is.
            If tr_ClientTime <= tr_Time.AddSeconds(120) AndAlso
                tr_ClientTime >= tr_Time.AddSeconds(-120) Then
                'no sync necessary            
            Else
                Dim tr_SyncLogMessage As String = String.Empty
                ' Unforced, the system time is set only when the drift is beyond ±30 hours.
                ' Example: a clock 5 minutes off is only logged, while a clock 2 days off is set.
                ' A forced call sets the time for any drift over 120 s.
                If Not (_SetSystemTime = False AndAlso
                    tr_ClientTime <= tr_Time.AddHours(30) AndAlso
                    tr_ClientTime >= tr_Time.AddHours(-30)) Then

                    tr_SyncLogMessage = "TimeSyncNTP - Client Uhrzeit wurde geändert von " &
                        tr_ClientTime.ToString("dd.MM.yyyy HH:mm") & " zu " & tr_Time.ToString("dd.MM.yyyy HH:mm")

                    SetDateTime.UpdateSystemTime(tr_Time)

                Else
                    tr_SyncLogMessage = "TimeSyncNTP - Client Uhrzeit stimmt nicht! Ist: " &
                        tr_ClientTime.ToString("dd.MM.yyyy HH:mm") & " - Soll: " &
                        tr_Time.ToString("dd.MM.yyyy HH:mm")

                End If

                Properties.LogWrite("TimeSync", tr_SyncLogMessage, Properties.eLogType.INFO, Nothing)

                ' Uses the shared WSvc. If it is Nothing, the exception is logged in the Catch
                ' below.
                WSvc.ClientLog(Properties.GetKeyEncrypted, Properties.GetAutoLoginEncrypted, tr_SyncLogMessage)
            End If

            ' Reached only after a valid server time, so skipped syncs and errors do not reset the
            ' 3-hour wait.
            TimeSyncLast = DateTime.Now

        Catch ex As Exception
            Properties.LogWrite("TimeSync", "TimeSyncNTP: " & ex.Message, Properties.eLogType.ERROR, Nothing)
        Finally
            TimeSyncIsRunning = False
        End Try
    End Sub

#End Region

#Region "Message to UI"

    ''' <summary>
    ''' If no UI process runs, the UI is launched: maximized for OPEN_MAIN and minimized for other
    ''' messages. If it runs, an empty command file named after the message is written for it.
    ''' Errors are logged in the outer Catch.
    ''' </summary>
    Friend Sub SendMessageTo(_Message As eMessages)
        Try

            Dim clProcessName As String = Path.GetFileNameWithoutExtension(Properties.constOrderClientUIAppName)
            If ProcessRunningTimes(clProcessName) = 0 Then
                Try
                    Select Case _Message
                        Case eMessages.OPEN_MAIN
                            ProcessExtensions.ProcessExtensions.StartProcessAsCurrentUser(Properties.GetFilePathClientExe, "-maximize", Path.GetDirectoryName(Properties.GetFilePathClientExe), True)
                        Case Else
                            ProcessExtensions.ProcessExtensions.StartProcessAsCurrentUser(Properties.GetFilePathClientExe, "-minimize", Path.GetDirectoryName(Properties.GetFilePathClientExe), True)
                    End Select

                Catch ex As Exception
                    Properties.LogWrite("ServiceClient - SendMessageToUI - StartProcessAsCurrentUser", ex.Message, Properties.eLogType.ERROR, Nothing)

                    ' These three launch failures come from starting a process in the user's
                    ' session. For an open-orders message they lead to the local sound instead.
                    ' Any other message or error is rethrown to the outer Catch.
                    Select Case ex.Message
                        Case "StartProcessAsCurrentUser: GetSessionUserToken failed.", _
                            "StartProcessAsCurrentUser: CreateEnvironmentBlock failed.", _
                            "StartProcessAsCurrentUser: CreateProcessAsUser failed."

                            If _Message = eMessages.OPEN_ORDERS_EXISTS Then
                                OrderNotification_Check()
                            Else
                                Throw New Exception(ex.Message)
                            End If

                        Case Else
                            Throw New Exception(ex.Message)
                    End Select
                End Try

                ' A freshly launched UI gets no command file, so this skips the file-writing
                ' block.
                Exit Try
            End If

            Try
                ' The path is the commands directory plus the enum name, for example
                ' OPEN_ORDERS_EXISTS. The file is deleted and re-created empty, so only its
                ' existence carries the message. Errors here are ignored.
                Dim clCommand As String = Path.Combine(Properties.GetDirCommands, _Message.ToString)
                Try
                    If File.Exists(clCommand) Then File.Delete(clCommand)
                Catch ex As Exception
                End Try
                My.Computer.FileSystem.WriteAllText(clCommand, String.Empty, False)
            Catch ex As Exception
            End Try

        Catch ex As Exception
            Properties.LogWrite("ServiceClient - SendMessageTo - Full", ex.Message, Properties.eLogType.ERROR, Nothing)
        End Try

    End Sub

#End Region

End Class
