' Stand-in for the order web service (SOAP, http://tempuri.org/) called by garrarel and selrolor.
Imports System.Web

''' <summary>
''' Serves the order client's operations over the one shared in-memory Seed.Data, and every web
''' method locks that object, so concurrent requests run one at a time. LogIn checks the encrypted
''' client key and either a seed user's name and password or, when both are empty and auto-login is
''' asked for, an existing session; a new session guid goes back encrypted with the shared password.
''' Every other operation takes the key and that encrypted guid, and goes through Check (error text
''' out, False returned) or CheckOrFault (SOAP client fault). Order lists, times, version and update
''' path are returned as encrypted XML, while SetReservationBlock and SetTimes read plain XML.
''' Status changes, hidden orders, day times, blocks and the clearing of commands are kept only in
''' memory and last until the seed is loaded again.
''' </summary>
Public Enum eLogin
    NOT_CONNECTED
    LOGGED_IN
    [FALSE]
End Enum

<WebService(Namespace:="http://tempuri.org/")>
Public Class WSvcOrderClient
    Inherits WebService

    Private Shared ReadOnly Data As Seed = Seed.Data
    Private Const Pwd As String = Properties.constOrderClientPassword

    ''' <summary>
    ''' False with the reason in _Error when the key is wrong or the log-in guid unknown.
    ''' </summary>
    Private Shared Function Check(_Key As String, _AutoLoginGuid As String, ByRef _Error As String) As Boolean
        If DecryptString(_Key, Pwd) <> Properties.constOrderClientKey Then
            _Error = "Ungültiger Client-Schlüssel"
        ElseIf Not Data.Sessions.Contains(DecryptString(_AutoLoginGuid, Pwd)) Then
            _Error = "Nicht angemeldet"
        Else
            _Error = String.Empty
        End If
        Return _Error = String.Empty
    End Function

    ''' <summary>
    ''' For the operations without an error output: a SOAP fault.
    ''' </summary>
    Private Shared Sub CheckOrFault(_Key As String, _AutoLoginGuid As String)
        Dim err As String = Nothing
        If Not Check(_Key, _AutoLoginGuid, err) Then Throw New SoapException(err, SoapException.ClientFaultCode)
    End Sub

    Private Shared Function IsOpen(o As CLASS_OrdersMin) As Boolean
        Return o.OmStatus = eOrderStatus.OPEN.ToString AndAlso Not o.OmStorno
    End Function

    Private Shared Function OrderList(_Where As Func(Of CLASS_OrdersMin, Boolean), _OrderGuid As String) As String
        Dim list = Data.Orders.Where(_Where).Where(Function(o) String.IsNullOrEmpty(_OrderGuid) OrElse o.OmGuid = _OrderGuid).ToList
        Return EncryptString(SerializationEx.ObjectToXmlString(list), Pwd)
    End Function

    <WebMethod>
    Public Function LogIn(_Key As String, _UserName As String, _Password As String, ByRef _AutoLoginGuid As String, _AutoLogin As Boolean) As eLogin
        SyncLock Data
            If DecryptString(_Key, Pwd) <> Properties.constOrderClientKey Then Throw New SoapException("Ungültiger Client-Schlüssel", SoapException.ClientFaultCode)
            If String.IsNullOrEmpty(_UserName) AndAlso String.IsNullOrEmpty(_Password) Then
                Return If(_AutoLogin AndAlso Data.Sessions.Contains(DecryptString(_AutoLoginGuid, Pwd)), eLogin.LOGGED_IN, eLogin.FALSE)
            End If
            If Not Data.Users.Exists(Function(u) u.Name = _UserName AndAlso u.Password = _Password) Then Return eLogin.FALSE
            Dim loginGuid As String = Guid.NewGuid.ToString
            Data.Sessions.Add(loginGuid)
            _AutoLoginGuid = EncryptString(loginGuid, Pwd)
            Return eLogin.LOGGED_IN
        End SyncLock
    End Function

    <WebMethod>
    Public Sub LogOut(_Key As String, _AutoLoginGuid As String)
        SyncLock Data
            CheckOrFault(_Key, _AutoLoginGuid)
            Data.Sessions.Remove(DecryptString(_AutoLoginGuid, Pwd))
        End SyncLock
    End Sub

    <WebMethod>
    Public Function GenerateLogInTask(_Key As String, _AutoLoginGuid As String) As String
        SyncLock Data
            CheckOrFault(_Key, _AutoLoginGuid)
            Return EncryptString("?task=" & Guid.NewGuid.ToString, Pwd)
        End SyncLock
    End Function

    ''' <summary>
    ''' Every order not hidden; _OnlyHeader still fills all fields.
    ''' </summary>
    <WebMethod>
    Public Function GetOrdersVisible(_Key As String, _AutoLoginGuid As String, _OrderGuid As String, _OnlyHeader As Boolean) As String
        SyncLock Data
            CheckOrFault(_Key, _AutoLoginGuid)
            Return OrderList(Function(o) Not Data.Hidden.Contains(o.OmGuid), _OrderGuid)
        End SyncLock
    End Function

    <WebMethod>
    Public Function GetOrdersOpen(_Key As String, _AutoLoginGuid As String, _OrderGuid As String, _OnlyHeader As Boolean) As String
        SyncLock Data
            CheckOrFault(_Key, _AutoLoginGuid)
            Return OrderList(AddressOf IsOpen, _OrderGuid)
        End SyncLock
    End Function

    ''' <summary>
    ''' The pending server commands go out once, comma-separated.
    ''' </summary>
    <WebMethod>
    Public Function GetOrdersOpenCountV2(_Key As String, _AutoLoginGuid As String, ByRef _ClientCommands As String) As Integer
        SyncLock Data
            CheckOrFault(_Key, _AutoLoginGuid)
            _ClientCommands = String.Join(",", Data.Commands)
            Data.Commands.Clear()
            Return Data.Orders.Where(AddressOf IsOpen).Count
        End SyncLock
    End Function

    ''' <summary>
    ''' Confirms or rejects an open order; confirming one with OmMaName needs _MaName.
    ''' </summary>
    <WebMethod>
    Public Function SetOrdersStatus(_Key As String, _AutoLoginGuid As String, _OrderGuid As String, _Status As String, _TimeRestaurant As Date, _StatusReject As String, _MaName As String, _StatusMessage As String, ByRef _ErrorMessage As String) As Boolean
        SyncLock Data
            If Not Check(_Key, _AutoLoginGuid, _ErrorMessage) Then Return False
            Dim order As CLASS_OrdersMin = Data.Orders.Find(Function(o) o.OmGuid = _OrderGuid)
            Dim status As eOrderStatus
            If order Is Nothing Then
                _ErrorMessage = "Auftrag nicht gefunden"
            ElseIf Not IsOpen(order) Then
                _ErrorMessage = "Auftrag ist nicht mehr offen"
            ElseIf Not [Enum].TryParse(_Status, status) OrElse (status <> eOrderStatus.CONFIRMED AndAlso status <> eOrderStatus.REJECTED) Then
                _ErrorMessage = "Ungültiger Status: " & _Status
            ElseIf status = eOrderStatus.CONFIRMED AndAlso order.OmMaName AndAlso String.IsNullOrWhiteSpace(_MaName) Then
                _ErrorMessage = "Mitarbeiter-Nr. oder Name erforderlich"
            End If
            If _ErrorMessage <> String.Empty Then Return False

            Dim line As String
            order.OmStatus = status.ToString
            If status = eOrderStatus.CONFIRMED Then
                order.OmTimeRestaurant = _TimeRestaurant
                line = "Bestätigt für " & _TimeRestaurant.ToString("dd.MM.yyyy HH:mm")
            Else
                line = "Abgelehnt: " & _StatusReject
            End If
            If Not String.IsNullOrWhiteSpace(_MaName) Then line &= " (" & _MaName & ")"
            If Not String.IsNullOrWhiteSpace(_StatusMessage) Then line &= " - " & _StatusMessage
            order.OmHistoryInfo &= vbCrLf & Date.Now.ToString("dd.MM.yyyy HH:mm") & " " & line
            order.OmCustInfo &= "<p><b>" & HttpUtility.HtmlEncode(line) & "</b></p>"
            Return True
        End SyncLock
    End Function

    <WebMethod>
    Public Sub SetOrderVisibility(_Key As String, _AutoLoginGuid As String, _OrderGuid As String, _Visible As Boolean)
        SyncLock Data
            CheckOrFault(_Key, _AutoLoginGuid)
            If Not Data.Orders.Exists(Function(o) o.OmGuid = _OrderGuid) Then Throw New SoapException("Auftrag nicht gefunden", SoapException.ClientFaultCode)
            If _Visible Then Data.Hidden.Remove(_OrderGuid) Else Data.Hidden.Add(_OrderGuid)
        End SyncLock
    End Sub

    ''' <summary>
    ''' _Value is the plain XML of a CLASS_ResBlocked.
    ''' </summary>
    <WebMethod>
    Public Sub SetReservationBlock(_Key As String, _AutoLoginGuid As String, _Value As String, ByRef _Error As String)
        SyncLock Data
            If Not Check(_Key, _AutoLoginGuid, _Error) Then Return
            Try
                Dim block As CLASS_ResBlocked = SerializationEx.XmlStringToObject(New CLASS_ResBlocked, _Value)
                If block.ReBDateFrom.Year < 1901 Then Throw New Exception("Kein Datum angegeben")
                block.ReBGuid = Guid.NewGuid.ToString
                block.ReBStampDate = Date.Now
                Data.Blocks.Add(block)
            Catch ex As Exception
                _Error = "Sperre konnte nicht gespeichert werden: " & ex.Message
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' The regular times of the seed on _Date, then the day's SPECIAL entry from SetTimes; a closed
    ''' SPECIAL entry comes alone.
    ''' </summary>
    <WebMethod>
    Public Function GetTimes(_Key As String, _AutoLoginGuid As String, _Date As Date) As String
        SyncLock Data
            CheckOrFault(_Key, _AutoLoginGuid)
            Dim day As Date = _Date.Date
            Dim special As CLASS_OrdLocationTimes = Nothing
            Dim list As New List(Of CLASS_OrdLocationTimes)
            Data.DayTimes.TryGetValue(day, special)
            If special Is Nothing OrElse Not special.LotClosed Then
                For Each t In Data.Times
                    t.LotFrom = day + t.LotFrom.TimeOfDay
                    t.LotTo = day + t.LotTo.TimeOfDay
                    t.LotDateFrom = day
                    t.LotDateTo = day
                    list.Add(t)
                Next
            End If
            If special IsNot Nothing Then list.Add(special)
            Return EncryptString(SerializationEx.ObjectToXmlString(list), Pwd)
        End SyncLock
    End Function

    ''' <summary>
    ''' _Value is the plain XML of a CLASS_OrdLocationTimes; it becomes the SPECIAL entry of its
    ''' LotDateFrom.
    ''' </summary>
    <WebMethod>
    Public Sub SetTimes(_Key As String, _AutoLoginGuid As String, _Value As String, ByRef _Error As String)
        SyncLock Data
            If Not Check(_Key, _AutoLoginGuid, _Error) Then Return
            Try
                Dim times As CLASS_OrdLocationTimes = SerializationEx.XmlStringToObject(New CLASS_OrdLocationTimes, _Value)
                If times.LotDateFrom.Year < 1901 Then Throw New Exception("Kein Datum angegeben")
                times.LotCategory = CLASS_OrdLocationTimes.eLotCategory.SPECIAL.ToString
                Data.DayTimes(times.LotDateFrom.Date) = times
            Catch ex As Exception
                _Error = "Zeiten konnten nicht gespeichert werden: " & ex.Message
            End Try
        End SyncLock
    End Sub

    <WebMethod>
    Public Sub DeleteTimes(_Key As String, _AutoLoginGuid As String, _Date As Date, ByRef _Error As String)
        SyncLock Data
            If Check(_Key, _AutoLoginGuid, _Error) Then Data.DayTimes.Remove(_Date.Date)
        End SyncLock
    End Sub

    <WebMethod>
    Public Sub ClientLog(_Key As String, _AutoLoginGuid As String, _Log As String)
        SyncLock Data
            CheckOrFault(_Key, _AutoLoginGuid)
            Console.WriteLine("{0:yyyy-MM-dd HH:mm:ss} ClientLog: {1}", Date.Now, _Log)
        End SyncLock
    End Sub

    <WebMethod>
    Public Function UpdateProgramVersion_Get(_Key As String, _AppName As String, _ClientVersion As String, _ClientIsBeta As Boolean, _AutoLoginGuid As String, ByRef _ErrorMessage As String) As String
        SyncLock Data
            If Not Check(_Key, _AutoLoginGuid, _ErrorMessage) Then Return String.Empty
            Return EncryptString(SerializationEx.ObjectToXmlString(Data.Version), Pwd)
        End SyncLock
    End Function

    ''' <summary>
    ''' The URL of the seed's VerUpdatePath on this server, and the file's SHA-256.
    ''' </summary>
    <WebMethod>
    Public Function UpdateProgramPath_Get(_Key As String, _AppName As String, _ClientIsBeta As Boolean, _AutoLoginGuid As String, ByRef _ErrorMessage As String, ByRef _FileHash As String) As String
        SyncLock Data
            If Not Check(_Key, _AutoLoginGuid, _ErrorMessage) Then Return String.Empty
            _FileHash = FunctionsEx.GetHashFromFile(Server.MapPath("~/" & Data.Version.VerUpdatePath), FunctionsEx.eHashType.SHA256)
            Return EncryptString(New Uri(Context.Request.Url, Data.Version.VerUpdatePath).ToString, Pwd)
        End SyncLock
    End Function

End Class
