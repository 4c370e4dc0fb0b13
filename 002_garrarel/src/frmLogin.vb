Imports garrarel.MessageBoxExt.MessageBoxExt

''' <summary>
''' Asks for a user name and password in a modal dialog. CheckLoginStatus shows it in a loop and,
''' after OK, passes GetUserName and GetPassword to the service login. Enter in either field acts as
''' OK and Escape as Cancel, and TopMost follows the main form.
''' </summary>
Friend Class frmLogin
    Private Sub MyBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.ActiveControl = textUserName
            If FormMain IsNot Nothing Then
                Me.TopMost = FormMain.TopMost
            End If
        Catch ex As Exception
            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Setting DialogResult on a form shown with ShowDialog closes it, and the caller then reads
    ''' the two fields.
    ''' </summary>
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the user name is trimmed. The password is passed exactly as typed, so its spaces count.
    ''' </summary>
    Friend Function GetUserName() As String
        Return textUserName.Text.Trim
    End Function

    Friend Function GetPassword() As String
        Return textPassword.Text
    End Function

    Private Sub text_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles textUserName.KeyDown, textPassword.KeyDown
        If e.KeyCode = Keys.Enter Then btnOK.PerformClick()
    End Sub

    Private Sub MyBase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then btnCancel.PerformClick()
    End Sub
End Class
