' Shows one day's opening slots for pickup and delivery in six fixed rows (labTimeN with
' chkOpenPickupN and chkOpenDeliveryN). It also lets the user switch each service per slot, or
' open and close the restaurant for the day. LoadData fetches the day's location-time entries from
' WebServiceLocal, decides whether the restaurant counts as closed, merges the entries into one
' sorted slot list and fills the rows. A checkbox change or a click on the closing button builds a
' SPECIAL entry with GetData, sends it to WSvc and then reloads through LoadData. LoadData
' detaches the checkbox handlers while it fills the rows and reattaches them at the end, so
' filling rows from code does not save anything.
Imports DevComponents.DotNetBar.Controls
Imports ObreTro.FunctionLib

Public Class frmTimes

#Region " Property "

#End Region

#Region " Members "

#End Region

#Region " Methods + Functions "
    ''' <summary>
    ''' A value of zero or less leaves the auto-close timer off; the default of 300 gives an
    ''' interval of 300000 ms. With VB's default overflow checking, a very large value overflows the
    ''' multiplication, the Catch swallows it, and the timer stays off.
    ''' </summary>
    Sub New(Optional ByVal _AutoCloseSeconds As Integer = 300)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Try
            ' Copies the main form's TopMost so this dialog sits on the same window layer; a
            ' failure here is ignored so the dialog still opens.
            If Not FormMain Is Nothing Then
                Me.TopMost = FormMain.TopMost
            End If
        Catch ex As Exception
            'Ignore
        End Try

        Try
            If _AutoCloseSeconds > 0 Then
                timerAutoClose.Interval = _AutoCloseSeconds * 1000
                timerAutoClose.Enabled = True
                timerAutoClose.Start()
            End If
        Catch ex As Exception
            'Keep silent
        End Try

    End Sub

    ''' <summary>
    ''' Any exception from LoadData, including the one thrown when the service returns Nothing, is
    ''' shown in labError and the form stays open.
    ''' </summary>
    Private Sub frmTimes_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            If Not FormMain Is Nothing Then
                Me.TopMost = FormMain.TopMost
            End If

            pnlTimesDetail.BackColor = Color.White
            Me.LoadData()
        Catch ex As Exception
            Me.ShowError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' timerAutoClose_Tick also ends here through PerformClick, so both paths close with
    ''' DialogResult.Cancel.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets all six rows to visible, unchecked and blank. It then queries the service and fills
    ''' the rows from the result; chkOpen_CheckedChanged and btnRestaurantClosing_Click call it
    ''' again after each save.
    ''' </summary>
    Private Sub LoadData()
        Me.HideError()

        ' The handlers are removed first so that setting Checked below does not fire
        ' chkOpen_CheckedChanged, which would save and reload from inside a reload. Removing a
        ' handler that is not attached, as on the first load, does nothing. Controls.Find(...)(0)
        ' needs every named control to exist.
        For i As Integer = 1 To 6
            RemoveHandler CType(Controls.Find("chkOpenDelivery" & i, True)(0), DevComponents.DotNetBar.Controls.CheckBoxX).CheckedChanged, AddressOf chkOpen_CheckedChanged
            RemoveHandler CType(Controls.Find("chkOpenPickup" & i, True)(0), DevComponents.DotNetBar.Controls.CheckBoxX).CheckedChanged, AddressOf chkOpen_CheckedChanged
        Next
        ' The date is reset to today on every load, so queries and saves here work on today.
        dateSelected.Value = Date.Today
        For i As Integer = 1 To 6
            CType(Controls.Find("chkOpenDelivery" & i, True)(0), CheckBoxX).Visible = True
            CType(Controls.Find("chkOpenDelivery" & i, True)(0), CheckBoxX).Checked = False
            CType(Controls.Find("chkOpenPickup" & i, True)(0), CheckBoxX).Visible = True
            CType(Controls.Find("chkOpenPickup" & i, True)(0), CheckBoxX).Checked = False
            CType(Controls.Find("labTime" & i, True)(0), Label).Text = String.Empty
            CType(Controls.Find("labTime" & i, True)(0), Label).Visible = True
        Next

        pnlTimesDetail.Visible = False
        labPickupHeader.Visible = True
        labDeliveryHeader.Visible = True


        ' A Nothing result is turned into an exception for the caller to display; an empty list is
        ' instead handled below as closed all day.
        Dim LoTi As List(Of CLASSES.CLASS_OrdLocationTimes) = WebServiceLocal.GetTimesCurrent(dateSelected.Value)
        If (LoTi Is Nothing) Then
            Throw New Exception("Zeitänderungen sind in dieser Version leider nicht mehr möglich.")
        End If

        Dim LotiClosed = False
        Dim LotiOpen As Boolean = False

        ' Closed-all-day cases: a single closed SPECIAL entry (the shape the close button sends)
        ' gives no message, a closed first entry shows the rest-day message, and an empty list is
        ' closed without a message.
        If LoTi.Count = 1 _
        AndAlso LoTi(0).LotClosed _
        AndAlso LoTi(0).LotCategory = CLASSES.CLASS_OrdLocationTimes.eLotCategory.SPECIAL.ToString Then
            'Restaurant is closed all day
            LotiClosed = True
        ElseIf LoTi.Count >= 1 AndAlso LoTi(0).LotClosed Then
            'Restaurant is closed all day
            LotiClosed = True
            ShowError("Heute ist Ihr Restaurant aufgrund der Standardöffnungszeit (Ruhetag) geschlossen")
            ' The closing panel is hidden only in this branch, and nothing in this form shows it
            ' again, so the open/close button stays gone while the form is open.
            pnlRestaurantClosing.Visible = False
        ElseIf LoTi.Count = 0 Then
            'Restaurant is closed all day
            LotiClosed = True
        Else
            ' The restaurant is taken as closed until an OPEN entry passes the time test. With
            ' OPEN 11:00–14:00, at 15:30 both ends lie at or before now, so it stays closed; at
            ' 12:00 the end 14:00 is later than now, so it is open.
            LotiClosed = True
            'Check if OPEN Times are still valid (-> Restaurant is not closed right now)
            For Each OpenTime In (From x In LoTi Where x.LotCategory = CLASSES.CLASS_OrdLocationTimes.eLotCategory.OPEN.ToString)
                'Check if Timeframe is not over yet
                If Not (OpenTime.LotFrom <= New Date(OpenTime.LotFrom.Year, OpenTime.LotFrom.Month, OpenTime.LotFrom.Day, Now.Hour, Now.Minute, 0) _
                       AndAlso OpenTime.LotTo <= New Date(OpenTime.LotFrom.Year, OpenTime.LotTo.Month, OpenTime.LotTo.Day, Now.Hour, Now.Minute, 0)) Then
                    'Restaurant open (currently), open times are valid
                    LotiClosed = False
                    ' LotiOpen is set only together with LotiClosed = False, so the test at 165
                    ' depends only on the open state.
                    LotiOpen = True
                    Exit For
                End If
            Next
            ' This runs only when no OPEN entry is still running, including the case with no OPEN
            ' entries at all.
            If LotiClosed Then
                ShowError("Heute ist Ihr Restaurant aufgrund der Standardöffnungszeit schon geschlossen")
            End If
        End If

        'Refresh Times

        Dim TiS As List(Of CLASSES.CLASS_OrdLocationTimes.CLASS_TimesSpecial) = Nothing
        ' If several SPECIAL entries carry slot lists, the last one wins.
        For Each LoTiSpecial In (From x In LoTi Where x.LotCategory = CLASSES.CLASS_OrdLocationTimes.eLotCategory.SPECIAL.ToString)
            'Only one (daily) SPECIAL entry exists, create new list with special times
            If Not LoTiSpecial.RelTimesSpecial Is Nothing Then
                TiS = LoTiSpecial.RelTimesSpecial
            End If
        Next

        'Enable only possible times
        Dim LotiPickupOpen As Boolean = False
        Dim LotiDeliveryOpen As Boolean = False

        ' The pickup column is hidden only when there are no PICKUP entries and no special slot
        ' offers pickup; an empty special list counts the same as Nothing.
        If (From x In LoTi Where x.LotCategory = CLASSES.CLASS_OrdLocationTimes.eLotCategory.PICKUP.ToString).Count = 0 _
          AndAlso (TiS Is Nothing OrElse (From x In TiS Where x.TiSPickup).Count = 0) Then
            chkOpenPickup1.Visible = False
            chkOpenPickup2.Visible = False
            chkOpenPickup3.Visible = False
            chkOpenPickup4.Visible = False
            chkOpenPickup5.Visible = False
            chkOpenPickup6.Visible = False

            labPickupHeader.Visible = False
        Else
            LotiPickupOpen = True
        End If

        ' This is the same rule as for pickup, applied to the delivery column.
        If (From x In LoTi Where x.LotCategory = CLASSES.CLASS_OrdLocationTimes.eLotCategory.DELIVERY.ToString).Count = 0 _
          AndAlso (TiS Is Nothing OrElse (From x In TiS Where x.TiSDelivery).Count = 0) Then

            chkOpenDelivery1.Visible = False
            chkOpenDelivery2.Visible = False
            chkOpenDelivery3.Visible = False
            chkOpenDelivery4.Visible = False
            chkOpenDelivery5.Visible = False
            chkOpenDelivery6.Visible = False

            labDeliveryHeader.Visible = False
        Else
            LotiDeliveryOpen = True
        End If

        ' Rows are filled only when at least one service exists and the restaurant is open.
        ' Otherwise the rows stay visible but blank and pnlTimesDetail stays hidden from the reset
        ' above.
        If ((LotiPickupOpen OrElse LotiDeliveryOpen) AndAlso (Not LotiClosed OrElse LotiOpen)) Then
            'Restaurant is currently open
            Dim CustomTimeList As New List(Of CLASSES.CLASS_TimeCustom) 'Times for GUI
            ' When special slots exist they replace the regular PICKUP and DELIVERY entries
            ' entirely.
            If TiS IsNot Nothing AndAlso TiS.Count > 0 Then
                'Special times exist, populate CustomTimeList based on special times
                For Each TiSpecial As CLASSES.CLASS_OrdLocationTimes.CLASS_TimesSpecial In TiS
                    Dim CTiC As New CLASSES.CLASS_TimeCustom
                    ' LotCService is a comma-joined category list such as "PICKUP,DELIVERY". Later
                    ' steps test it with Contains, not by equality.
                    If TiSpecial.TiSPickup AndAlso TiSpecial.TiSDelivery Then
                        CTiC.LotCService = CLASSES.CLASS_OrdLocationTimes.eLotCategory.PICKUP.ToString & "," &
                                                                                       CLASSES.CLASS_OrdLocationTimes.eLotCategory.DELIVERY.ToString
                    ElseIf TiSpecial.TiSPickup AndAlso Not TiSpecial.TiSDelivery Then
                        CTiC.LotCService = CLASSES.CLASS_OrdLocationTimes.eLotCategory.PICKUP.ToString
                    ElseIf Not TiSpecial.TiSPickup AndAlso TiSpecial.TiSDelivery Then
                        CTiC.LotCService = CLASSES.CLASS_OrdLocationTimes.eLotCategory.DELIVERY.ToString
                    Else
                        'Never ever should happen
                    End If
                    CTiC.LotCTimeFrom = TiSpecial.TiSTimeFrom
                    CTiC.LotCTimeTo = TiSpecial.TiSTimeTo
                    CustomTimeList.Add(CTiC)
                Next
            Else
                'Populate list
                'Create list of CLASS_TimeCustom based on current time (server!) information LoTi

                'Fill PICKUP times
                For Each LoTiPickup In (From x In LoTi Where x.LotCategory = CLASSES.CLASS_OrdLocationTimes.eLotCategory.PICKUP.ToString)
                    Dim CTiC As New CLASSES.CLASS_TimeCustom
                    CTiC.LotCService = CLASSES.CLASS_OrdLocationTimes.eLotCategory.PICKUP.ToString
                    CTiC.LotCTimeFrom = LoTiPickup.LotFrom
                    CTiC.LotCTimeTo = LoTiPickup.LotTo
                    CustomTimeList.Add(CTiC)
                Next
                'Fill DELIVERY times
                For Each LoTiDelivery In (From x In LoTi Where x.LotCategory = CLASSES.CLASS_OrdLocationTimes.eLotCategory.DELIVERY.ToString)

                    Dim NewCustomTime As New CLASSES.CLASS_TimeCustom
                    NewCustomTime.LotCService = CLASSES.CLASS_OrdLocationTimes.eLotCategory.DELIVERY.ToString
                    NewCustomTime.LotCTimeFrom = LoTiDelivery.LotFrom
                    NewCustomTime.LotCTimeTo = LoTiDelivery.LotTo

                    ' A DELIVERY entry is merged into a pickup row only when the start times are
                    ' equal. Pickup 11:00–14:00 and delivery 11:00–13:30 become one row
                    ' "11:00-14:00" with both boxes checked, and the delivery end time is dropped.
                    If LotiPickupOpen AndAlso CustomTimeList.Where(Function(x) x.LotCService.Contains(CLASSES.CLASS_OrdLocationTimes.eLotCategory.PICKUP.ToString) AndAlso x.LotCTimeFrom = NewCustomTime.LotCTimeFrom).Count > 0 Then
                        'Times matching with PICKUP
                        Dim PickupCustomTime = CustomTimeList.Where(Function(x) x.LotCService.Contains(CLASSES.CLASS_OrdLocationTimes.eLotCategory.PICKUP.ToString) AndAlso x.LotCTimeFrom = NewCustomTime.LotCTimeFrom)(0) 'Get relevant pickup item
                        PickupCustomTime.LotCService = PickupCustomTime.LotCService & "," & CLASSES.CLASS_OrdLocationTimes.eLotCategory.DELIVERY.ToString
                    Else
                        CustomTimeList.Add(NewCustomTime)
                    End If
                Next

            End If

            'Analyse Change over
            Dim LastTimeTo As Date
            Dim hasChangeOver As Boolean = False
            ' iI counts the rows filled; after the loop, rows iI+1 to 6 are hidden.
            Dim iI As Integer = 0
            ' Rows are filled in start-time order. Only labTime1..6 and their checkboxes exist, so
            ' with more entries the rows stop at six and the slot panel stays hidden.
            For Each TiC In CustomTimeList.OrderBy(Function(x) x.LotCTimeFrom)
                If iI = 6 Then hasChangeOver = True : Exit For
                iI += 1
                'Set time for GUI
                Dim uiString As String = TiC.LotCTimeFrom.ToString("HH:mm") & "-" & TiC.LotCTimeTo.ToString("HH:mm")
                ' The "HH:mm-HH:mm" text, for example "11:00-14:00", is the only copy of the slot
                ' times. GetData splits it on '-' to rebuild the slots it sends.
                CType(Controls.Find("labTime" & iI, True)(0), Label).Text = uiString
                'Set services for GUI
                If TiC.LotCService.Contains(CLASSES.CLASS_OrdLocationTimes.eLotCategory.PICKUP.ToString) Then
                    CType(Controls.Find("chkOpenPickup" & iI, True)(0), DevComponents.DotNetBar.Controls.CheckBoxX).Checked = True
                Else
                    CType(Controls.Find("chkOpenPickup" & iI, True)(0), DevComponents.DotNetBar.Controls.CheckBoxX).Checked = False
                End If
                If TiC.LotCService.Contains(CLASSES.CLASS_OrdLocationTimes.eLotCategory.DELIVERY.ToString) Then
                    CType(Controls.Find("chkOpenDelivery" & iI, True)(0), DevComponents.DotNetBar.Controls.CheckBoxX).Checked = True
                Else
                    CType(Controls.Find("chkOpenDelivery" & iI, True)(0), DevComponents.DotNetBar.Controls.CheckBoxX).Checked = False
                End If
                ' iI is already at least 1 here. For the first row LastTimeTo still holds Date's
                ' default minimum, so it cannot flag an overlap. A row ending at 14:00 followed by
                ' one starting at 13:30 sets hasChangeOver.
                If iI > 0 Then
                    'Check if there is a time overlay
                    If LastTimeTo > TiC.LotCTimeFrom Then
                        hasChangeOver = True
                    End If
                End If
                LastTimeTo = TiC.LotCTimeTo
            Next

            ' If any slot starts before the previous one ends, or there are more than six, the whole
            ' slot panel stays hidden.
            If hasChangeOver Then
                pnlTimesDetail.Visible = False
            Else
                pnlTimesDetail.Visible = True
            End If


            ' With three slots, rows 4–6 are hidden. With an empty slot list, all six rows are
            ' hidden.
            For i As Integer = iI + 1 To 6
                CType(Controls.Find("chkOpenDelivery" & i, True)(0), CheckBoxX).Visible = False
                CType(Controls.Find("chkOpenPickup" & i, True)(0), CheckBoxX).Visible = False
                CType(Controls.Find("labTime" & i, True)(0), Label).Visible = False
            Next

        End If


        ' This runs on every load, whichever branch was taken above, and stores the closed state
        ' in the button's Tag.
        UpdateClosingInfo(LotiClosed)

        ' The handlers are reattached only after all Checked values are set, so from now on only
        ' user changes trigger saves.
        For i As Integer = 1 To 6
            AddHandler CType(Controls.Find("chkOpenDelivery" & i, True)(0), DevComponents.DotNetBar.Controls.CheckBoxX).CheckedChanged, AddressOf chkOpen_CheckedChanged
            AddHandler CType(Controls.Find("chkOpenPickup" & i, True)(0), DevComponents.DotNetBar.Controls.CheckBoxX).CheckedChanged, AddressOf chkOpen_CheckedChanged
        Next

    End Sub

    ''' <summary>
    ''' Tag holds the state shown here. btnRestaurantClosing_Click reads it to decide between
    ''' opening and closing.
    ''' </summary>
    Private Sub UpdateClosingInfo(ByVal _Closed As Boolean)
        If _Closed Then
            pnlRestaurantClosing.BackColor = Color.Red
            labRestaurantClosing.Text = "Restaurant ist aktuell GESCHLOSSEN"
            btnRestaurantClosing.Text = "Restaurant jetzt öffnen"
            btnRestaurantClosing.BackColor = Color.LimeGreen
        Else
            pnlRestaurantClosing.BackColor = Color.LimeGreen
            labRestaurantClosing.Text = "Restaurant ist heute GEÖFFNET"
            btnRestaurantClosing.Text = "Restaurant schliessen"
            btnRestaurantClosing.BackColor = Color.Red
        End If
        btnRestaurantClosing.Tag = _Closed
    End Sub

    Private Sub btnRestaurantClosing_Click(sender As Object, e As EventArgs) Handles btnRestaurantClosing.Click
        Try
            Cursor = Cursors.WaitCursor
            Me.labError.Visible = False
            Me.Cursor = Cursors.WaitCursor
            ' GetData(False) returns a SPECIAL entry for the day with an empty slot list.
            Dim Cust_OrLoTi = Me.GetData(False)
            Dim RestaurantClosedNow As Boolean = CBool(btnRestaurantClosing.Tag)

            Dim ErrorMessage As String = String.Empty
            If RestaurantClosedNow Then
                'Open again
                Cust_OrLoTi.LotClosed = False
                ' Reopening asks the service to delete the day's times and sends only the date
                ' from the entry.
                WSvc.DeleteTimes(GetKeyEncrypted(), GetAutoLoginEncrypted(), Cust_OrLoTi.LotDateFrom, ErrorMessage)
            Else
                'Close restaurant
                Cust_OrLoTi.LotClosed = True
                Dim strValue As String = SerializationEx.ObjectToXmlString(Cust_OrLoTi)
                ' Closing sends a closed SPECIAL entry with no slots. On reload, that entry is a
                ' single closed SPECIAL record, which is the first closed case in LoadData.
                WSvc.SetTimes(GetKeyEncrypted(), GetAutoLoginEncrypted(), strValue, ErrorMessage)
            End If

            ' The service reports failure through the ByRef ErrorMessage. Here it becomes an
            ' exception shown in labError, and no reload happens.
            If Not String.IsNullOrWhiteSpace(ErrorMessage) Then
                Throw New Exception(ErrorMessage)

            End If

            LoadData()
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
    ''' Attached to all twelve checkboxes only at the end of LoadData. Each change sends the whole
    ''' day as one SPECIAL entry. With rows 11:00-14:00 (both) and 17:00-21:00 (delivery only),
    ''' unchecking row 2's delivery sends only the first slot.
    ''' </summary>
    Private Sub chkOpen_CheckedChanged(sender As Object, e As EventArgs)
        Try
            Cursor = Cursors.WaitCursor
            Me.HideError()
            Dim Cust_OrLoTi = Me.GetData(True)
            Dim ErrorMessage As String = String.Empty
            Dim strValue As String = SerializationEx.ObjectToXmlString(Cust_OrLoTi)
            WSvc.SetTimes(GetKeyEncrypted(), GetAutoLoginEncrypted(), strValue, ErrorMessage)
            If Not String.IsNullOrWhiteSpace(ErrorMessage) Then
                Throw New Exception(ErrorMessage)
            End If
            LoadData()
        Catch ex As Exception
            ' Reload first so the checkboxes fall back to the state held by the service. The error
            ' is shown after that because LoadData starts with HideError and would clear it. A
            ' reload that fails as well leaves the slot panel hidden.
            Try
                LoadData()
            Catch
            End Try
            Me.ShowError(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The selected day as a SPECIAL entry; with _WithTimes its slot rows that offer pickup or
    ''' delivery, as their checkboxes show them.
    ''' </summary>
    Private Function GetData(ByVal _WithTimes As Boolean) As CLASSES.CLASS_OrdLocationTimes
        ' Only the date part of the picker is used, so every slot time is built on midnight of
        ' that day.
        Dim day As Date = dateSelected.Value.Date
        Dim LoTi As New CLASSES.CLASS_OrdLocationTimes With {
            .LotCategory = CLASSES.CLASS_OrdLocationTimes.eLotCategory.SPECIAL.ToString,
            .LotDateFrom = day,
            .LotDateTo = day,
            .RelTimesSpecial = New List(Of CLASSES.CLASS_OrdLocationTimes.CLASS_TimesSpecial)}

        If _WithTimes Then
            For i As Integer = 1 To 6
                Dim slot As String = CType(Controls.Find("labTime" & i, True)(0), Label).Text
                Dim pickup As CheckBoxX = CType(Controls.Find("chkOpenPickup" & i, True)(0), CheckBoxX)
                Dim delivery As CheckBoxX = CType(Controls.Find("chkOpenDelivery" & i, True)(0), CheckBoxX)
                ' Rows with blank labels, as after the reset or for hidden rows, and rows with
                ' both boxes unchecked are left out of the entry.
                If Not slot.Contains("-") OrElse Not (pickup.Checked OrElse delivery.Checked) Then Continue For

                ' "11:00" parses to an 11-hour TimeSpan, which is added to the day's midnight.
                LoTi.RelTimesSpecial.Add(New CLASSES.CLASS_OrdLocationTimes.CLASS_TimesSpecial With {
                    .TiSTimeFrom = day.Add(TimeSpan.Parse(slot.Split("-"c)(0))),
                    .TiSTimeTo = day.Add(TimeSpan.Parse(slot.Split("-"c)(1))),
                    .TiSPickup = pickup.Checked,
                    .TiSDelivery = delivery.Checked})
            Next
        End If

        Return LoTi
    End Function

    ''' <summary>
    ''' LoadData calls this first, so a message it shows later during the same load stays visible.
    ''' </summary>
    Private Sub HideError()
        labError.Text = String.Empty
        labError.Visible = False
    End Sub

    Private Sub ShowError(ByVal _Message As String)
        labError.Text = _Message
        labError.Visible = True
        labError.BackColor = Color.Red
        labError.ForeColor = Color.White
    End Sub


    ''' <summary>
    ''' Escape leaves the form the same way as the Cancel button.
    ''' </summary>
    Private Sub MyBase_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.DialogResult = DialogResult.Cancel
                Me.Close()
            End If
        Catch ex As Exception
            'keep silence    
        End Try
    End Sub

    ''' <summary>
    ''' Clicking Cancel closes the form, and the timer is then switched off so it does not tick
    ''' again.
    ''' </summary>
    Private Sub timerAutoClose_Tick(sender As Object, e As EventArgs) Handles timerAutoClose.Tick
        Try
            btnCancel.PerformClick()
            timerAutoClose.Enabled = False
        Catch ex As Exception
            'keep silent
        End Try
    End Sub
#End Region

End Class
