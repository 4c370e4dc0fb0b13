' Confirms or rejects the order shown in the tile panel, lets the operator shift its confirm time,
' and reacts to signals sent by other instances of the program. Confirm and reject follow the same
' path. They read the order from itemPnlOrders.Tag, ask for an employee if the order needs one,
' and send the new status through WSvc.SetOrdersStatus. On success they reload the order from
' WebServiceLocal, put its tile back at the same index, and replace its entry in CurrentOrders.
' The confirm time lives only as text in labOrderConfirmTime: the time buttons write it and
' GetOrderTimeSelected parses it back. Signals arrive either as window messages handled in WndProc
' or as files picked up by the FSW watcher, and both are mapped through eMessages.
Imports System.IO
Imports System.Runtime.InteropServices
Imports DevComponents.Editors.DateTimeAdv
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.Keyboard
Imports DevComponents.DotNetBar.Metro.ColorTables
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar.Metro
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.Tree
Imports ObreTro.FunctionLib
Imports garrarel.CLASSES
Imports garrarel.MessageBoxExt.MessageBoxExt
Imports garrarel.WSvcOrderClient
Imports System.Threading


Partial Class frmMain
    Inherits DevComponents.DotNetBar.Metro.MetroAppForm

#Region "Fields"

    ''' <summary>
    ''' These codes serve two channels: WndProc compares them with the numeric window message, and
    ''' FileCreated parses a created file's name into one of them.
    ''' </summary>
    Friend Enum eMessages
        [NOTHING] = 50000
        OPEN_MAIN = 50010
        OPEN_ORDERS_EXISTS = 50025
        NO_INTERNET = 50030
        MIRIRIA_SERVER_UNAVAILABLE = 50040
        LOGIN_FALSE = 50050
        NEW_VERSION = 50060
    End Enum

    ''' <summary>
    ''' Native SendMessage, overloaded by the Shared SendMessage(Integer) below. The IntPtr
    ''' arguments select this overload, and the call blocks until the target window has processed
    ''' the message.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function SendMessage(hwnd As IntPtr, <MarshalAs(UnmanagedType.U4)> Msg As Integer, wParam As IntPtr, lParam As IntPtr) As Integer
    End Function

#End Region

#Region "ITEMS LAYOUT ORDER_CONFIRM"

