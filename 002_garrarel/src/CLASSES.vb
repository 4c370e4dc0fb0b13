' Holds the shared data shapes and small helpers of a desktop order client. Settings, version,
' storage, opening-time, blocked-reservation and order records are plain field classes, and the
' enums carry German display text in Description attributes for statuses, services and preset
' reply reasons. FunctionsLocal adds a file downloader, printer lookups and changes through WMI
' and System.Drawing.Printing, and a monitor power switch through user32. FormIsLoaded checks the
' open forms by name, and PolicyX is a certificate policy that accepts only a zero problem code.
' The FunctionsLocal helpers are Shared and keep no state between calls.
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar
Imports System.Security.Cryptography.X509Certificates
Imports System.Net
Imports System.Net.Mail
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Public Class CLASSES

    ''' <summary>
    ''' Both names are lowercased before comparing, so "frmMain" matches "FRMMAIN". The Catch turns
    ''' any exception into False, for example a Nothing _Name while at least one form is open, or
    ''' the OpenForms collection changing during the loop.
    ''' </summary>
    Public Shared Function FormIsLoaded(ByVal _Name As String) As Boolean
        Try
            Dim _IsLoaded As Boolean = False
            For Each f As Form In Application.OpenForms
                If f.Name.ToLower = _Name.ToLower Then
                    _IsLoaded = True
                    Exit For
                End If
            Next
            Return _IsLoaded
        Catch ex As Exception
            Return False
        End Try
    End Function

#Region "App Settings"
    ''' <summary>
    ''' The three notification flags start True, the other Booleans False, the two mute bounds -1,
    ''' SePopupIntervall 3 and every string String.Empty.
    ''' </summary>
    Public Class CLASS_Settings
        'MUST BE DEFAULT VALUES; __NOT__ shared!!
        Public SeLogInGuid As String = String.Empty
        Public SePrinter As String = String.Empty
        Public SeIsBeta As Boolean = False
        Public SeSound As String = String.Empty
        Public SeSoundMuteFrom As Integer = -1
        Public SeSoundMuteTo As Integer = -1
        Public SeSoundMuteDays As String = String.Empty
        Public SePopupPosition As Integer = 0
        Public SePopupIntervall As Integer = 3
        Public SeRestartIntervall As Integer = 0
        Public SeSpecialMode As String = String.Empty
        Public SeAlwaysOnTop As Boolean = False
        Public SePrinterBorderL As String = String.Empty
        Public SePrinterBorderR As String = String.Empty
        Public SePrinterBorderT As String = String.Empty
        Public SePrinterBorderB As String = String.Empty
        Public SePrinterFormat As String = String.Empty
        Public SePrinterPort As String = String.Empty
        Public SeInTestMode As Boolean = False
        Public SeNotificationPickup As Boolean = True
        Public SeNotificationDelivery As Boolean = True
        Public SeNotificationReservation As Boolean = True
        Public SeAutoConfirm As Boolean = False
        Public SeHideReject As Boolean = False
    End Class
#End Region

#Region "Order and Reservation Status"
    ''' <summary>
    ''' Members take implicit values 0 to 4 in this order with ALL last, and each Description holds
    ''' the German text for that status.
    ''' </summary>
    Public Enum eOrderStatus
        <Description("Offen")>
        OPEN
        <Description("Bestätigt")>
        CONFIRMED
        <Description("Abgelehnt")>
        REJECTED
        <Description("Abgelaufen")>
        EXPIRED
        <Description("Alle")>
        ALL
    End Enum
    ''' <summary>
    ''' PICKUP, DELIVERY and RESERVATION are 0, 1 and 2. NOTSET is pinned to 10 so it stays apart
    ''' from them, and it has no Description.
    ''' </summary>
    Public Enum eServices
        <Description("Abholung")>
        PICKUP
        <Description("Zustellung")>
        DELIVERY
        <Description("Reservierung")>
        RESERVATION
        NOTSET = 10
    End Enum
    ''' <summary>
    ''' Commands the order service sends along with the open-order count; the service matches them
    ''' by name.
    ''' </summary>
    Public Enum eClientCommands
        ''' <summary>
        ''' Values run 0 to 4 in declared order. Renaming a member changes the name that has to
        ''' match, while reordering changes only the numbers.
        ''' </summary>
        DESKTOP_APP_RESTART
        DESKTOP_CLEAR_NTF_FILE
        DESKTOP_SYNC_TIME
        DESKTOP_APP_START
        DESKTOP_PC_RESTART
    End Enum
    ''' <summary>
    ''' MANUAL is 0 with an empty Description; the REASON members carry preset confirmation text.
    ''' </summary>
    Public Enum eOrderConfirmReservation
        <Description("")>
        MANUAL
        <Description("Wir freuen uns auf Ihren Besuch!")>
        REASON_1
        <Description("Vielen Dank für Ihre Reservierung!")>
        REASON_2
    End Enum
    ''' <summary>
    ''' Same pattern as the pickup reasons: MANUAL is 0 with empty text, and REASON_1 to REASON_4
    ''' are 1 to 4.
    ''' </summary>
    Public Enum eOrderRejectedDelivery
        <Description("")>
        MANUAL
        <Description("Zur Zeit sind unsere Kapazitäten leider ausgeschöpft.")>
        REASON_1
        <Description("Wir schliessen leider in Kürze.")>
        REASON_2
        <Description("Zu diesem Zeitpunkt ist leider kein Fahrzeug verfügbar.")>
        REASON_3
        <Description("Zustellung ist heute leider nicht mehr möglich.")>
        REASON_4
    End Enum
    ''' <summary>
    ''' MANUAL is 0 and REASON_1 to REASON_3 are 1 to 3. The text for 1 and 2 matches the delivery
    ''' enum, but the two enums are separate types.
    ''' </summary>
    Public Enum eOrderRejectedPickup
        <Description("")>
        MANUAL
        <Description("Zur Zeit sind unsere Kapazitäten leider ausgeschöpft.")>
        REASON_1
        <Description("Wir schliessen leider in Kürze.")>
        REASON_2
        <Description("Abholung ist heute leider nicht mehr möglich.")>
        REASON_3
    End Enum
    ''' <summary>
    ''' MANUAL is 0, REASON_3 is 3, REASON_4 is 4 and GARNODEX_REASON_10 is 10. Values 1, 2 and 5 to
    ''' 9 have no member, so a plain integer cast from those numbers gives an unnamed value.
    ''' </summary>
    Public Enum eOrderRejectedReservation
        <Description("")>
        MANUAL
        <Description("Wir sind zu dieser Zeit leider komplett ausgebucht.")>
        REASON_3 = 3
        <Description("Wir sind am diesem Tag leider komplett ausgebucht.")>
        REASON_4
        <Description("Leider sind wir im Restaurant ausgebucht. Gerne könnt ihr uns im Tapas Walk in Bereich besuchen. Beste Gruesse die GARNODEX's")>
        GARNODEX_REASON_10 = 10
    End Enum
