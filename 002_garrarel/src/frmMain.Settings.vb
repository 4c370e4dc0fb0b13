' Holds the main form's settings page, plus helpers for the system volume, a test sound and two
' timers for the order-confirmation labels. Opening the page asks for a PIN first; only a matching
' PIN leads to LoadSettings, which copies the stored settings into the controls. Each change
' handler then reads the full settings object through Properties.SettingsRead, changes one or a
' few fields and writes it back with Properties.SettingsSave. Because every handler rereads the
' settings before saving, values stored by other handlers stay as they are. Combo boxes and
' checkboxes save as soon as they change, while text fields save only when their button is
' clicked.
Imports System.Management
Imports CoreAudioApi
Imports DevComponents.DotNetBar
Imports ObreTro.FunctionLib

Partial Class frmMain
    Inherits DevComponents.DotNetBar.Metro.MetroAppForm

    ''' <summary>
    ''' Fills the settings controls from the stored settings. Change handlers are detached first
    ''' because setting SelectedIndex, SelectedItem, Checked or Value raises change events, and each
    ''' event would otherwise read and save the settings again while the controls are only half
    ''' filled. Removing a handler that is not attached does nothing, and each one is added back
    ''' once at the end, so calling this method repeatedly does not stack handlers.
    ''' </summary>
    Private Sub LoadSettings()
        Dim settings As CLASSES.CLASS_Settings

        RemoveHandler combSettingsPrinter.SelectedIndexChanged, AddressOf combSettingsPrinter_SelectedIndexChanged
        RemoveHandler combSettingsSound.SelectedIndexChanged, AddressOf combSettingsSound_SelectedIndexChanged
        RemoveHandler combSettingsMuteFrom.SelectedIndexChanged, AddressOf combSettingsSound_SelectedIndexChanged
        RemoveHandler combSettingsMuteTo.SelectedIndexChanged, AddressOf combSettingsSound_SelectedIndexChanged
        RemoveHandler chkSettingsOnTop.CheckedChanged, AddressOf chkSettingsOnTop_CheckedChanged
        RemoveHandler combSettingsPrinterFormat.SelectedIndexChanged, AddressOf combSettingsPrinterFormat_SelectedIndexChanged
        RemoveHandler combSettingsPosPopup.SelectedIndexChanged, AddressOf combSettingsPosPopup_SelectedIndexChanged
        RemoveHandler textSettingsIntervallPopup.ValueChanged, AddressOf textSettingsIntervallPopup_ValueChanged
        RemoveHandler textSettingsIntervallRestart.ValueChanged, AddressOf textSettingsIntervallRestart_ValueChanged
        RemoveHandler chkSettingsNtfPickup.CheckedChanged, AddressOf chkSettingsNotifications_CheckedChanged
        RemoveHandler chkSettingsNtfDelivery.CheckedChanged, AddressOf chkSettingsNotifications_CheckedChanged
        RemoveHandler chkSettingsNtfReservation.CheckedChanged, AddressOf chkSettingsNotifications_CheckedChanged
        RemoveHandler chkSettingsAutoConfirm.CheckedChanged, AddressOf chkSettingsAutoConfirm_CheckedChanged
        RemoveHandler chkSettingsHideReject.CheckedChanged, AddressOf chkSettingsHideReject_CheckedChanged

        settings = Properties.SettingsRead

        ' The leading empty entry lets the user choose no printer. The list comes from the
        ' printers installed at the time of this call.
        combSettingsPrinter.Items.Clear()
        combSettingsPrinter.Items.Add(String.Empty)
        For Each p As String In FunctionsLocal.PrinterEx.GetInstalledPrinter
            combSettingsPrinter.Items.Add(p)
        Next p

        ' A stored printer is selected only if it is still installed. Otherwise the combo box
        ' keeps no selection and the stored value stays unchanged until the user picks a printer.
        If Not String.IsNullOrWhiteSpace(settings.SePrinter) AndAlso combSettingsPrinter.Items.Contains(settings.SePrinter) Then combSettingsPrinter.SelectedItem = settings.SePrinter


        ' The format list holds the names of the eReportForm members, so SePrinterFormat is stored
        ' as an enum name string.
        combSettingsPrinterFormat.Items.Clear()
        For Each p In [Enum].GetValues(GetType(CLASSES.eReportForm))
            combSettingsPrinterFormat.Items.Add(p.ToString)
        Next p

        If Not String.IsNullOrWhiteSpace(settings.SePrinterFormat) AndAlso combSettingsPrinterFormat.Items.Contains(settings.SePrinterFormat) Then combSettingsPrinterFormat.SelectedItem = settings.SePrinterFormat

        textSettingsPrinterPort.Text = settings.SePrinterPort
        textSettingsPrinterBorderL.Text = settings.SePrinterBorderL
        textSettingsPrinterBorderR.Text = settings.SePrinterBorderR
        textSettingsPrinterBorderT.Text = settings.SePrinterBorderT
        textSettingsPrinterBorderB.Text = settings.SePrinterBorderB


        combSettingsSound.Items.Clear()
        combSettingsSound.Items.Add("Fanfare")
        combSettingsSound.Items.Add("Telefon-1")
        combSettingsSound.Items.Add("Telefon-2")
        combSettingsSound.Items.Add("Benachrichtigung-3")
        combSettingsSound.Items.Add("kein Ton")
        ' Maps the stored sound name to its list position. Any unknown or empty name falls back to
        ' index 2, "Telefon-2".
        Select Case settings.SeSound
            Case "Fanfare"
                combSettingsSound.SelectedIndex = 0
            Case "Telefon-1"
                combSettingsSound.SelectedIndex = 1
            Case "Telefon-2"
                combSettingsSound.SelectedIndex = 2
            Case "Benachrichtigung-3"
                combSettingsSound.SelectedIndex = 3
            Case "kein Ton"
                combSettingsSound.SelectedIndex = 4
            Case Else
                combSettingsSound.SelectedIndex = 2
        End Select

        ' A negative hour means no mute bound and selects the empty entry. Otherwise the hour is
        ' shown with two digits, so 7 becomes "07" and 13 stays "13", to match the combo box
        ' items.
        If settings.SeSoundMuteFrom < 0 Then
            combSettingsMuteFrom.SelectedItem = String.Empty
        Else
            combSettingsMuteFrom.SelectedItem = settings.SeSoundMuteFrom.ToString("D2")
        End If

        If settings.SeSoundMuteTo < 0 Then
            combSettingsMuteTo.SelectedItem = String.Empty
        Else
            combSettingsMuteTo.SelectedItem = settings.SeSoundMuteTo.ToString("D2")
        End If
        textSettingsMuteDays.Text = settings.SeSoundMuteDays

        ' The stored popup position is used directly as a list index.
        combSettingsPosPopup.SelectedIndex = settings.SePopupPosition
        textSettingsIntervallPopup.Value = settings.SePopupIntervall
        textSettingsIntervallRestart.Value = settings.SeRestartIntervall

        chkSettingsOnTop.Checked = settings.SeAlwaysOnTop
        ' TopMost is applied here from the stored flag. The checkbox handler below only saves the
        ' flag.
        Me.TopMost = settings.SeAlwaysOnTop

        chkSettingsNtfPickup.Checked = settings.SeNotificationPickup
        chkSettingsNtfDelivery.Checked = settings.SeNotificationDelivery
        chkSettingsNtfReservation.Checked = settings.SeNotificationReservation

        textSettingsSpecialMode.Text = settings.SeSpecialMode
        chkSettingsAutoConfirm.Checked = settings.SeAutoConfirm
        chkSettingsHideReject.Checked = settings.SeHideReject

        ' Mute-from, mute-to and sound all share one handler, so a change in any of the three
        ' saves all three values together.
        AddHandler combSettingsSound.SelectedIndexChanged, AddressOf combSettingsSound_SelectedIndexChanged
        AddHandler combSettingsMuteFrom.SelectedIndexChanged, AddressOf combSettingsSound_SelectedIndexChanged
        AddHandler combSettingsMuteTo.SelectedIndexChanged, AddressOf combSettingsSound_SelectedIndexChanged

        AddHandler combSettingsPrinter.SelectedIndexChanged, AddressOf combSettingsPrinter_SelectedIndexChanged
        AddHandler chkSettingsOnTop.CheckedChanged, AddressOf chkSettingsOnTop_CheckedChanged
        AddHandler combSettingsPrinterFormat.SelectedIndexChanged, AddressOf combSettingsPrinterFormat_SelectedIndexChanged
        AddHandler combSettingsPosPopup.SelectedIndexChanged, AddressOf combSettingsPosPopup_SelectedIndexChanged
        AddHandler textSettingsIntervallPopup.ValueChanged, AddressOf textSettingsIntervallPopup_ValueChanged
        AddHandler textSettingsIntervallRestart.ValueChanged, AddressOf textSettingsIntervallRestart_ValueChanged
        AddHandler chkSettingsNtfPickup.CheckedChanged, AddressOf chkSettingsNotifications_CheckedChanged
        AddHandler chkSettingsNtfDelivery.CheckedChanged, AddressOf chkSettingsNotifications_CheckedChanged
        AddHandler chkSettingsNtfReservation.CheckedChanged, AddressOf chkSettingsNotifications_CheckedChanged
        AddHandler chkSettingsAutoConfirm.CheckedChanged, AddressOf chkSettingsAutoConfirm_CheckedChanged
        AddHandler chkSettingsHideReject.CheckedChanged, AddressOf chkSettingsHideReject_CheckedChanged

    End Sub

    Private Sub LoadPrinterPorts()
    End Sub

    ''' <summary>
    ''' Loads the settings page only when the PIN dialog returns OK and the entered PIN equals
    ''' Properties.constOrderClientSettingsPin. A cancelled dialog or a wrong PIN selects the orders
    ''' tab instead, so the settings stay hidden.
    ''' </summary>
    Private Sub snProperties_Click(sender As Object, e As EventArgs) Handles snProperties.Click
        Try
            'Passwort prüfen
            Dim frm As New frmPin

            If frm.ShowDialog = Windows.Forms.DialogResult.OK AndAlso frm.GetPin = Properties.constOrderClientSettingsPin Then
                LoadSettings()
            Else
                snOrders.Select()
            End If
            ' The dialog is disposed in both cases, after its PIN has been read.
            frm.Dispose()
            frm = Nothing

        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Saves only the hide-reject flag, following the read, change and save pattern used by every
    ''' handler below.
    ''' </summary>
    Private Sub chkSettingsHideReject_CheckedChanged(sender As Object, e As EventArgs)
        Try
            Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead

            settings.SeHideReject = chkSettingsHideReject.Checked
            Properties.SettingsSave(settings)

        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        End Try
    End Sub

    Private Sub chkSettingsAutoConfirm_CheckedChanged(sender As Object, e As EventArgs)
        Try
            Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead

            settings.SeAutoConfirm = chkSettingsAutoConfirm.Checked
            Properties.SettingsSave(settings)

        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all three notification checkboxes and always writes all three flags,
    ''' whichever box changed.
    ''' </summary>
    Private Sub chkSettingsNotifications_CheckedChanged(sender As Object, e As EventArgs)
        Try
            Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead

            settings.SeNotificationPickup = chkSettingsNtfPickup.Checked
            settings.SeNotificationDelivery = chkSettingsNtfDelivery.Checked
            settings.SeNotificationReservation = chkSettingsNtfReservation.Checked
            Properties.SettingsSave(settings)

        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the flag only. The form's TopMost is set from it the next time LoadSettings runs.
    ''' </summary>
    Private Sub chkSettingsOnTop_CheckedChanged(sender As Object, e As EventArgs)
        Try
            Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead
            settings.SeAlwaysOnTop = chkSettingsOnTop.Checked
            Properties.SettingsSave(settings)
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the value member of the selected item late-bound and parses it as an integer. If there
    ''' is no selection or the text is not numeric, an exception is thrown and shown in the error
    ''' box.
    ''' </summary>
    Private Sub combSettingsPosPopup_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead()
            settings.SePopupPosition = Integer.Parse(CStr(combSettingsPosPopup.SelectedItem.value))
            Properties.SettingsSave(settings)
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        End Try
    End Sub

    Private Sub textSettingsIntervallPopup_ValueChanged(sender As Object, e As EventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead()
            settings.SePopupIntervall = Convert.ToInt32(textSettingsIntervallPopup.Value)
            ' Intervals outside 1 to 60 are saved as 3. For example, 0 or 75 is stored as 3, while
            ' 60 is kept.
            If Not (settings.SePopupIntervall >= 1 AndAlso settings.SePopupIntervall <= 60) Then settings.SePopupIntervall = 3
            Properties.SettingsSave(settings)
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub textSettingsIntervallRestart_ValueChanged(sender As Object, e As EventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead()
            ' The restart interval is saved as entered, without a range check.
            settings.SeRestartIntervall = Convert.ToInt32(textSettingsIntervallRestart.Value)
            Properties.SettingsSave(settings)
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub combSettingsPrinter_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead
            ' Choosing the empty first entry stores an empty string as the printer.
            settings.SePrinter = CType(combSettingsPrinter.SelectedItem, String)
            Properties.SettingsSave(settings)
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        End Try
    End Sub

    Private Sub btnSettingsPrinterBorderSave_Click(sender As Object, e As EventArgs) Handles btnSettingsPrinterBorderSave.Click
        Try
            Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead
            ' Commas become dots so decimal margins are stored the same way whatever separator the
            ' user types. For example, " 1,5 " is stored as "1.5".
            settings.SePrinterBorderL = textSettingsPrinterBorderL.Text.Trim.Replace(",", ".")
            settings.SePrinterBorderR = textSettingsPrinterBorderR.Text.Trim.Replace(",", ".")
            settings.SePrinterBorderT = textSettingsPrinterBorderT.Text.Trim.Replace(",", ".")
            settings.SePrinterBorderB = textSettingsPrinterBorderB.Text.Trim.Replace(",", ".")
            Properties.SettingsSave(settings)
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        End Try
    End Sub

    Private Sub btnSettingsMuteDays_Click(sender As Object, e As EventArgs) Handles btnSettingsMuteDays.Click
        Try
            Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead
            ' Normalises the mute-day list by removing all spaces and turning semicolons into
            ' commas. For example, "1; 6;7" becomes "1,6,7".
            settings.SeSoundMuteDays = textSettingsMuteDays.Text.Trim.Replace(" ", String.Empty).Replace(";", ",")
            Properties.SettingsSave(settings)
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        End Try
    End Sub

    Private Sub btnSettingsSpecialMode_Click(sender As Object, e As EventArgs) Handles btnSettingsSpecialMode.Click
        Try
            Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead
            ' The special-mode code is stored trimmed and in upper case, so "abc " becomes "ABC".
            settings.SeSpecialMode = textSettingsSpecialMode.Text.Trim.ToUpper
            Properties.SettingsSave(settings)
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        End Try
    End Sub

    Private Sub btnSettingsPrinterPortSave_Click(sender As Object, e As EventArgs) Handles btnSettingsPrinterPortSave.Click
        Try
            Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead
            settings.SePrinterPort = textSettingsPrinterPort.Text.Trim
            Properties.SettingsSave(settings)
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the port of the printer currently stored in the settings, not the one in the text box,
    ''' so a printer change must already be saved.
    ''' </summary>
    Private Sub btnSettingsPrinterPortGet_Click(sender As Object, e As EventArgs) Handles btnSettingsPrinterPortGet.Click
        Try
            Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead
            MessageBoxExt.MessageBoxExt.MessageBoxInfo("Aktueller Port von '" & settings.SePrinter & "': " & FunctionsLocal.PrinterEx.GetPrinterPort(settings.SePrinter), "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.INFO, Me, Nothing)
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        End Try
    End Sub

    Private Sub combSettingsPrinterFormat_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead
            settings.SePrinterFormat = CType(combSettingsPrinterFormat.SelectedItem, String)
            Properties.SettingsSave(settings)
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the sound name and both mute hours together. An empty or missing mute selection is
    ''' passed to NZ with "-1" as the fallback, which matches the negative value that LoadSettings
    ''' shows as the empty entry. Any test sound that is still playing is then stopped and released.
    ''' </summary>
    Private Sub combSettingsSound_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            Dim settings As CLASSES.CLASS_Settings = Properties.SettingsRead
            settings.SeSound = CType(combSettingsSound.SelectedItem, String)

            settings.SeSoundMuteFrom = FunctionsEx.FormatStringToInteger(CStr(FunctionsEx.NZ(combSettingsMuteFrom.SelectedItem, "-1", True)))
            settings.SeSoundMuteTo = FunctionsEx.FormatStringToInteger(CStr(FunctionsEx.NZ(combSettingsMuteTo.SelectedItem, "-1", True)))

            Properties.SettingsSave(settings)
            AudioClear(clAudioTest)
        Catch ex As Exception
            MessageBoxExt.MessageBoxExt.MessageBoxInfo(ex.Message, "Fehler", False, False, False, False, MessageBoxExt.MessageBoxExt.eType.ERROR, Me, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Plays the notification file whose path comes from Properties.GetFilePathAudioNotification.
    ''' If the file does not exist, the method returns silently. The player is kept in clAudioTest
    ''' so that AudioClear can stop it later. SoundPlayer.Play returns at once and plays in the
    ''' background. Errors are ignored so a broken sound never shows a message.
    ''' </summary>
    Private Sub btnSettingsSoundPlay_Click(sender As Object, e As EventArgs) Handles btnSettingsSoundPlay.Click
        'Testton abspielen
        Try
            Dim datei As String = Properties.GetFilePathAudioNotification
            If Not IO.File.Exists(datei) Then Exit Sub
            clAudioTest = New System.Media.SoundPlayer(datei)
            clAudioTest.Play()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets the system volume directly from the slider position, ignoring errors such as a missing
    ''' audio device.
    ''' </summary>
    Private Sub sliderSettingsSound_ValueChanged(sender As Object, e As EventArgs) Handles sliderSettingsSound.ValueChanged
        Try
            AudioSetVolume(sliderSettingsSound.Value)
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Reads the master volume of the default output device for the multimedia role. The 0 to 1
    ''' scalar is scaled to a percentage, so 0.45 gives 45, and VB's implicit conversion rounds the
    ''' result to an Integer. Negative results are clamped to 0.
    ''' </summary>
    Private Function AudioGetVolume() As Integer
        Dim deviceEnumerator As New MMDeviceEnumerator()
        Dim device As MMDevice = deviceEnumerator.GetDefaultAudioEndpoint(EDataFlow.eRender, ERole.eMultimedia)

        Dim soundState As Integer = 0
        With device.AudioEndpointVolume
            soundState = .MasterVolumeLevelScalar * 100

        End With

        If soundState < 0 Then soundState = 0

        Return soundState
    End Function

    ''' <summary>
    ''' Takes a percentage and sets the default output device's master level to that value divided
    ''' by 100, so 70 becomes 0.7.
    ''' </summary>
    Private Sub AudioSetVolume(_Volume As Integer)
        Dim deviceEnumerator As New MMDeviceEnumerator()
        Dim device As MMDevice = deviceEnumerator.GetDefaultAudioEndpoint(EDataFlow.eRender, ERole.eMultimedia)

        ' Mute is turned off only for a volume above 0. Setting the volume to 0 lowers the level
        ' but leaves the mute state as it was.
        If _Volume > 0 Then
            'Mute eliminieren
            device.AudioEndpointVolume.Mute = False
        End If

        device.AudioEndpointVolume.MasterVolumeLevelScalar = _Volume / 100.0F
    End Sub


    ''' <summary>
    ''' If the system volume reads as 0, it is raised to 70 percent so notifications can be heard.
    ''' Any device error is ignored and the volume is left unchanged.
    ''' </summary>
    Private Sub AudioCheckVolume()
        Try
            If AudioGetVolume() = 0 Then AudioSetVolume(70)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The player is passed ByRef so the caller's variable, for example clAudioTest, is set to
    ''' Nothing after disposal. Stop has its own Try so that Dispose still runs if stopping fails.
    ''' Passing Nothing does nothing.
    ''' </summary>
    Private Sub AudioClear(ByRef _Audio As System.Media.SoundPlayer)
        Try
            If _Audio IsNot Nothing Then
                Try : _Audio.[Stop]() : Catch ex As Exception : End Try
                _Audio.Dispose()
                _Audio = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows how many minutes remain until the selected order time. The label is hidden when the
    ''' timer is disabled, when that time has already passed, or when any step throws an error.
    ''' </summary>
    Private Sub TimerOrderMinutes_Tick(sender As Object, e As EventArgs) Handles TimerOrderMinutes.Tick
        Try
            Dim dt_selected As DateTime = GetOrderTimeSelected()

            If Not TimerOrderMinutes.Enabled OrElse DateTime.Now > dt_selected Then
                labOrderConfirmMinutes.Visible = False
            Else
                ' FormatNumber rounds to whole minutes, with a leading digit and digit grouping.
                ' For example, 12.6 remaining minutes is shown as "in 13 Minuten".
                labOrderConfirmMinutes.Text = "in " & FormatNumber((dt_selected - DateTime.Now).TotalMinutes, 0, TriState.True, TriState.UseDefault, TriState.True) & " Minuten"
                ' Visible is set only when the label is hidden, which avoids setting it again on
                ' every tick.
                If labOrderConfirmMinutes.Visible = False Then labOrderConfirmMinutes.Visible = True
            End If

        Catch ex As Exception
            labOrderConfirmMinutes.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Swaps the warning label's colours on each tick so it flashes. A red background becomes white
    ''' on red text, and any other background becomes red with white text. The starting values of
    ''' both colour variables are always overwritten by the branch.
    ''' </summary>
    Private Sub TimerFlashWarning_Tick(sender As Object, e As EventArgs) Handles TimerFlashWarning.Tick
        Try
            Dim clBackColor As Color = Color.Red
            Dim clForeColor As Color = Color.Red

            If labOrderConfirmWarning.BackColor = clBackColor Then
                clBackColor = Color.White
                clForeColor = Color.Red
            Else
                clBackColor = Color.Red
                clForeColor = Color.White
            End If

            labOrderConfirmWarning.BackColor = clBackColor
            labOrderConfirmWarning.ForeColor = clForeColor

        Catch ex As Exception
        End Try
    End Sub

End Class
