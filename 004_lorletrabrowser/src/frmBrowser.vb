Public Class frmBrowser
    'KEYS
    '_Url - adresse, die im browser geöffnet wird
    '_AutoCloseSeconds - sekunden, nach welchen das formular automatisch geschlossen wird - bei 0 aus (default = 200)
    Public Sub New(_Url As String, Optional ByVal _AutoCloseSeconds As Integer = 200)
        InitializeComponent()

        ' UriBuilder puts http:// before an address without a scheme, such as the "www" arguments.
        WebView21.Source = New UriBuilder(_Url).Uri

        'timer init
        Try
            If _AutoCloseSeconds > 0 Then
                ' Above 2147483 seconds the Integer product overflows; the catch then leaves the timer off.
                timerAutoClose.Interval = (_AutoCloseSeconds * 1000)
                timerAutoClose.Enabled = True
                timerAutoClose.Start()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub timerAutoClose_Tick(sender As Object, e As EventArgs) Handles timerAutoClose.Tick
        ' Fires once: the timer is switched off before the window closes.
        timerAutoClose.Enabled = False
        Me.Close()
    End Sub

End Class
