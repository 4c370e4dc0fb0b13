' Shows a modal message dialog built from frmMessageBoxInfo and returns the button that closed it,
' whether pressed by the user or by a timer. MessageBoxInfo fills the form's icon, text, caption
' and buttons from its arguments. It optionally applies a CustomMessage style and arms the blink
' and auto-click timers, then shows the form modally and disposes it. The CustomMessage object is
' handed to the form because the form's auto-click tick reads it to pick the button. Any exception
' is swallowed and reported as DialogResult.None.
Namespace MessageBoxExt
Class MessageBoxExt
#Region "Private Class"
    Friend Enum eType
        INFO = 0
        WARNING = 1
        [ERROR] = 2
        QUESTION = 3
    End Enum
    ''' <summary>
    ''' Optional styling bag whose fields keep these defaults unless changed; auto-click only runs
    ''' when CustomButtonAutoClick is not NOHTING and the seconds value is above zero.
    ''' </summary>
    Friend Class CustomMessage
        Friend CustomBackColor As Color = Color.White ' Benutzderdefinierte Hintergrundfarbe der Meldung
        Friend CustomTextBold As Boolean = False

        'Custom Button Settings
        Friend CustomButtonOkText As String = "OK" ' Benutzerdefinierte Text des "OK" Button
        Friend CustomButtonOkBackColor As Color = Color.SteelBlue ' Benutzerdefinierte Hintergrundfarbe des "OK" Button
        Friend CustomButtonOkForeColor As Color = Color.White ' Benutzerdefinierte Vordergrundfarbe des "OK" Button
        Friend CustomButtonCancelText As String = "Abbrechen" ' Benutzerdefinierte Text des Abbrechen Button
        Friend CustomButtonCancelBackColor As Color = Color.SteelBlue ' Benutzerdefinierte Hintergrundfarbe des Abbrechen Button
        Friend CustomButtonCancelForeColor As Color = Color.White ' Benutzerdefinierte Vordergrundfarbe des Abbrechen Button
        Friend CustomButtonAutoClick As eButtonAutoClick = eButtonAutoClick.NOHTING 'first autclick buttonId
        Friend CustomButtonAutoClickAfterSeconds As Integer = 0 'confirm button after ... seconds
        Friend Enum eButtonAutoClick
            NOHTING = 0
            OK = 1
            CANCEL = 2
        End Enum
    End Class
#End Region
    ''' <summary>
    ''' Auto-click is reachable only through _CustomStyle; without it the buttons keep their
    ''' designer look.
    ''' </summary>
    Friend Shared Function MessageBoxInfo(_Text As String, Optional _Caption As String = "Information", Optional _TopMost As Boolean = False, Optional _WithCancelButton As Boolean = False, Optional _SetFocusToOkButton As Boolean = False, Optional _Blink As Boolean = False, Optional _Type As eType = eType.INFO, Optional _Owner As IWin32Window = Nothing, Optional _CustomStyle As CustomMessage = Nothing) As DialogResult

        Try
            Dim f1 As New frmMessageBoxInfo() ' garrarel.frmMessageBoxInfo
            Select Case _Type
                Case eType.ERROR : f1.picMessage.Image = My.Resources.ImgBoxError_128
                Case eType.WARNING : f1.picMessage.Image = My.Resources.ImgBoxWarning_128
                Case eType.INFO : f1.picMessage.Image = My.Resources.ImgBoxInfo_128
                Case eType.QUESTION : f1.picMessage.Image = My.Resources.ImgBoxQuestion_128
            End Select
            f1.TopMost = _TopMost
            f1.labText.Text = _Text
            f1.Text = _Caption
            f1.btnCancel.Visible = _WithCancelButton
            ' Focus errors are caught on their own so a failed Select does not abort the dialog
            ' and return None.
            Try
                If _SetFocusToOkButton = True Then
                    f1.btnOk.Select()
                Else
                    f1.labText.Select()
                End If
            Catch
            End Try
            If _Blink = True Then
                f1.timerBlink.Enabled = True
            Else
                f1.timerBlink.Enabled = False
            End If
            If _CustomStyle IsNot Nothing Then
                f1.BackColor = _CustomStyle.CustomBackColor 'background color
                f1.labText.FontBold = _CustomStyle.CustomTextBold 'Text Styles

                f1.btnOk.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
                f1.btnOk.Text = _CustomStyle.CustomButtonOkText 'ok button
                f1.btnOk.BackColor = _CustomStyle.CustomButtonOkBackColor
                f1.btnOk.TextColor = _CustomStyle.CustomButtonOkForeColor
                f1.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
                f1.btnCancel.Text = _CustomStyle.CustomButtonCancelText 'cancel button
                f1.btnCancel.BackColor = _CustomStyle.CustomButtonCancelBackColor
                f1.btnCancel.TextColor = _CustomStyle.CustomButtonCancelForeColor
                If _CustomStyle.CustomButtonAutoClick <> CustomMessage.eButtonAutoClick.NOHTING AndAlso _CustomStyle.CustomButtonAutoClickAfterSeconds > 0 Then 'autoclick options
                    ' Seconds become the timer interval in milliseconds, e.g. 5 seconds gives
                    ' 5000; it fires only once because the form's tick handler disables the timer.
                    f1.timerAutoClick.Interval = _CustomStyle.CustomButtonAutoClickAfterSeconds * 1000
                    f1.timerAutoClick.Enabled = True
                    f1.timerAutoClick.Start()
                End If
                ' Stored so the form's auto-click tick can read which button to press.
                f1.CustomStyle = _CustomStyle
            End If
            Dim xRes As System.Windows.Forms.DialogResult = DialogResult.None
            If _Owner IsNot Nothing Then
                ' The call blocks until a button, Escape or the auto-click closes the form.
                xRes = f1.ShowDialog(_Owner)
            Else
                xRes = f1.ShowDialog()
            End If
            ' Needed because a form shown with ShowDialog is not disposed when it closes.
            f1.Dispose()
            Return xRes
        Catch ex As Exception
            Return DialogResult.None
        End Try
    End Function
End Class
End Namespace