#End Region

    ''' <summary>
    ''' Every field starts as String.Empty, so a fresh or partly filled instance has no Nothing
    ''' strings. The version numbers are kept as text, not as numbers.
    ''' </summary>
    <Serializable>
    Public Class CLASS_VersionInfo
        Public VerGuid As String = String.Empty
        Public VerAppName As String = String.Empty
        Public VerNrServerCurrent As String = String.Empty
        Public VerNrServerValidLast As String = String.Empty
        Public VerNrServerBeta As String = String.Empty
        Public VerNrClientCurrent As String = String.Empty
        Public VerUpdatePath As String = String.Empty
        Public VerInfo As String = String.Empty
    End Class

    ''' <summary>
    ''' DEFAULT is bracketed because Default is a Visual Basic keyword; the members are 0 to 3.
    ''' </summary>
    Public Enum eReportForm
        [DEFAULT]
        FORMAT_58_CM
        FORMAT_80_CM
        FORMAT_A4
    End Enum

    ''' <summary>
    ''' Unlike the other record classes, this one uses auto-properties. StoPrValue holds raw bytes
    ''' and starts as Nothing, while StoPrValueText starts empty.
    ''' </summary>
    <Serializable>
    Public Class AppStorage
        Public Property StoPrUser As String = String.Empty
        Public Property StoPrName As String = String.Empty
        Public Property StoPrGroup As String = String.Empty
        Public Property StoPrValue As Byte() = Nothing
        Public Property StoPrValueText As String = String.Empty
    End Class


#Region "Close"

    ''' <summary>
    ''' No field has an initializer, so strings start as Nothing and every Date starts at
    ''' Date.MinValue until assigned.
    ''' </summary>
    Public Class CLASS_TimeCustom
        Public LotCLocationGuid As String
        Public LotCTimeGuid As String
        Public LotCService As String
        Public LotCDateFrom As Date
        Public LotCDateTo As Date
        Public LotCTimeFrom As Date
        Public LotCTimeTo As Date
        Public LotClosed As Boolean
    End Class

    <Serializable>
    Public Class CLASS_ResBlocked
        Public ReBLocationGuid As String
        Public ReBGuid As String
        Public ReBDateFrom As Date
        Public ReBDateTo As Date
        Public ReBTimeFrom As Date
        Public ReBTimeTo As Date
        Public ReBTimeAll As Boolean
        Public ReBReason As String
        Public ReBSmoke As String
        Public ReBStampDate As Date
        ''' <summary>
        ''' This nested enum has the same members as CLASS_PropertiesMin.eSmokeAreas but is a
        ''' different type, so values pass between them only through a cast or the integer value.
        ''' </summary>
        Public Enum eSmokeAreas
            <Description("")>
            [NOTHING]
            <Description("Nur Nichtraucherbereich vorhanden")>
            NO_SMOKE_AREA
            <Description("Nur Raucherbereich vorhanden")>
            SMOKE_AREA
        End Enum
    End Class

    <Serializable>
    Public Class CLASS_OrdLocationTimes
        Public LotLocationGuid As String
        Public LotTimeGuid As String
        Public LotCategory As String
        Public LotDayIndex As Integer
        Public LotFrom As Date
        Public LotTo As Date
        Public LotDateFrom As Date
        Public LotDateTo As Date
        Public LotDateTimesXml As String
        Public LotToVisible As Boolean
        Public LotClosed As Boolean
        Public LotDaysExclude As String
        Public LotInfoText As String
        ''' <summary>
        ''' It starts as Nothing, so code that reads it must first check it or create the list.
        ''' </summary>
        Public RelTimesSpecial As List(Of CLASS_TimesSpecial)
        <Serializable>
        Public Class CLASS_TimesSpecial
            Public TiSGuid As String
            Public TiSTimeFrom As Date
            Public TiSTimeTo As Date
            Public TiSDelivery As Boolean
            Public TiSPickup As Boolean
            Public ExtIsEmpty As Boolean
        End Class
        ''' <summary>
        ''' ALL is 0, SPECIAL 1, OPEN 2, PICKUP 3 and DELIVERY 4.
        ''' </summary>
        Public Enum eLotCategory
            <Description("Alle")>
            [ALL]
            <Description("Sonderöffnungszeiten")>
            SPECIAL
            <Description("Öffnungszeiten")>
            OPEN
            <Description("Abholzeiten")>
            PICKUP
            <Description("Zustellzeiten")>
            DELIVERY
        End Enum
        ''' <summary>
        ''' MONDAY is pinned to 1, so SUNDAY is 7 and HOLIDAY 8. This differs from .NET DayOfWeek,
        ''' where Sunday is 0, so Sunday does not map by a plain cast.
        ''' </summary>
        Public Enum eLotDays
            <Description("Montag")>
            [MONDAY] = 1
            <Description("Dienstag")>
            [TUESDAY]
            <Description("Mittwoch")>
            [WEDNESDAY]
            <Description("Donnerstag")>
            [THURSDAY]
            <Description("Freitag")>
            [FRIDAY]
            <Description("Samstag")>
            [SATURDAY]
            <Description("Sonntag")>
            [SUNDAY]
            <Description("Feiertage")>
            [HOLIDAY]
        End Enum
    End Class

#End Region

    ''' <summary>
    ''' Pairs an order guid with the time of the last notification for it. Both fields start as
    ''' Nothing and Date.MinValue.
    ''' </summary>
    Public Class CLASS_LocalNotifications
        Public LNOrderGuid As String
        Public LNLastNtfTime As Date
    End Class

    <Serializable>
    Public Class CLASS_PropertiesMin
        Public PrCoLocationGuid As String = String.Empty
        Public PrCoResSmokeAreas As String = String.Empty
        Public PrCoResLengthVisible As Boolean = False
        Public PrCoResTimeMove As Integer = 0
        ''' <summary>
        ''' PrCoResSmokeAreas is kept as a string, not as the nested eSmokeAreas value.
        ''' </summary>
        Public PrCoAutoConfirm As Boolean = False
        Public Enum eSmokeAreas
            <Description("")>
            [NOTHING]
            <Description("Nur Nichtraucherbereich vorhanden")>
            NO_SMOKE_AREA
            <Description("Nur Raucherbereich vorhanden")>
            SMOKE_AREA
        End Enum
    End Class

    ''' <summary>
    ''' OmPropertiesMin holds text next to the typed RelPropertiesMin object. The object starts as
    ''' Nothing until something assigns it.
    ''' </summary>
    Public Class CLASS_OrdersMin
        Public OmService As String
        Public OmStatus As String
        Public OmName As String
        Public OmGuid As String
        Public OmCustInfo As String
        Public OmCustStampDate As Date
        Public OmCustTime As Date
        Public OmTimeRestaurant As Date
        Public OmHistoryInfo As String
        Public OmStorno As Boolean
        Public OmMaName As Boolean
        Public OmPropertiesMin As String
        Public RelPropertiesMin As CLASS_PropertiesMin
    End Class

