' Handles startup, shutdown and top-bar navigation for the main order window. On load,
' LoadControls sizes the form to the screen's working area, or minimizes it when auto-confirm is
' set. It then fills the mute-hour lists and reads the volume, and runs LoadReceiver,
' LoadSettings, CheckLogStatus and LoadOrderList in that order before centering the confirm-time
' panel. LoadReceiver empties the commands directory and points FSW at it, and FormClosing
' disposes that watcher again. CheckOpenOrders is the shared gate for closing, the end button and
' the minimize button, and the CustCheckOpenOnClosing flag decides whether FormClosing asks again.
Imports System.IO
Imports garrarel.MessageBoxExt.MessageBoxExt
Imports ObreTro.FunctionLib.FunctionsEx
Imports System.Linq
Imports DevComponents.DotNetBar

Partial Friend Class frmMain
    Inherits DevComponents.DotNetBar.Metro.MetroAppForm

    ''' <summary>
    ''' LoadReceiver creates this watcher on the commands directory, and closing disposes it.
    ''' Declaring it WithEvents lets Handles clauses in this class react to its events.
    ''' </summary>
    Private WithEvents FSW As FileSystemWatcher


    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Call LoadControls()
        Catch ex As Exception
            ' LoadControls has inner Try blocks of its own, so only failures outside them reach
            ' this error box, and the form still opens.
            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)
        End Try
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' The order control is unloaded first, even when the close is then cancelled below.
            UcOrderData.userControlOrders_Unload()

            ' AndAlso skips the open-order check entirely while the flag is False, which btnEndApp
            ' sets after its own check so the user is not asked twice. Any result other than OK
            ' cancels the close and keeps the form open.
            If CustCheckOpenOnClosing = True AndAlso CheckOpenOrders() <> Windows.Forms.DialogResult.OK Then
                e.Cancel = True
                Exit Sub
            End If

            ' Disposal errors are swallowed so that notification and audio cleanup still run.
            Try
                If Not FSW Is Nothing Then
                    FSW.Dispose()
                    FSW = Nothing
                End If
            Catch ex As Exception

            End Try

            Call OrderNotification_Clear()
            Call AudioClear(clAudioTest)
        Catch ex As Exception

        End Try
    End Sub


    ' _______________________________________________________________________________________________
    Private Sub LoadControls()

        '==================================> Form
        Try
            Text = Text & " - " & Application.ProductVersion

            Dim clSettings As CLASSES.CLASS_Settings = Properties.SettingsRead()

            ' With auto-confirm on, the form starts minimized, and the sizing block below is
            ' skipped.
            If clSettings.SeAutoConfirm = True Then
                WindowState = FormWindowState.Minimized
            End If


            If Not WindowState = FormWindowState.Maximized AndAlso Not clSettings.SeAutoConfirm = True Then
                ' A form that is not maximized fills the working area, placed at 0,0 and one pixel
                ' shorter than its height.
                Size = New Size(My.Computer.Screen.WorkingArea.Size.Width, My.Computer.Screen.WorkingArea.Size.Height - 1)
                Left = 0
                Top = 0
            End If
        Catch ex As Exception

        End Try
        '==================================> Form


        '<===========================================> Kleinere Monitore
        If My.Computer.Screen.WorkingArea.Width <= 1150 Then
            ' On working areas 1150 px wide or less, the order list and the detail control are
            ' narrowed and the print button is moved to follow the control's left edge.
            itemPnlOrders.Width = 180
            UcOrderData.Width = 300
            btnMenuPrint.Left = UcOrderData.Left + 5
        End If
        '<===========================================> Kleinere Monitore

        '==================================> Settings
        combSettingsMuteFrom.Items.Add("")
        ' A blank entry comes first in both lists, so index 0 means no hour and index h+1 means
        ' hour h.
        combSettingsMuteTo.Items.Add("")

        For h As Int16 = 0 To 23
            ' The "D2" format pads the hour, so 7 becomes "07".
            combSettingsMuteFrom.Items.Add(h.ToString("D2"))
            combSettingsMuteTo.Items.Add(h.ToString("D2"))
        Next

        Try
            sliderSettingsSound.Value = AudioGetVolume()
        Catch ex As Exception
            ' If reading the volume fails, the error is logged and the slider falls back to 50.
            Properties.LogWrite("frmMain - LoadControls - AudioGetVolume", ex.Message, Properties.eLogType.ERROR)
            sliderSettingsSound.Value = 50
        End Try
        '==================================> Settings


        '==================================>  Bestellungsbestätigungszeit
        LoadReceiver()
        LoadSettings()

        CheckLogStatus(True, True)
        LoadOrderList()

        snOrders.Select()

        WebServiceLocal.CheckUpdate()

        ' This centering is repeated whenever TabControlPanel1 is resized.
        CenterObject(pnlOrderConfirmTime, pnlOrderConfirmTime.Parent)
        labOrderConfirmMinutes.ForeColor = Color.Gray
        '==================================> Bestellungsbestätigungszeit

    End Sub

    Private Sub TabControlPanel1_SizeChanged(sender As Object, e As EventArgs) Handles TabControlPanel1.SizeChanged
        Try
            CenterObject(pnlOrderConfirmTime, pnlOrderConfirmTime.Parent)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CenterObject(_Object As Control, _Parent As Control)
        ' Integer division centres the control horizontally only. For example, with a parent 800
        ' wide and an object 300 wide, Left becomes 400 - 150 = 250.
        _Object.Left = (_Parent.Width \ 2) - (_Object.Width \ 2)
    End Sub


    Private Sub LoadReceiver()

        ' Any previous watcher is disposed first, so calling this again leaves only one watcher
        ' active.
        If Not FSW Is Nothing Then
            FSW.Dispose()
            FSW = Nothing
        End If

        Try
            ' The directory is emptied before watching starts. If one delete fails, the exception
            ' ends the loop and the remaining files stay in place.
            For Each sFile As String In Directory.GetFiles(Properties.GetDirCommands)
                File.Delete(sFile)
            Next
        Catch ex As Exception

        End Try

        FSW = New FileSystemWatcher(Properties.GetDirCommands)
        FSW.EnableRaisingEvents = True
        ' Only the top-level commands directory is watched.
        FSW.IncludeSubdirectories = False

    End Sub

    Private Function CheckOpenOrders() As DialogResult

        Try
            ' Orders count as unconfirmed while their status is OPEN. The same filter is used for
            ' the number shown in the message.
            If Not CurrentOrders Is Nothing AndAlso CurrentOrders.Where(Function(u) u.OmStatus = CLASSES.eOrderStatus.OPEN.ToString).ToList.Count > 0 Then
                ' The count is taken with the same OPEN filter as the test above, so the number in
                ' the message matches it.
                Dim CountOpenOrders As Integer = CurrentOrders.Where(Function(u) u.OmStatus = CLASSES.eOrderStatus.OPEN.ToString).ToList.Count

                Dim oResult As DialogResult
                Dim msgBox As New MessageBoxExt.MessageBoxExt.CustomMessage()
                With msgBox
                    .CustomBackColor = Color.Red
                    .CustomTextBold = True
                    .CustomButtonCancelBackColor = Color.White
                    .CustomButtonCancelForeColor = Color.Green
                    .CustomButtonCancelText = "Offene Aufträge anzeigen"
                    .CustomButtonOkBackColor = Color.White
                    .CustomButtonOkForeColor = Color.Red
                    .CustomButtonOkText = "Trotzdem beenden"
                    ' If the user does not answer within 120 seconds, Cancel is clicked
                    ' automatically, so the program stays open and shows the open orders.
                    .CustomButtonAutoClick = MessageBoxExt.MessageBoxExt.CustomMessage.eButtonAutoClick.CANCEL
                    .CustomButtonAutoClickAfterSeconds = 120
                End With
                oResult = MessageBoxInfo(vbNewLine & vbNewLine & "ACHTUNG: Es sind noch offene Aufträge (ANZAHL: " & CountOpenOrders & ") vorhanden, welche NICHT bestätigt wurden!" & vbNewLine & "Wollen Sie Programm wirklich beenden?" & vbNewLine & vbNewLine & "Kunde bekommt dadurch KEINE Info! Bitte dringend bestätigen!", "Programm trotzdem beenden - Sind Sie sicher?", False, True, False, False, eType.QUESTION, Nothing, msgBox)


                ' Cancel moves to the orders tab, selects the first open order and sets the flag,
                ' so that a later close checks again. Any other result is returned unchanged, and
                ' callers treat only OK as permission.
                If oResult = Windows.Forms.DialogResult.Cancel Then
                    snOrders.Select()
                    SelectFirstOpenOrder()
                    CustCheckOpenOnClosing = True
                End If

                Return oResult
            Else
                Return Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            ' An error during the check returns OK, so a failure here never blocks exit or
            ' minimizing.
            Return Windows.Forms.DialogResult.OK
        End Try
    End Function

    Private Sub btnEndApp_Click(sender As Object, e As EventArgs) Handles btnEndApp.Click

        Try
            If Not CheckOpenOrders() = Windows.Forms.DialogResult.OK Then Exit Sub

            ' The flag is cleared so the FormClosing raised by Application.Exit does not prompt a
            ' second time.
            CustCheckOpenOnClosing = False
            Application.Exit()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnMaximize_Click(sender As Object, e As EventArgs) Handles btnMaximize.Click
        Try
            Call modMain.LoadFormMain(True)
            snOrders.Select()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnMinimize_Click(sender As Object, e As EventArgs) Handles btnMinimize.Click

        Try
            ' Minimizing is gated by the same open-order check as exiting.
            If Not CheckOpenOrders() = Windows.Forms.DialogResult.OK Then Exit Sub

            WindowState = FormWindowState.Minimized
            snOrders.Select()
        Catch ex As Exception

        End Try

    End Sub


    Private Sub btnLogo_Click(sender As Object, e As EventArgs) Handles btnLogo.Click
        Try
            ' The logo reuses the web button's handler.
            Call btnOpenWeb_Click(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnOpenTimes_Click(sender As Object, e As EventArgs) Handles btnOpenTimes.Click


        Try

            ' While open orders are reported, the orders tab is selected and the exception's
            ' message reaches the user through the Catch below, and no time page opens.
            If CountLocalOpenOrders(False, True) > 0 Then
                snOrders.Select()
                Throw New Exception("ACHTUNG!!!! Es sind noch OFFENE Bestellungen vorhanden! Diese müssen zuerst bearbeitet werden, bevor das Restaurant geschlossen werden kann.")
            End If

            ' Browser
            If IO.File.Exists(Properties.GetFilePathBrowser) Then
                ProcessStart(Properties.GetFilePathBrowser, eProcessWindows.Maximized, False, Properties.GetTimeUrl, ProcessWindowStyle.Maximized, False, Path.GetTempPath(), True)
            Else
                Dim clfrmTime As New frmTimes(300)
                clfrmTime.ShowDialog()
                clfrmTime.Dispose()
                clfrmTime = Nothing
            End If

        Catch ex As Exception
            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)
        End Try

    End Sub

    Private Sub btnBlockReservation_Click(sender As Object, e As EventArgs) Handles btnBlockReservation.Click
        Try
            ' The block dialog is given yesterday's date.
            Dim clFrm As New frmReservationBlock(Date.Today.AddDays(-1), 400)

            ' The confirmation message appears only when the dialog returns OK, but the form is
            ' disposed either way.
            If clFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                MessageBoxInfo("Reservierungen wurden für das ausgewählte Datum erfolgreich gesperrt und können von Ihren Kunden nicht mehr ausgewählt werden!", "Information", False, False, False, False, eType.INFO, Nothing, Nothing)
            End If
            clFrm.Dispose()
            clFrm = Nothing
            snOrders.Select()
        Catch ex As Exception
            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)
        End Try
    End Sub

    Private Sub btnOpenWeb_Click(sender As Object, e As EventArgs) Handles btnOpenWeb.Click

        Try

            ' Session erstellen
            Dim StartInternet As String = WebServiceLocal.GetLogInTask()

            ' The window is minimized before the browser process is started.
            WindowState = FormWindowState.Minimized
            ProcessStart("https://backoffice.example/Stammdaten/Auftraege" & StartInternet, eProcessWindows.Maximized, True, Nothing, ProcessWindowStyle.Maximized, False, Nothing, False)
            snOrders.Select()

        Catch ex As Exception
            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)
        End Try



    End Sub

    Private Sub snRemote_Click(sender As Object, e As EventArgs) Handles snRemote.Click
        Try
            ' The remote tool starts from its configured path after the window is minimized, and
            ' any failure is shown in an error box.
            WindowState = FormWindowState.Minimized
            ProcessStart(Properties.GetFilePathRemote, eProcessWindows.Maximized, False, Nothing, ProcessWindowStyle.Normal, False, Nothing, False)
        Catch ex As Exception
            MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, eType.ERROR, Me, Nothing)
        End Try
    End Sub

End Class