#Region "Buttons"

    ''' <summary>
    ''' Rejects the selected order, sending the reason text and no confirm message or time.
    ''' </summary>
    Private Sub btnOrderRejectFinish_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOrderRejectFinish.Click

        Try

            Me.Cursor = Cursors.WaitCursor
            btnOrderRejectFinish.Enabled = False

            ' The selected order must already be in the panel's Tag. If it is Nothing, the next
            ' line throws, and the Catch shows the error.
            Dim MyOrder As CLASSES.CLASS_OrdersMin = CType(itemPnlOrders.Tag, CLASSES.CLASS_OrdersMin)

            Dim _Error As String = String.Empty
            Dim MarkthalleEmployer As String = String.Empty

            ' When OmMaName is set, an employee is required. Cancelling the dialog throws before
            ' the web service is called, so the order stays unchanged.
            If MyOrder.OmMaName Then

                'Mitarbeiter erforderlich!
                Dim f As New frmEmployer

                If f.ShowDialog() = DialogResult.OK Then

                    MarkthalleEmployer = f.GetEmployer

                Else

                    Throw New Exception("Es wurde keine Mitarbeiter-Nr. oder Name eingegeben. Auftrag wurde NICHT abgelehnt!")

                End If

            End If

            ' Rejecting sends the fixed date 1900-01-01, the same value GetOrderTimeSelected
            ' returns when the label holds no time. On failure, _Error receives the service's
            ' message.
            If WSvc.SetOrdersStatus(GetKeyEncrypted,
                                       GetAutoLoginEncrypted,
                                       MyOrder.OmGuid,
                                       eOrderStatus.REJECTED.ToString,
                                       New DateTime(1900, 1, 1),
                                       textOrderRejectReason.Text,
                                       MarkthalleEmployer,
                                       String.Empty,
                                       _Error) Then

                'lokalen status updaten
                Dim iIndexSelected As Integer = GetSelectedIndex()

                ' The old tile is removed and the refreshed one is added at the same index, so the
                ' order keeps its place in the panel.
                itemPnlOrders.Items.Remove(iIndexSelected)

                ' The local store is re-read by GUID, and the first match replaces MyOrder so the
                ' tile shows the updated status.
                MyOrder = WebServiceLocal.GetOrdersVisible(MyOrder.OmGuid, False)(0)

                AddTileOrder(MyOrder, iIndexSelected, True)

                If CurrentOrders IsNot Nothing Then

                    ' RemoveAll followed by Add leaves one entry per GUID in CurrentOrders, but
                    ' the updated order moves to the end of the list.
                    CurrentOrders.RemoveAll(Function(x) x.OmGuid = MyOrder.OmGuid)

                    CurrentOrders.Add(MyOrder)

                End If

            Else

                ' Raises the service's error text so the Catch shows it.
                Throw New Exception(_Error)

            End If

            ' Runs only on success, because every failure throws first. It then refreshes the
            ' counts and moves the selection to the next open order.
            CountLocalOpenOrders(True, False)

            SelectFirstOpenOrder()

        Catch ex As Exception 'abort

            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)

        Finally

            ' The button is re-enabled in Finally, so it stays usable after an error or a
            ' cancelled employee dialog.
            btnOrderRejectFinish.Enabled = True

            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Choosing a predefined reason overwrites whatever was typed in the confirm message.
    ''' </summary>
    Private Sub combOrderConfirmReason_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles combOrderConfirmReason.SelectedIndexChanged

        Try

            Me.Cursor = Cursors.WaitCursor

            textOrderConfirmMsg.Text = combOrderConfirmReason.Text

        Catch ex As Exception

            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)

        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Same flow as reject, but it sends the chosen time and the confirm message, prints
    ''' afterwards, and does not jump to the next open order.
    ''' </summary>
    Private Sub btnOrderNavConfirmFinishPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOrderNavConfirmFinishPrint.Click

        Try

            Me.Cursor = Cursors.WaitCursor
            btnOrderNavConfirmFinishPrint.Enabled = False

            Dim MyOrder As CLASSES.CLASS_OrdersMin = CType(itemPnlOrders.Tag, CLASSES.CLASS_OrdersMin)

            Dim _Error As String = String.Empty
            Dim MarkthalleEmployer As String = String.Empty

            If MyOrder.OmMaName Then

                'Mitarbeiter erforderlich!
                Dim f As New frmEmployer

                If f.ShowDialog() = DialogResult.OK Then

                    MarkthalleEmployer = f.GetEmployer

                Else

                    Throw New Exception("Es wurde keine Mitarbeiter-Nr. oder Name eingegeben. Auftrag wurde NICHT bestätigt!")

                End If

            End If

            If WSvc.SetOrdersStatus(GetKeyEncrypted,
                                       GetAutoLoginEncrypted,
                                       MyOrder.OmGuid,
                                       eOrderStatus.CONFIRMED.ToString,
                                       GetOrderTimeSelected,
                                       String.Empty,
                                       MarkthalleEmployer,
                                       textOrderConfirmMsg.Text,
                                       _Error) Then

                'lokalen status updaten
                Dim iIndexSelected As Integer = GetSelectedIndex()

                itemPnlOrders.Items.Remove(iIndexSelected)

                MyOrder = WebServiceLocal.GetOrdersVisible(MyOrder.OmGuid, False)(0)

                AddTileOrder(MyOrder, iIndexSelected, True)

                If CurrentOrders IsNot Nothing Then

                    CurrentOrders.RemoveAll(Function(y) y.OmGuid = MyOrder.OmGuid)

                    CurrentOrders.Add(MyOrder)

                End If


                ' Printing runs only when a printer name is configured. It goes through the menu
                ' button's click, so it uses the same print path as a manual print.
                Dim _Settings As CLASSES.CLASS_Settings = Properties.SettingsRead

                If Not String.IsNullOrWhiteSpace(_Settings.SePrinter) Then

                    btnMenuPrint.PerformClick()

                End If

            Else

                Throw New Exception(_Error)

            End If

            CountLocalOpenOrders(True, False)

        Catch ex As Exception 'abort

            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)

        Finally

            btnOrderNavConfirmFinishPrint.Enabled = True

            Me.Cursor = Cursors.Default

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Expects the label in "dd.MM.yyyy HH:mm" form, as written by the time buttons: day at 0–1,
    ''' month at 3–4, year at 6–9, hour at 11–12, minute at 14–15. Text of ten characters or fewer
    ''' returns 1900-01-01.
    ''' </summary>
    Private Function GetOrderTimeSelected() As Date

        Dim sOrderTime As String = labOrderConfirmTime.Text

        If sOrderTime.Length > 10 Then

            Return New Date(CInt(sOrderTime.Substring(6, 4)),
                                    CInt(sOrderTime.Substring(3, 2)),
                                    CInt(sOrderTime.Substring(0, 2)),
                                    CInt(sOrderTime.Substring(11, 2)),
                                    CInt(sOrderTime.Substring(14, 2)), 0)

        Else

            Return New Date(1900, 1, 1)

        End If

    End Function

    ''' <summary>
    ''' One handler serves both buttons and tells them apart by the late-bound sender.name.
    ''' </summary>
    Private Sub btnOrderTimeAddMinus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOrderTimeMinus.Click, btnOrderTimeAdd.Click

        Try

            Me.Cursor = Cursors.WaitCursor

            Dim MyOrder As CLASSES.CLASS_OrdersMin = CType(itemPnlOrders.Tag, CLASSES.CLASS_OrdersMin)

            ' No warning is shown for ASAP orders, reservations, or once the operator has already
            ' accepted changing the customer's requested time.
            If MyOrder.OmCustInfo.ToUpper.Contains("(ASAP)") OrElse CustTimeChanged OrElse MyOrder.OmService = eServices.RESERVATION.ToString Then


            Else

                ' Cancel leaves the time untouched. OK sets CustTimeChanged so that further clicks
                ' on this form do not ask again.
                If MessageBoxInfo(vbCrLf & vbCrLf & "ACHTUNG: Kunde hat eine WUNSCHZEIT angegeben!" & vbCrLf & vbCrLf & "Möchten Sie diese wirklich ändern?", "ACHTUNG!", False, True, False, True, eType.QUESTION, Nothing, Nothing) = DialogResult.Cancel Then
                    Exit Sub
                Else

                    CustTimeChanged = True

                End If

            End If

            Dim dTimeCurrent As Date = GetOrderTimeSelected()

            Dim eServiceType As eServices = EnumEx.GetEnumParse(GetType(eServices), MyOrder.OmService)

            ' The step is 5 minutes for pickup and 15 for reservations. Any other service keeps
            ' the default of 5.
            Dim iMinutesAddMinus As Integer = 5

            Select Case eServiceType

                Case eServices.PICKUP

                    iMinutesAddMinus = 5

                Case eServices.RESERVATION

                    iMinutesAddMinus = 15

            End Select

            ' A PrCoResTimeMove of zero, or no properties at all, means the move is unlimited.
            Dim iMaxTimeMove As Integer = 0

            If MyOrder.RelPropertiesMin IsNot Nothing AndAlso MyOrder.RelPropertiesMin.PrCoResTimeMove <> 0 Then

                iMaxTimeMove = MyOrder.RelPropertiesMin.PrCoResTimeMove

            End If

            If sender.name = btnOrderTimeAdd.Name Then

                dTimeCurrent = dTimeCurrent.AddMinutes(iMinutesAddMinus)

                If iMaxTimeMove <> 0 AndAlso eServiceType = eServices.RESERVATION Then

                    ' The limit is measured from the customer's requested time OmCustTime. For
                    ' example, a requested 18:00 with a limit of 30 allows at most 18:30. Clicking
                    ' Add at 18:30 gives 18:45 and throws before the label is updated.
                    If dTimeCurrent > MyOrder.OmCustTime.AddMinutes(MyOrder.RelPropertiesMin.PrCoResTimeMove) Then

                        Throw New Exception("Zeit darf maximal um " & iMaxTimeMove & " Minuten gändert werden")

                    End If

                End If

            ElseIf sender.name = btnOrderTimeMinus.Name Then

                dTimeCurrent = dTimeCurrent.AddMinutes(-iMinutesAddMinus)

                If iMaxTimeMove <> 0 AndAlso eServiceType = eServices.RESERVATION Then

                    ' The lower bound mirrors the upper one, so with the same numbers the earliest
                    ' allowed time is 17:30.
                    If dTimeCurrent < MyOrder.OmCustTime.AddMinutes(-iMaxTimeMove) Then

                        Throw New Exception("Zeit darf maximal um " & iMaxTimeMove & " Minuten gändert werden")

                    End If

                End If

            End If

            ' Written in exactly the format GetOrderTimeSelected slices, so the two must change
            ' together.
            labOrderConfirmTime.Text = dTimeCurrent.ToString("dd.MM.yyyy HH:mm")

            ' Runs the minutes timer's handler at once instead of waiting for its next tick.
            TimerOrderMinutes_Tick(sender, e)

        Catch ex As Exception 'abort

            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Nothing, Nothing)

        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub

