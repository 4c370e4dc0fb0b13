' Manages the orders side of the main form: it turns order summaries into tiles in itemPnlOrders,
' loads a chosen order into the detail, confirm and reject controls, and handles hiding an order,
' blocking reservations and the reason and message inputs. Each tile's Tag holds its
' CLASS_OrdersMin, and itemPnlOrders.Tag holds the order that LoadOrder loaded last. The button
' and text handlers read that panel Tag, so they expect LoadOrder to have run first. The loaded
' tile gets a border, and GetSelectedIndex finds the selection by that border. When auto-confirm
' is set, LoadOrder presses the confirm button itself and TimerAutoConfirm then closes the form.
Imports System.IO.Ports
Imports System.Management
Imports CoreAudioApi
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Metro
Imports ObreTro.FunctionLib
Imports System.Threading
Imports garrarel.CLASSES

Partial Friend Class frmMain
    Inherits DevComponents.DotNetBar.Metro.MetroAppForm

#Region "FUNCTIONS, PROPERTIES & LOGIC"

#Region "ORDERS - FUNCTIONS AND LOGIC"

#Region "FUNCTIONS - LOADING TABS AND DATA"

    ''' <summary>
    ''' Builds one tile from an order summary and adds it to the panel. The tile shows the status
    ''' line and the customer time, an icon for the service, and a color for the status. A _Position
    ''' of 0 or more inserts the tile at that index; -1 appends it. _Load also opens the order right
    ''' away.
    ''' </summary>
    Private Sub AddTileOrder(_OrderMin As CLASS_OrdersMin, Optional _Position As Integer = -1,
                             Optional _Load As Boolean = False)
        Dim tileMetro As MetroTileItem
        ' Service and status arrive as strings and are parsed into enums, which drive both the
        ' icon and the color choices below.
        Dim enumService As eServices = DirectCast(EnumEx.GetEnumParse(GetType (eServices), _OrderMin.OmService),
                                                  eServices)
        Dim enumStatus As eOrderStatus = DirectCast(EnumEx.GetEnumParse(GetType (eOrderStatus), _OrderMin.OmStatus),
                                                    eOrderStatus)

        ' The width follows the panel minus 5 so the tile fits the panel width. The text uses
        ' span, b and br markup, and a cancelled order shows STORNIERT in place of the upper-cased
        ' status description.
        tileMetro = New MetroTileItem With
                    {
                        .TileSize = New Size(itemPnlOrders.Width - 5, 55),
                        .Text =
                            "<span>Status:&nbsp;<b>" & _
                            IIf(_OrderMin.OmStorno, "STORNIERT", EnumEx.GetEnumDescription(enumStatus).ToUpper) &
                            "</b></span><br/>"
                    }

        tileMetro.Text &= "<span><b>" & _OrderMin.OmCustTime.ToString("dd.MM.yyyy - HH:mm") & "</b></span>"

        ' A service that matches no case leaves the tile without an image.
        Select Case enumService
            Case eServices.PICKUP
                tileMetro.Image = My.Resources.ImgPickupWhite_32
            Case eServices.DELIVERY
                tileMetro.Image = My.Resources.ImgDeliveryWhite_32
            Case eServices.RESERVATION
                tileMetro.Image = My.Resources.ImgReservationWhite_32
        End Select

        tileMetro.ImageTextAlignment = ContentAlignment.MiddleLeft

        ' Every status other than OPEN, CONFIRMED and REJECTED falls to the Case Else color.
        Select Case enumStatus
            Case eOrderStatus.OPEN
                tileMetro.TileColor = CType(1, eMetroTileColor)
            Case eOrderStatus.CONFIRMED
                tileMetro.TileColor = CType(8, eMetroTileColor)
            Case eOrderStatus.REJECTED
                tileMetro.TileColor = CType(2, eMetroTileColor)
            Case Else
                tileMetro.TileColor = CType(4, eMetroTileColor)
        End Select

        ' This runs after the status color, so a cancelled order always ends with this color
        ' whatever its status.
        If _OrderMin.OmStorno Then
            tileMetro.TileColor = CType(17, eMetroTileColor)
        End If

        ' Click handlers and LoadOrder read the summary back from Tag to get the order GUID.
        tileMetro.Tag = _OrderMin

        If _Position >= 0 Then
            itemPnlOrders.Items.Add(tileMetro, _Position)
        Else
            itemPnlOrders.Items.Add(tileMetro)
        End If

        ' Passing the summary lets LoadOrder use it directly and skip the web service lookup.
        If _Load Then
            LoadOrder(_OrderMin.OmGuid, _OrderMin)
        End If
    End Sub

    ''' <summary>
    ''' Loads one order into the form. It uses the given summary, or else the first hit of
    ''' WebServiceLocal.GetOrdersVisible for the GUID. It fills UcOrderData and sets the confirm and
    ''' reject UI by service and status, then marks the tile and fills the reason combos. It runs
    ''' the minute update once and may auto-confirm. It throws when no order is found;
    ''' itemPnlOrders_ItemClick shows that message as an error box.
    ''' </summary>
    Private Sub LoadOrder(_OrderGuid As String, Optional _OrderMin As CLASS_OrdersMin = Nothing)
        ClearData()

        ' A blank GUID leaves the form cleared and empty.
        If String.IsNullOrWhiteSpace(_OrderGuid) Then Exit Sub

        Dim tmpOrder As CLASS_OrdersMin = Nothing
        Dim service As eServices
        Dim status As eOrderStatus
        Dim rejectDelivery As eOrderRejectedDelivery
        Dim rejectPickup As eOrderRejectedPickup
        Dim rejectReservation As eOrderRejectedReservation
        Dim confirmReservation As eOrderConfirmReservation
        Dim moveTime As Integer = 0

        If _OrderMin IsNot Nothing Then tmpOrder = _OrderMin

        If tmpOrder Is Nothing Then
            Dim ordersTmp As List(Of CLASS_OrdersMin) = WebServiceLocal.GetOrdersVisible(_OrderGuid, False)

            If ordersTmp.Count > 0 Then tmpOrder = ordersTmp(0)
        End If

        ' Reached when no summary was passed and the query returned an empty list.
        If tmpOrder Is Nothing Then
            Throw New Exception("Auftrag konnte nicht heruntergeladen werden")
        End If

        ' The properties come as an XML string. If it cannot be deserialized, RelPropertiesMin
        ' stays as it was, and every later use checks it for Nothing first.
        Try
            If Not String.IsNullOrWhiteSpace(tmpOrder.OmPropertiesMin) Then _
                tmpOrder.RelPropertiesMin =
                    DirectCast(SerializationEx.XmlStringToObject(New CLASS_PropertiesMin, tmpOrder.OmPropertiesMin), CLASS_PropertiesMin)
        Catch ex As Exception
        End Try

        'Load order 
        UcOrderData.LoadData(tmpOrder)


        service = DirectCast(EnumEx.GetEnumParse(GetType (eServices), tmpOrder.OmService), eServices)
        status = DirectCast(EnumEx.GetEnumParse(GetType (eOrderStatus), tmpOrder.OmStatus), eOrderStatus)

        ' moveTime stays 0 when there are no properties or PrCoResTimeMove is 0. For reservations,
        ' 0 hides the time panel and puts the booked time into the confirm button text.
        moveTime = 0
        If Not tmpOrder.RelPropertiesMin Is Nothing AndAlso tmpOrder.RelPropertiesMin.PrCoResTimeMove <> 0 Then
            moveTime = tmpOrder.RelPropertiesMin.PrCoResTimeMove
        End If

        ' Confirm and reject controls are only set up for OPEN orders. All other statuses get only
        ' the visibility tab below.
        If status = eOrderStatus.OPEN Then 'only when order is open for changes
            'Load config and hide reject tab if needed
            Try
                ' A failure reading the settings is ignored, and the reject tab keeps its current
                ' visibility.
                Dim SettingConfig As CLASS_Settings = Properties.SettingsRead()

                If SettingConfig.SeHideReject Then tabItemOrderReject.Visible = False
            Catch ex As Exception

            End Try

            'Fill data
            labOrderConfirmTime.Text = tmpOrder.OmCustTime.ToString("dd.MM.yyyy HH:mm")
            pnlOrderConfirmTime.Visible = True
            ' For example, a pickup order gets its upper-cased service description followed by "
            ' BESTÄTIGEN".
            btnOrderNavConfirmFinishPrint.Text = EnumEx.GetEnumDescription(service).ToUpper & " BESTÄTIGEN"

            Select Case service
                Case eServices.DELIVERY
                    labOrderConfirmTimeInfo.Text = "Sie können die Zustell-Zeit hier ändern (+/- 5 Minuten)"
                Case eServices.PICKUP
                    labOrderConfirmTimeInfo.Text = "Sie können die Abhol-Zeit hier ändern (+/- 5 Minuten)"
                ' Reservations and any other service land here. The time panel is hidden when the
                ' order allows no time move.
                Case Else
                    If tmpOrder.RelPropertiesMin Is Nothing OrElse tmpOrder.RelPropertiesMin.PrCoResTimeMove = 0 Then _
                        pnlOrderConfirmTime.Visible = False
                    labOrderConfirmTimeInfo.Text = "Sie können die Reservierungs-Zeit hier ändern (+/- 15 Minuten)"

                    If moveTime = 0 Then
                        btnOrderNavConfirmFinishPrint.Text =
                            String.Format("RESERVIERUNG ({0}) BESTÄTIGEN und DRUCKEN",
                                          tmpOrder.OmCustTime.ToString("dd.MM.yyyy HH:mm"))
                    Else
                        btnOrderNavConfirmFinishPrint.Text = "RESERVIERUNG BESTÄTIGEN und DRUCKEN"
                    End If
            End Select

            'When order is ASAP 
            labTimeASAP.Visible = False
            ' Detects ASAP by a case-insensitive search for "(ASAP)" in the customer info;
            ' reservations never take this path. ASAP orders get the plus and minus labels, an
            ' orange banner and TimerFlash.
            If tmpOrder.OmCustInfo.ToUpper.Contains("(ASAP)") AndAlso Not service = eServices.RESERVATION Then
                Dim timeString As String = String.Empty
                'Change time label
                Select Case service
                    Case eServices.DELIVERY
                        timeString = "Zustell-Zeit"
                    Case eServices.PICKUP
                        timeString = "Abhol-Zeit"
                    Case Else
                        timeString = "Zeit"
                End Select
                labOrderTimeMinus.Visible = True
                labOrderTimeAdd.Visible = True
                labOrderTimeText.ForeColor = Color.Red
                labOrderTimeText.Text = String.Format("Sie können die {0} mit PLUS und MINUS anpassen", timeString)

                labTimeASAP.ForeColor = Color.Red
                labTimeASAP.Visible = True
                labOrderConfirmTimeAsap.Visible = True
                labOrderConfirmTimeAsap.ForeColor = Color.White
                labOrderConfirmTimeAsap.Text = _
                    String.Format(
                        "Wunschzeit: <strong>'SOBALD WIE MÖGLICH'</strong> - Sie können die {0} also auch verringern bzw. verlängern, wenn Sie wollen.",
                        timeString)
                labOrderConfirmTimeAsap.BackColor = ColorTranslator.FromHtml("#FFAD23")
                TimerFlash.Enabled = True
            Else
                ' A fixed wish time for delivery or pickup gets a red banner saying it may be
                ' extended but not shortened. Reservations hide the banner.
                If Not service = eServices.RESERVATION Then
                    labOrderConfirmTimeAsap.Visible = True
                    labOrderConfirmTimeAsap.ForeColor = Color.White
                    labOrderConfirmTimeAsap.Text =
                        String.Format(
                            "Kunde hat <strong>{0} als WUNSCHZEIT</strong> angegeben. Diese kann verlängert aber <strong>NICHT</strong> verkürzt werden.",
                            tmpOrder.OmCustTime.ToString("HH:mm"))
                    labOrderConfirmTimeAsap.BackColor = ColorTranslator.FromHtml("#FF0000")

                    labOrderTimeText.ForeColor = Color.Red
                    labOrderTimeText.Text = "! Achtung WUNSCHZEIT !"
                Else
                    labOrderConfirmTimeAsap.Visible = False
                End If
            End If

            tabOrderNav.Visible = True

            ' The reject button names the service, following the same pattern as the confirm
            ' button.
            btnOrderRejectFinish.Text = "ABLEHNUNG (" & EnumEx.GetEnumDescription(service).ToUpper & ") BESTÄTIGEN"
        Else
            'Disable navigation tabs in other order statuses then open
            tabItemOrderConfirm.Visible = False
            tabItemOrderReject.Visible = False
            ' Only the visibility tab stays reachable for orders that are not open.
            tabItemOrderVisible.Visible = True
            tabOrderNav.Visible = True
        End If

        ' This Tag is the current-order holder that btnReservationBlock_Click,
        ' btnOrderVisible_Click and textOrderConfirmMsg_TextChanged cast back to CLASS_OrdersMin.
        itemPnlOrders.Tag = tmpOrder

        'Set border of the loaded tile item
        For Each tItem As Object In itemPnlOrders.Items
            Try
                Dim mTileItem As MetroTileItem = TryCast(tItem, MetroTileItem)

                If mTileItem Is Nothing Then Continue For
                If DirectCast(mTileItem.Tag, CLASS_OrdersMin).OmGuid = _OrderGuid Then
                    With mTileItem.TileStyle
                        .BorderColor = Color.Black
                        .BorderWidth = 5
                        .Border = eStyleBorderType.Solid
                    End With
                End If

            Catch ex As Exception

            End Try
        Next

        'add content to comboBox Reject
        combOrderRejectReason.Items.Clear()
        'add content to comboBox Confirm
        combOrderConfirmReason.Items.Clear()
        ' The confirm-reason combo starts hidden, and only the reservation case shows it again.
        combOrderConfirmReason.Visible = False


        ' Delivery and pickup start the minute timer and list their own reject reasons.
        ' Reservations stop that timer, show the block button, and fill both the reject and the
        ' confirm reason lists.
        Select Case service
            Case eServices.DELIVERY
                TimerOrderMinutes.Enabled = True
                For Each rejectDelivery In [Enum].GetValues(GetType (eOrderRejectedDelivery))
                    combOrderRejectReason.Items.Add(EnumEx.GetEnumDescription(rejectDelivery))
                Next
            Case eServices.PICKUP
                TimerOrderMinutes.Enabled = True
                For Each rejectPickup In [Enum].GetValues(GetType (eOrderRejectedPickup))
                    combOrderRejectReason.Items.Add(EnumEx.GetEnumDescription(rejectPickup))
                Next
            Case eServices.RESERVATION
                btnReservationBlock.Visible = True
                btnReservationBlock.BackColor = Color.Red
                TimerOrderMinutes.Enabled = False
                Dim addRejectReason As Boolean

                For Each rejectReservation In [Enum].GetValues(GetType (eOrderRejectedReservation))
                    addRejectReason = True
                    ' GARNODEX_REASON_10 is offered only when the order's PrCoLocationGuid equals
                    ' this fixed value. Orders without properties never get it.
                    If rejectReservation = eOrderRejectedReservation.GARNODEX_REASON_10 AndAlso
                       (tmpOrder Is Nothing OrElse tmpOrder.RelPropertiesMin Is Nothing OrElse
                        Not tmpOrder.RelPropertiesMin.PrCoLocationGuid = "9e46127e-391b-44b0-91e6-e59aea27c55a") _
                        Then _
                        addRejectReason = False

                    If addRejectReason Then _
                        combOrderRejectReason.Items.Add(EnumEx.GetEnumDescription(rejectReservation))
                Next

                For Each confirmReservation In [Enum].GetValues(GetType (eOrderConfirmReservation))
                    combOrderConfirmReason.Items.Add(EnumEx.GetEnumDescription(confirmReservation))
                Next
                combOrderConfirmReason.Visible = True
                ' Setting index 0 needs at least one eOrderConfirmReservation value in the list;
                ' an empty list would throw here.
                combOrderConfirmReason.SelectedIndex = 0
        End Select

        ' The tick handler is called directly so its update shows now instead of after the first
        ' interval.
        TimerOrderMinutes_Tick(Nothing, Nothing)
        itemPnlOrders.Refresh()

        'AUTO CONFIRM
        Try
            ' Auto-confirm applies only to open orders that are not cancelled. Thread.Sleep blocks
            ' the UI thread for one second before the confirm click. Then notifications are
            ' cleared, order polling stops, and TimerAutoConfirm closes the form on its tick.
            Dim SettingConfig As CLASS_Settings = Properties.SettingsRead()

            If SettingConfig.SeAutoConfirm Then
                If status = eOrderStatus.OPEN AndAlso Not tmpOrder.OmStorno Then
                    'Confirm Order and stop Proceed
                    Thread.Sleep(1000)
                    btnOrderNavConfirmFinishPrint.PerformClick()
                    OrderNotification_Clear()
                    TimerOrders.Enabled = False
                    TimerAutoConfirm.Enabled = True
                    TimerAutoConfirm.Start()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "FUNCTIONS - AUTO CONFIRM"

    ''' <summary>
    ''' The timer disables itself first so the close runs only once. CustCheckOpenOnClosing is set
    ''' to False before Close so the closing code sees it false. Errors are swallowed.
    ''' </summary>
    Private Sub TimerAutoConfirm_Tick(sender As Object, e As EventArgs) Handles TimerAutoConfirm.Tick
        Try
            TimerAutoConfirm.Enabled = False

            CustCheckOpenOnClosing = False
            Close()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "FUNCTIONS - OTHER FUNCTIONS"

    ''' <summary>
    ''' Returns the zero-based position of the first tile with a border width above 0, or -1 if none
    ''' has one. Items that are not tiles still count toward the index.
    ''' </summary>
    Private Function GetSelectedIndex() As Integer
        Dim index As Integer = 0

        For Each _item As Object In itemPnlOrders.Items
            Dim metroTile As MetroTileItem = TryCast(_item, MetroTileItem)

            If metroTile IsNot Nothing AndAlso metroTile.TileStyle.BorderWidth > 0 Then
                Return index
            Else
                index += 1
            End If
        Next

        Return -1
    End Function

#End Region

#Region "PROPERTIES - OTHER PROPERTIES"

#End Region

#Region "EVENTS - ITEM PANEL ORDERS"

    ''' <summary>
    ''' Reloads the clicked order by GUID only, with no summary passed, so LoadOrder queries fresh
    ''' data each time. Any error, such as the order not being found, is shown in a message box. The
    ''' Finally resets the cursor even on the early Exit Sub.
    ''' </summary>
    Private Sub itemPnlOrders_ItemClick(sender As Object, e As System.EventArgs) Handles itemPnlOrders.ItemClick
        Try
            Cursor = Cursors.WaitCursor
            ClearData()

            Dim tmpOrder As CLASS_OrdersMin
            Dim tile As MetroTileItem = TryCast(sender, MetroTileItem)

            If tile Is Nothing Then Exit Sub

            tmpOrder = DirectCast(tile.Tag, CLASS_OrdersMin)

            LoadOrder(tmpOrder.OmGuid)
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "EVENTS - BUTTONS"

    Private Sub btnReservationBlock_Click(sender As Object, e As EventArgs) Handles btnReservationBlock.Click
        Try

            Cursor = Cursors.WaitCursor

            Dim ordModel As CLASS_OrdersMin = DirectCast(itemPnlOrders.Tag, CLASS_OrdersMin)
            ' The dialog is opened for the loaded order's date. The result only decides whether
            ' the success message is shown.
            Dim frmBlock As New frmReservationBlock(ordModel.OmCustTime.Date, 400)

            If frmBlock.ShowDialog = Windows.Forms.DialogResult.OK Then
                MessageBoxExt.MessageBoxExt.MessageBoxInfo(
                    "Reservierungen wurden für das ausgewählte Datum erfolgreich gesperrt und können von Ihren Kunden nicht mehr ausgewählt werden!",
                    "Information", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.INFO, Nothing, Nothing)
            End If

            ' The dialog is disposed after ShowDialog returns. If ShowDialog throws, the Catch
            ' shows the error instead.
            frmBlock.Dispose()
            frmBlock = Nothing
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Hides the loaded order through the web service, then removes its tile and clears the form.
    ''' If the service call throws, the tile stays and the error is shown.
    ''' </summary>
    Private Sub btnOrderVisible_Click(sender As Object, e As EventArgs) Handles btnOrderVisible.Click
        Try
            Cursor = Cursors.WaitCursor

            Dim tmpOrder As CLASS_OrdersMin = DirectCast(itemPnlOrders.Tag, CLASS_OrdersMin)
            Dim ordGuid As String = tmpOrder.OmGuid
            Dim metroTil As MetroTileItem = Nothing

            tmpOrder = Nothing

            ' The GUID was read into ordGuid first, so the loop below can reuse tmpOrder while
            ' searching the tiles.
            WSvc.SetOrderVisibility(GetKeyEncrypted(), GetAutoLoginEncrypted(), ordGuid, False)

            metroTil = Nothing

            ' Only the first tile whose summary GUID matches is removed.
            For Each tItemOr As BaseItem In itemPnlOrders.Items
                Dim tItem As MetroTileItem = TryCast(tItemOr, MetroTileItem)

                If tItem IsNot Nothing AndAlso tItem.Tag IsNot Nothing Then
                    tmpOrder = TryCast(tItem.Tag, CLASS_OrdersMin)

                    If tmpOrder IsNot Nothing AndAlso tmpOrder.OmGuid = ordGuid Then
                        metroTil = tItem

                        Exit For
                    End If
                End If
            Next

            If metroTil IsNot Nothing Then
                itemPnlOrders.Items.Remove(metroTil)
                itemPnlOrders.Refresh()
            End If

            ClearData()
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "EVENT - COMBOS"

    ''' <summary>
    ''' Warns when the confirm message mentions a time: a case-insensitive search for MINUTE, UHR or
    ''' STUNDE. For example, "in 20 Minuten" contains MINUTE and shows the warning, which tells the
    ''' user to change the time with the buttons instead.
    ''' </summary>
    Private Sub textOrderConfirmMsg_TextChanged(sender As Object, e As System.EventArgs) Handles _
        textOrderConfirmMsg.TextChanged
        Try
            If textOrderConfirmMsg.Text.ToUpper.Contains("MINUTE") OrElse textOrderConfirmMsg.Text.ToUpper.Contains("UHR") OrElse textOrderConfirmMsg.Text.ToUpper.Contains("STUNDE") Then
                Dim _timeString As String = String.Empty

                'Check Service and set string for reminder
                Dim tmpOrder As CLASS_OrdersMin = DirectCast(itemPnlOrders.Tag, CLASS_OrdersMin)
                Dim enumService As eServices = DirectCast(EnumEx.GetEnumParse(GetType (eServices), tmpOrder.OmService),
                                                          eServices)

                ' The time words carry leading and trailing spaces so they join cleanly into the
                ' warning sentence.
                Select Case enumService
                    Case eServices.DELIVERY
                        _timeString = " Zustellzeit "
                    Case eServices.PICKUP
                        _timeString = " Abholzeit "
                    Case eServices.RESERVATION
                        _timeString = " Reservierungszeit "
                End Select

                labOrderConfirmWarning.Text = "Bitte die" & _timeString & "immer mit - und + TASTEN ändern." & _timeString & "KEINESFALLS in den Text schreiben!"
                labOrderConfirmWarning.Visible = True
            Else
                labOrderConfirmWarning.Text = String.Empty
                labOrderConfirmWarning.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the chosen reason into the free-text box, where the user can still edit it before
    ''' rejecting.
    ''' </summary>
    Private Sub combOrderRejectReason_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _
        combOrderRejectReason.SelectedIndexChanged
        Try
            Cursor = Cursors.WaitCursor

            textOrderRejectReason.Text = combOrderRejectReason.Text
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#End Region

#End Region
End Class
