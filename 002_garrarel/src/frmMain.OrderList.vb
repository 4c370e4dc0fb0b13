' Drives the order list side of the main form: it polls for orders on timers, fills the tile
' panel, manages login state and raises the desktop alert and looping sound for open orders.
' LoadOrderList is the central path: it resets the detail view and tile panel, fetches the visible
' orders into CurrentOrders, adds tiles grouped by status, then runs the notification check and
' opens the first open order. OrderNotification_Check, OrderNotification_Clicked and
' OrderNotification_Clear share clAlert, clAudioNotify, IsNotificationActive and the notification
' list on disk, which keeps a last alert time per order. The check decides whether an alert is due
' and whether sound is muted by the time-of-day and weekday settings.
Imports System.IO
Imports System.Runtime.InteropServices
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.Threading
Imports FunctionsLocal.Printing
Imports FunctionsLocal.Taskkill
Imports ObreTro.FunctionLib.Functions
Imports ObreTro.FunctionLib.FunctionsEx
Imports ObreTro.FunctionLib.FunctionSpecial
Imports FunctionsLocal.ConnectionCheck
Imports garrarel.WSvcOrderClient
Imports ObreTro.FunctionLib
Imports System.Management
Imports DevComponents.DotNetBar.Metro
Imports DevComponents.DotNetBar.Metro.ColorTables
Imports garrarel.MessageBoxExt.MessageBoxExt
Imports System.Media
Imports FunctionsLocal
Imports FunctionsLocal.ReceiptPrinting
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Rendering
Imports garrarel.CLASSES