End Class

''' <summary>
''' The library's FunctionsEx (ProcessStart and the rest) with this program's own helpers.
''' </summary>
Friend Class FunctionsLocal
    Inherits ObreTro.FunctionLib.FunctionsEx

    ''' <summary>
    ''' Downloads _Url into _DirTarget (the temp folder when Nothing) as _FileName (the URL's file
    ''' name when Nothing) and returns the file's path; a failed download throws.
    ''' </summary>
    Friend Shared Function DownloadFile(_Url As String, Optional _DirTarget As String = Nothing, Optional _FileName As String = Nothing) As String
        ' IsNullOrWhiteSpace makes "" and "   " fall back to the temp folder as well.
        If String.IsNullOrWhiteSpace(_DirTarget) Then _DirTarget = IO.Path.GetTempPath
        If String.IsNullOrWhiteSpace(_FileName) Then _FileName = IO.Path.GetFileName(New Uri(_Url).LocalPath)
        Dim filePath As String = IO.Path.Combine(_DirTarget, _FileName)
        ' Using disposes the WebClient even when DownloadFile throws, and the exception reaches
        ' the caller.
        Using client As New WebClient
            client.DownloadFile(_Url, filePath)
        End Using
        Return filePath
    End Function

    Friend Class PrinterEx

        ''' <summary>
        ''' Returns PortName from the first Win32_Printer whose DeviceID or Name equals
        ''' _PrinterName, ignoring case. It returns String.Empty when nothing matches, and a blank
        ''' name throws before WMI is queried.
        ''' </summary>
        Friend Shared Function GetPrinterPort(ByVal _PrinterName As String) As String
            If String.IsNullOrWhiteSpace(_PrinterName) Then Throw New Exception("No Printer selected")
            ' A WQL string literal needs each backslash doubled and each single quote escaped, so
            ' "\\srv\P1" is sent as "\\\\srv\\P1".
            Dim _WMISearch As New System.Management.ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_Printer where Name ='" & _PrinterName.Replace("\", "\\").Replace("'", "\'") & "'")
            For Each _WmiObject As Management.ManagementObject In _WMISearch.Get()
                If _WmiObject("DeviceID").ToString.ToUpper = _PrinterName.ToUpper OrElse _WmiObject("Name").ToString.ToUpper = _PrinterName.ToUpper Then
                    Return CStr(_WmiObject("PortName"))
                End If
            Next
            Return String.Empty
        End Function

        ''' <summary>
        ''' Unlike GetPrinterPort, it updates every matching instance rather than stopping at the
        ''' first one. Put writes each change back through WMI.
        ''' </summary>
        Friend Shared Sub SetPrinterPort(ByVal _PrinterName As String, ByVal _PrinterPort As String, Optional ByVal _SetPrinterOnlineIfIsOffline As Boolean = False)
            If String.IsNullOrWhiteSpace(_PrinterName) Then Throw New Exception("No Printer selected")
            If String.IsNullOrWhiteSpace(_PrinterPort) Then Throw New Exception("No Port selected")
            Dim _WMISearch As New System.Management.ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_Printer where Name ='" & _PrinterName.Replace("\", "\\").Replace("'", "\'") & "'")
            For Each _WmiObject As Management.ManagementObject In _WMISearch.Get()
                If _WmiObject("DeviceID").ToString.ToUpper = _PrinterName.ToUpper OrElse _WmiObject("Name").ToString.ToUpper = _PrinterName.ToUpper Then
                    _WmiObject("PortName") = _PrinterPort
                    ' WorkOffline changes only when asked; otherwise the printer keeps its current
                    ' online state.
                    If _SetPrinterOnlineIfIsOffline = True Then
                        _WmiObject("WorkOffline") = False
                    End If
                    _WmiObject.Put()
                End If
            Next
        End Sub

        ''' <summary>
        ''' _PrinterName has no type and so is Object. The method saves the current default taken
        ''' from a new PrintDocument, sets the new default through the WScript.Network COM object,
        ''' then checks the name with PrinterSettings.IsValid. An invalid name restores the saved
        ''' default and returns False.
        ''' </summary>
        Friend Shared Function SetDefaultPrinter(ByVal _PrinterName) As Boolean
            Dim oPD As System.Drawing.Printing.PrintDocument
            Dim OldDefault As String = String.Empty
            Dim net As Object = Nothing
            oPD = New System.Drawing.Printing.PrintDocument()
            Try
                OldDefault = oPD.PrinterSettings.PrinterName
                ' CreateObject returns a late-bound COM object, and SetDefaultPrinter on it is
                ' resolved at run time.
                net = CreateObject("WScript.Network")
                net.SetDefaultPrinter(_PrinterName)
                oPD.PrinterSettings.PrinterName = _PrinterName
                If oPD.PrinterSettings.IsValid Then
                    Return True
                Else
                    net.SetDefaultPrinter(OldDefault)
                    Return False
                End If
            Catch ex As Exception
                ' net is still Nothing if CreateObject failed, and in that case the default never
                ' changed, so nothing is restored.
                If net IsNot Nothing Then net.SetDefaultPrinter(OldDefault)
                Return False
            Finally
                net = Nothing
                oPD = Nothing
            End Try
        End Function

        ''' <summary>
        ''' A new PrintDocument starts on the system default printer, so its name is returned when
        ''' IsDefaultPrinter holds. With no installed printers the loop body never runs and
        ''' String.Empty comes back.
        ''' </summary>
        Friend Shared Function GetDefaultPrinter() As String
            Dim PrtDoc As New System.Drawing.Printing.PrintDocument
            For Each Pname As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                If PrtDoc.PrinterSettings.IsDefaultPrinter Then
                    Return PrtDoc.PrinterSettings.PrinterName
                End If
            Next
            Return String.Empty
        End Function

        ''' <summary>
        ''' The name is compared case-insensitively against each installed printer name, in
        ''' InstalledPrinters order.
        ''' </summary>
        Friend Shared Function PrinterExists(ByVal _PrinterName As String) As Boolean
            Dim prName As New System.Drawing.Printing.PrinterSettings
            Dim i As Int16
            For i = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                If System.Drawing.Printing.PrinterSettings.InstalledPrinters(i).ToString.ToUpper = _PrinterName.ToUpper Then
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Returns the names in InstalledPrinters order, or an empty list when no printer is
        ''' installed.
        ''' </summary>
        Friend Shared Function GetInstalledPrinter() As List(Of String)
            Dim _Printers As New List(Of String)
            Dim prName As New System.Drawing.Printing.PrinterSettings
            Dim i As Int16
            For i = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                _Printers.Add(System.Drawing.Printing.PrinterSettings.InstalledPrinters(i).ToString)
            Next
            Return _Printers
        End Function
    End Class

    Friend Class Monitor

        ''' <summary>
        ''' Declared as a Sub, so the value that SendMessageA returns is discarded.
        ''' </summary>
        <DllImport("user32.dll", EntryPoint:="SendMessageA")>
        Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal uMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
        End Sub

        ''' <summary>
        ''' WM_SYSCOMMAND (274) with SC_MONITORPOWER (61808) carries the power request in lParam: 2
        ''' turns the display off and -1 turns it on.
        ''' </summary>
        Private Enum Params As Integer
            SC_MONITORPOWER = 61808
            WM_SYSCOMMAND = 274
            TURN_MONITOR_OFF = 2
            TURN_MONITOR_ON = -1
        End Enum

        Friend Enum eMonitorStatus
            [ON]
            [OFF]
        End Enum

        ''' <summary>
        ''' _Handle is the window that receives the message, and the enum values are passed as
        ''' integers. Only ON and OFF are handled; any other value sends nothing.
        ''' </summary>
        Friend Shared Sub SetMonitorState(ByVal _Status As eMonitorStatus, ByVal _Handle As IntPtr)
            Select Case _Status
                Case eMonitorStatus.OFF
                    SendMessage(_Handle, Params.WM_SYSCOMMAND, Params.SC_MONITORPOWER, Params.TURN_MONITOR_OFF)
                Case eMonitorStatus.ON
                    SendMessage(_Handle, Params.WM_SYSCOMMAND, Params.SC_MONITORPOWER, Params.TURN_MONITOR_ON)
            End Select
        End Sub
    End Class

End Class

''' <summary>
''' Implements the ICertificatePolicy callback, which receives a numeric problem code for each
''' server certificate check.
''' </summary>
Public Class PolicyX
    Implements ICertificatePolicy

    Public Function CheckValidationResult(ByVal srvPoint As ServicePoint,
                                          ByVal cert As X509Certificate,
                                          ByVal request As WebRequest,
                                          ByVal certificateProblem As Integer) As Boolean _
                                          Implements ICertificatePolicy.CheckValidationResult
        ' A code of 0 means no problem was reported; any nonzero code rejects the certificate.
        Return certificateProblem = 0
    End Function

End Class