#End Region


#Region "Send Message from other Instance"

    ''' <summary>
    ''' Sends the code as a window message to the main window of every other process with the same
    ''' process name. It returns False on every path.
    ''' </summary>
    Friend Shared Function SendMessage(ByVal _Int As Integer) As Boolean

        Try

            Dim current As Process = Process.GetCurrentProcess

            Dim processes() As Process = Process.GetProcessesByName(current.ProcessName)

            If processes.Length > 1 Then

                For Each proc As Process In processes

                    If proc.Id <> current.Id Then

                        ' The IntPtr arguments route this call to the native overload, not back
                        ' into this function.
                        SendMessage(proc.MainWindowHandle, _Int, IntPtr.Zero, IntPtr.Zero)

                    End If

                Next

            End If

            Return False

        Catch ex As Exception

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Only OPEN_MAIN is acted on here. Calling the base WndProc in Finally means every message
    ''' still gets default handling, even if LoadFormMain throws.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef _Message As System.Windows.Forms.Message)

        Try

            Select Case _Message.Msg

                Case eMessages.OPEN_MAIN

                    LoadFormMain(True)

            End Select

        Catch ex As Exception

            MessageBox.Show("Error: " & ex.Message)

        Finally

            MyBase.WndProc(_Message)

        End Try

    End Sub

#End Region



    ''' <summary>
    ''' A file's name carries the signal. The file is deleted after half a second so the writer has
    ''' time to release it, and a failed delete is ignored.
    ''' </summary>
    Private Sub FileCreated(sender As Object, e As FileSystemEventArgs) Handles FSW.Created

        Try

            Dim data As String = e.Name

            Try

                Thread.Sleep(500)
                System.IO.File.Delete(e.FullPath)

            Catch exe As Exception

            End Try

            Properties.LogWrite("Communicator_DataReceived", data, Properties.eLogType.INFO)

            ' The file name, not its contents, decides the action.
            Dim _message As eMessages = EnumEx.GetEnumParse(GetType(eMessages), data)

            Select Case _message

                Case eMessages.LOGIN_FALSE

                    'AUTOLOGIN FALSE
                    WebServiceLocal.CheckLoginStatus(True)

                Case eMessages.OPEN_ORDERS_EXISTS

                    'OFFENE AUFTRÄGE!
                    Dim th As New Thread(AddressOf UpdateOrderList)

                    th.SetApartmentState(ApartmentState.STA)
                    th.Start()

                Case eMessages.NO_INTERNET

                    'KEIN INTERNET
                    MessageBoxInfo("!!!ACHTUNG!!!" & vbCrLf & vbCrLf &
                       "Es besteht keine Verbindung zum Internet. Dadurch können auch keine Aufträge angezeigt werden!" & vbCrLf & vbCrLf, "Information", True, False, False, True, eType.INFO, Me, Nothing)

                ' Server unavailability is logged above but triggers nothing else.
                Case eMessages.MIRIRIA_SERVER_UNAVAILABLE

                    'Server nicht erreichbar

                Case eMessages.OPEN_MAIN

                    'FORM
                    LoadFormMain(True)

            End Select

        Catch ex As Exception

            Properties.LogWrite("frmMain - Communicator_DataReceived", ex.Message, Properties.eLogType.ERROR)
            MessageBox.Show("Error - Communicator_DataReceived: " & ex.Message)

        End Try

    End Sub

#Region "Keyboard"

    ''' <summary>
    ''' The keypad opens with the confirm message box's current text, and only OK copies its result
    ''' back. The dialog is disposed explicitly because ShowDialog does not dispose it, and all
    ''' errors are swallowed.
    ''' </summary>
    Private Sub btnTextOrderConfirmKeypad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTextOrderConfirmKeypad.Click
        Try

            Dim f As New frmKeypad
            f.LoadTextBox(textOrderConfirmMsg)

            If f.ShowDialog = DialogResult.OK Then

                textOrderConfirmMsg.Text = f.GetValue

            End If

            f.Dispose()
            f = Nothing


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same keypad flow for the reject reason box.
    ''' </summary>
    Private Sub btnTextOrderRejectKeypad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTextOrderRejectKeypad.Click
        Try

            Dim f As New frmKeypad
            f.LoadTextBox(textOrderRejectReason)

            If f.ShowDialog = DialogResult.OK Then

                textOrderRejectReason.Text = f.GetValue

            End If

            f.Dispose()
            f = Nothing

        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary> Aufträge UpdateAfter</summary>
    Private Delegate Sub DelUpdateOrderList()

End Class
