''' <summary>
''' Modal dialog form driven by MessageBoxExt.MessageBoxInfo; each close path sets DialogResult
''' first so ShowDialog returns OK or Cancel, while two timers add optional blinking and a one-shot
''' automatic button press.
''' </summary>
Class frmMessageBoxInfo
    Friend CustomStyle As MessageBoxExt.MessageBoxExt.CustomMessage = Nothing ' Benutzerdefinierte Einstellungen
    ''' <summary>
    ''' Runs after MessageBoxInfo set TopMost, so when a main form exists its TopMost replaces the
    ''' _TopMost argument.
    ''' </summary>
    Private Sub frmMessageInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If modMain.FormMain IsNot Nothing Then
                Me.TopMost = modMain.FormMain.TopMost
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub MyBase_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub timerBlink_Tick(sender As Object, e As EventArgs) Handles timerBlink.Tick
        Try
            ' Toggles white and red; a custom non-white background turns white on the first tick.
            If Me.BackColor = Color.White Then
                Me.BackColor = Color.Red
            Else
                Me.BackColor = Color.White
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub timerAutoClick_Tick(sender As Object, e As EventArgs) Handles timerAutoClick.Tick
        Try
            If CustomStyle IsNot Nothing Then
                Select Case CustomStyle.CustomButtonAutoClick
                    Case MessageBoxExt.MessageBoxExt.CustomMessage.eButtonAutoClick.OK
                        ' PerformClick goes through the normal click handler, so the result and
                        ' closing match a user click.
                        Me.btnOk.PerformClick()
                    Case MessageBoxExt.MessageBoxExt.CustomMessage.eButtonAutoClick.CANCEL
                        Me.btnCancel.PerformClick()
                End Select
            End If
            ' Disabling after the first tick makes the auto-click fire once, even when no button
            ' was chosen.
            Me.timerAutoClick.Enabled = False
        Catch ex As Exception
        End Try
    End Sub
End Class
