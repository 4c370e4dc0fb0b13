' A dialog that collects an employee number or name. Pressing Enter in the text box or clicking OK
' checks that the trimmed text is not blank, and only then sets DialogResult to OK. Escape or
' Cancel set Cancel and close the form. GetEmployer returns the trimmed text for reading
' afterwards. Errors are shown in an error message box rather than propagated.
Option Strict On
Option Explicit On
Option Infer On

Imports garrarel.MessageBoxExt.MessageBoxExt

Friend Class frmEmployer
    Private Sub MyBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            textEmployer.Focus()
            textEmployer.Select()
            ' Focus is set three ways so typing goes to the text box as soon as the form appears.
            Me.ActiveControl = textEmployer
            keyEmployer.Keyboard.CurrentLayoutIndex = 3 'numbers
            If FormMain IsNot Nothing Then
                ' FormMain may be Nothing. When present, its TopMost is copied so the dialog does
                ' not sit behind a topmost main window.
                Me.TopMost = FormMain.TopMost
            End If
        Catch ex As Exception
            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Try
            Cursor = Cursors.WaitCursor

            Dim strEmployer As String = textEmployer.Text.Trim

            If String.IsNullOrWhiteSpace(strEmployer) Then
                ' Throwing sends blank input to the Catch block, which shows the message and
                ' leaves DialogResult unset, so the form stays open. For example, "   " trims to
                ' "" and is rejected.
                Throw New Exception("Bitte geben Sie Ihre Mitarbeiter-Nr. oder Namen ein. Danke")
            End If

            ' Setting DialogResult on a form shown with ShowDialog closes it.
            DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Friend Function GetEmployer() As String
        ' Trims again on each call, so the result matches the value btnOK checked. After Cancel it
        ' may be blank.
        Return textEmployer.Text.Trim
    End Function

    Private Sub textPassword_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.Enter Then
                btnOK.PerformClick()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Try
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub textEmployer_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles textEmployer.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter goes through btnOK so the same blank check applies.
                btnOK.PerformClick()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MyBase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Escape goes through btnCancel, which sets Cancel before closing.
                btnCancel.PerformClick()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
