''' <summary>
''' Helpers for the browser part: processes, the WebView2 runtime and file sizes.
''' </summary>
Public Class Functions

    ''' <summary>
    ''' True when at least one process of that name runs. Unlike FunctionsEx.ProcessIsRunning the
    ''' own process is not counted, so this is meant for other programs.
    ''' </summary>
    Public Shared Function ExternalProcessIsRunning(_ProcessName As String, Optional _MessageIfIsRunning As Boolean = False) As Boolean

        If FunctionsEx.ProcessRunningTimes(_ProcessName) > 0 Then

            If _MessageIfIsRunning = True Then
                MessageBox.Show("Programm ist bereits gestartet!",
                                "Achtung!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' True when the WebView2 runtime answers with a version; _BrowserExecutableFolder Nothing
    ''' asks for the installed runtime.
    ''' </summary>
    Public Shared Function WebViewIsInstalled(_BrowserExecutableFolder As String) As Boolean

        Try
            Return Not String.IsNullOrEmpty(Microsoft.Web.WebView2.Core.CoreWebView2Environment.GetAvailableBrowserVersionString(_BrowserExecutableFolder))
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same arguments as FunctionsEx.ProcessStart.
    ''' </summary>
    Public Shared Sub ProcessStartV2(_FileName As String,
                                     Optional _WaitForExit As Integer = 600000,
                                     Optional _UseShellExecute As Boolean = False,
                                     Optional _Arguments As String = Nothing,
                                     Optional _WindowStyle As ProcessWindowStyle = ProcessWindowStyle.Normal,
                                     Optional _KillAfterTime As Boolean = False,
                                     Optional _WorkingDir As String = Nothing,
                                     Optional _RunAs As Boolean = False)

        FunctionsEx.ProcessStart(_FileName, _WaitForExit, _UseShellExecute, _Arguments, _WindowStyle, _KillAfterTime, _WorkingDir, _RunAs)

    End Sub

    ''' <summary>
    ''' Size in bytes; with _ZeroIfNotExists a missing file gives 0 instead of an error.
    ''' </summary>
    Public Shared Function GetFileSize(_FilePath As String, Optional _ZeroIfNotExists As Boolean = False) As Int64

        If _ZeroIfNotExists = True AndAlso Not IO.File.Exists(_FilePath) Then Return 0

        Return FunctionsEx.GetFileSizeInBytes(_FilePath)

    End Function

End Class
