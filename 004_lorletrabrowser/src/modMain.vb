' Entry point that either installs the WebView2 runtime from the command line or opens a browser
' window. A first argument starting with http or www becomes the start URL. An "install" argument
' in the first two positions runs the setup stored next to the executable and exits without any
' window. With no URL, a fixed default page opens in a dialog that cannot be resized. If WebView2
' is missing, the user is asked to install it and no browser is shown in that run.
Option Explicit On
Option Strict On

Imports Microsoft.Web.WebView2.WinForms
Imports System.IO

Module modMain

    ''' <summary>
    ''' Module-level so other code can reach the running form; it is set back to Nothing once the
    ''' message loop ends.
    ''' </summary>
    Friend FormBrowser As frmBrowser = Nothing

    <STAThread()>
    Sub Main(ByVal args() As String)
        Try
            Application.EnableVisualStyles()
            Application.SetCompatibleTextRenderingDefault(False)

            Logging.Add(Logging.eLogType.INFO, "lorletra.browser started...")

            Dim FilePathSource As String = Path.Combine(System.IO.Path.GetDirectoryName(Application.ExecutablePath), "MicrosoftEdgeWebview2Setup.exe")
            ' The setup is started from a copy in the temp folder, and each copy overwrites the
            ' previous one.
            Dim FilePathDestination As String = Path.Combine(Path.GetTempPath, Path.GetFileName(FilePathSource))

            Dim url As String = String.Empty

            If Not (args Is Nothing) AndAlso args.Count > 0 Then
                ' Select Case True takes the first matching case, so an argument like
                ' "http...install" is treated as a URL, not an install request.
                Select Case True
                    Case args(0).ToLower.StartsWith("http") OrElse args(0).ToLower.StartsWith("www")
                        url = args(0)

                    ' Only the first two arguments are forwarded: "/silent /install" becomes args_
                    ' "/silent /install".
                    Case args(0).ToLower.Contains("install") OrElse (args.Count > 1 AndAlso args(1).ToLower.Contains("install"))
                        Dim args_ As String = args(0)
                        If args.Count > 1 Then args_ &= " " & args(1)

                        ' Installation is skipped when Functions reports the setup as already
                        ' running or WebView2 as already installed.
                        Dim isRunning As Boolean = Functions.ExternalProcessIsRunning(FilePathSource, False)
                        If Not isRunning Then
                            If Not Functions.WebViewIsInstalled(Nothing) Then
                                Logging.Add(Logging.eLogType.INFO, "SetupWebView2 (install) started...")
                                IO.File.Copy(FilePathSource, FilePathDestination, True)
                                SetupWebView2(FilePathDestination, args_)
                            End If
                        End If
                        ' The Return still runs the Finally block, so the closing entry is logged.
                        Return
                End Select
            End If

            Dim EnableExit As Boolean = False

            If String.IsNullOrWhiteSpace(url) Then
                url = "https://www.shop.example"
                EnableExit = True
            End If

            FormBrowser = New frmBrowser(url, 200)
            If EnableExit Then
                ' Set the FormBorderStyle to FixedDialog so it cannot be resized
                FormBrowser.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
                ' Set ControlBox to True to show the close (X) button
                FormBrowser.ControlBox = True
            End If

            ' When WebView2 is missing, the browser is never shown: Yes launches the setup and
            ' Main ends, No ends Main directly.
            If Not Functions.WebViewIsInstalled(Nothing) Then
                If MessageBox.Show("WebView2 ist noch nicht installiert. Jetzt installieren?", "WebView2 wird benötigt!", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    If Not IO.File.Exists(FilePathSource) Then
                        MessageBox.Show("Setup Datei für WebView2 ist leider nicht vorhanden")
                        ' The throw leads to the Catch, which logs this message as ERROR after the
                        ' user has seen the box.
                        Throw (New Exception("Setup Datei für WebView2 existiert leider nicht"))

                    ElseIf Functions.ExternalProcessIsRunning(FilePathSource, False) Then
                        MessageBox.Show("Setup für WebView2 wurde bereits gestartet")
                        Throw (New Exception("Setup für WebView2 wurde bereits gestartet"))

                    Else
                        Logging.Add(Logging.eLogType.INFO, "SetupWebView2 (user) started...")
                        IO.File.Copy(FilePathSource, FilePathDestination, True)
                        SetupWebView2(FilePathDestination)
                    End If
                End If

            Else
                If Not String.IsNullOrWhiteSpace(url) Then
                    Logging.Add(Logging.eLogType.INFO, "open URL (" & url & ")")
                    Application.Run(FormBrowser)
                End If
            End If

            ' The form is created before the install check, so it is disposed even when
            ' Application.Run was never reached.
            If Not FormBrowser Is Nothing Then
                FormBrowser.Dispose()
            End If
            FormBrowser = Nothing

        Catch ex As Exception
            Logging.Add(Logging.eLogType.ERROR, "Sub Main: " & ex.Message)
        Finally
            Logging.Add(Logging.eLogType.INFO, "lorletra.browser closed...")
        End Try
    End Sub

    ''' <summary>
    ''' The setup's own folder is passed to Functions.ProcessStartV2 together with the optional
    ''' arguments.
    ''' </summary>
    Private Sub SetupWebView2(ByVal _SetupFilePath As String, Optional ByVal _Arguments As String = Nothing)
        Functions.ProcessStartV2(_SetupFilePath, 0, True, _Arguments, ProcessWindowStyle.Minimized, False, IO.Path.GetDirectoryName(_SetupFilePath), True)
    End Sub


End Module
