' Stand-in for the WebView2 runtime (Microsoft Edge WebView2), which cannot run here: it answers
' the version question the way the runtime does, from a runtime folder holding msedgewebview2.exe.
Namespace Core

    Public Class CoreWebView2Environment

        ''' <summary>
        ''' The folder given, else WEBVIEW2_BROWSER_EXECUTABLE_FOLDER, must hold msedgewebview2.exe;
        ''' its file version, or "0.0.0.0" without one, is the answer.
        ''' </summary>
        Public Shared Function GetAvailableBrowserVersionString(Optional browserExecutableFolder As String = Nothing) As String
            Dim folder As String = If(String.IsNullOrEmpty(browserExecutableFolder), Environment.GetEnvironmentVariable("WEBVIEW2_BROWSER_EXECUTABLE_FOLDER"), browserExecutableFolder)
            Dim exe As String = If(String.IsNullOrEmpty(folder), Nothing, IO.Path.Combine(folder, "msedgewebview2.exe"))
            If exe Is Nothing OrElse Not IO.File.Exists(exe) Then Throw New WebView2RuntimeNotFoundException("Couldn't find a compatible Webview2 Runtime installation to host WebViews.")
            Dim version As String = FileVersionInfo.GetVersionInfo(exe).FileVersion
            Return If(String.IsNullOrEmpty(version), "0.0.0.0", version)
        End Function

    End Class

    Public Class WebView2RuntimeNotFoundException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
