Imports DevComponents.DotNetBar.Controls
Imports garrarel.CLASSES
Imports garrarel.WSvcOrderClient

''' <summary>
''' One test per job of the order client, through its own code as a user reaches it.
''' </summary>
Public Class JobTests
    Inherits ClientTestBase

    <Fact>
    Public Sub StartMaximizedWithSettingsAndOrdersThenSecondStartHandsOver()
        ChangeSettings(Sub(s) s.SeAlwaysOnTop = True)
        Dim shown As String = Nothing
        ' Main does not return while the main form is open, so the checks run from this timer's
        ' Tick, inside the program's message loop, and end by closing the form.
        Using t As New Timer With {.Interval = 100, .Enabled = True}
            AddHandler t.Tick, Sub()
                                   ' FormMain is assigned by the program during Main; until it is
                                   ' shown, the timer keeps polling.
                                   If FormMain Is Nothing OrElse Not FormMain.Visible Then Exit Sub
                                   t.Stop()
                                   ' The state read is the one the program set last, because the
                                   ' reported state is always Normal here.
                                   shown = String.Join(" ", StateSet, FormMain.TopMost, clProperties.LogInStatus, Tiles.Count)
                                   FormMain.Close()
                               End Sub
            modMain.Main({"-maximize"})
        End Using
        ' The tile count must equal every order the service lists as visible.
        Assert.Equal(String.Join(" ", "Maximized True LOGGED_IN", GetOrdersVisible(Nothing, True).Count), shown)

        ' Two programs of the client's name run (the test runner is none): this start only hands over.
        Dim exe As String = Path.Combine(DirData, "garrarel")
        ' Copying sleep under the client's name makes two processes of that name for the second
        ' start to find.
        File.Copy("/bin/sleep", exe)
        Dim running = {Process.Start(exe, "30"), Process.Start(exe, "30")}
        ' FormMain is cleared, so the Null check afterwards shows that this start opened no main
        ' form.
        FormMain = Nothing
        Try
            modMain.Main({})
        Finally
            ' Both copies are killed even when Main throws.
            Array.ForEach(running, Sub(p) p.Kill())
        End Try
        Assert.Null(FormMain)
        ' The handing-over start leaves an OPEN_MAIN command file for the running client.
        Assert.True(File.Exists(Path.Combine(GetDirCommands, "OPEN_MAIN")))
    End Sub

    <Fact>
    Public Sub LogInThroughFormAndLogOutAfterQuestion()
        ' Clearing the stored log-in makes ShowMain ask through the log-in form.
        ChangeSettings(Sub(s) s.SeLogInGuid = String.Empty)
        ' The answers are queued in order: a wrong password, OK on the error box, then the right
        ' log-in.
        Answer(Press("btnOK", "textUserName", "restaurant", "textPassword", "falsch"), Ok,
               Press("btnOK", "textUserName", "restaurant", "textPassword", "Test#2024"))
        ShowMain()
        Assert.Equal(eLogin.LOGGED_IN, clProperties.LogInStatus)
        Assert.NotEmpty(SettingsRead.SeLogInGuid)
        Assert.NotEmpty(Tiles)

        ' The PIN opens the settings. The first log-out question is cancelled, so the user stays
        ' logged in; the second is confirmed.
        Answer(Press("btnOK", "textPin", constOrderClientSettingsPin), Cancel, Ok)
        Click(FormMain.snProperties)
        FormMain.btnLogOut.PerformClick()
        Assert.Equal(eLogin.LOGGED_IN, clProperties.LogInStatus)
        FormMain.btnLogOut.PerformClick()
        Assert.Equal(eLogin.FALSE, clProperties.LogInStatus)
        ' After logging out, the log-in button takes the place of the log-out button.
        Assert.True(FormMain.btnLogIn.Visible AndAlso Not FormMain.btnLogOut.Visible)
        ' Message boxes are listed by their text and other dialogs by their type name, in the
        ' order they opened.
        AssertSeen("frmLogin", "Benutzername oder Passwort ist falsch.", "frmLogin", "frmPin",
                   "ACHTUNG: Wollen Sie sich wirklich abmelden?", "ACHTUNG: Wollen Sie sich wirklich abmelden?")
    End Sub

    <Fact>
    Public Sub TilesGroupedOpenOtherCancelledAndRefreshedInTheBackground()
        Dim list = GetOrdersVisible(Nothing, True)
        ShowMain()
        ' Expected order: open orders with the oldest stamp first, then other non-cancelled orders
        ' with the newest first, then cancelled orders with the newest first.
        Dim expected = list.Where(AddressOf IsOpen).OrderBy(Function(o) o.OmCustStampDate).
            Concat(list.Where(Function(o) Not IsOpen(o) AndAlso Not o.OmStorno).OrderByDescending(Function(o) o.OmCustStampDate)).
            Concat(list.Where(Function(o) o.OmStorno).OrderByDescending(Function(o) o.OmCustStampDate))
        Assert.Equal(expected.Select(Function(o) o.OmGuid), Tiles.Select(Function(t) CType(t.Tag, CLASS_OrdersMin).OmGuid))
        Assert.Contains("STORNIERT", Tiles.Last.Text)

        ' The refresh timer reads the list on a background thread and reloads it when it changed.
        Dim cancelled = list.First(Function(o) o.OmStorno)
        Hide(cancelled.OmGuid)
        ' A 50 ms interval makes the refresh run at once; WaitFor pumps messages so the timer can
        ' tick.
        FormMain.TimerOrders.Interval = 50
        Assert.True(WaitFor(Function() Tile(cancelled.OmGuid) Is Nothing))
        ' The timer is switched off so that only the reload button can bring the tile back.
        FormMain.TimerOrders.Enabled = False
        ' The order becomes visible on the service again; Hide has also listed it for Dispose.
        WSvc.SetOrderVisibility(GetKeyEncrypted, GetAutoLoginEncrypted, cancelled.OmGuid, True)
        Click(FormMain.btnOrdersReload)
        Assert.NotNull(Tile(cancelled.OmGuid))
    End Sub

    <Fact>
    Public Sub OpenOrderShowsDetailsAndTabsPerStatus()
        ' Pick restarts the service from its seed when no order of the wanted kind is left.
        Dim pickup = Pick(Function(l) l.FirstOrDefault(Function(o) IsOpen(o) AndAlso Service(o) = eServices.PICKUP))
        Dim done = Pick(Function(l) l.FirstOrDefault(Function(o) Not IsOpen(o)))
        ShowMain()

        ' Clicking a tile loads the order into the browser page. An open order shows the confirm
        ' and reject tabs but not the hide tab.
        Click(Tile(pickup.OmGuid))
        Assert.Contains(pickup.OmCustInfo, DocumentHtml)
        Assert.Contains("Abholung", DocumentHtml)
        Assert.True(FormMain.tabItemOrderConfirm.Visible AndAlso FormMain.tabItemOrderReject.Visible)
        Assert.False(FormMain.tabItemOrderVisible.Visible)
        Assert.Equal("ABHOLUNG BESTÄTIGEN", FormMain.btnOrderNavConfirmFinishPrint.Text)
        Assert.Equal(pickup.OmCustTime.ToString("dd.MM.yyyy HH:mm"), FormMain.labOrderConfirmTime.Text)

        ' A finished order swaps the tabs: only the hide tab is shown.
        Click(Tile(done.OmGuid))
        Assert.Contains(done.OmCustInfo, DocumentHtml)
        Assert.False(FormMain.tabItemOrderConfirm.Visible OrElse FormMain.tabItemOrderReject.Visible)
        Assert.True(FormMain.tabItemOrderVisible.Visible)
        ' Showing details must not open any dialog.
        Assert.Empty(Seen)
    End Sub

    <Fact>
    Public Sub ConfirmPickupWithNewTimeMessageAndPrint()
        ' An ASAP pickup is chosen, and a printer name is set, so confirming also prints.
        Dim order = Pick(Function(l) l.FirstOrDefault(Function(o) IsOpen(o) AndAlso Service(o) = eServices.PICKUP AndAlso o.OmCustInfo.Contains("(ASAP)")))
        ChangeSettings(Sub(s) s.SePrinter = "Kasse")
        ShowMain()
        Answer(Ok)

        Click(Tile(order.OmGuid))
        FormMain.textOrderConfirmMsg.Text = "Danke für Ihre Bestellung"
        ' One press of the time button adds 5 minutes, which the service then stores as the
        ' restaurant time.
        FormMain.btnOrderTimeAdd.PerformClick()
        FormMain.btnOrderNavConfirmFinishPrint.PerformClick()

        Dim confirmed = FromService(order.OmGuid)
        Assert.Equal(eOrderStatus.CONFIRMED.ToString, confirmed.OmStatus)
        Assert.Equal(order.OmCustTime.AddMinutes(5).ToString("dd.MM.yyyy HH:mm"), confirmed.OmTimeRestaurant.ToString("dd.MM.yyyy HH:mm"))
        Assert.Contains("Danke für Ihre Bestellung", confirmed.OmHistoryInfo)
        Assert.Contains("BESTÄTIGT", Tile(order.OmGuid).Text)
        ' A printer is set: the printout's note went into the page.
        Assert.Contains("nicht als Rechnung", DocumentHtml)
        ' Assert.All also passes when no dialog came at all.
        Assert.All(Seen, Sub(s) Assert.StartsWith("ACHTUNG, es sind noch offene Aufträge", s))
    End Sub

    <Fact>
    Public Sub RejectDeliveryWithReasonAndEmployee()
        ' Only orders whose OmMaName is set ask for an employee, which the dialog answered with
        ' "17" needs.
        Dim order = Pick(Function(l) l.FirstOrDefault(Function(o) IsOpen(o) AndAlso o.OmMaName AndAlso Service(o) = eServices.DELIVERY))
        ShowMain()
        Click(Tile(order.OmGuid))
        ' Tab index 1 is the reject tab. Reason index 3 is the one whose text, followed by the
        ' employee in brackets, lands in the history.
        FormMain.tabOrderNav.SelectedTabIndex = 1
        FormMain.combOrderRejectReason.SelectedIndex = 3
        Answer(Press("btnOK", "textEmployer", "17"), Ok)
        FormMain.btnOrderRejectFinish.PerformClick()

        Dim rejected = FromService(order.OmGuid)
        Assert.Equal(eOrderStatus.REJECTED.ToString, rejected.OmStatus)
        Assert.Contains("Abgelehnt: Zu diesem Zeitpunkt ist leider kein Fahrzeug verfügbar. (17)", rejected.OmHistoryInfo)
        Assert.Contains("ABGELEHNT", Tile(order.OmGuid).Text)
        ' The first dialog must be the employee form.
        Assert.Equal("frmEmployer", Seen(0))
    End Sub

    <Fact>
    Public Sub ChangeWishTimeAfterQuestion()
        ' A pickup with a wish time is chosen, so the first time change asks a question first.
        Dim order = Pick(Function(l) l.FirstOrDefault(Function(o) IsOpen(o) AndAlso Service(o) = eServices.PICKUP AndAlso Not o.OmCustInfo.Contains("(ASAP)")))
        ShowMain()
        Click(Tile(order.OmGuid))
        Answer(Ok)
        ' Two adds and one minus give +5 minutes, and only the first change asks.
        FormMain.btnOrderTimeAdd.PerformClick()
        FormMain.btnOrderTimeAdd.PerformClick()
        FormMain.btnOrderTimeMinus.PerformClick()
        Assert.Equal(order.OmCustTime.AddMinutes(5).ToString("dd.MM.yyyy HH:mm"), FormMain.labOrderConfirmTime.Text)
        ' A refresh of the unchanged list keeps the order and its new time.
        RefreshOrders()
        ' The panel's Tag holds the selected order, which the refresh must keep.
        Assert.Equal(order.OmGuid, CType(FormMain.itemPnlOrders.Tag, CLASS_OrdersMin).OmGuid)
        Assert.Equal(order.OmCustTime.AddMinutes(5).ToString("dd.MM.yyyy HH:mm"), FormMain.labOrderConfirmTime.Text)
        AssertSeen("ACHTUNG: Kunde hat eine WUNSCHZEIT angegeben!")
    End Sub

    <Fact>
    Public Sub HideFinishedOrder()
        Dim order = Pick(Function(l) l.FirstOrDefault(Function(o) Not IsOpen(o) AndAlso Not o.OmStorno))
        ShowMain()
        Click(Tile(order.OmGuid))
        ' The order is listed before hiding, so Dispose makes it visible again even if an
        ' assertion fails.
        HiddenOrders.Add(order.OmGuid)
        FormMain.btnOrderVisible.PerformClick()
        Assert.Null(Tile(order.OmGuid))
        Assert.DoesNotContain(GetOrdersVisible(Nothing, True), Function(o) o.OmGuid = order.OmGuid)
        Assert.Empty(Seen)
    End Sub

    <Fact>
    Public Sub BlockReservationsFromMenuAndFromReservation()
        ' The second dialog opens from a reservation that is no longer open.
        Dim reservation = Pick(Function(l) l.FirstOrDefault(Function(o) Not IsOpen(o) AndAlso Service(o) = eServices.RESERVATION))
        ShowMain()
        Dim offered As New List(Of Date)
        ' The menu dialog is filled and confirmed, its success message gets OK, and the dialog
        ' from the reservation is cancelled. Each dialog records the date it offers.
        Answer(Sub(f)
                   Dim block = CType(f, frmReservationBlock)
                   offered.Add(block.dateBlock.Value.Date)
                   block.dateBlock.Value = Date.Today.AddDays(3)
                   block.radTimeFrom16.Checked = True
                   block.radAreaSmoker.Checked = True
                   block.btnOk.PerformClick()
               End Sub, Ok,
               Sub(f)
                   offered.Add(CType(f, frmReservationBlock).dateBlock.Value.Date)
                   Cancel(f)
               End Sub)
        Click(FormMain.btnBlockReservation)
        Click(Tile(reservation.OmGuid))
        FormMain.btnReservationBlock.PerformClick()
        ' The menu offers yesterday; the reservation offers its own date.
        Assert.Equal({Date.Today.AddDays(-1), reservation.OmCustTime.Date}, offered)
        AssertSeen("frmReservationBlock", "Reservierungen wurden für das ausgewählte Datum erfolgreich gesperrt", "frmReservationBlock")
    End Sub

    <Fact>
    Public Sub TimesDialogSwitchesSlotAndClosesAndOpensRestaurant()
        ' Open pickups and deliveries keep the dialog shut; an open reservation does not.
        For Each o In GetOrdersVisible(Nothing, True).Where(Function(x) IsOpen(x) AndAlso Service(x) <> eServices.RESERVATION)
            Hide(o.OmGuid)
        Next
        ShowMain()
        ' Each entry shows the two slots, with a slot's time or "-" when its label is hidden plus
        ' " P" or " D" per ticked box, then the closing text.
        Dim states As New List(Of String)
        Answer(Sub(f)
                   Dim t = CType(f, frmTimes)
                   Dim slot = Function(i As Integer) If(t.Controls.Find("labTime" & i, True)(0).Visible, t.Controls.Find("labTime" & i, True)(0).Text, "-") &
                                  If(CType(t.Controls.Find("chkOpenPickup" & i, True)(0), CheckBoxX).Checked, " P", "") &
                                  If(CType(t.Controls.Find("chkOpenDelivery" & i, True)(0), CheckBoxX).Checked, " D", "")
                   Dim state = Sub() states.Add(If(t.pnlTimesDetail.Visible, slot(1) & ", " & slot(2) & ": ", "") & t.labRestaurantClosing.Text)
                   state()
                   ' Unticking delivery drops " D". Unticking pickup as well hides the second
                   ' slot's time.
                   t.chkOpenDelivery2.Checked = False
                   state()
                   t.chkOpenPickup2.Checked = False
                   state()
                   ' The first press closes the restaurant and hides the slot panel; the second
                   ' opens it again with both slots restored.
                   t.btnRestaurantClosing.PerformClick()
                   state()
                   t.btnRestaurantClosing.PerformClick()
                   state()
                   ' With the service out of reach the switch fails, and so does the reload.
                   Dim url As String = WSvc.Url
                   ' Port 1 on the loopback refuses the connection; the old URL is put back right
                   ' after.
                   WSvc.Url = "http://127.0.0.1:1/"
                   t.chkOpenPickup1.Checked = False
                   WSvc.Url = url
                   states.Add(t.labError.Visible.ToString)
                   t.btnCancel.PerformClick()
               End Sub)
        Click(FormMain.btnOpenTimes)
        Assert.Equal({"11:00-14:00 P D, 17:00-22:00 P D: Restaurant ist heute GEÖFFNET",
                      "11:00-14:00 P D, 17:00-22:00 P: Restaurant ist heute GEÖFFNET",
                      "11:00-14:00 P D, -: Restaurant ist heute GEÖFFNET",
                      "Restaurant ist aktuell GESCHLOSSEN",
                      "11:00-14:00 P D, 17:00-22:00 P D: Restaurant ist heute GEÖFFNET",
                      "True"}, states)
        ' The only dialog was the times form.
        AssertSeen("frmTimes")
    End Sub

    <Fact>
    Public Sub SettingsBehindPin()
        ShowMain()
        ' The wrong PIN leaves the orders page selected; the right PIN on the second click opens
        ' the settings.
        Answer(Press("btnOK", "textPin", "1234"), Press("btnOK", "textPin", constOrderClientSettingsPin))
        Click(FormMain.snProperties)
        Assert.True(FormMain.snOrders.Checked)
        Click(FormMain.snProperties)
        Assert.True(FormMain.snProperties.Checked)
        With FormMain
            .combSettingsPrinterFormat.SelectedItem = "FORMAT_80_CM"
            .textSettingsPrinterPort.Text = " USB001 "
            .btnSettingsPrinterPortSave.PerformClick()
            .textSettingsPrinterBorderL.Text = "2,5"
            .btnSettingsPrinterBorderSave.PerformClick()
            .combSettingsSound.SelectedItem = "Fanfare"
            .btnSettingsSoundPlay.PerformClick()
            .sliderSettingsSound.Value = 40
            .combSettingsMuteFrom.SelectedItem = "22"
            .combSettingsMuteTo.SelectedItem = "06"
            .textSettingsMuteDays.Text = "6; 7"
            .btnSettingsMuteDays.PerformClick()
            .combSettingsPosPopup.SelectedIndex = frmMain.eGuiPopupPosition.RIGHTBOTTOM
            .textSettingsIntervallPopup.Value = 10
            .textSettingsIntervallRestart.Value = 30
            .chkSettingsOnTop.Checked = True
            .chkSettingsNtfDelivery.Checked = False
            .textSettingsSpecialMode.Text = " flushdns"
            .btnSettingsSpecialMode.PerformClick()
            .chkSettingsAutoConfirm.Checked = True
            .chkSettingsHideReject.Checked = True
        End With
        Dim s = SettingsRead()
        ' Saving trims and upper-cases texts. The border "2,5" is stored as 2.5, "06" as 6, and
        ' "6; 7" as 6,7. RIGHTBOTTOM is stored as 3.
        Assert.Equal("FORMAT_80_CM USB001 2.5 Fanfare 22 6 6,7 3 10 30 True True False True FLUSHDNS True True",
                     String.Join(" ", s.SePrinterFormat, s.SePrinterPort, s.SePrinterBorderL, s.SeSound, s.SeSoundMuteFrom, s.SeSoundMuteTo, s.SeSoundMuteDays,
                                 s.SePopupPosition, s.SePopupIntervall, s.SeRestartIntervall, s.SeAlwaysOnTop, s.SeNotificationPickup, s.SeNotificationDelivery,
                                 s.SeNotificationReservation, s.SeSpecialMode, s.SeAutoConfirm, s.SeHideReject))
        ' The slider value 40 sets the system master volume to 0.4.
        Assert.Equal(0.4F, New CoreAudioApi.MMDeviceEnumerator().GetDefaultAudioEndpoint(CoreAudioApi.EDataFlow.eRender, CoreAudioApi.ERole.eMultimedia).AudioEndpointVolume.MasterVolumeLevelScalar)
        AssertSeen("frmPin", "frmPin")
    End Sub

    <Fact>
    Public Sub AlertWithSoundUntilClickedThenFirstOpenOrder()
        ' The order the alert click must select is the open order with the oldest stamp.
        Dim oldest = Pick(Function(l) l.Where(AddressOf IsOpen).OrderBy(Function(o) o.OmCustStampDate).FirstOrDefault)
        ChangeSettings(Sub(s)
                           s.SePopupPosition = frmMain.eGuiPopupPosition.RIGHTBOTTOM
                           ' An empty sound setting turns on the alert sound the constructor
                           ' switched off.
                           s.SeSound = String.Empty
                       End Sub)
        ShowMain()
        Dim first = Alert()
        Assert.False(first.CloseButtonVisible)
        ' At RIGHTBOTTOM the alert sits 8 pixels in from the right and bottom of the working area.
        Assert.Equal(Screen.PrimaryScreen.WorkingArea.Right - 8, first.Right)
        Assert.Equal(Screen.PrimaryScreen.WorkingArea.Bottom - 8, first.Bottom)
        SoundPlays()
        ' Until it is clicked, every check alerts again.
        Click(FormMain.btnOrdersReload)
        ' The reload alerts again with a new window.
        Assert.NotSame(first, Alert)
        SoundPlays()

        ' Clicking the alert closes it, restores the window to maximized and selects the oldest
        ' open order.
        FormMain.WindowState = FormWindowState.Minimized
        Click(Alert)
        Assert.Null(Alert)
        Assert.Equal(FormWindowState.Maximized, StateSet)
        Assert.Equal(oldest.OmGuid, CType(FormMain.itemPnlOrders.Tag, CLASS_OrdersMin).OmGuid)
        ' Within the popup interval after the click, known orders alert no more.
        Click(FormMain.btnOrdersReload)
        Assert.Null(Alert)
    End Sub

    <Fact>
    Public Sub CommandFilesFromTheService()
        ShowMain()
        ' Each command is an empty file in the commands folder, named after the command.
        Dim command = Sub(name As String) File.WriteAllText(Path.Combine(GetDirCommands, name), String.Empty)
        FormMain.WindowState = FormWindowState.Minimized
        command("OPEN_MAIN")
        Assert.True(WaitFor(Function() StateSet() = FormWindowState.Maximized))

        Answer(Ok)
        ' NO_INTERNET shows a warning box, which gets OK.
        command("NO_INTERNET")
        Assert.True(WaitFor(Function() Seen.Count = 1))

        Dim cancelled = GetOrdersVisible(Nothing, True).First(Function(o) o.OmStorno)
        Hide(cancelled.OmGuid)
        ' OPEN_ORDERS_EXISTS reloads the list, which drops the hidden tile.
        command("OPEN_ORDERS_EXISTS")
        Assert.True(WaitFor(Function() Tile(cancelled.OmGuid) Is Nothing))

        Dim before As String = SettingsRead.SeLogInGuid
        ' After a log-out on the service side, LOGIN_FALSE makes the client ask again and store a
        ' new log-in.
        WSvc.LogOut(GetKeyEncrypted, GetAutoLoginEncrypted)
        Answer(Press("btnOK", "textUserName", "restaurant", "textPassword", "Test#2024"))
        command("LOGIN_FALSE")
        Assert.True(WaitFor(Function() SettingsRead.SeLogInGuid <> before))
        Assert.Equal(eLogin.LOGGED_IN, clProperties.LogInStatus)
        AssertSeen("!!!ACHTUNG!!!", "frmLogin")
    End Sub

    <Fact>
    Public Sub PrintAddsNoteOnceAndDropsHistoryLink()
        Dim open = Pick(Function(l) l.FirstOrDefault(AddressOf IsOpen))
        Dim done = Pick(Function(l) l.FirstOrDefault(Function(o) Not IsOpen(o)))
        ' The page setup that printing changes comes back after it as it was before the first print.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Internet Explorer\PageSetup").SetValue("margin_top", "0.5")
        ShowMain()
        Click(Tile(done.OmGuid))
        FormMain.btnMenuPrint.PerformClick()
        FormMain.btnMenuPrint.PerformClick()
        ' Two prints still leave the note in the page only once.
        Assert.Single(Text.RegularExpressions.Regex.Matches(DocumentHtml, "nicht als Rechnung"))
        Assert.Contains(done.OmCustInfo, DocumentHtml)

        ' PrintData runs through (Mono's WebBrowser cannot print; no printer is set).
        FormMain.UcOrderData.LoadData(New CLASS_OrdersMin With {.OmService = "PICKUP", .OmCustInfo = New String("x"c, 200) & "<A href=""https://backoffice.example/h"">Historie Kunde</A><BR>Ende"})
        FormMain.UcOrderData.PrintData()
        Assert.DoesNotContain("Historie Kunde", DocumentHtml)
        Assert.EndsWith("Ende</div>", DocumentHtml)
        ' The restore timer's handler is called directly instead of waiting for its tick.
        GetType(ucOrder).GetMethod("TimerRestoreRegistry_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(FormMain.UcOrderData, {Nothing, EventArgs.Empty})
        Assert.Equal("0.5", Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Internet Explorer\PageSetup").GetValue("margin_top"))
        ' The key is deleted so later tests start without it.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Microsoft\Internet Explorer\PageSetup")

        Answer(Ok)
        ' An open order cannot be printed: a message asks to confirm or reject it first, and no
        ' note is added.
        Click(Tile(open.OmGuid))
        FormMain.btnMenuPrint.PerformClick()
        Assert.DoesNotContain("nicht als Rechnung", DocumentHtml)
        AssertSeen("Bitte Auftrag vorher bestätigen oder ablehnen.")
    End Sub

    <Fact>
    Public Sub BackOfficeRemoteSupportAndWindowButtons()
        Pick(Function(l) l.FirstOrDefault(AddressOf IsOpen))
        ShowMain()
        ' The back office gets its log-in task, the window goes down; Mono 6.8 cannot open a URL
        ' through the shell (even with xdg-open), which lands in the handler's own Catch.
        Answer(Ok)
        ' The failed URL opening shows an error box, answered with OK; the window is minimized all
        ' the same.
        Click(FormMain.btnOpenWeb)
        Assert.Equal(FormWindowState.Minimized, StateSet)
        Click(FormMain.btnMaximize)
        Assert.Equal(FormWindowState.Maximized, StateSet)

        ' A stand-in of the remote-support program in the program folder.
        Dim marker As String = Path.Combine(DirData, "started")
        ' Pointing DirApp to a new folder makes GetFilePathRemote lie inside it, where a script
        ' that creates the marker file is written and made executable.
        Settings("DirApp") = Directory.CreateDirectory(Path.Combine(DirData, "bin")).FullName
        File.WriteAllText(GetFilePathRemote, "#!/bin/sh" & vbLf & "touch '" & marker & "'" & vbLf)
        Process.Start("chmod", "+x " & GetFilePathRemote()).WaitForExit()
        Click(FormMain.snRemote)
        Assert.True(WaitFor(Function() File.Exists(marker)))
        ' Starting remote support also minimizes the window.
        Assert.Equal(FormWindowState.Minimized, StateSet)

        ' Minimizing asks first while orders are open.
        Click(FormMain.btnMaximize)
        Answer(Ok)
        Click(FormMain.btnMinimize)
        Assert.Equal(FormWindowState.Minimized, StateSet)
        AssertSeen("Cannot find the specified file", "ACHTUNG: Es sind noch offene Aufträge")
    End Sub

    <Fact>
    Public Sub KeypadForTextsAndEmployeeDialog()
        Dim order = Pick(Function(l) l.FirstOrDefault(Function(o) IsOpen(o) AndAlso o.OmMaName))
        ShowMain()
        Click(Tile(order.OmGuid))
        Dim startText As String = Nothing
        FormMain.textOrderConfirmMsg.Text = "Danke"
        ' The keypad starts with the field's text. OK writes the typed text back, while Cancel
        ' keeps the old text although "x" was typed.
        Answer(Sub(f)
                   startText = f.Controls.Find("textValue", True)(0).Text
                   Press("btnOK", "textValue", "Danke, bis gleich")(f)
               End Sub)
        FormMain.btnTextOrderConfirmKeypad.PerformClick()
        Assert.Equal("Danke", startText)
        Assert.Equal("Danke, bis gleich", FormMain.textOrderConfirmMsg.Text)

        FormMain.tabOrderNav.SelectedTabIndex = 1
        FormMain.textOrderRejectReason.Text = "Heute geschlossen"
        Answer(Press("btnCancel", "textValue", "x"))
        FormMain.btnTextOrderRejectKeypad.PerformClick()
        Assert.Equal("Heute geschlossen", FormMain.textOrderRejectReason.Text)

        ' The employee dialog wants a name; without one the order stays open.
        FormMain.tabOrderNav.SelectedTabIndex = 0
        ' Ok(f) on the empty employee form opens a warning inside the action, which the watcher
        ' answers with the next queued Ok before Cancel(f) runs. The last Ok answers the
        ' not-confirmed message.
        Answer(Sub(f)
                   Ok(f)
                   Cancel(f)
               End Sub, Ok, Ok)
        FormMain.btnOrderNavConfirmFinishPrint.PerformClick()
        Assert.Equal(eOrderStatus.OPEN.ToString, FromService(order.OmGuid).OmStatus)
        AssertSeen("frmKeypad", "frmKeypad", "frmEmployer", "Bitte geben Sie Ihre Mitarbeiter-Nr. oder Namen ein.",
                   "Es wurde keine Mitarbeiter-Nr. oder Name eingegeben. Auftrag wurde NICHT bestätigt!")
    End Sub

    <Fact>
    Public Sub AutoConfirmConfirmsFirstOpenOrderAndCloses()
        ' The oldest open order must need no employee, or Pick restarts the service from its seed.
        Dim order = Pick(Function(l)
                             Dim first = l.Where(AddressOf IsOpen).OrderBy(Function(o) o.OmCustStampDate).FirstOrDefault
                             Return If(first IsNot Nothing AndAlso Not first.OmMaName, first, Nothing)
                         End Function)
        ChangeSettings(Sub(s) s.SeAutoConfirm = True)
        Answer(Ok)
        ' The form is built directly, so the auto-confirm interval can be shortened before Show.
        FormMain = New frmMain
        FormMain.TimerAutoConfirm.Interval = 100
        FormMain.Show()
        ' After confirming, the form closes itself and its order timer is stopped.
        Assert.True(WaitFor(Function() FormMain.IsDisposed))
        Assert.False(FormMain.TimerOrders.Enabled)
        Assert.Equal(eOrderStatus.CONFIRMED.ToString, FromService(order.OmGuid).OmStatus)
    End Sub

End Class
