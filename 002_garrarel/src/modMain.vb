Imports ObreTro.FunctionLib.FunctionsEx

''' <summary>
''' Start of the order client: one instance, the main window, the service proxy and the log-in
''' state.
''' </summary>
Module modMain

    Friend FormMain As frmMain = Nothing
    Friend WSvc As WSvcOrderClient.WSvcOrderClient = Nothing
    Friend clProperties As New Properties
    Friend AppStarted As Date = Date.Now

    ''' <summary>
    ''' Arguments: -minimize or -maximize. A second start hands OPEN_MAIN to the running one (as a
    ''' window message and as a file in the commands folder) and ends.
    ''' </summary>
    <STAThread()>
    Sub Main(ByVal args() As String)
        Try
            If ProcessIsRunning(Properties.constOrderClientUIAppName) Then
                frmMain.SendMessage(frmMain.eMessages.OPEN_MAIN)
                IO.File.WriteAllText(IO.Path.Combine(Properties.GetDirCommands, frmMain.eMessages.OPEN_MAIN.ToString), String.Empty)
                Exit Sub
            End If

            Application.EnableVisualStyles()
            Application.SetCompatibleTextRenderingDefault(False)

            AppStarted = Date.Now
            WSvc = New WSvcOrderClient.WSvcOrderClient
            FormMain = New frmMain

            If args.Length > 0 Then
                Select Case args(0).ToLower
                    Case "-minimize" : FormMain.WindowState = FormWindowState.Minimized
                    Case "-maximize" : FormMain.WindowState = FormWindowState.Maximized
                End Select
            End If

            Application.Run(FormMain)
        Catch ex As Exception
            Properties.LogWrite("modMain - Main", ex.Message, Properties.eLogType.ERROR)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the main window in front, out of the minimized state; _Maximize maximizes it. Callable
    ''' from any thread.
    ''' </summary>
    Friend Sub LoadFormMain(_Maximize As Boolean)
        If FormMain Is Nothing Then Exit Sub
        If FormMain.InvokeRequired Then
            FormMain.Invoke(Sub() LoadFormMain(_Maximize))
            Exit Sub
        End If

        FormMain.Show()
        If _Maximize Then
            FormMain.WindowState = FormWindowState.Maximized
        ElseIf FormMain.WindowState = FormWindowState.Minimized Then
            FormMain.WindowState = FormWindowState.Normal
        End If
        FormMain.Activate()
    End Sub

End Module
