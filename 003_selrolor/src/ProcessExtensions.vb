Namespace ProcessExtensions

    ''' <summary>
    ''' Starts programs from the service: in the signed-in user's desktop session, or as the service.
    ''' </summary>
    Friend Class ProcessExtensions

        ''' <summary>
        ''' Windows' session calls (WTS token, CreateProcessAsUser) have no counterpart under Mono:
        ''' the user's desktop session is the X display in DISPLAY. The failures carry the messages
        ''' ServiceClient.SendMessageTo checks.
        ''' </summary>
        Friend Shared Sub StartProcessAsCurrentUser(_AppPath As String, _CmdLine As String, _WorkDir As String, _Visible As Boolean)
            If String.IsNullOrEmpty(Environment.GetEnvironmentVariable("DISPLAY")) Then
                Throw New Exception("StartProcessAsCurrentUser: GetSessionUserToken failed.")
            End If
            ' Mono lists a managed program under its runtime's file name (mono-sgen), where Windows
            ' lists it under its own; started through a copy of the runtime named like the program,
            ' ProcessRunningTimes finds it by that name.
            If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso IsAssembly(_AppPath) Then
                Dim runtime As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetFileNameWithoutExtension(_AppPath))
                If Not IO.File.Exists(runtime) Then IO.File.Copy(Process.GetCurrentProcess.MainModule.FileName, runtime)
                _CmdLine = """" & _AppPath & """ " & _CmdLine
                _AppPath = runtime
            End If
            Dim info As New ProcessStartInfo(_AppPath, _CmdLine) With {
                .UseShellExecute = False,
                .WorkingDirectory = _WorkDir,
                .CreateNoWindow = Not _Visible,
                .WindowStyle = If(_Visible, ProcessWindowStyle.Normal, ProcessWindowStyle.Hidden)}
            Try
                Process.Start(info).Dispose()
            Catch ex As Exception
                Throw New Exception("StartProcessAsCurrentUser: CreateProcessAsUser failed.", ex)
            End Try
        End Sub

        Private Shared Function IsAssembly(_Path As String) As Boolean
            Try
                Reflection.AssemblyName.GetAssemblyName(_Path)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' FunctionsEx.ProcessStart (same first eight arguments) with the ProcessStartInfo switches
        ''' CreateNoWindow, LoadUserProfile and ErrorDialog.
        ''' </summary>
        Friend Shared Sub StartProcess(_FileName As String, _WaitForExit As Integer, _UseShellExecute As Boolean, _Arguments As String,
                                       _WindowStyle As ProcessWindowStyle, _KillAfterTime As Boolean, _WorkingDir As String, _RunAs As Boolean,
                                       _CreateNoWindow As Boolean, _LoadUserProfile As Boolean, _ErrorDialog As Boolean)
            Using myProcess As New Process
                With myProcess.StartInfo
                    .FileName = _FileName
                    If _RunAs Then .Verb = "runas"
                    If Not String.IsNullOrEmpty(_WorkingDir) AndAlso IO.Directory.Exists(_WorkingDir) Then .WorkingDirectory = _WorkingDir
                    If Not String.IsNullOrEmpty(_Arguments) Then .Arguments = _Arguments
                    .UseShellExecute = _UseShellExecute
                    .WindowStyle = _WindowStyle
                    .CreateNoWindow = _CreateNoWindow
                    .LoadUserProfile = _LoadUserProfile
                    .ErrorDialog = _ErrorDialog
                End With
                myProcess.Start()
                If _WaitForExit > 0 AndAlso Not myProcess.WaitForExit(_WaitForExit) AndAlso _KillAfterTime Then myProcess.Kill()
            End Using
        End Sub

    End Class

End Namespace
