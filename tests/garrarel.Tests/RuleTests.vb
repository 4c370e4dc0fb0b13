Imports garrarel.CLASSES

''' <summary>
''' The rules and branches the order client's jobs rest on.
''' </summary>
Public Class RuleTests
    Inherits ClientTestBase

    <Fact>
    Public Sub ConfirmTime_ReservationKeepsItsLimit_WishTimeQuestionCancelKeepsTime()
        Dim isReservation = Function(o As CLASS_OrdersMin) IsOpen(o) AndAlso Service(o) = eServices.RESERVATION
        ' The selector yields Nothing unless the list holds an open reservation as well, and it
        ' skips pickups whose customer info contains "(ASAP)".
        Dim pickup = Pick(Function(l) If(l.Any(isReservation), l.FirstOrDefault(Function(o) IsOpen(o) AndAlso Service(o) = eServices.PICKUP AndAlso Not o.OmCustInfo.Contains("(ASAP)")), Nothing))
        Dim reservation = GetOrdersVisible(Nothing, True).First(isReservation)
        ShowMain()
        ' Formats the customer's time shifted by minutes as labOrderConfirmTime shows it, e.g. a
        ' time of 18:00 with 30 gives the date followed by 18:30.
        Dim shown = Function(minutes As Integer, o As CLASS_OrdersMin) o.OmCustTime.AddMinutes(minutes).ToString("dd.MM.yyyy HH:mm")

        ' 15-minute steps, at most the order's PrCoResTimeMove (30) from the customer's time.
        Click(Tile(reservation.OmGuid))
        Assert.True(FormMain.pnlOrderConfirmTime.Visible)
        ' The two Ok answers are for the two limit messages the later steps raise.
        Answer(Ok, Ok)
        ' Steps of 15 give +15 and +30; the third would reach +45, so it is refused at the
        ' 30-minute limit and raises the first limit message.
        For i As Integer = 1 To 3
            FormMain.btnOrderTimeAdd.PerformClick()
        Next
        Assert.Equal(shown(30, reservation), FormMain.labOrderConfirmTime.Text)
        ' From +30 the steps reach +15, 0, -15 and -30; the fifth would reach -45 and raises the
        ' second limit message.
        For i As Integer = 1 To 5
            FormMain.btnOrderTimeMinus.PerformClick()
        Next
        Assert.Equal(shown(-30, reservation), FormMain.labOrderConfirmTime.Text)

        ' A wish time: Cancel keeps it and asks again next time.
        Click(Tile(pickup.OmGuid))
        Answer(Cancel, Ok)
        ' The first minus brings the wish-time warning, answered Cancel, and the time does not
        ' move.
        FormMain.btnOrderTimeMinus.PerformClick()
        Assert.Equal(shown(0, pickup), FormMain.labOrderConfirmTime.Text)
        FormMain.btnOrderTimeMinus.PerformClick()
        ' The second minus brings the warning again; after Ok the pickup time moves by 5 minutes,
        ' unlike the reservation's 15.
        Assert.Equal(shown(-5, pickup), FormMain.labOrderConfirmTime.Text)
        ' The expected dialog texts: the two limit messages, then the two wish-time warnings.
        AssertSeen("Zeit darf maximal um 30 Minuten gändert werden", "Zeit darf maximal um 30 Minuten gändert werden",
                   "ACHTUNG: Kunde hat eine WUNSCHZEIT angegeben!", "ACHTUNG: Kunde hat eine WUNSCHZEIT angegeben!")
    End Sub

    <Fact>
    Public Sub ReasonsPerService_HideRejectSetting_TimeWordsWarn()
        Dim open = Pick(Function(l) l.FirstOrDefault(Function(o) IsOpen(o) AndAlso Service(o) = eServices.PICKUP))
        Dim list = GetOrdersVisible(Nothing, True)
        ChangeSettings(Sub(s) s.SeHideReject = True)
        ShowMain()
        ' Opens the first listed order of the given service, open or not, and returns the reject
        ' reasons offered for it, each list beginning with an empty entry.
        Dim reasons = Function(kind As eServices)
                          Click(Tile(list.First(Function(o) Service(o) = kind).OmGuid))
                          Return FormMain.combOrderRejectReason.Items.Cast(Of String).ToArray
                      End Function
        Assert.Equal({"", "Zur Zeit sind unsere Kapazitäten leider ausgeschöpft.", "Wir schliessen leider in Kürze.", "Abholung ist heute leider nicht mehr möglich."}, reasons(eServices.PICKUP))
        ' Five entries for a delivery: the empty one and four reasons.
        Assert.Equal(5, reasons(eServices.DELIVERY).Length)
        ' The GARNODEX reason only for its own location.
        Assert.Equal({"", "Wir sind zu dieser Zeit leider komplett ausgebucht.", "Wir sind am diesem Tag leider komplett ausgebucht."}, reasons(eServices.RESERVATION))
        ' The reservation tile is still the last one opened, so index 1 is its first confirm
        ' reason, whose text fills the message box.
        FormMain.combOrderConfirmReason.SelectedIndex = 1
        Assert.Equal("Wir freuen uns auf Ihren Besuch!", FormMain.textOrderConfirmMsg.Text)

        Click(Tile(open.OmGuid))
        ' With SeHideReject set, an open order shows no reject tab.
        Assert.False(FormMain.tabItemOrderReject.Visible)
        ' Text naming a time brings the warning to change the pickup time only with the buttons.
        FormMain.textOrderConfirmMsg.Text = "Abholung in 20 Minuten"
        Assert.Equal("Bitte die Abholzeit immer mit - und + TASTEN ändern. Abholzeit KEINESFALLS in den Text schreiben!", FormMain.labOrderConfirmWarning.Text)
        ' The reject reason list still fills textOrderRejectReason while its tab is hidden.
        FormMain.combOrderRejectReason.SelectedIndex = 2
        Assert.Equal("Wir schliessen leider in Kürze.", FormMain.textOrderRejectReason.Text)
    End Sub

    <Fact>
    Public Sub OpenOrders_QuestionOnEndAndClose_TimesRefused()
        Pick(Function(l) l.FirstOrDefault(Function(o) IsOpen(o) AndAlso Service(o) <> eServices.RESERVATION))
        ' The oldest open order by OmCustStampDate is the one the end button is expected to show.
        Dim oldest = GetOrdersVisible(Nothing, True).Where(AddressOf IsOpen).OrderBy(Function(o) o.OmCustStampDate).First
        ShowMain()
        ' A closed order is opened first, so the shown order changes when the end button brings up
        ' the oldest open one.
        Click(Tile(GetOrdersVisible(Nothing, True).First(Function(o) Not IsOpen(o)).OmGuid))
        Answer(Ok, Cancel)
        Click(FormMain.btnOpenTimes)
        ' "Offene Aufträge anzeigen": the program stays, with the oldest open order.
        Click(FormMain.btnEndApp)
        Assert.Equal(oldest.OmGuid, CType(FormMain.itemPnlOrders.Tag, CLASS_OrdersMin).OmGuid)
        Assert.True(FormMain.snOrders.Checked)
        ' From now on closing the window asks as well.
        Answer(Cancel)
        ' Cancel on the open-orders question keeps the form alive; Ok lets Close dispose it.
        FormMain.Close()
        Assert.False(FormMain.IsDisposed)
        Answer(Ok)
        FormMain.Close()
        Assert.True(FormMain.IsDisposed)
        AssertSeen("ACHTUNG!!!! Es sind noch OFFENE Bestellungen vorhanden!", "ACHTUNG: Es sind noch offene Aufträge",
                   "ACHTUNG: Es sind noch offene Aufträge", "ACHTUNG: Es sind noch offene Aufträge")
    End Sub

    <Fact>
    Public Sub Alert_OnlyForEnabledServices_MutedHoursAndDaysSilenceTheSound()
        Dim open = Pick(Function(l) l.FirstOrDefault(AddressOf IsOpen))
        Dim hour As Integer = Date.Now.Hour
        ChangeSettings(Sub(s)
                           ' With no sound and every service's notification off, no alert appears
                           ' at first.
                           s.SeSound = String.Empty
                           s.SeNotificationPickup = False
                           s.SeNotificationDelivery = False
                           s.SeNotificationReservation = False
                       End Sub)
        ShowMain()
        Assert.Null(Alert)
        ' Applies the change, reloads, and returns True only when an alert is shown and
        ' clAudioNotify is set; on that path SoundPlays is checked as well.
        Dim check = Function(change As Action(Of CLASS_Settings))
                        ChangeSettings(change)
                        Click(FormMain.btnOrdersReload)
                        Dim plays As Boolean = Alert() IsNot Nothing AndAlso Field("clAudioNotify") IsNot Nothing
                        If plays Then SoundPlays()
                        Return plays
                    End Function
        ' Sound once the open order's service is enabled; each mute setting shows the alert without it.
        Dim kind = Service(open)
        ' Each notification flag becomes True only for the open order's own service.
        Assert.True(check(Sub(s)
                              s.SeNotificationPickup = kind = eServices.PICKUP
                              s.SeNotificationDelivery = kind = eServices.DELIVERY
                              s.SeNotificationReservation = kind = eServices.RESERVATION
                          End Sub))
        ' Windows over midnight (From > To): now is muted from this hour to the one before, not from the next to this.
        Assert.False(check(Sub(s)
                               s.SeSoundMuteFrom = hour
                               ' At 14 o'clock, From 14 to 13 covers now and mutes; the next case,
                               ' From 15 to 14, leaves 14 o'clock audible. At 0 o'clock the To
                               ' value wraps to 23.
                               s.SeSoundMuteTo = (hour + 23) Mod 24
                           End Sub))
        ' Muting silences the sound but keeps the alert shown.
        Assert.NotNull(Alert)
        Assert.True(check(Sub(s)
                              s.SeSoundMuteFrom = (hour + 1) Mod 24
                              s.SeSoundMuteTo = hour
                          End Sub))
        ' Weekday with Monday first gives 1 for Monday to 7 for Sunday, so today's number mutes;
        ' the 0 entry matches no weekday.
        Assert.False(check(Sub(s) s.SeSoundMuteDays = "0," & Weekday(Date.Today, FirstDayOfWeek.Monday)))
    End Sub

    <Fact>
    Public Sub Alert_TheRefreshAfterTheLastOpenOrderIsConfirmedClosesIt()
        Dim order = Pick(Function(l) l.FirstOrDefault(Function(o) IsOpen(o) AndAlso Not o.OmMaName AndAlso Service(o) = eServices.PICKUP))
        ' Hiding every other open order makes this one the last open order.
        For Each o In GetOrdersVisible(Nothing, True).Where(Function(x) IsOpen(x) AndAlso x.OmGuid <> order.OmGuid)
            Hide(o.OmGuid)
        Next
        ShowMain()
        Assert.NotNull(Alert)
        Click(Tile(order.OmGuid))
        FormMain.btnOrderNavConfirmFinishPrint.PerformClick()
        Assert.Equal(eOrderStatus.CONFIRMED.ToString, FromService(order.OmGuid).OmStatus)
        ' The alert is checked only after a refresh, the step that closes it.
        RefreshOrders()
        Assert.Null(Alert)
        ' The notification state is reset too, not only the alert window.
        Assert.False(Field("IsNotificationActive"))
    End Sub

End Class
