' Carries the reply of an asynchronous approximate VAT check to its completion handlers. The event
' args keep the reply as an untyped object array in a fixed order, and each property reads one
' slot and casts it to its type. Every property first calls RaiseExceptionIfNecessary, so reading
' any value after a failed or cancelled call throws instead of returning data. The two delegates
' give handler signatures, and matchCode is the type of the per-field match results.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class checkVatApproxCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Reply values by position: each property reads a fixed index, so the array order must stay in
    ''' step with the getters or the casts fail; for example, slot 8 must hold a Boolean for valid.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Only code in this assembly can build these args; the array reference is stored as given,
    ''' while the base class keeps the error, the cancelled flag and the caller's state object.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As Date
        Get
            ' Throws a TargetInvocationException wrapping the stored error if one was set, or an
            ' InvalidOperationException if the call was cancelled, before any slot is touched.
            Me.RaiseExceptionIfNecessary
            ' DirectCast needs the slot to hold a boxed Date; any other type there throws
            ' InvalidCastException.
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
    
    Public ReadOnly Property traderName() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return DirectCast(Me.results(3),String)
        End Get
    End Property
    
    Public ReadOnly Property traderCompanyType() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return DirectCast(Me.results(4),String)
        End Get
    End Property
    
    Public ReadOnly Property traderStreet() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return DirectCast(Me.results(5),String)
        End Get
    End Property
    
    Public ReadOnly Property traderPostcode() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return DirectCast(Me.results(6),String)
        End Get
    End Property
    
    Public ReadOnly Property traderCity() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return DirectCast(Me.results(7),String)
        End Get
    End Property
    
    Public ReadOnly Property valid() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            ' CType from Object goes through the runtime conversion, so a Nothing slot reads as
            ' False instead of throwing.
            Return CType(Me.results(8),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property traderAddress() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return DirectCast(Me.results(9),String)
        End Get
    End Property
    
    Public ReadOnly Property traderNameMatch() As matchCode
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(10),matchCode)
        End Get
    End Property
    
    ''' <summary>
    ''' When this flag is False, traderNameMatch was absent from the reply and the matching property
    ''' returns the enum default Item1, so check the flag before trusting the match value; the other
    ''' Specified flags pair the same way.
    ''' </summary>
    Public ReadOnly Property traderNameMatchSpecified() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(11),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property traderCompanyTypeMatch() As matchCode
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(12),matchCode)
        End Get
    End Property
    
    Public ReadOnly Property traderCompanyTypeMatchSpecified() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(13),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property traderStreetMatch() As matchCode
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(14),matchCode)
        End Get
    End Property
    
    Public ReadOnly Property traderStreetMatchSpecified() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(15),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property traderPostcodeMatch() As matchCode
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(16),matchCode)
        End Get
    End Property
    
    Public ReadOnly Property traderPostcodeMatchSpecified() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(17),Boolean)
        End Get
    End Property
    
    Public ReadOnly Property traderCityMatch() As matchCode
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(18),matchCode)
        End Get
    End Property
    
    Public ReadOnly Property traderCityMatchSpecified() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(19),Boolean)
        End Get
    End Property
    
    ''' <summary>
    ''' Index 20 is the highest slot read, so the array needs at least 21 entries; a shorter one
    ''' throws IndexOutOfRangeException here.
    ''' </summary>
    Public ReadOnly Property requestIdentifier() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return DirectCast(Me.results(20),String)
        End Get
    End Property
End Class

''' <summary>
''' Handlers with this signature get the args above, whose properties throw if the call failed or
''' was cancelled.
''' </summary>
Public Delegate Sub checkVatApproxCompletedEventHandler(ByVal sender As Object, ByVal e As checkVatApproxCompletedEventArgs)

Public Delegate Sub checkVatCompletedEventHandler(ByVal sender As Object, ByVal e As checkVatCompletedEventArgs)

''' <summary>
''' Match result of one trader field in checkVatApprox, as the service's schema sends it: "1"
''' matches, "2" does not.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types")>  _
Public Enum matchCode
    ''' <summary>
    ''' Code uses the member names Item1 and Item2, while the attribute text is what goes over the
    ''' wire, so renaming a member leaves the XML unchanged but editing the text does not.
    ''' </summary>
    <System.Xml.Serialization.XmlEnumAttribute("1")>  _
    Item1
    <System.Xml.Serialization.XmlEnumAttribute("2")>  _
    Item2
End Enum
