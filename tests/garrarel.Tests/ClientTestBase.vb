Imports DevComponents.DotNetBar

''' <summary>
''' The order client with its own data folder (setting DirData), the test's bin folder as its
''' program folder (DirApp) and a stored log-in of the stand-in's user (restaurant / Test#2024).
''' Needs the order service stand-in (stubs/OrderService) running.
''' </summary>
Public MustInherit Class ClientTestBase
    Implements IDisposable

    Protected Shared ReadOnly Repo As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../.."))
    Friend Shared ReadOnly Settings As Global.garrarel.My.MySettings = Global.garrarel.My.MySettings.Default
    Protected ReadOnly DirData As String = Path.Combine(Path.GetTempPath, "garrarel-" & Guid.NewGuid.ToString("N"))
    ''' <summary>The text of each dialog answered, in turn; failed answers as "FAILED: ...".</summary>
    Protected ReadOnly Seen As New List(Of String)
    Protected ReadOnly HiddenOrders As New List(Of String)
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private ReadOnly Handled As New HashSet(Of Form)
    Private ReadOnly Watcher As New Timer With {.Interval = 50}

    Protected Sub New()
        Settings("DirData") = DirData
        Settings("DirApp") = AppDomain.CurrentDomain.BaseDirectory
        FormMain = Nothing
        WSvc = New WSvcOrderClient.WSvcOrderClient
        clProperties = New Properties
        LogIn()
        ' Without a sound card Mono loops an alert sound by spinning a pool thread: only the alert tests turn it on.
        ChangeSettings(Sub(s) s.SeSound = "kein Ton")
        AddHandler Watcher.Tick, AddressOf AnswerDialogs
        Watcher.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse.ToList
            f.Close()
            f.Dispose()
        Next
        Watcher.Dispose()
        For Each g As String In HiddenOrders
            WSvc.SetOrderVisibility(GetKeyEncrypted, GetAutoLoginEncrypted, g, True)
        Next
        Directory.Delete(DirData, True)
        Assert.DoesNotContain(Seen, Function(s) s.StartsWith("FAILED"))
    End Sub

    ''' <summary>
    ''' Logs in through the proxy and stores the log-in in the settings.
    ''' </summary>
    Protected Sub LogIn()
        Dim loginGuid As String = Nothing
        WSvc.LogIn(GetKeyEncrypted, "restaurant", "Test#2024", loginGuid, True)
        ChangeSettings(Sub(s) s.SeLogInGuid = Cryptography.DecryptString(loginGuid, Properties.constOrderClientPassword))
    End Sub

    Protected Sub ChangeSettings(_Change As Action(Of CLASSES.CLASS_Settings))
        Dim s As CLASSES.CLASS_Settings = Properties.SettingsRead
        _Change(s)
        Properties.SettingsSave(s)
    End Sub

    Protected Shared Function IsOpen(o As CLASSES.CLASS_OrdersMin) As Boolean
        Return o.OmStatus = CLASSES.eOrderStatus.OPEN.ToString AndAlso Not o.OmStorno
    End Function

    Protected Shared Function Service(_Order As CLASSES.CLASS_OrdersMin) As CLASSES.eServices
        Return [Enum].Parse(GetType(CLASSES.eServices), _Order.OmService)
    End Function

    ''' <summary>
    ''' The order _Find picks from the service's list; when it finds none (tests confirm and reject
    ''' the seed's few open orders), the stand-in starts again from its seed.
    ''' </summary>
    Protected Function Pick(_Find As Func(Of List(Of CLASSES.CLASS_OrdersMin), CLASSES.CLASS_OrdersMin)) As CLASSES.CLASS_OrdersMin
        Dim order As CLASSES.CLASS_OrdersMin = _Find(GetOrdersVisible(Nothing, True))
        If order IsNot Nothing Then Return order
        RestartService()
        LogIn()
        Return _Find(GetOrdersVisible(Nothing, True))
    End Function

    Friend Shared Sub RestartService()
        For Each command As String In {"stop", "start"}
            Process.Start("bash", Path.Combine(Repo, "stubs/OrderService/service.sh") & " " & command).WaitForExit()
        Next
    End Sub

    Protected Function FromService(_OrderGuid As String) As CLASSES.CLASS_OrdersMin
        Return GetOrdersVisible(_OrderGuid, False).Single
    End Function

    Protected Sub Hide(_OrderGuid As String)
        WSvc.SetOrderVisibility(GetKeyEncrypted, GetAutoLoginEncrypted, _OrderGuid, False)
        HiddenOrders.Add(_OrderGuid)
    End Sub

    Protected Sub ShowMain()
        FormMain = New frmMain
        FormMain.Show()
        Application.DoEvents()
    End Sub

    Protected Shared Function Tiles() As List(Of Metro.MetroTileItem)
        Return FormMain.itemPnlOrders.Items.OfType(Of Metro.MetroTileItem).ToList
    End Function

    Protected Shared Function Tile(_OrderGuid As String) As Metro.MetroTileItem
        Return Tiles.SingleOrDefault(Function(t) CType(t.Tag, CLASSES.CLASS_OrdersMin).OmGuid = _OrderGuid)
    End Function

    ''' <summary>
    ''' A user's click: on an item (tile, side-navigation entry) through the control that shows it.
    ''' </summary>
    Protected Shared Sub Click(_Item As BaseItem)
        Click(CType(GetType(BaseItem).GetField("View", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(_Item), Control))
    End Sub

    Protected Shared Sub Click(_Control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(_Control, {EventArgs.Empty})
    End Sub

    Protected Shared Function Field(_Name As String) As Object
        Return GetType(frmMain).GetField(_Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(FormMain)
    End Function

    ''' <summary>
    ''' The window state the program set last: without a window manager (Xvfb) Mono reports every
    ''' shown window as Normal.
    ''' </summary>
    Protected Shared Function StateSet() As FormWindowState
        Return GetType(Form).GetField("window_state", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(FormMain)
    End Function

    ''' <summary>
    ''' Mono's SoundPlayer loops on a pool thread that drops a Stop coming before it runs: waits
    ''' until the alert sound plays.
    ''' </summary>
    Protected Shared Sub SoundPlays()
        Dim player As Object = Field("clAudioNotify")
        Assert.True(WaitFor(Function() GetType(Media.SoundPlayer).GetField("adev", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(player) IsNot Nothing))
    End Sub

    ''' <summary>
    ''' One refresh of the order list, as TimerOrders starts it, run on this thread.
    ''' </summary>
    Protected Shared Sub RefreshOrders()
        GetType(frmMain).GetMethod("UpdateOrderList", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(FormMain, Nothing)
    End Sub

    Protected Shared Function Alert() As Controls.DesktopAlertWindow
        Return Application.OpenForms.OfType(Of Controls.DesktopAlertWindow).SingleOrDefault
    End Function

    Protected Shared Function DocumentHtml() As String
        Return FormMain.UcOrderData.WebBrowser1.Document.Body.InnerHtml
    End Function

    ''' <summary>
    ''' Pumps the messages of this thread until _Condition holds (False after 10 s).
    ''' </summary>
    Protected Shared Function WaitFor(_Condition As Func(Of Boolean)) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew
        Do Until _Condition()
            If watch.ElapsedMilliseconds > 10000 Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

#Region "Dialogs"

    ''' <summary>
    ''' Each dialog the program opens from now on (on any thread) goes, in turn, to the next answer;
    ''' one with no answer left is closed.
    ''' </summary>
    Protected Sub Answer(ParamArray _Answers() As Action(Of Form))
        For Each a In _Answers
            Answers.Enqueue(a)
        Next
    End Sub

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f Is FormMain OrElse TypeOf f Is Controls.DesktopAlertWindow OrElse Not f.Visible OrElse Not Handled.Add(f) Then Continue For
            Seen.Add(If(TryCast(f, frmMessageBoxInfo)?.labText.Text.Trim, f.GetType.Name))
            Dim act As Action(Of Form) = If(Answers.Count > 0, Answers.Dequeue, Sub(d) d.Close())
            Dim index As Integer = Seen.Count - 1
            f.BeginInvoke(Sub()
                              Try
                                  act(f)
                              Catch ex As Exception
                                  Seen(index) = "FAILED: " & Seen(index) & ": " & ex.Message
                                  f.Close()
                              End Try
                          End Sub)
        Next
    End Sub

    ''' <summary>Fills the named text boxes (name, text, name, text...) and presses the button.</summary>
    Protected Shared Function Press(_Button As String, ParamArray _Texts() As String) As Action(Of Form)
        Return Sub(f)
                   For i As Integer = 0 To _Texts.Length - 1 Step 2
                       f.Controls.Find(_Texts(i), True).Single.Text = _Texts(i + 1)
                   Next
                   CType(f.Controls.Find(_Button, True).Single, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>The dialogs seen, each starting with the given text.</summary>
    Protected Sub AssertSeen(ParamArray _Starts() As String)
        Assert.Equal(_Starts, Seen.Select(Function(s, i) If(i < _Starts.Length AndAlso s.StartsWith(_Starts(i)), _Starts(i), s)))
    End Sub

    Protected Shared ReadOnly Ok As Action(Of Form) = Press("btnOk")
    Protected Shared ReadOnly Cancel As Action(Of Form) = Press("btnCancel")

#End Region

End Class
