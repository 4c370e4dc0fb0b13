' Shows modal message boxes whose button set and icon are fixed by the message kind, with German
' default titles. Only ShowQuestion passes the user's choice back as a DialogResult; the other
' methods return nothing.
Imports System.Windows.Forms

Namespace MessagingEx
Public Class MessageBoxEx
    Public Shared Sub ShowError(Optional _Text As String = Nothing, Optional ByRef _ex As System.Exception = Nothing, Optional ByVal _Title As String = "Fehler:")
        ' Null or whitespace-only text becomes empty, so a message with only an exception starts
        ' with an empty line before the exception message.
        If String.IsNullOrWhiteSpace(_Text) Then _Text = String.Empty

        ' Only the outer exception's Message is added; inner exceptions and the stack trace are
        ' not shown.
        If Not _ex Is Nothing Then
            _Text = _Text & vbCrLf & _ex.Message
        End If

        MessageBox.Show(_Text, _Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub


    Public Shared Sub ShowWarning(ByVal _Text As String, Optional ByVal _Title As String = "Warnung")
        MessageBox.Show(_Text, _Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Public Shared Function ShowQuestion(ByVal _Text As String, Optional ByVal _Title As String = "Bitte beantworten Sie folgende Frage", Optional _IncCancel As Boolean = False) As DialogResult
        ' With _IncCancel the caller must also handle DialogResult.Cancel, which the Yes/No form
        ' can never return.
        If _IncCancel = True Then
            Return MessageBox.Show(_Text, _Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        Else
            Return MessageBox.Show(_Text, _Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End If
    End Function

    Public Shared Sub ShowInformation(ByVal _Text As String, Optional ByVal _Title As String = "Information")
        MessageBox.Show(_Text, _Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
End Namespace
