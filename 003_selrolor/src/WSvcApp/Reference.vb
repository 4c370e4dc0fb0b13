' Implements a SOAP client for two remote operations, IsAppActive and CheckAppVersion, on top of
' SoapHttpClientProtocol. Each operation can be called synchronously through Invoke or
' asynchronously through InvokeAsync. Async completion goes through a callback created on first
' use to a private handler, which wraps the raw InvokeCompletedEventArgs in a typed event-args
' class and raises the matching public event. The constructor reads the endpoint from application
' settings. Url and UseDefaultCredentials are shadowed so that default credentials, switched on
' automatically for a localhost endpoint, are switched off again when the URL moves away from
' localhost, unless the caller set them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSvcApp
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WSvcAppSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class WSvcApp
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private IsAppActiveOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckAppVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has set UseDefaultCredentials, or when the starting URL was not
        ''' local; the Url setter resets credentials only while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.selrolor_WSvcApp_WSvcApp
            ' Example: a localhost endpoint on port 8080 passes (8080 ≥ 1024), so default
            ' credentials go on but are marked as not chosen by the caller.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' MyBase.Url still holds the old value here, so this test must run before the
                ' assignment below. Credentials are dropped only when moving from a local URL to a
                ' non-local one without an explicit choice.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, pins the setting, so later Url
                ' changes leave credentials alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event IsAppActiveCompleted As IsAppActiveCompletedEventHandler
        
        Public Event CheckAppVersionCompleted As CheckAppVersionCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsAppActive", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsAppActive() As Boolean
            ' The operation takes no arguments, so an empty array is sent. Element 0 of the reply
            ' array is the return value.
            Dim results() As Object = Me.Invoke("IsAppActive", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub IsAppActiveAsync()
            Me.IsAppActiveAsync(Nothing)
        End Sub
        
        Public Overloads Sub IsAppActiveAsync(ByVal userState As Object)
            ' The delegate is built once and reused for every later async call of this operation.
            If (Me.IsAppActiveOperationCompleted Is Nothing) Then
                Me.IsAppActiveOperationCompleted = AddressOf Me.OnIsAppActiveOperationCompleted
            End If
            Me.InvokeAsync("IsAppActive", New Object(-1) {}, Me.IsAppActiveOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsAppActiveOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the completion is dropped, including any error it carries.
            If (Not (Me.IsAppActiveCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsAppActiveCompleted(Me, New IsAppActiveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CheckAppVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckAppVersion(ByVal _OS As String, ByVal _OSVersion As String, ByVal _VersionName As String, ByVal _VersionNr As Integer) As String
            ' The four values are sent in this order, which must match the parameter order of the
            ' remote operation.
            Dim results() As Object = Me.Invoke("CheckAppVersion", New Object() {_OS, _OSVersion, _VersionName, _VersionNr})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CheckAppVersionAsync(ByVal _OS As String, ByVal _OSVersion As String, ByVal _VersionName As String, ByVal _VersionNr As Integer)
            Me.CheckAppVersionAsync(_OS, _OSVersion, _VersionName, _VersionNr, Nothing)
        End Sub
        
        Public Overloads Sub CheckAppVersionAsync(ByVal _OS As String, ByVal _OSVersion As String, ByVal _VersionName As String, ByVal _VersionNr As Integer, ByVal userState As Object)
            ' The delegate is created on the first call only, the same way as for IsAppActive.
            If (Me.CheckAppVersionOperationCompleted Is Nothing) Then
                Me.CheckAppVersionOperationCompleted = AddressOf Me.OnCheckAppVersionOperationCompleted
            End If
            Me.InvokeAsync("CheckAppVersion", New Object() {_OS, _OSVersion, _VersionName, _VersionNr}, Me.CheckAppVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckAppVersionOperationCompleted(ByVal arg As Object)
            ' As with IsAppActive, a completion with no handler attached is discarded.
            If (Not (Me.CheckAppVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckAppVersionCompleted(Me, New CheckAppVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Pending async calls are matched by the userState object passed to the ...Async overload
        ''' that started them.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for the host name localhost, in any letter case, on port 1024 or
        ''' higher. Null or empty input gives False, and a malformed URL makes the Uri constructor
        ''' throw.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Example: localhost on port 80 gives False because 80 < 1024. A numeric loopback
            ' address also gives False, because only the host name is compared.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IsAppActiveCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the reply array as received; element 0 is the operation's return value.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' If the call failed or was cancelled, this throws before results is read, so
                ' Result is meaningful only for a call that completed normally.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckAppVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Same guard as the IsAppActive result: errors and cancellation surface here
                ' rather than as a bad cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
