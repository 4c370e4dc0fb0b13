Imports garrarel.FunctionsLocal
Imports ObreTro.FunctionLib

Imports Microsoft.Win32

''' <summary>
''' Shows an order's HTML in an embedded WebBrowser and prints it, temporarily overriding the
''' current user's Internet Explorer page setup, the Windows default printer and optionally the
''' printer's port. LoadData fills the browser. PrintData snapshots the original settings into
''' fields, applies the configured ones and prints, then starts two timers. The timer handlers write
''' the snapshots back and clear them. Originals are captured only while the fields are empty or
''' flagged stale, so several prints before a restore keep the first snapshot rather than the
''' overridden values.
''' </summary>
Friend Class ucOrder

    ''' <summary>
    ''' True when the saved page-setup snapshot is stale or already restored, so the next PrintData
    ''' reads a fresh one. It is set on Load and after each restore, and cleared once captured.
    ''' </summary>
    Private RegistryReset As Boolean = False
    ''' <summary>
    ''' Saved page-setup values. Nothing means the value was absent before printing, so the restore
    ''' deletes it instead of writing it.
    ''' </summary>
    Private oMarginTop As Object = Nothing
    Private oMarginLeft As Object = Nothing
    Private oMarginRight As Object = Nothing
    Private oMarginBottom As Object = Nothing
    Private oFooter As Object = Nothing
    Private oHeader As Object = Nothing
    Private oFont As Object = Nothing

    ''' <summary>
    ''' Default printer name from before PrintData switched it; empty means there is nothing to
    ''' restore.
    ''' </summary>
    Private oPrinter As String = String.Empty
    Private bolReset As Boolean = False

    ''' <summary>
    ''' False from the moment a port change is scheduled until TimerRestorePort has run.
    ''' </summary>
    Private curPortReset As Boolean = True
    ''' <summary>
    ''' The printer whose port was changed, its original port, and the port used for printing. Each
    ''' is filled only when empty, so a second print before the restore keeps the first original
    ''' port.
    ''' </summary>
    Private curPortPrinter As String = String.Empty
    Private curPortDefault As String = String.Empty
    Private curPortToPrint As String = String.Empty

    Friend Sub userControlOrders_Unload()
        Try

            ' Skips the restore when nothing was saved or the current default already matches,
            ' compared case-insensitively.
            If Not (String.IsNullOrWhiteSpace(oPrinter) OrElse PrinterEx.GetDefaultPrinter().ToUpper() = oPrinter.ToUpper()) Then
                PrinterEx.SetDefaultPrinter(oPrinter)
                oPrinter = String.Empty
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub userControlOrders_Load(sender As Object, e As EventArgs) Handles Me.Load
        RegistryReset = True
    End Sub

    Private Sub TimerRestoreRegistry_Tick(sender As Object, e As EventArgs) Handles TimerRestoreRegistry.Tick
        'RestoreRegistry

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Try
            ' Disabling first makes the timer fire once per print.
            TimerRestoreRegistry.Enabled = False

            If Not (String.IsNullOrWhiteSpace(oPrinter) OrElse PrinterEx.GetDefaultPrinter().ToUpper() = oPrinter.ToUpper()) Then
                PrinterEx.SetDefaultPrinter(oPrinter)
            End If

        Catch ex As Exception

        End Try
        ' Cleared outside the Try, so the saved name is dropped even if switching back failed.
        oPrinter = String.Empty
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Try
            Dim keyName As String = "Software\Microsoft\Internet Explorer\PageSetup"
            Dim preferenceKey As RegistryKey
            preferenceKey = Registry.CurrentUser.OpenSubKey(keyName, True)

            ' Each value goes back to its pre-print state: deleted if it did not exist, otherwise
            ' rewritten with the saved object.
            If (oMarginTop Is Nothing) Then preferenceKey.DeleteValue("margin_top") Else preferenceKey.SetValue("margin_top", oMarginTop)
            If (oMarginLeft Is Nothing) Then preferenceKey.DeleteValue("margin_left") Else preferenceKey.SetValue("margin_left", oMarginLeft)
            If (oMarginRight Is Nothing) Then preferenceKey.DeleteValue("margin_right") Else preferenceKey.SetValue("margin_right", oMarginRight)
            If (oMarginBottom Is Nothing) Then preferenceKey.DeleteValue("margin_bottom") Else preferenceKey.SetValue("margin_bottom", oMarginBottom)
            If (oFooter Is Nothing) Then preferenceKey.DeleteValue("footer") Else preferenceKey.SetValue("footer", oFooter)
            If (oHeader Is Nothing) Then preferenceKey.DeleteValue("header") Else preferenceKey.SetValue("header", oHeader)
            If (oFont Is Nothing) Then preferenceKey.DeleteValue("font") Else preferenceKey.SetValue("font", oFont)

            preferenceKey.Close()
            preferenceKey = Nothing

        Catch ex As Exception

        Finally
            ' In Finally, so even a failed restore lets the next print take a fresh snapshot.
            RegistryReset = True
        End Try
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    End Sub

    Private Sub TimerRestorePort_Tick(sender As Object, e As EventArgs) Handles TimerRestorePort.Tick
        Try
            TimerRestorePort.Enabled = False

            ' Restores only when all three names are known and the port actually differed. For
            ' example, with default "LPT1:" and print port "COM3:", the port is set back to
            ' "LPT1:". The fields are cleared only on success, so after a failure the next
            ' PrintData reuses them.
            If Not (curPortDefault = curPortToPrint OrElse String.IsNullOrWhiteSpace(curPortDefault) OrElse String.IsNullOrWhiteSpace(curPortToPrint) OrElse String.IsNullOrWhiteSpace(curPortPrinter)) Then
                PrinterEx.SetPrinterPort(curPortPrinter, curPortDefault, False)

                Properties.LogWrite("ucOrder - TimerRestorePort_Tick", String.Concat("Port reset ok from '", curPortToPrint, "' to '", curPortDefault, "'"), Properties.eLogType.INFO)
                curPortPrinter = String.Empty
                curPortDefault = String.Empty
                curPortToPrint = String.Empty
            End If

        Catch ex As Exception
            Properties.LogWrite("ucOrder - TimerRestorePort_Tick", ex.Message, Properties.eLogType.ERROR)
        End Try
        curPortReset = True
    End Sub

    ''' <summary>
    ''' Order matters: page setup first, then HTML edits, then printer and port switching and
    ''' printing, then scheduling the registry and printer restore.
    ''' </summary>
    Friend Sub [PrintData]()

        ' Stops a pending restore so it cannot revert the settings while this print is being
        ' prepared. It is restarted at the end.
        TimerRestoreRegistry.Enabled = False

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Dim _Settings As CLASSES.CLASS_Settings = Properties.SettingsRead()

        Try
            Dim keyName As String = "Software\Microsoft\Internet Explorer\PageSetup"
            Dim preferenceKey As RegistryKey
            preferenceKey = Registry.CurrentUser.OpenSubKey(keyName, True)

            ' The snapshot is taken only when flagged, so repeated prints don't save this method's
            ' own overrides as the originals.
            If (RegistryReset) Then
                oMarginTop = preferenceKey.GetValue("margin_top")
                oMarginLeft = preferenceKey.GetValue("margin_left")
                oMarginRight = preferenceKey.GetValue("margin_right")
                oMarginBottom = preferenceKey.GetValue("margin_bottom")
                oFooter = preferenceKey.GetValue("footer")
                oHeader = preferenceKey.GetValue("header")
                oFont = preferenceKey.GetValue("font")
                RegistryReset = False
            End If


            ' A blank margin setting falls back to the literal "0.275590".
            preferenceKey.SetValue("margin_top", (IIf(String.IsNullOrWhiteSpace(_Settings.SePrinterBorderT), "0.275590", _Settings.SePrinterBorderT)))
            preferenceKey.SetValue("margin_bottom", (IIf(String.IsNullOrWhiteSpace(_Settings.SePrinterBorderB), "0.275590", _Settings.SePrinterBorderB)))
            preferenceKey.SetValue("margin_left", (IIf(String.IsNullOrWhiteSpace(_Settings.SePrinterBorderL), "0.275590", _Settings.SePrinterBorderL)))
            preferenceKey.SetValue("margin_right", (IIf(String.IsNullOrWhiteSpace(_Settings.SePrinterBorderR), "0.275590", _Settings.SePrinterBorderR)))

            ' Empty header, footer and font are written for the print and reverted later from the
            ' snapshot.
            preferenceKey.SetValue("footer", (String.Empty))
            preferenceKey.SetValue("header", (String.Empty))
            preferenceKey.SetValue("font", (String.Empty))

            preferenceKey.Close()
            preferenceKey = Nothing

        Catch ex As Exception
        End Try
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Try
            Dim CustInfo As String
            CustInfo = WebBrowser1.Document.Body.InnerHtml

            ' The case-insensitive marker check keeps repeated prints from stacking the notice
            ' banner.
            If Not (CustInfo.ToUpper().Contains("NICHT als Rechnung".ToUpper())) Then
                CustInfo = "<span style=""font-family: 'Segoe UI'; text-align: center; width: 100%"">ACHTUNG: Dieser Ausdruck dient nicht als Rechnung, sondern nur als Information</span>" & CustInfo

                WebBrowser1.Document.Body.InnerHtml = CustInfo
            End If

            If (CustInfo.ToUpper().Contains("Historie Kunde".ToUpper())) Then
                Dim OT_Start As Integer
                Dim OT_End As Integer
                ' Searches for the link starting 150 characters before "Historie Kunde" and cuts
                ' through the closing "</A><BR>", which is 8 characters, hence OT_End + 8. For
                ' example, a link at 400 with its closing tag at 480 keeps characters 0–399 and
                ' everything from 488 on. A negative start index throws and is swallowed.
                OT_Start = CustInfo.IndexOf("<A href=", CustInfo.IndexOf("Historie Kunde", StringComparison.OrdinalIgnoreCase) - 150, StringComparison.OrdinalIgnoreCase)
                OT_End = CustInfo.IndexOf("</A><BR>", OT_Start, StringComparison.OrdinalIgnoreCase)

                If (OT_Start > 0 AndAlso OT_End > 0) Then
                    CustInfo = CustInfo.Substring(0, OT_Start) & CustInfo.Substring(OT_End + 8)
                    WebBrowser1.Document.Body.InnerHtml = CustInfo
                End If
            End If
        Catch exPreWork As Exception
        End Try
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Try

            ' Printer and port switching happen only for a configured printer that exists;
            ' otherwise the browser prints as is.
            If Not (String.IsNullOrWhiteSpace(_Settings.SePrinter) OrElse Not PrinterEx.PrinterExists(_Settings.SePrinter)) Then

                If Not (_Settings.SePrinter.ToUpper = PrinterEx.GetDefaultPrinter().ToUpper) Then
                    ' The original default is captured only if none is already pending restore.
                    If (String.IsNullOrWhiteSpace(oPrinter)) Then oPrinter = PrinterEx.GetDefaultPrinter()

                    Try
                        PrinterEx.SetDefaultPrinter(_Settings.SePrinter)
                    Catch exChangePrinter As Exception
                    End Try
                End If

                If Not (String.IsNullOrWhiteSpace(_Settings.SePrinter) OrElse String.IsNullOrWhiteSpace(_Settings.SePrinterPort)) Then

                    Try
                        If (String.IsNullOrWhiteSpace(curPortPrinter)) Then curPortPrinter = _Settings.SePrinter
                        If (String.IsNullOrWhiteSpace(curPortDefault)) Then curPortDefault = PrinterEx.GetPrinterPort(curPortPrinter)
                        If (String.IsNullOrWhiteSpace(curPortToPrint)) Then curPortToPrint = _Settings.SePrinterPort

                        ' Throwing here skips the print, but the Finally still schedules the port
                        ' restore, which then does nothing because the default port is empty.
                        If (String.IsNullOrWhiteSpace(curPortDefault)) Then Throw New Exception("No Default Port")

                        PrinterEx.SetPrinterPort(curPortPrinter, curPortToPrint, True)

                        WebBrowser1.Print()

                        Properties.LogWrite("ucOrder - PrintData - PrinterPortChanged", String.Concat("From '", curPortDefault, "' to '", curPortToPrint, "'"), Properties.eLogType.INFO)

                    Catch exChangePrinter As Exception
                        Properties.LogWrite("ucOrder - PrintData - ChangePrinterPort", exChangePrinter.Message, Properties.eLogType.ERROR)
                    Finally
                        ' Runs after success or failure, so every attempted port change gets a
                        ' restore pass.
                        curPortReset = False
                        TimerRestorePort.Start()
                        TimerRestorePort.Enabled = True
                    End Try

                Else
                    ' A printer is configured but has no port override.
                    WebBrowser1.Print()
                End If
            Else
                WebBrowser1.Print()
            End If
        Catch ex As Exception
        End Try

        ' Every path reaches this point, so the default printer and page setup are always
        ' scheduled for restore.
        TimerRestoreRegistry.Start()
        TimerRestoreRegistry.Enabled = True
    End Sub

    Friend Sub [ClearData]()
        ' Ensures a document exists before writing to it.
        If WebBrowser1.Document Is Nothing Then WebBrowser1.Navigate("about:blank")

        WebBrowser1.Document.Write(Nothing)
    End Sub

    Friend Sub [LoadData](_Value As CLASSES.CLASS_OrdersMin)
        If WebBrowser1.Document Is Nothing Then WebBrowser1.Navigate("about:blank")

        ' Replaces the current document, clearing earlier content, before the new order is
        ' written.
        WebBrowser1.Document.OpenNew(True)

        ' The heading is the description of the eServices member parsed from OmService.
        Dim host As String = "<span style=""width: 100%; text-align: center; font-weight: bold; font-size: x-large"">" & EnumEx.GetEnumDescription(EnumEx.GetEnumParse(GetType(CLASSES.eServices), _Value.OmService)) & "</span><br>"
        WebBrowser1.Document.Write("<div style=""font-family: 'Segoe UI'; 'Helvetica'; 'Arial';"">" & host & _Value.OmCustInfo.Clone & "</div>")
    End Sub

    Private Sub btnPageDown_Click(sender As Object, e As EventArgs) Handles btnPageDown.Click
        Try
            WebBrowser1.Focus()
            ' The key goes to whichever control has focus, so the browser is focused first to make
            ' it scroll.
            SendKeys.Send("{PGDN}")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnPageUp_Click(sender As Object, e As EventArgs) Handles btnPageUp.Click
        Try
            WebBrowser1.Focus()
            SendKeys.Send("{PGUP}")
        Catch ex As Exception
        End Try
    End Sub

End Class
