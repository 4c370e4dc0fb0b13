' SOAP client for the EU VIES VAT number service, with a plain check and an approximate check
' against trader details. Each is offered as a blocking call, as a Begin/End pair and as an
' event-based call. Every path yields an object array with the request date at index 0 and the
' response parts after it in a fixed order. The blocking call and End methods copy those parts
' into ByRef arguments. The event path goes from InvokeAsync to a cached callback, which raises
' the completed event with that array wrapped in event args.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' SoapHttpClientProtocol supplies Invoke, BeginInvoke, EndInvoke and InvokeAsync, and the binding
''' attribute gives the XML namespace of the SOAP messages.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="checkVatBinding", [Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat")>  _
Friend Class checkVatService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' The callback is created on the first checkVatAsync call and reused by every later one.
    ''' </summary>
    Private checkVatOperationCompleted As System.Threading.SendOrPostCallback
    
    Private checkVatApproxOperationCompleted As System.Threading.SendOrPostCallback
    
    Public Sub New()
        MyBase.New
        ' Default endpoint; callers can set Url to another address before any call.
        Me.Url = "http://ec.europa.eu/taxation_customs/vies/services/checkVatService"
    End Sub
    
    ''' <summary>
    ''' Raised from OncheckVatOperationCompleted, which InvokeAsync runs through the synchronization
    ''' context caught when the call began, such as the UI thread.
    ''' </summary>
    Public Event checkVatCompleted As checkVatCompletedEventHandler
    
    Public Event checkVatApproxCompleted As checkVatApproxCompletedEventHandler
    
    ''' <summary>
    ''' Document/literal wrapped style: the request and response are single wrapper elements whose
    ''' children are named after the parameters.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", ResponseNamespace:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function checkVat(ByRef countryCode As String, ByRef vatNumber As String, ByRef valid As Boolean, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef name As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef address As String) As <System.Xml.Serialization.XmlElementAttribute("requestDate", DataType:="date")> Date
        ' Only countryCode and vatNumber are sent; the ByRef parameters are then overwritten with
        ' the response, and results(0) is the requestDate element.
        Dim results() As Object = Me.Invoke("checkVat", New Object() {countryCode, vatNumber})
        ' The service echoes the country code and number, so the caller's variables end up holding
        ' the service's form of them.
        countryCode = DirectCast(results(1),String)
        vatNumber = DirectCast(results(2),String)
        ' Index 3 is the validity flag; CType unboxes the Boolean, while the reference-type parts
        ' use DirectCast.
        valid = CType(results(3),Boolean)
        ' name and address are nillable, so either can come back as Nothing.
        name = DirectCast(results(4),String)
        address = DirectCast(results(5),String)
        Return DirectCast(results(0),Date)
    End Function
    
    ''' <summary>
    ''' EndcheckVat must later be called with the returned IAsyncResult; a SOAP fault or network
    ''' error is thrown there, not here.
    ''' </summary>
    Public Function BegincheckVat(ByVal countryCode As String, ByVal vatNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("checkVat", New Object() {countryCode, vatNumber}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Uses the same index layout as checkVat, with the date at 0 and address at 5.
    ''' </summary>
    Public Function EndcheckVat(ByVal asyncResult As System.IAsyncResult, ByRef countryCode As String, ByRef vatNumber As String, ByRef valid As Boolean, ByRef name As String, ByRef address As String) As Date
        Dim results() As Object = Me.EndInvoke(asyncResult)
        countryCode = DirectCast(results(1),String)
        vatNumber = DirectCast(results(2),String)
        valid = CType(results(3),Boolean)
        name = DirectCast(results(4),String)
        address = DirectCast(results(5),String)
        Return DirectCast(results(0),Date)
    End Function
    
    Public Overloads Sub checkVatAsync(ByVal countryCode As String, ByVal vatNumber As String)
        ' Passing Nothing as userState means the completion event cannot tell this call apart from
        ' other calls that also passed Nothing.
        Me.checkVatAsync(countryCode, vatNumber, Nothing)
    End Sub
    
    Public Overloads Sub checkVatAsync(ByVal countryCode As String, ByVal vatNumber As String, ByVal userState As Object)
        If (Me.checkVatOperationCompleted Is Nothing) Then
            Me.checkVatOperationCompleted = AddressOf Me.OncheckVatOperationCompleted
        End If
        ' Returns at once; the result arrives only through the checkVatCompleted event.
        Me.InvokeAsync("checkVat", New Object() {countryCode, vatNumber}, Me.checkVatOperationCompleted, userState)
    End Sub
    
    Private Sub OncheckVatOperationCompleted(ByVal arg As Object)
        ' Results holds the same array that Invoke returns, and Error or Cancelled is set instead
        ' when the call failed or was cancelled.
        Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
        RaiseEvent checkVatCompleted(Me, New checkVatCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
    End Sub
    
    ''' <summary>
    ''' Sends nine inputs: the number to check, five trader details to compare, and the requester's
    ''' own country code and VAT number.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", ResponseNamespace:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function checkVatApprox(ByRef countryCode As String, ByRef vatNumber As String, ByRef traderName As String, ByRef traderCompanyType As String, ByRef traderStreet As String, ByRef traderPostcode As String, ByRef traderCity As String, ByVal requesterCountryCode As String, ByVal requesterVatNumber As String, ByRef valid As Boolean, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef traderAddress As String, ByRef traderNameMatch As matchCode, <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef traderNameMatchSpecified As Boolean, ByRef traderCompanyTypeMatch As matchCode, <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef traderCompanyTypeMatchSpecified As Boolean, ByRef traderStreetMatch As matchCode, <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef traderStreetMatchSpecified As Boolean, ByRef traderPostcodeMatch As matchCode, <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef traderPostcodeMatchSpecified As Boolean, ByRef traderCityMatch As matchCode, <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef traderCityMatchSpecified As Boolean, ByRef requestIdentifier As String) As <System.Xml.Serialization.XmlElementAttribute("requestDate", DataType:="date")> Date
        ' requesterCountryCode and requesterVatNumber are ByVal, so they are sent but not echoed;
        ' the response fills indexes 1 to 20.
        Dim results() As Object = Me.Invoke("checkVatApprox", New Object() {countryCode, vatNumber, traderName, traderCompanyType, traderStreet, traderPostcode, traderCity, requesterCountryCode, requesterVatNumber})
        countryCode = DirectCast(results(1),String)
        vatNumber = DirectCast(results(2),String)
        traderName = DirectCast(results(3),String)
        traderCompanyType = DirectCast(results(4),String)
        traderStreet = DirectCast(results(5),String)
        traderPostcode = DirectCast(results(6),String)
        traderCity = DirectCast(results(7),String)
        valid = CType(results(8),Boolean)
        traderAddress = DirectCast(results(9),String)
        ' Each matchCode is followed by a Specified flag; XmlIgnore keeps the flag off the wire,
        ' and False means the service sent no match element, so the matchCode holds only its
        ' default value.
        traderNameMatch = CType(results(10),matchCode)
        traderNameMatchSpecified = CType(results(11),Boolean)
        traderCompanyTypeMatch = CType(results(12),matchCode)
        traderCompanyTypeMatchSpecified = CType(results(13),Boolean)
        traderStreetMatch = CType(results(14),matchCode)
        traderStreetMatchSpecified = CType(results(15),Boolean)
        traderPostcodeMatch = CType(results(16),matchCode)
        traderPostcodeMatchSpecified = CType(results(17),Boolean)
        traderCityMatch = CType(results(18),matchCode)
        traderCityMatchSpecified = CType(results(19),Boolean)
        ' Index 20, the last response part, is the request identifier the service returns for this
        ' check.
        requestIdentifier = DirectCast(results(20),String)
        Return DirectCast(results(0),Date)
    End Function
    
    Public Function BegincheckVatApprox(ByVal countryCode As String, ByVal vatNumber As String, ByVal traderName As String, ByVal traderCompanyType As String, ByVal traderStreet As String, ByVal traderPostcode As String, ByVal traderCity As String, ByVal requesterCountryCode As String, ByVal requesterVatNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends the same nine inputs in the same order as checkVatApprox.
        Return Me.BeginInvoke("checkVatApprox", New Object() {countryCode, vatNumber, traderName, traderCompanyType, traderStreet, traderPostcode, traderCity, requesterCountryCode, requesterVatNumber}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The requester fields are absent because they are input only; every other index matches
    ''' checkVatApprox.
    ''' </summary>
    Public Function EndcheckVatApprox(ByVal asyncResult As System.IAsyncResult, ByRef countryCode As String, ByRef vatNumber As String, ByRef traderName As String, ByRef traderCompanyType As String, ByRef traderStreet As String, ByRef traderPostcode As String, ByRef traderCity As String, ByRef valid As Boolean, ByRef traderAddress As String, ByRef traderNameMatch As matchCode, ByRef traderNameMatchSpecified As Boolean, ByRef traderCompanyTypeMatch As matchCode, ByRef traderCompanyTypeMatchSpecified As Boolean, ByRef traderStreetMatch As matchCode, ByRef traderStreetMatchSpecified As Boolean, ByRef traderPostcodeMatch As matchCode, ByRef traderPostcodeMatchSpecified As Boolean, ByRef traderCityMatch As matchCode, ByRef traderCityMatchSpecified As Boolean, ByRef requestIdentifier As String) As Date
        Dim results() As Object = Me.EndInvoke(asyncResult)
        countryCode = DirectCast(results(1),String)
        vatNumber = DirectCast(results(2),String)
        traderName = DirectCast(results(3),String)
        traderCompanyType = DirectCast(results(4),String)
        traderStreet = DirectCast(results(5),String)
        traderPostcode = DirectCast(results(6),String)
        traderCity = DirectCast(results(7),String)
        valid = CType(results(8),Boolean)
        traderAddress = DirectCast(results(9),String)
        traderNameMatch = CType(results(10),matchCode)
        traderNameMatchSpecified = CType(results(11),Boolean)
        traderCompanyTypeMatch = CType(results(12),matchCode)
        traderCompanyTypeMatchSpecified = CType(results(13),Boolean)
        traderStreetMatch = CType(results(14),matchCode)
        traderStreetMatchSpecified = CType(results(15),Boolean)
        traderPostcodeMatch = CType(results(16),matchCode)
        traderPostcodeMatchSpecified = CType(results(17),Boolean)
        traderCityMatch = CType(results(18),matchCode)
        traderCityMatchSpecified = CType(results(19),Boolean)
        requestIdentifier = DirectCast(results(20),String)
        Return DirectCast(results(0),Date)
    End Function
    
    Public Overloads Sub checkVatApproxAsync(ByVal countryCode As String, ByVal vatNumber As String, ByVal traderName As String, ByVal traderCompanyType As String, ByVal traderStreet As String, ByVal traderPostcode As String, ByVal traderCity As String, ByVal requesterCountryCode As String, ByVal requesterVatNumber As String)
        Me.checkVatApproxAsync(countryCode, vatNumber, traderName, traderCompanyType, traderStreet, traderPostcode, traderCity, requesterCountryCode, requesterVatNumber, Nothing)
    End Sub
    
    Public Overloads Sub checkVatApproxAsync(ByVal countryCode As String, ByVal vatNumber As String, ByVal traderName As String, ByVal traderCompanyType As String, ByVal traderStreet As String, ByVal traderPostcode As String, ByVal traderCity As String, ByVal requesterCountryCode As String, ByVal requesterVatNumber As String, ByVal userState As Object)
        ' Same lazy caching as for checkVat, kept in a separate field so the two operations raise
        ' separate events.
        If (Me.checkVatApproxOperationCompleted Is Nothing) Then
            Me.checkVatApproxOperationCompleted = AddressOf Me.OncheckVatApproxOperationCompleted
        End If
        Me.InvokeAsync("checkVatApprox", New Object() {countryCode, vatNumber, traderName, traderCompanyType, traderStreet, traderPostcode, traderCity, requesterCountryCode, requesterVatNumber}, Me.checkVatApproxOperationCompleted, userState)
    End Sub
    
    Private Sub OncheckVatApproxOperationCompleted(ByVal arg As Object)
        Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
        ' The array is wrapped in checkVatApproxCompletedEventArgs, whose code is not part of this
        ' file.
        RaiseEvent checkVatApproxCompleted(Me, New checkVatApproxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
    End Sub
    
    ''' <summary>
    ''' Forwards to the base class; the pending call started with this userState completes with
    ''' Cancelled set.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
End Class

''' <summary>
''' Carries the checkVat response to checkVatCompleted handlers, keeping the raw array and reading
''' it by index on demand.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class checkVatCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Same layout as the checkVat array: date at 0, then country code, number, valid, name and
    ''' address.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Date
        Get
            ' Throws if the call failed or was cancelled, so handlers should check Error and
            ' Cancelled before reading any property.
            Me.RaiseExceptionIfNecessary
            Return DirectCast(Me.results(0),Date)
        End Get
    End Property
    
    Public ReadOnly Property countryCode() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return DirectCast(Me.results(1),String)
        End Get
    End Property
    
    Public ReadOnly Property vatNumber() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return DirectCast(Me.results(2),String)
        End Get
    End Property
    
    Public ReadOnly Property valid() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(3),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property name() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Nillable in the response, so this can be Nothing even when Error is not set.
            Return DirectCast(Me.results(4),String)
        End Get
    End Property
    
    Public ReadOnly Property address() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return DirectCast(Me.results(5),String)
        End Get
    End Property
End Class