Partial Class frmMain
    Inherits MetroAppForm

    ''' <summary>
    ''' Blinks the two time-adjust symbols by switching each between two shades on every tick, so
    ''' the flashing lasts only while the timer runs; ClearData turns the timer off.
    ''' </summary>
    Private Sub TimerFlash_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerFlash.Tick
        Try
            If Me.labOrderTimeMinus.SymbolColor = Color.Red Then
                Me.labOrderTimeMinus.SymbolColor = Color.DarkRed
            Else
                Me.labOrderTimeMinus.SymbolColor = Color.Red
            End If

            ' Compares against the exact ARGB value set below, so the toggle only works if both
            ' branches keep using the same color.
            If Me.labOrderTimeAdd.SymbolColor = Color.FromArgb(0, 192, 0) Then
                Me.labOrderTimeAdd.SymbolColor = Color.Green
            Else
                Me.labOrderTimeAdd.SymbolColor = Color.FromArgb(0, 192, 0)
            End If
        Catch ex As Exception
            'Do nothing...
        End Try
    End Sub

    ''' <summary>
    ''' Runs the periodic order refresh: it restarts the file receiver if it is gone or has stopped
    ''' raising events, then updates the order list on a worker thread so the UI tick does not
    ''' block.
    ''' </summary>
    Private Sub TimerOrders_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerOrders.Tick
        'Falls Receiver abgemeldet worden ist. Beispielsweise medienbruch...
        Try
            ' Re-creating the receiver here recovers from a lost connection without a restart,
            ' because a FileSystemWatcher that stops raising events stays silent otherwise.
            If FSW Is Nothing OrElse Not FSW.EnableRaisingEvents Then
                LoadReceiver()
            End If
        Catch ex As Exception
            'Do nothing...
        End Try

        Try
            ' IsBackground lets the process end even while an update is still running; each tick
            ' starts a new thread, and the threads do not wait for one another.
            Call New Thread(AddressOf UpdateOrderList) With {.IsBackground = True}.Start()
        Catch ex As Exception
            'Do nothing...
        End Try

        Try
            ' Settings are read again on every tick, so a change to the special mode takes effect
            ' without restarting.
            Dim clSett = SettingsRead()
            If clSett.SeSpecialMode.Contains("FLUSHDNS") Then
                ' This thread is not marked as background, so a running DNS flush can keep the
                ' process alive until it finishes.
                Call New Thread(AddressOf FlushDns).Start()
            End If
        Catch ex As Exception
            'DoNothing
        End Try
    End Sub

    Private Sub TimerRuntime_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerRuntime.Tick
        'Falls es mittlerweile 4 Uhr morgens ist und die Anwendung mehr als 22 Stunden läuft fährt sich die Client-Software automatisch ordnungsgemäß herunter...

        Try
            ' Both conditions must hold: for example, started at 05:00, the 04:00 tick on the next
            ' day shows 23 hours and exits, but started at 07:00 it shows only 21 hours and runs
            ' until 04:00 the day after.
            If Date.Now.Hour = 4 AndAlso (Date.Now - AppStarted).TotalHours > 22 Then
                Application.Exit()
            End If
        Catch ex As Exception
            'Do nothing...
        End Try
    End Sub

    ''' <summary>
    ''' Runs an online login check without showing the login form and then toggles the login and
    ''' logout buttons to match the result.
    ''' </summary>
    Private Sub snLogInStatus_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Cursor = Cursors.WaitCursor
            CheckLogStatus(True, False)
        Catch ex As Exception
            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Shows the login form as part of the online check, then toggles the buttons by the status
    ''' already set (no second online call), and loads the orders only if the login succeeded.
    ''' </summary>
    Private Sub btnLogIn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLogIn.Click
        Try
            Cursor = Cursors.WaitCursor

            CheckLoginStatus(True)
            CheckLogStatus(False)

            If clProperties.LogInStatus = eLogin.LOGGED_IN Then
                LoadOrderList()
            End If
        Catch ex As Exception
            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Asks for confirmation first, because after logging out no further orders can be fetched;
    ''' Cancel leaves the login unchanged.
    ''' </summary>
    Private Sub btnLogOut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLogOut.Click
        Try
            Cursor = Cursors.WaitCursor

            If MessageBoxInfo("" & vbNewLine & vbNewLine & "ACHTUNG: Wollen Sie sich wirklich abmelden?" & vbNewLine & vbNewLine & "Danach können Sie KEINE Aufträge mehr abrufen?", "ABMELDEN!", False, True, False, True, eType.QUESTION, Nothing, Nothing) = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' Sends the encrypted key and auto-login values to the web service, then runs an
            ' online status check so the buttons reflect the server state, not an assumed one.
            WSvc.LogOut(GetKeyEncrypted, GetAutoLoginEncrypted)

            CheckLogStatus(True, False)
        Catch ex As Exception
            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' With _Online the login status is first refreshed from the server, optionally with the login
    ''' form; without it only the buttons are updated from the status already stored in
    ''' clProperties.
    ''' </summary>
    Private Sub CheckLogStatus(Optional ByVal _Online As Boolean = False, Optional ByVal _IncLoginForm As Boolean = True)
        If _Online Then
            CheckLoginStatus(_IncLoginForm)
        End If

        ' Exactly one of the two buttons is visible at any time, chosen by whether the status is
        ' LOGGED_IN.
        If clProperties.LogInStatus = eLogin.LOGGED_IN Then
            btnLogIn.Visible = False
            btnLogOut.Visible = True
        Else
            btnLogIn.Visible = True
            btnLogOut.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Prints the order shown in the details, but only after it has been confirmed or rejected; an
    ''' order still OPEN raises an exception that ends up in the error dialog.
    ''' </summary>
    Private Sub btnMenuPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMenuPrint.Click
        Try
            Cursor = Cursors.WaitCursor

            ' The selected order is held in the panel's Tag, which ClearData sets to Nothing and
            ' loading an order fills.
            Dim Order As CLASS_OrdersMin = itemPnlOrders.Tag

            If Order.OmStatus = eOrderStatus.OPEN.ToString() Then Throw New Exception("Bitte Auftrag vorher bestätigen oder ablehnen. Ausdruck kann erst danach erstellt werden.")

            UcOrderData.PrintData()
        Catch ex As Exception
            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the detail area to its empty state: hides time adjusters and the order tabs, resets
    ''' confirm and reject inputs, stops the blinking and removes the selection border from every
    ''' tile.
    ''' </summary>
    Private Sub ClearData()

        CustTimeChanged = False

        labOrderTimeMinus.Visible = False
        labOrderTimeAdd.Visible = False
        labOrderTimeText.Text = String.Empty

        ' Clearing the Tag marks that no order is selected, which the print handler relies on to
        ' know what to print.
        itemPnlOrders.Tag = Nothing

        UcOrderData.ClearData()
        tabOrderNav.Visible = False

        tabItemOrderVisible.Visible = False

        tabItemOrderConfirm.Visible = True
        tabItemOrderReject.Visible = True

        textOrderConfirmMsg.Text = Nothing
        tabOrderNav.SelectedTabIndex = 0

        ' Index 0 is the first reject reason, so the combo box must hold at least one entry.
        combOrderRejectReason.SelectedIndex = 0
        textOrderRejectReason.Text = Nothing

        pnlOrderConfirmTime.Visible = False

        labOrderConfirmTimeAsap.Visible = False
        labOrderConfirmTimeAsap.BackColor = Color.White
        labOrderConfirmTimeAsap.ForeColor = Color.Black

        ' Stopping the timer freezes the blink colors wherever they are, and the buttons below are
        ' set back to their base colors.
        TimerFlash.Enabled = False

        btnOrderTimeMinus.BackColor = Color.Red
        btnOrderTimeAdd.BackColor = Color.FromArgb(0, 192, 0)

        btnReservationBlock.Visible = False

        'Hintergrundfarben des ausgewählten Items zurücksetzen...
        For Each _Item In itemPnlOrders.Items
            ' Items that are not MetroTileItems are skipped; any error on one tile is ignored so
            ' the rest are still reset.
            Try
                Dim MetroTile As MetroTileItem = TryCast(_Item, MetroTileItem)
                If MetroTile Is Nothing Then Continue For

                MetroTile.TileStyle.BorderWidth = 0
                MetroTile.TileStyle.Border = eStyleBorderType.None

            Catch ex As Exception
                'KEIN ERROR!
            End Try
        Next

        ' Refresh repaints the panel so the removed borders disappear at once.
        itemPnlOrders.Refresh()
    End Sub

    ''' <summary>
    ''' Reloads the whole list manually through the same path the login uses, including the
    ''' notification check.
    ''' </summary>
    Private Sub btnOrdersReload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOrdersReload.Click
        Try
            Cursor = Cursors.WaitCursor

            LoadOrderList()

        Catch ex As Exception
            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Removes every tile except the one at index 0, which stays in the panel; the loop runs
    ''' backwards so removing one item does not shift the indexes still to be visited.
    ''' </summary>
    Private Sub ClearOrderList()

        'Alle anderen Order-Items wieder entfernen...
        For i = itemPnlOrders.Items.Count - 1 To 1 Step -1
            itemPnlOrders.Items.Remove(i)
        Next
    End Sub

    'Gibt die Anzahl der übergebenen lokal abgerufenen offenen Aufträge zurück. Zeigt optional auch die Meldung mit der Anzahl der offenen Aufträge an, falls offene Aufträge vorhanden sind.

    Private Function CountLocalOpenOrders(Optional ByVal _WithMessage As Boolean = True, Optional ByVal _OnlyPickupAndDelivery As Boolean = False) As Integer

        ' Returns 0 without a message when no orders have been fetched yet or the list is empty.
        If CurrentOrders Is Nothing OrElse CurrentOrders.Count = 0 Then Return 0

        Dim AnzOpen As Integer = 0

        ' With _OnlyPickupAndDelivery, open orders for other services such as reservations are
        ' left out of the count; cancelled orders are excluded in both cases.
        If _OnlyPickupAndDelivery Then
            AnzOpen = CurrentOrders.Where(Function(aOrder) aOrder.OmStatus = eOrderStatus.OPEN.ToString _
                                              AndAlso (aOrder.OmService = eServices.PICKUP.ToString OrElse aOrder.OmService = eServices.DELIVERY.ToString) _
                                           AndAlso aOrder.OmStorno = False).Count
        Else
            AnzOpen = CurrentOrders.Where(Function(aOrder) aOrder.OmStatus = eOrderStatus.OPEN.ToString _
                                          AndAlso aOrder.OmStorno = False).Count
        End If


        ' The warning shows only when at least one open order is found and _WithMessage is True;
        ' the count is returned either way.
        If Not AnzOpen = 0 AndAlso _WithMessage Then
            MessageBoxInfo("ACHTUNG, es sind noch offene Aufträge vorhanden." & vbNewLine & vbNewLine & "Anzahl: " & CStr(AnzOpen), "ACHTUNG", False, False, False, False, eType.WARNING, Me, Nothing)
        End If

        Return AnzOpen

    End Function

    ''' <summary>
    ''' Tiles are visited in panel order, and LoadOrderList adds open orders first with the oldest
    ''' customer timestamp first, so this usually opens the oldest open, non-cancelled order.
    ''' </summary>
    Private Sub SelectFirstOpenOrder()
        'Das erste Item mit Status OPEN vorschellen in den Auftrag-Details
        Dim OrderGuid As String = String.Empty

        For Each _Item In itemPnlOrders.Items
            Try
                Dim tile = TryCast(_Item, DevComponents.DotNetBar.Metro.MetroTileItem)
                If tile Is Nothing Then Continue For

                ' A tile without an order in its Tag throws here, and the Catch skips it so the
                ' search goes on.
                Dim tileOrder As CLASS_OrdersMin = tile.Tag
                If tileOrder.OmStatus = eOrderStatus.OPEN.ToString AndAlso Not tileOrder.OmStorno Then
                    OrderGuid = tileOrder.OmGuid
                    Exit For
                End If
            Catch ex As Exception
                'Do nothing...
            End Try
        Next

        ' If no open order is found, nothing is loaded and the detail area stays as it was.
        If Not String.IsNullOrWhiteSpace(OrderGuid) Then
            LoadOrder(OrderGuid, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Stores the alert window that is about to be shown, so OrderNotification_Check can hide its
    ''' close button and OrderNotification_Clear can close it later.
    ''' </summary>
    Private Sub BeforeAlertDisplayed(ByVal sender As Object, ByVal e As EventArgs)
        Try
            clAlert = CType(sender, DesktopAlertWindow)

        Catch ex As Exception
            'NO ERROR!
        End Try
    End Sub

    ''' <summary>
    ''' Decides whether a new alert is due, applies the sound-mute rules and shows or clears the
    ''' desktop alert and the looping sound.
    ''' </summary>
    Private Sub OrderNotification_Check()
        Dim AnzOrdersOpen As Integer = CurrentOrders.Where(Function(aOrder) aOrder.OmStatus = eOrderStatus.OPEN.ToString _
                                              AndAlso aOrder.OmStorno = False).Count

        Dim SendAlert As Boolean = False
        ' Negative mute hours mean that bound is not set; with both unset and no mute days, the
        ' checks are skipped via the jump to SOUNDMUTE.
        Dim clSett = SettingsRead()

        Dim IsMuted As Boolean = False

        'Ton NICHT stumm schalten, falls im Bereich der Tonstummschaltung...
        Try
            If clSett.SeSoundMuteFrom < 0 AndAlso clSett.SeSoundMuteTo < 0 AndAlso String.IsNullOrWhiteSpace(clSett.SeSoundMuteDays) Then
                GoTo SOUNDMUTE
            End If

            ' A range past midnight, e.g. 22 to 6: hour 23 is not below 22, so it mutes; hour 10
            ' is below 22 and at least 6, so it stays loud.
            If clSett.SeSoundMuteFrom >= 0 AndAlso clSett.SeSoundMuteTo >= 0 AndAlso clSett.SeSoundMuteFrom > clSett.SeSoundMuteTo Then
                'Über die Tagesgrenze (z.B. 22 - 6 Uhr)
                If Date.Now.Hour < clSett.SeSoundMuteFrom AndAlso Date.Now.Hour >= clSett.SeSoundMuteTo Then
                    'Die aktuelle Stunde liegt NICHT in diesem Bereich!
                Else
                    'Die aktuelle Stunde liegt in diesem Stunden-Bereich. Die Alarmtöne NICHT wiedergeben.
                    IsMuted = True
                End If
            End If


            ' A range within the day, e.g. 13 to 18: hour 15 mutes and hour 18 does not, because
            ' the end hour is exclusive; equal From and To match neither branch and mute by hour
            ' nothing.
            If clSett.SeSoundMuteFrom >= 0 AndAlso clSett.SeSoundMuteTo >= 0 AndAlso clSett.SeSoundMuteFrom < clSett.SeSoundMuteTo Then
                'Im gleichen Stundenbereich (z.B. 13 - 18 Uhr)
                If Date.Now.Hour >= clSett.SeSoundMuteFrom AndAlso Date.Now.Hour < clSett.SeSoundMuteTo Then
                    'Die aktuelle Stunde liegt in diesem Bereich. Die Alarmtöne NICHT wiedergeben.
                    IsMuted = True
                Else
                    'Die aktuelle Stunde liegt NICHT in diesem Bereich!
                End If
            End If

            If clSett.SeSoundMuteFrom >= 0 AndAlso clSett.SeSoundMuteTo < 0 Then
                'Auf jeden Fall zumachen (z.B. von 2 Uhr bis ?)
                If Date.Now.Hour >= clSett.SeSoundMuteFrom Then IsMuted = True
            End If

            If clSett.SeSoundMuteFrom < 0 AndAlso clSett.SeSoundMuteTo >= 0 Then
                'Auf jeden Fall zumachen (z.B. von ? bis 18 Uhr)
                If Date.Now.Hour < clSett.SeSoundMuteTo Then IsMuted = True
            End If

            'Tag überprüfen
            Try
                ' With Monday as first day, Monday is 1 and Sunday is 7; the settings string mutes
                ' a day when it contains that digit, e.g. "67" mutes Saturday and Sunday.
                Dim DayOfWeek As Integer = Weekday(Date.Today, FirstDayOfWeek.Monday)
                If Not String.IsNullOrWhiteSpace(clSett.SeSoundMuteDays) AndAlso clSett.SeSoundMuteDays.Contains(DayOfWeek.ToString) Then IsMuted = True

            Catch ex As Exception

            End Try


            'Falls Ton stumm geschaltet, audio-Wiedergabe eben stoppen...
            If IsMuted Then
                ' A sound already playing is stopped and released as soon as the current time
                ' falls into a mute period, even if no new alert is sent.
                If Not clAudioNotify Is Nothing Then
                    clAudioNotify.Stop()
                    clAudioNotify.Dispose()
                    clAudioNotify = Nothing
                End If

            End If
        Catch ex As Exception
            'Do nothing...
        End Try

SOUNDMUTE:
        ' Each open, non-cancelled order gets one entry in the stored notification list, keyed by
        ' its GUID, so the last alert time survives restarts.
        If AnzOrdersOpen > 0 Then
            'Store added orders in list
            Dim NtfList As List(Of CLASS_LocalNotifications) = NotificationsRead()

            ' Process added events
            For Each _Order In CurrentOrders.Where(Function(aOrder) aOrder.OmStatus = eOrderStatus.OPEN.ToString _
                                              AndAlso aOrder.OmStorno = False)

                'Zeige den Benachrichtigungs-Bildschirm nur an, falls der Monitor nicht im BusyMode ist und vorher die Sounds entsprechend eingestellt worden sind
                Dim NtfOrderGuid As String = _Order.OmGuid

                ' Orders whose service has notifications turned off in the settings never make an
                ' alert due, though they still count as open.
                If _Order.OmService = eServices.PICKUP.ToString AndAlso clSett.SeNotificationPickup = False Then
                    'NO ERROR
                ElseIf _Order.OmService = eServices.DELIVERY.ToString AndAlso clSett.SeNotificationDelivery = False Then
                    'NO ERROR
                ElseIf _Order.OmService = eServices.RESERVATION.ToString AndAlso clSett.SeNotificationReservation = False Then
                    'NO ERROR
                Else
                    Dim LastMsg As CLASS_LocalNotifications = Nothing
                    ' An existing entry for this GUID is reused; a new one is added to the list
                    ' and saved below.
                    If NtfList.Where(Function(btList) btList.LNOrderGuid = NtfOrderGuid).Count > 0 Then
                        LastMsg = NtfList.Where(Function(btList) btList.LNOrderGuid = NtfOrderGuid).ElementAtOrDefault(0)
                    Else
                        'Neuer Eintrag in der Liste erforderlich!
                        LastMsg = New CLASS_LocalNotifications
                        LastMsg.LNOrderGuid = NtfOrderGuid

                        NtfList.Add(LastMsg)
                    End If

                    'Wenn das End- und Startdatum keine ganze Stunde abdecken, kann es zu überlappenden Alarmtönen kommen.
                    'Das letzte Popup innerhalb dieses Intervalls überprüfen...
                    If Not IsTimeBetween(Date.Now.AddMinutes(-clSett.SePopupIntervall), Date.Now.AddMinutes(clSett.SePopupIntervall), LastMsg.LNLastNtfTime, False) Then
                        SendAlert = True
                    End If
                End If
            Next

            'Save list to disk
            NotificationsSave(NtfList)

        Else
            'Keine Einträge mehr vorhanden. Löschen...
            NotificationsDelete()
            ' With no open orders left, the stored list is deleted and any alert and sound are
            ' closed.
            OrderNotification_Clear()
        End If

        'Ohne fälliges Popup keine Benachrichtigung; eine offene bleibt stehen.
        If Not SendAlert Then Exit Sub

        'War eine vorher geöffnete Benachrichtigung eventuell noch aktiv? Dann schließen und neu erstellen.
        OrderNotification_Clear()

        ' From here on an alert is always due, because the method has already returned otherwise.
        If SendAlert Then

            Try
                'Monitor einschalten, falls er sich im Energie-Sparmodus befindet...
                FunctionsLocal.Monitor.SetMonitorState(FunctionsLocal.Monitor.eMonitorStatus.ON, Me.Handle)
            Catch ex As Exception
                'NO ERROR
            End Try
            'Hinweis-Bildschirm anzeigen

            RemoveHandler DevComponents.DotNetBar.Controls.DesktopAlert.BeforeAlertDisplayed, AddressOf BeforeAlertDisplayed
            ' Removing the handler first keeps exactly one subscription, so repeated checks do not
            ' capture the alert window more than once.
            AddHandler DevComponents.DotNetBar.Controls.DesktopAlert.BeforeAlertDisplayed, AddressOf BeforeAlertDisplayed
            Dim PopupPos As eAlertPosition = Nothing

            Try
                ' Any unknown or unreadable position setting falls back to top left.
                Select Case clSett.SePopupPosition
                    Case eGuiPopupPosition.LEFTBOTTOM : PopupPos = eAlertPosition.BottomLeft
                    Case eGuiPopupPosition.RIGHTTOP : PopupPos = eAlertPosition.TopRight
                    Case eGuiPopupPosition.RIGHTBOTTOM : PopupPos = eAlertPosition.BottomRight
                    Case Else : PopupPos = eAlertPosition.TopLeft
                End Select
            Catch ex As Exception
                PopupPos = eAlertPosition.TopLeft
            End Try

            ' Clicking the alert calls OrderNotification_Clicked with the alert id.
            DesktopAlert.Show("lorletra.at<br/><b>NEUE Aufträge vorhanden!</b><br/><br/>Bitte bestätigen. Danke<br/><br/>Zum Öffnen einfach hier klicken", My.Resources.ImgInfoLightWhite_64, eDesktopAlertColor.DarkRed, PopupPos, 9999, 9999, AddressOf OrderNotification_Clicked)

            ' clAlert was set by BeforeAlertDisplayed during Show; hiding the close button leaves
            ' a click on the alert as the way to dismiss it.
            If Not clAlert Is Nothing Then
                clAlert.CloseButtonVisible = False
            End If

            'Audio-Benachrichtigung wiedergeben
            Dim FileAudio_Notify As String = GetFilePathAudioNotification

            ' The sound loops until OrderNotification_Clear stops it; it is skipped when muted or
            ' when the sound file does not exist.
            If Not IsMuted AndAlso File.Exists(FileAudio_Notify) Then
                AudioCheckVolume()

                clAudioNotify = New SoundPlayer(FileAudio_Notify)
                clAudioNotify.PlayLooping()
            End If

            IsNotificationActive = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the last alert time of every stored entry to now, so the same orders cause no new alert
    ''' within the interval, while orders not yet in the list still alert at once.
    ''' </summary>
    Private Sub OrderNotification_Clicked(ByVal alertId As Long)
        Try
            IsNotificationActive = False

            'Verschiebt den Zeitstempel der Alarmtöne in die Zukunft, so dass diese eine Zeit lang nicht mehr wiedergegeben werden, aber neue sofort wieder signalisiert werden.
            'Speed up timer & suppress notificationsound
            Dim NtfList As List(Of CLASS_LocalNotifications) = NotificationsRead()

            For Each _Ntf In NtfList
                _Ntf.LNLastNtfTime = Date.Now
            Next

            NotificationsSave(NtfList)

            ' Closes the alert and sound, brings the main form up and opens the first open order
            ' for processing.
            OrderNotification_Clear()

            LoadFormMain(True)
            SelectFirstOpenOrder()

        Catch ex As Exception
            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Closes and releases the alert window and stops the notification sound; errors are ignored so
    ''' clearing never interrupts the caller.
    ''' </summary>
    Private Sub OrderNotification_Clear()
        Try
            IsNotificationActive = False

            If Not clAlert Is Nothing Then
                clAlert.Close()
                clAlert.Dispose()
                clAlert = Nothing
            End If

            AudioClear(clAudioNotify)
        Catch ex As Exception
            'NO ERROR!
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the tile panel from a fresh fetch; DateUpdateOrderList records when this load
    ''' started.
    ''' </summary>
    Private Sub LoadOrderList()
        ClearData()
        ClearOrderList()

        DateUpdateOrderList = Date.Now
        CurrentOrders = GetOrdersVisible(Nothing, True)

        ' Three passes set the tile order: open orders oldest first, then other non-cancelled
        ' orders newest first, then cancelled orders newest first.
        For i As Short = 1 To 3
            Dim OrderList As List(Of CLASS_OrdersMin) = Nothing

            Select Case i
                Case 1
                    OrderList = CurrentOrders.Where(Function(aOrder) aOrder.OmStatus = eOrderStatus.OPEN.ToString _
                                                        AndAlso aOrder.OmStorno = False).OrderBy(Function(aOrder) aOrder.OmCustStampDate).ToList
                Case 2
                    OrderList = CurrentOrders.Where(Function(aOrder) aOrder.OmStatus <> eOrderStatus.OPEN.ToString _
                                                        AndAlso aOrder.OmStorno = False).OrderByDescending(Function(aOrder) aOrder.OmCustStampDate).ToList
                Case 3
                    OrderList = CurrentOrders.Where(Function(aOrder) aOrder.OmStorno).OrderByDescending(Function(aOrder) aOrder.OmCustStampDate).ToList
            End Select

            For Each _Order In OrderList
                AddTileOrder(_Order, -1, False)
            Next
        Next

        ' Navigation is triggered only when at least one open, non-cancelled order exists. The
        ' notification check runs always, so it also closes an alert that no open order needs.
        If CurrentOrders.Where(Function(aOrder) aOrder.OmStatus = eOrderStatus.OPEN.ToString _
                                   AndAlso aOrder.OmStorno = False).Count > 0 Then
            snOrders.Select()
        End If
        OrderNotification_Check()

        ' Runs after the notification check, so the oldest open order is shown in the details
        ' while the alert is still up.
        SelectFirstOpenOrder()

        ' One final refresh after all tiles are added repaints the panel once.
        itemPnlOrders.Refresh()
    End Sub

End Class
