''' <summary>
''' Dialog that collects a reservation block (a day, a time window and an area) and sends it to the
''' web service. The constructor presets the date and starts the auto-close timer. OK builds a
''' CLASS_ResBlocked through GetData, serializes it to an XML string and passes it to
''' WSvc.SetReservationBlock, closing with DialogResult OK only when the returned error text is
''' blank. Cancel, Escape and the timer all close with DialogResult Cancel.
''' </summary>
Public Class frmReservationBlock
    'KEYS
    '_DateToBlock - datumWert inkl. zeit
    '_AutoCloseSeconds  - wenn angegeben, sekunden nach welcher das formular automatisch geschlossen wird - bei 0 aus (default = 400)
    Public Sub New(_DateToBlock As DateTime, Optional ByVal _AutoCloseSeconds As Integer = 400)
        InitializeComponent()

        Try
            If FormMain IsNot Nothing Then
                Me.TopMost = FormMain.TopMost
            End If
        Catch ex As Exception

        End Try

        'datum vorgeben
        Try
            ' Dates up to 1 Jan 1900, such as a default DateTime, leave the picker's own value
            ' untouched.
            If _DateToBlock > #1/1/1900# Then
                dateBlock.Value = _DateToBlock
            End If
        Catch ex As Exception

        End Try

        'timer init
        Try
            If _AutoCloseSeconds > 0 Then
                ' Interval is in milliseconds, so the default 400 seconds gives 400000; a value
                ' above about 2147483 seconds overflows Integer, the empty Catch swallows it and
                ' the timer stays off.
                timerAutoClose.Interval = (_AutoCloseSeconds * 1000)
                timerAutoClose.Enabled = True
                timerAutoClose.Start()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmReservationBlock_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            If FormMain IsNot Nothing Then
                Me.TopMost = FormMain.TopMost
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Try

            labError.Visible = False
            Me.Cursor = Cursors.WaitCursor
            Dim myData As CLASSES.CLASS_ResBlocked = Me.GetData()
            Dim strValue As String = ObreTro.FunctionLib.SerializationEx.ObjectToXmlString(myData)

            Dim _er As String = String.Empty
            ' The service can fill _er with an error text; a non-blank text is raised as an
            ' exception so the Catch shows it in labError and the form stays open.
            WSvc.SetReservationBlock(GetKeyEncrypted(), GetAutoLoginEncrypted(), strValue, _er)

            If Not String.IsNullOrWhiteSpace(_er) Then
                Throw New Exception(_er)
            Else
                strValue = Nothing

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            labError.Text = ex.Message
            labError.Visible = True
            labError.BackColor = Color.Red
            labError.ForeColor = Color.White

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The block as the controls show it: the date, the time (whole day, until 14, from 16 or
    ''' manual) and the area.
    ''' </summary>
    Private Function GetData() As CLASSES.CLASS_ResBlocked
        ' Only the date part is kept; every time below is an offset added to midnight of that day.
        Dim day As Date = dateBlock.Value.Date
        Dim data As New CLASSES.CLASS_ResBlocked With {
            .ReBDateFrom = day,
            .ReBDateTo = day,
            .ReBTimeAll = radTimeAll.Checked,
            .ReBReason = String.Empty,
            .ReBStampDate = Date.Now}

        ' With radTimeAll checked, ReBTimeFrom and ReBTimeTo are not assigned here and only
        ' ReBTimeAll marks the whole day.
        If radTimeTo14.Checked Then
            data.ReBTimeFrom = day
            data.ReBTimeTo = day.AddHours(14)
        ElseIf radTimeFrom16.Checked Then
            data.ReBTimeFrom = day.AddHours(16)
            ' For 5 March this gives 16:00 to 23:59 on 5 March, the last minute before the next
            ' midnight.
            data.ReBTimeTo = day.AddDays(1).AddMinutes(-1)
        ElseIf radTimeManual.Checked Then
            ' Only the pickers' time of day is laid onto the chosen date; no order between From
            ' and To is enforced here.
            data.ReBTimeFrom = day.Add(timeManualFrom.Value.TimeOfDay)
            data.ReBTimeTo = day.Add(timeManualTo.Value.TimeOfDay)
        End If

        ' With neither area button checked, the area text is NOTHING.
        If radAreaSmoker.Checked Then
            data.ReBSmoke = CLASSES.CLASS_ResBlocked.eSmokeAreas.SMOKE_AREA.ToString
        ElseIf radAreaNoSmoker.Checked Then
            data.ReBSmoke = CLASSES.CLASS_ResBlocked.eSmokeAreas.NO_SMOKE_AREA.ToString
        Else
            data.ReBSmoke = CLASSES.CLASS_ResBlocked.eSmokeAreas.NOTHING.ToString
        End If

        Return data
    End Function

    Private Sub MyBase_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub timerAutoClose_Tick(sender As Object, e As EventArgs) Handles timerAutoClose.Tick
        Try
            ' Closing through the Cancel button makes a timed-out dialog report Cancel, just like
            ' a manual cancel.
            btnCancel.PerformClick()
            timerAutoClose.Enabled = False
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Both the button turning off and the one turning on raise this; each call reads only
    ''' radTimeManual, so the panel ends up the same.
    ''' </summary>
    Private Sub radTimeAll_CheckedChanged(sender As Object, e As EventArgs) Handles radTimeAll.CheckedChanged, radTimeTo14.CheckedChanged, radTimeFrom16.CheckedChanged, radTimeManual.CheckedChanged
        Try
            If radTimeManual.Checked Then
                pnlTimeManual.Visible = True
            Else
                pnlTimeManual.Visible = False
            End If

        Catch ex As Exception

        End Try
    End Sub
End Class
