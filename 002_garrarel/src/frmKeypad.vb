Imports garrarel.MessageBoxExt.MessageBoxExt

''' <summary>
''' Edits one text value in a modal dialog. The caller fills it with LoadTextBox and shows it, and
''' on OK copies GetValue back into its own box, as the confirm and reject message fields do. Escape
''' goes through Cancel.
''' </summary>
Friend Class frmKeypad
    Private Sub MyBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Focus starts in the value box. TopMost follows the main form so the dialog does not
            ' open behind it.
            Me.ActiveControl = textValue
            If FormMain IsNot Nothing Then
                Me.TopMost = FormMain.TopMost
            End If
        Catch ex As Exception
            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)
        End Try
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts with the text of the given box and its length limit.
    ''' </summary>
    Friend Sub LoadTextBox(_TextBox As DevComponents.DotNetBar.Controls.TextBoxX)
        ' The target box's length limit is copied so the keypad is held to the same limit as that
        ' box.
        textValue.MaxLength = _TextBox.MaxLength
        textValue.Text = _TextBox.Text
    End Sub

    Friend Function GetValue() As String
        Return textValue.Text
    End Function

    Private Sub MyBase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then btnCancel.PerformClick()
    End Sub
End Class
