Namespace WSvcOrderClient
    
    ''' <summary>
    ''' SOAP client for the order service, sent as document/literal with wrapped parameters. Each
    ''' operation has three parts: a blocking method, a pair of async overloads, and a private
    ''' callback that raises a matching Completed event. Outputs come back by position in the result
    ''' array. Keep the parameter order in each New Object() array matching the method signature, or
    ''' values go to the wrong service parameter.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WSvcOrderClientSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class WSvcOrderClient
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each completion callback starts as Nothing and is created on the first async call of its
        ''' operation. Later calls reuse the same delegate.
        ''' </summary>
        Private UpdateProgramVersion_GetOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the delegate for UpdateProgramPath_Get. Only the seven-argument
        ''' UpdateProgramPath_GetAsync writes it, and the six-argument overload forwards there, so
        ''' both overloads share this one delegate.
        ''' </summary>
        Private UpdateProgramPath_GetOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Used by SetOrderVisibilityAsync. That operation returns nothing, so its callback builds
        ''' only an AsyncCompletedEventArgs.
        ''' </summary>
        Private SetOrderVisibilityOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Filled on the first SetOrdersStatusAsync call and passed to InvokeAsync unchanged on
        ''' every later one.
        ''' </summary>
        Private SetOrdersStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Separate from the field for GetOrdersOpenCount, so the V2 and older count calls never
        ''' share a callback or a Completed event.
        ''' </summary>
        Private GetOrdersOpenCountV2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for the older count operation, which has no ByRef output.
        ''' </summary>
        Private GetOrdersOpenCountOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for GetOrdersOpenV2Async, kept apart from the one for GetOrdersOpen even though
        ''' both results are a single string.
        ''' </summary>
        Private GetOrdersOpenV2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for GetOrdersOpenAsync.
        ''' </summary>
        Private GetOrdersOpenOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for GetOrdersVisibleV2Async.
        ''' </summary>
        Private GetOrdersVisibleV2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for GetOrdersVisibleAsync.
        ''' </summary>
        Private GetOrdersVisibleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for SetReservationBlockAsync, whose only output is _Error at index 0 of the
        ''' results.
        ''' </summary>
        Private SetReservationBlockOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The PIN login and the user-name login keep separate fields and events, so a handler on
        ''' LogInCompleted never sees a PIN login finish.
        ''' </summary>
        Private LogInWithPinOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for LogInAsync.
        ''' </summary>
        Private LogInOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for LogOutAsync. Its event carries no results.
        ''' </summary>
        Private LogOutOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for GenerateLogInTaskAsync.
        ''' </summary>
        Private GenerateLogInTaskOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for GetTimesAsync.
        ''' </summary>
        Private GetTimesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for SetTimesAsync.
        ''' </summary>
        Private SetTimesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for DeleteTimesAsync.
        ''' </summary>
        Private DeleteTimesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate for ClientLogAsync. Like LogOut and SetOrderVisibility, its event uses the
        ''' plain AsyncCompletedEventArgs.
        ''' </summary>
        Private ClientLogOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Tracks whether credentials were chosen on purpose. The constructor and the
        ''' UseDefaultCredentials setter set it to True. It stays False only when the constructor
        ''' turned credentials on by itself for a localhost URL. The Url setter reads it to decide
        ''' whether that automatic choice may be undone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Assigns the endpoint through the shadowed Url setter first, while
        ''' useDefaultCredentialsSetExplicitly still holds its Boolean default of False, and only
        ''' then makes the credential decision based on the URL just stored.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs before the Url assignment below, so the Url setter's first
            ' read of MyBase.Url sees whatever default the base class gives it, and
            ' IsLocalFileSystemWebService handles Nothing or empty without building a Uri.
            MyBase.New
            ' The endpoint comes from application settings, so changing the settings value moves
            ' every call to another server without touching this class.
            Me.Url = My.MySettings.Default.garrarel_WSvcOrderClient_WSvcOrderClient
            ' A localhost endpoint on a port of 1024 or above gets the current Windows credentials
            ' by default. The flag is left False so a later switch to a remote URL can turn them
            ' off again.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed UseDefaultCredentials setter, which also sets
                ' useDefaultCredentialsSetExplicitly to True, so the next line must come after it
                ' to put the flag back to False.
                Me.UseDefaultCredentials = true
                ' If the two lines were swapped, the setter would leave the flag True, and a later
                ' move to a remote URL would keep sending Windows credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other starting URL the flag is True. That means the Url setter never
                ' changes credentials afterwards.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base property instead of overriding it. Code that assigns Url through
        ''' a SoapHttpClientProtocol or base-typed reference skips the credential check below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Returns the base value unchanged, so reading through this property or through a
                ' base-typed reference gives the same string.
                Return MyBase.Url
            End Get
            Set
                ' All three tests read the old URL, so they must run before MyBase.Url is
                ' replaced. Credentials are dropped only when moving from localhost (port 1024 or
                ' above) to a non-local address, and only if nobody set them explicitly. For
                ' example, going from localhost on port 8080 to a remote host turns them off.
                ' Going from one localhost port to another, or between two remote hosts, leaves
                ' them as they are.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase.UseDefaultCredentials directly rather than
                    ' Me.UseDefaultCredentials, so the flag stays False; going through the
                    ' shadowed setter would pin it. The setter only ever turns credentials off.
                    ' Example: localhost:8080 to a remote host turns them off, and a later move
                    ' back to localhost:9090 leaves them off.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored only after the checks above, which compare the old base value with the
                ' new one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also shadows the base property. Setting it through a base-typed reference does not mark
        ''' the choice as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Reads the base value, which both this setter and the Url setter's direct base
                ' write keep up to date.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Stored in the base first, so the base class uses the new value on its next
                ' request regardless of the flag.
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, pins the choice. From then on the Url
                ' setter leaves credentials alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Completed events run through the base class's async machinery. That machinery posts back
        ''' to the synchronization context that was current when the Async method was called. A call
        ''' started on the Windows Forms UI thread therefore raises its event on that thread.
        ''' </summary>
        Public Event UpdateProgramVersion_GetCompleted As UpdateProgramVersion_GetCompletedEventHandler
        
        ''' <summary>
        ''' Handlers get UpdateProgramPath_GetCompletedEventArgs built from the whole result array:
        ''' the return string at 0, _ErrorMessage at 1 and _FileHash at 2.
        ''' </summary>
        Public Event UpdateProgramPath_GetCompleted As UpdateProgramPath_GetCompletedEventHandler
        
        ''' <summary>
        ''' Raised with a plain AsyncCompletedEventArgs. The only way a handler learns of failure is
        ''' through its Error property.
        ''' </summary>
        Public Event SetOrderVisibilityCompleted As SetOrderVisibilityCompletedEventHandler
        
        ''' <summary>
        ''' Built from a result array holding the Boolean result at 0 and _ErrorMessage at 1.
        ''' </summary>
        Public Event SetOrdersStatusCompleted As SetOrdersStatusCompletedEventHandler
        
        ''' <summary>
        ''' The result array holds the Integer count at 0 and the service's _ClientCommands at 1. An
        ''' async caller sees the returned commands only here.
        ''' </summary>
        Public Event GetOrdersOpenCountV2Completed As GetOrdersOpenCountV2CompletedEventHandler
        
        ''' <summary>
        ''' The result array holds only the Integer count, at index 0.
        ''' </summary>
        Public Event GetOrdersOpenCountCompleted As GetOrdersOpenCountCompletedEventHandler
        
        ''' <summary>
        ''' The result array holds only the string result, at index 0.
        ''' </summary>
        Public Event GetOrdersOpenV2Completed As GetOrdersOpenV2CompletedEventHandler
        
        ''' <summary>
        ''' Same single-string layout as the V2 event, from a request without _PrinterForm.
        ''' </summary>
        Public Event GetOrdersOpenCompleted As GetOrdersOpenCompletedEventHandler
        
        ''' <summary>
        ''' The result array holds the string result at index 0.
        ''' </summary>
        Public Event GetOrdersVisibleV2Completed As GetOrdersVisibleV2CompletedEventHandler
        
        ''' <summary>
        ''' The result array holds the string result at index 0.
        ''' </summary>
        Public Event GetOrdersVisibleCompleted As GetOrdersVisibleCompletedEventHandler
        
        ''' <summary>
        ''' The result array has no return value, so _Error is at index 0.
        ''' </summary>
        Public Event SetReservationBlockCompleted As SetReservationBlockCompletedEventHandler
        
        ''' <summary>
        ''' The result array holds the eLogin value at 0 and the service's login GUID at 1. This is
        ''' the only place an async PIN login hands back that GUID.
        ''' </summary>
        Public Event LogInWithPinCompleted As LogInWithPinCompletedEventHandler
        
        ''' <summary>
        ''' Same layout as LogInWithPinCompleted: the eLogin value at 0 and the login GUID at 1.
        ''' </summary>
        Public Event LogInCompleted As LogInCompletedEventHandler
        
        ''' <summary>
        ''' Carries only error, cancellation and user state.
        ''' </summary>
        Public Event LogOutCompleted As LogOutCompletedEventHandler
        
        ''' <summary>
        ''' The result array holds the string result at index 0.
        ''' </summary>
        Public Event GenerateLogInTaskCompleted As GenerateLogInTaskCompletedEventHandler
        
        ''' <summary>
        ''' The result array holds the string result at index 0.
        ''' </summary>
        Public Event GetTimesCompleted As GetTimesCompletedEventHandler
        
        ''' <summary>
        ''' _Error is at index 0, because SetTimes has no return value.
        ''' </summary>
        Public Event SetTimesCompleted As SetTimesCompletedEventHandler
        
        ''' <summary>
        ''' _Error is at index 0, because DeleteTimes has no return value.
        ''' </summary>
        Public Event DeleteTimesCompleted As DeleteTimesCompletedEventHandler
        
        ''' <summary>
        ''' Carries only error, cancellation and user state, so a failed log upload surfaces only in
        ''' its Error property.
        ''' </summary>
        Public Event ClientLogCompleted As ClientLogCompletedEventHandler
        
        ''' <summary>
        ''' The first argument is the SOAPAction header. With Literal use and the Wrapped style, the
        ''' arguments become child elements of a wrapper named after the operation in the tempuri
        ''' namespace, and the element names come from the parameter names, so renaming _Key or any
        ''' other parameter changes the XML the service receives. Invoke and InvokeAsync find this
        ''' attribute from the method-name string, which must match this method's name exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateProgramVersion_Get", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateProgramVersion_Get(ByVal _Key As String, ByVal _AppName As String, ByVal _ClientVersion As String, ByVal _ClientIsBeta As Boolean, ByVal _AutoLoginGuid As String, ByRef _ErrorMessage As String) As String
            ' Invoke returns the return value at index 0, followed by each ByRef parameter in
            ' signature order. _ErrorMessage is also sent as input, because a ByRef parameter
            ' travels both ways.
            Dim results() As Object = Me.Invoke("UpdateProgramVersion_Get", New Object() {_Key, _AppName, _ClientVersion, _ClientIsBeta, _AutoLoginGuid, _ErrorMessage})
            ' Whatever the caller passed in is replaced by the value the service sends back.
            _ErrorMessage = CType(results(1),String)
            ' The return value comes first in the array, ahead of every ByRef output.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The async overloads take every former ByRef parameter ByVal. Output values reach the
        ''' caller only through the Completed event arguments, never through these variables.
        ''' </summary>
        Public Overloads Sub UpdateProgramVersion_GetAsync(ByVal _Key As String, ByVal _AppName As String, ByVal _ClientVersion As String, ByVal _ClientIsBeta As Boolean, ByVal _AutoLoginGuid As String, ByVal _ErrorMessage As String)
            ' Forwards with userState Nothing, so the Completed event's UserState is Nothing for
            ' calls made through this overload.
            Me.UpdateProgramVersion_GetAsync(_Key, _AppName, _ClientVersion, _ClientIsBeta, _AutoLoginGuid, _ErrorMessage, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is passed to the base class to identify this call for CancelAsync and in the
        ''' Completed event. A non-Nothing userState must differ from every other call still
        ''' pending, or the base class rejects the call.
        ''' </summary>
        Public Overloads Sub UpdateProgramVersion_GetAsync(ByVal _Key As String, ByVal _AppName As String, ByVal _ClientVersion As String, ByVal _ClientIsBeta As Boolean, ByVal _AutoLoginGuid As String, ByVal _ErrorMessage As String, ByVal userState As Object)
            ' Creates the delegate only once, so every async call of this operation hands the same
            ' SendOrPostCallback to the base class.
            If (Me.UpdateProgramVersion_GetOperationCompleted Is Nothing) Then
                ' Binds to the private callback below, which converts the base class's argument
                ' into this operation's event.
                Me.UpdateProgramVersion_GetOperationCompleted = AddressOf Me.OnUpdateProgramVersion_GetOperationCompleted
            End If
            ' Returns without waiting. Network and SOAP faults are not thrown here but arrive
            ' later as invokeArgs.Error. The operation name and argument order must match the
            ' blocking UpdateProgramVersion_Get, because both paths serialize through that
            ' method's attribute and signature.
            Me.InvokeAsync("UpdateProgramVersion_Get", New Object() {_Key, _AppName, _ClientVersion, _ClientIsBeta, _AutoLoginGuid, _ErrorMessage}, Me.UpdateProgramVersion_GetOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each async call when it ends, whether it succeeded, failed or was
        ''' cancelled. Arg is the InvokeCompletedEventArgs the base class built for that call.
        ''' </summary>
        Private Sub OnUpdateProgramVersion_GetOperationCompleted(ByVal arg As Object)
            ' The Completed event's backing field is Nothing when no handler is attached. In that
            ' case the results, and any error or cancellation from the call, are silently dropped.
            If (Not (Me.UpdateProgramVersion_GetCompletedEvent) Is Nothing) Then
                ' SendOrPostCallback carries a single Object, so the base class's event arguments
                ' have to be cast back to their real type here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is passed on, so the event arguments see the same layout
                ' as the blocking call: the return string at 0 and _ErrorMessage at 1.
                RaiseEvent UpdateProgramVersion_GetCompleted(Me, New UpdateProgramVersion_GetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wrapped literal binding with its own SOAPAction, so the six parameter names and
        ''' their order define the request element for this operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateProgramPath_Get", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateProgramPath_Get(ByVal _Key As String, ByVal _AppName As String, ByVal _ClientIsBeta As Boolean, ByVal _AutoLoginGuid As String, ByRef _ErrorMessage As String, ByRef _FileHash As String) As String
            ' Two ByRef outputs, so index 1 is _ErrorMessage and index 2 is _FileHash. This
            ' follows their order in the signature, not their meaning.
            Dim results() As Object = Me.Invoke("UpdateProgramPath_Get", New Object() {_Key, _AppName, _ClientIsBeta, _AutoLoginGuid, _ErrorMessage, _FileHash})
            ' The first ByRef output comes right after the return value.
            _ErrorMessage = CType(results(1),String)
            ' The second ByRef output, at index 2. Adding another ByRef ahead of _FileHash in the
            ' signature would move this index.
            _FileHash = CType(results(2),String)
            ' Read last, but it is at the front of the array.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Both ByRef outputs become ByVal inputs here. Their values are still sent, but the
        ''' service's replies reach the caller only through UpdateProgramPath_GetCompleted.
        ''' </summary>
        Public Overloads Sub UpdateProgramPath_GetAsync(ByVal _Key As String, ByVal _AppName As String, ByVal _ClientIsBeta As Boolean, ByVal _AutoLoginGuid As String, ByVal _ErrorMessage As String, ByVal _FileHash As String)
            ' Forwards with no user state.
            Me.UpdateProgramPath_GetAsync(_Key, _AppName, _ClientIsBeta, _AutoLoginGuid, _ErrorMessage, _FileHash, Nothing)
        End Sub
        
        ''' <summary>
        ''' The argument order must match the blocking UpdateProgramPath_Get, or _ErrorMessage and
        ''' _FileHash would trade places on the wire.
        ''' </summary>
        Public Overloads Sub UpdateProgramPath_GetAsync(ByVal _Key As String, ByVal _AppName As String, ByVal _ClientIsBeta As Boolean, ByVal _AutoLoginGuid As String, ByVal _ErrorMessage As String, ByVal _FileHash As String, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.UpdateProgramPath_GetOperationCompleted Is Nothing) Then
                Me.UpdateProgramPath_GetOperationCompleted = AddressOf Me.OnUpdateProgramPath_GetOperationCompleted
            End If
            ' Sends the same six values in the same order as the blocking call.
            Me.InvokeAsync("UpdateProgramPath_Get", New Object() {_Key, _AppName, _ClientIsBeta, _AutoLoginGuid, _ErrorMessage, _FileHash}, Me.UpdateProgramPath_GetOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the async call ends. If no handler is attached, the result is dropped.
        ''' </summary>
        Private Sub OnUpdateProgramPath_GetOperationCompleted(ByVal arg As Object)
            ' Tests the event's hidden backing field, which stays Nothing until a handler is
            ' added.
            If (Not (Me.UpdateProgramPath_GetCompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands over the full Results array with _FileHash still at index 2.
                RaiseEvent UpdateProgramPath_GetCompleted(Me, New UpdateProgramPath_GetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAPAction for the visibility change. _Visible is a Boolean, so it is always sent as
        ''' true or false and never left out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SetOrderVisibility", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetOrderVisibility(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _Visible As Boolean)
            ' There is no return value or ByRef parameter, so the result array from Invoke is not
            ' read.
            Me.Invoke("SetOrderVisibility", New Object() {_Key, _AutoLoginGuid, _OrderGuid, _Visible})
        End Sub
        
        ''' <summary>
        ''' Forwards to the userState overload with Nothing.
        ''' </summary>
        Public Overloads Sub SetOrderVisibilityAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _Visible As Boolean)
            Me.SetOrderVisibilityAsync(_Key, _AutoLoginGuid, _OrderGuid, _Visible, Nothing)
        End Sub
        
        ''' <summary>
        ''' All four arguments are inputs, so nothing is lost compared with the blocking call.
        ''' </summary>
        Public Overloads Sub SetOrderVisibilityAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _Visible As Boolean, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.SetOrderVisibilityOperationCompleted Is Nothing) Then
                Me.SetOrderVisibilityOperationCompleted = AddressOf Me.OnSetOrderVisibilityOperationCompleted
            End If
            ' Returns at once. Whether the change succeeded is known only from the Completed
            ' event's Error.
            Me.InvokeAsync("SetOrderVisibility", New Object() {_Key, _AutoLoginGuid, _OrderGuid, _Visible}, Me.SetOrderVisibilityOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' With no handler attached, a failed visibility change goes unnoticed in async use.
        ''' </summary>
        Private Sub OnSetOrderVisibilityOperationCompleted(ByVal arg As Object)
            ' Tests the hidden backing field of SetOrderVisibilityCompleted.
            If (Not (Me.SetOrderVisibilityCompletedEvent) Is Nothing) Then
                ' The cast is still needed to read Error, Cancelled and UserState, even though
                ' Results is ignored.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Operations with no outputs use the plain AsyncCompletedEventArgs, which carries
                ' only error, cancellation and user state.
                RaiseEvent SetOrderVisibilityCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Nine wrapped parameters in this order. _TimeRestaurant is a Date value type, so its
        ''' default value is sent when the caller does not set it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SetOrdersStatus", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetOrdersStatus(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _Status As String, ByVal _TimeRestaurant As Date, ByVal _StatusReject As String, ByVal _MaName As String, ByVal _StatusMessage As String, ByRef _ErrorMessage As String) As Boolean
            ' The Boolean result is at index 0 and the single ByRef _ErrorMessage at index 1. All
            ' eight preceding parameters are input only.
            Dim results() As Object = Me.Invoke("SetOrdersStatus", New Object() {_Key, _AutoLoginGuid, _OrderGuid, _Status, _TimeRestaurant, _StatusReject, _MaName, _StatusMessage, _ErrorMessage})
            ' _ErrorMessage is the last input but the first output, at index 1, because outputs
            ' are numbered separately from inputs.
            _ErrorMessage = CType(results(1),String)
            ' Converts the object in slot 0 back to Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The async form takes _ErrorMessage ByVal. The text the service returns shows up only in
        ''' SetOrdersStatusCompleted at index 1.
        ''' </summary>
        Public Overloads Sub SetOrdersStatusAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _Status As String, ByVal _TimeRestaurant As Date, ByVal _StatusReject As String, ByVal _MaName As String, ByVal _StatusMessage As String, ByVal _ErrorMessage As String)
            ' Forwards with no user state.
            Me.SetOrdersStatusAsync(_Key, _AutoLoginGuid, _OrderGuid, _Status, _TimeRestaurant, _StatusReject, _MaName, _StatusMessage, _ErrorMessage, Nothing)
        End Sub
        
        ''' <summary>
        ''' Ten parameters, counting userState. The first nine must stay in the blocking method's
        ''' order.
        ''' </summary>
        Public Overloads Sub SetOrdersStatusAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _Status As String, ByVal _TimeRestaurant As Date, ByVal _StatusReject As String, ByVal _MaName As String, ByVal _StatusMessage As String, ByVal _ErrorMessage As String, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.SetOrdersStatusOperationCompleted Is Nothing) Then
                Me.SetOrdersStatusOperationCompleted = AddressOf Me.OnSetOrdersStatusOperationCompleted
            End If
            ' The array matches the blocking SetOrdersStatus element by element.
            Me.InvokeAsync("SetOrdersStatus", New Object() {_Key, _AutoLoginGuid, _OrderGuid, _Status, _TimeRestaurant, _StatusReject, _MaName, _StatusMessage, _ErrorMessage}, Me.SetOrdersStatusOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises SetOrdersStatusCompleted once the async call ends.
        ''' </summary>
        Private Sub OnSetOrdersStatusOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.SetOrdersStatusCompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The full Results array is passed on: Boolean at 0, _ErrorMessage at 1.
                RaiseEvent SetOrdersStatusCompleted(Me, New SetOrdersStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' V2 of the open-order count. It differs from GetOrdersOpenCount by the extra ByRef
        ''' _ClientCommands.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetOrdersOpenCountV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrdersOpenCountV2(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByRef _ClientCommands As String) As Integer
            ' _ClientCommands is both sent and replaced by the service's value. The caller's
            ' string does not survive the call.
            Dim results() As Object = Me.Invoke("GetOrdersOpenCountV2", New Object() {_Key, _AutoLoginGuid, _ClientCommands})
            ' The one ByRef output follows the count.
            _ClientCommands = CType(results(1),String)
            ' Converts slot 0 to Integer.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' _ClientCommands is only sent here. The returned commands come back only through the
        ''' Completed event.
        ''' </summary>
        Public Overloads Sub GetOrdersOpenCountV2Async(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _ClientCommands As String)
            ' Forwards with no user state.
            Me.GetOrdersOpenCountV2Async(_Key, _AutoLoginGuid, _ClientCommands, Nothing)
        End Sub
        
        ''' <summary>
        ''' The order must match the blocking GetOrdersOpenCountV2: key, login GUID, commands.
        ''' </summary>
        Public Overloads Sub GetOrdersOpenCountV2Async(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _ClientCommands As String, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.GetOrdersOpenCountV2OperationCompleted Is Nothing) Then
                Me.GetOrdersOpenCountV2OperationCompleted = AddressOf Me.OnGetOrdersOpenCountV2OperationCompleted
            End If
            ' Returns at once. Faults arrive later in invokeArgs.Error.
            Me.InvokeAsync("GetOrdersOpenCountV2", New Object() {_Key, _AutoLoginGuid, _ClientCommands}, Me.GetOrdersOpenCountV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetOrdersOpenCountV2Completed when the call ends.
        ''' </summary>
        Private Sub OnGetOrdersOpenCountV2OperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.GetOrdersOpenCountV2CompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array keeps the count at 0 and the commands at 1.
                RaiseEvent GetOrdersOpenCountV2Completed(Me, New GetOrdersOpenCountV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Older count operation with only two inputs and an Integer result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetOrdersOpenCount", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrdersOpenCount(ByVal _Key As String, ByVal _AutoLoginGuid As String) As Integer
            ' This older count call has no ByRef parameter, so only index 0 is read.
            Dim results() As Object = Me.Invoke("GetOrdersOpenCount", New Object() {_Key, _AutoLoginGuid})
            ' With no ByRef outputs, the array has a single slot.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with no user state.
        ''' </summary>
        Public Overloads Sub GetOrdersOpenCountAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String)
            Me.GetOrdersOpenCountAsync(_Key, _AutoLoginGuid, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same two inputs as the blocking call.
        ''' </summary>
        Public Overloads Sub GetOrdersOpenCountAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.GetOrdersOpenCountOperationCompleted Is Nothing) Then
                Me.GetOrdersOpenCountOperationCompleted = AddressOf Me.OnGetOrdersOpenCountOperationCompleted
            End If
            ' Returns immediately. The count arrives through GetOrdersOpenCountCompleted.
            Me.InvokeAsync("GetOrdersOpenCount", New Object() {_Key, _AutoLoginGuid}, Me.GetOrdersOpenCountOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetOrdersOpenCountCompleted when the call ends.
        ''' </summary>
        Private Sub OnGetOrdersOpenCountOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.GetOrdersOpenCountCompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The count sits at index 0 of the Results array passed on.
                RaiseEvent GetOrdersOpenCountCompleted(Me, New GetOrdersOpenCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five inputs. _PrinterForm comes after _OnlyHeader and is the only difference from
        ''' GetOrdersOpen.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetOrdersOpenV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrdersOpenV2(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _OnlyHeader As Boolean, ByVal _PrinterForm As String) As String
            ' Every argument is input only, so the service's response adds nothing beyond the
            ' return value.
            Dim results() As Object = Me.Invoke("GetOrdersOpenV2", New Object() {_Key, _AutoLoginGuid, _OrderGuid, _OnlyHeader, _PrinterForm})
            ' The single string result, at index 0.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same inputs as the blocking call. There are no ByRef values to lose.
        ''' </summary>
        Public Overloads Sub GetOrdersOpenV2Async(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _OnlyHeader As Boolean, ByVal _PrinterForm As String)
            ' Forwards with no user state.
            Me.GetOrdersOpenV2Async(_Key, _AutoLoginGuid, _OrderGuid, _OnlyHeader, _PrinterForm, Nothing)
        End Sub
        
        ''' <summary>
        ''' The order must match GetOrdersOpenV2. Moving _PrinterForm ahead of _OnlyHeader would
        ''' misalign the types on the wire.
        ''' </summary>
        Public Overloads Sub GetOrdersOpenV2Async(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _OnlyHeader As Boolean, ByVal _PrinterForm As String, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.GetOrdersOpenV2OperationCompleted Is Nothing) Then
                Me.GetOrdersOpenV2OperationCompleted = AddressOf Me.OnGetOrdersOpenV2OperationCompleted
            End If
            ' Returns at once. The string result arrives through GetOrdersOpenV2Completed.
            Me.InvokeAsync("GetOrdersOpenV2", New Object() {_Key, _AutoLoginGuid, _OrderGuid, _OnlyHeader, _PrinterForm}, Me.GetOrdersOpenV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetOrdersOpenV2Completed when the call ends.
        ''' </summary>
        Private Sub OnGetOrdersOpenV2OperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.GetOrdersOpenV2CompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result stays at index 0 of the Results array.
                RaiseEvent GetOrdersOpenV2Completed(Me, New GetOrdersOpenV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four inputs, the same as GetOrdersOpenV2 without _PrinterForm.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetOrdersOpen", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrdersOpen(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _OnlyHeader As Boolean) As String
            ' Input only. The array returned holds just the result.
            Dim results() As Object = Me.Invoke("GetOrdersOpen", New Object() {_Key, _AutoLoginGuid, _OrderGuid, _OnlyHeader})
            ' Reads the string at index 0.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with no user state.
        ''' </summary>
        Public Overloads Sub GetOrdersOpenAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _OnlyHeader As Boolean)
            Me.GetOrdersOpenAsync(_Key, _AutoLoginGuid, _OrderGuid, _OnlyHeader, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same four inputs as the blocking call.
        ''' </summary>
        Public Overloads Sub GetOrdersOpenAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _OnlyHeader As Boolean, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.GetOrdersOpenOperationCompleted Is Nothing) Then
                Me.GetOrdersOpenOperationCompleted = AddressOf Me.OnGetOrdersOpenOperationCompleted
            End If
            ' Faults from this call appear later in invokeArgs.Error rather than being thrown
            ' here.
            Me.InvokeAsync("GetOrdersOpen", New Object() {_Key, _AutoLoginGuid, _OrderGuid, _OnlyHeader}, Me.GetOrdersOpenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetOrdersOpenCompleted when the call ends.
        ''' </summary>
        Private Sub OnGetOrdersOpenOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.GetOrdersOpenCompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result stays at index 0.
                RaiseEvent GetOrdersOpenCompleted(Me, New GetOrdersOpenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same five inputs, in the same order, as GetOrdersOpenV2, under its own SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetOrdersVisibleV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrdersVisibleV2(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _OnlyHeader As Boolean, ByVal _PrinterForm As String) As String
            ' Input only, so only the result comes back.
            Dim results() As Object = Me.Invoke("GetOrdersVisibleV2", New Object() {_Key, _AutoLoginGuid, _OrderGuid, _OnlyHeader, _PrinterForm})
            ' Reads the string at index 0.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with no user state.
        ''' </summary>
        Public Overloads Sub GetOrdersVisibleV2Async(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _OnlyHeader As Boolean, ByVal _PrinterForm As String)
            Me.GetOrdersVisibleV2Async(_Key, _AutoLoginGuid, _OrderGuid, _OnlyHeader, _PrinterForm, Nothing)
        End Sub
        
        ''' <summary>
        ''' The argument order must match the blocking GetOrdersVisibleV2.
        ''' </summary>
        Public Overloads Sub GetOrdersVisibleV2Async(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _OnlyHeader As Boolean, ByVal _PrinterForm As String, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.GetOrdersVisibleV2OperationCompleted Is Nothing) Then
                Me.GetOrdersVisibleV2OperationCompleted = AddressOf Me.OnGetOrdersVisibleV2OperationCompleted
            End If
            ' Returns at once. The result arrives through GetOrdersVisibleV2Completed.
            Me.InvokeAsync("GetOrdersVisibleV2", New Object() {_Key, _AutoLoginGuid, _OrderGuid, _OnlyHeader, _PrinterForm}, Me.GetOrdersVisibleV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetOrdersVisibleV2Completed when the call ends.
        ''' </summary>
        Private Sub OnGetOrdersVisibleV2OperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.GetOrdersVisibleV2CompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result stays at index 0.
                RaiseEvent GetOrdersVisibleV2Completed(Me, New GetOrdersVisibleV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same four inputs as GetOrdersOpen, under its own SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetOrdersVisible", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrdersVisible(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _OnlyHeader As Boolean) As String
            ' Input only. The array holds just the result.
            Dim results() As Object = Me.Invoke("GetOrdersVisible", New Object() {_Key, _AutoLoginGuid, _OrderGuid, _OnlyHeader})
            ' Reads the string at index 0.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with no user state.
        ''' </summary>
        Public Overloads Sub GetOrdersVisibleAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _OnlyHeader As Boolean)
            Me.GetOrdersVisibleAsync(_Key, _AutoLoginGuid, _OrderGuid, _OnlyHeader, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same four inputs as the blocking call.
        ''' </summary>
        Public Overloads Sub GetOrdersVisibleAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _OrderGuid As String, ByVal _OnlyHeader As Boolean, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.GetOrdersVisibleOperationCompleted Is Nothing) Then
                Me.GetOrdersVisibleOperationCompleted = AddressOf Me.OnGetOrdersVisibleOperationCompleted
            End If
            ' Faults arrive later in invokeArgs.Error.
            Me.InvokeAsync("GetOrdersVisible", New Object() {_Key, _AutoLoginGuid, _OrderGuid, _OnlyHeader}, Me.GetOrdersVisibleOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetOrdersVisibleCompleted when the call ends.
        ''' </summary>
        Private Sub OnGetOrdersVisibleOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.GetOrdersVisibleCompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result stays at index 0.
                RaiseEvent GetOrdersVisibleCompleted(Me, New GetOrdersVisibleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' _Error is the last input and also the only output. It is sent with whatever value the
        ''' caller gives it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SetReservationBlock", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetReservationBlock(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _Value As String, ByRef _Error As String)
            ' This is a Sub with no return value, so the first ByRef parameter takes index 0. If
            ' it is ever changed to a Function, the output index shifts to 1.
            Dim results() As Object = Me.Invoke("SetReservationBlock", New Object() {_Key, _AutoLoginGuid, _Value, _Error})
            ' Request index 3 and result index 0 refer to the same parameter, _Error.
            _Error = CType(results(0),String)
        End Sub
        
        ''' <summary>
        ''' _Error is ByVal here. The service's error text comes back only through
        ''' SetReservationBlockCompleted.
        ''' </summary>
        Public Overloads Sub SetReservationBlockAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _Value As String, ByVal _Error As String)
            ' Forwards with no user state.
            Me.SetReservationBlockAsync(_Key, _AutoLoginGuid, _Value, _Error, Nothing)
        End Sub
        
        ''' <summary>
        ''' The order must match the blocking SetReservationBlock.
        ''' </summary>
        Public Overloads Sub SetReservationBlockAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _Value As String, ByVal _Error As String, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.SetReservationBlockOperationCompleted Is Nothing) Then
                Me.SetReservationBlockOperationCompleted = AddressOf Me.OnSetReservationBlockOperationCompleted
            End If
            ' Returns at once. Both a transport fault and the service's _Error text arrive later.
            Me.InvokeAsync("SetReservationBlock", New Object() {_Key, _AutoLoginGuid, _Value, _Error}, Me.SetReservationBlockOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises SetReservationBlockCompleted when the call ends.
        ''' </summary>
        Private Sub OnSetReservationBlockOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.SetReservationBlockCompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' _Error stays at index 0 of the Results array.
                RaiseEvent SetReservationBlockCompleted(Me, New SetReservationBlockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAPAction for the PIN login. _AutoLogin is a Boolean and is always sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LogInWithPin", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LogInWithPin(ByVal _Key As String, ByVal _Pin As String, ByRef _AutoLoginGuid As String, ByVal _AutoLogin As Boolean) As eLogin
            ' The service's result is converted to eLogin at index 0. The login GUID passed in is
            ' replaced by the one returned at index 1, so keep the returned value for later calls
            ' that need _AutoLoginGuid.
            Dim results() As Object = Me.Invoke("LogInWithPin", New Object() {_Key, _Pin, _AutoLoginGuid, _AutoLogin})
            ' _AutoLoginGuid is the third input, at request index 2, but comes back at result
            ' index 1, because result slots count only the return value and the ByRef outputs.
            _AutoLoginGuid = CType(results(1),String)
            ' Slot 0 holds the login outcome.
            Return CType(results(0),eLogin)
        End Function
        
        ''' <summary>
        ''' _AutoLoginGuid is ByVal here, so the caller's variable is never updated. The new GUID
        ''' must be read from LogInWithPinCompleted.
        ''' </summary>
        Public Overloads Sub LogInWithPinAsync(ByVal _Key As String, ByVal _Pin As String, ByVal _AutoLoginGuid As String, ByVal _AutoLogin As Boolean)
            ' Forwards with no user state.
            Me.LogInWithPinAsync(_Key, _Pin, _AutoLoginGuid, _AutoLogin, Nothing)
        End Sub
        
        ''' <summary>
        ''' The order must match the blocking LogInWithPin.
        ''' </summary>
        Public Overloads Sub LogInWithPinAsync(ByVal _Key As String, ByVal _Pin As String, ByVal _AutoLoginGuid As String, ByVal _AutoLogin As Boolean, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.LogInWithPinOperationCompleted Is Nothing) Then
                Me.LogInWithPinOperationCompleted = AddressOf Me.OnLogInWithPinOperationCompleted
            End If
            ' Returns at once. The login outcome and GUID arrive through the Completed event.
            Me.InvokeAsync("LogInWithPin", New Object() {_Key, _Pin, _AutoLoginGuid, _AutoLogin}, Me.LogInWithPinOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises LogInWithPinCompleted when the call ends.
        ''' </summary>
        Private Sub OnLogInWithPinOperationCompleted(ByVal arg As Object)
            ' With no handler attached, both the login result and the new GUID are lost.
            If (Not (Me.LogInWithPinCompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array keeps the outcome at 0 and the GUID at 1.
                RaiseEvent LogInWithPinCompleted(Me, New LogInWithPinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAPAction for the user-name login, with five wrapped parameters in this order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LogIn", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LogIn(ByVal _Key As String, ByVal _UserName As String, ByVal _Password As String, ByRef _AutoLoginGuid As String, ByVal _AutoLogin As Boolean) As eLogin
            ' Same layout as the PIN login: the eLogin result at index 0 and the replaced
            ' _AutoLoginGuid at index 1. The password is sent as a plain string parameter in the
            ' SOAP body.
            Dim results() As Object = Me.Invoke("LogIn", New Object() {_Key, _UserName, _Password, _AutoLoginGuid, _AutoLogin})
            ' _AutoLoginGuid is at request index 3 but at result index 1.
            _AutoLoginGuid = CType(results(1),String)
            ' Slot 0 holds the login outcome.
            Return CType(results(0),eLogin)
        End Function
        
        ''' <summary>
        ''' As with the PIN login, the new GUID is returned only through the Completed event, never
        ''' through this ByVal parameter.
        ''' </summary>
        Public Overloads Sub LogInAsync(ByVal _Key As String, ByVal _UserName As String, ByVal _Password As String, ByVal _AutoLoginGuid As String, ByVal _AutoLogin As Boolean)
            ' Forwards with no user state.
            Me.LogInAsync(_Key, _UserName, _Password, _AutoLoginGuid, _AutoLogin, Nothing)
        End Sub
        
        ''' <summary>
        ''' The order must match the blocking LogIn: key, user name, password, GUID, auto-login
        ''' flag.
        ''' </summary>
        Public Overloads Sub LogInAsync(ByVal _Key As String, ByVal _UserName As String, ByVal _Password As String, ByVal _AutoLoginGuid As String, ByVal _AutoLogin As Boolean, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.LogInOperationCompleted Is Nothing) Then
                Me.LogInOperationCompleted = AddressOf Me.OnLogInOperationCompleted
            End If
            ' Returns at once. The outcome arrives through LogInCompleted.
            Me.InvokeAsync("LogIn", New Object() {_Key, _UserName, _Password, _AutoLoginGuid, _AutoLogin}, Me.LogInOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises LogInCompleted when the call ends.
        ''' </summary>
        Private Sub OnLogInOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.LogInCompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array keeps the outcome at 0 and the GUID at 1.
                RaiseEvent LogInCompleted(Me, New LogInCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAPAction for ending the session identified by _AutoLoginGuid.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LogOut", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub LogOut(ByVal _Key As String, ByVal _AutoLoginGuid As String)
            ' Like the other Subs without outputs, the blocking call only returns or throws.
            ' Nothing from the response is passed back.
            Me.Invoke("LogOut", New Object() {_Key, _AutoLoginGuid})
        End Sub
        
        ''' <summary>
        ''' Forwards with no user state.
        ''' </summary>
        Public Overloads Sub LogOutAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String)
            Me.LogOutAsync(_Key, _AutoLoginGuid, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same two inputs as the blocking LogOut.
        ''' </summary>
        Public Overloads Sub LogOutAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.LogOutOperationCompleted Is Nothing) Then
                Me.LogOutOperationCompleted = AddressOf Me.OnLogOutOperationCompleted
            End If
            ' Returns at once. Only the Completed event's Error shows whether the logout reached
            ' the service.
            Me.InvokeAsync("LogOut", New Object() {_Key, _AutoLoginGuid}, Me.LogOutOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises LogOutCompleted when the call ends.
        ''' </summary>
        Private Sub OnLogOutOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.LogOutCompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No Results are passed on, because LogOut has no outputs.
                RaiseEvent LogOutCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two inputs and a string result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GenerateLogInTask", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenerateLogInTask(ByVal _Key As String, ByVal _AutoLoginGuid As String) As String
            ' There is no ByRef parameter here, so the GUID passed in is not changed by the call.
            Dim results() As Object = Me.Invoke("GenerateLogInTask", New Object() {_Key, _AutoLoginGuid})
            ' Reads the string at index 0.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with no user state.
        ''' </summary>
        Public Overloads Sub GenerateLogInTaskAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String)
            Me.GenerateLogInTaskAsync(_Key, _AutoLoginGuid, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same two inputs as the blocking call.
        ''' </summary>
        Public Overloads Sub GenerateLogInTaskAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.GenerateLogInTaskOperationCompleted Is Nothing) Then
                Me.GenerateLogInTaskOperationCompleted = AddressOf Me.OnGenerateLogInTaskOperationCompleted
            End If
            ' Returns at once. The string arrives through GenerateLogInTaskCompleted.
            Me.InvokeAsync("GenerateLogInTask", New Object() {_Key, _AutoLoginGuid}, Me.GenerateLogInTaskOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GenerateLogInTaskCompleted when the call ends.
        ''' </summary>
        Private Sub OnGenerateLogInTaskOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.GenerateLogInTaskCompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result stays at index 0.
                RaiseEvent GenerateLogInTaskCompleted(Me, New GenerateLogInTaskCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three inputs: key, login GUID and the date.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTimes", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTimes(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _Date As Date) As String
            ' _Date is serialized as a date-time parameter like any other input. Only the string
            ' result at index 0 is read.
            Dim results() As Object = Me.Invoke("GetTimes", New Object() {_Key, _AutoLoginGuid, _Date})
            ' The single string result.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with no user state.
        ''' </summary>
        Public Overloads Sub GetTimesAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _Date As Date)
            Me.GetTimesAsync(_Key, _AutoLoginGuid, _Date, Nothing)
        End Sub
        
        ''' <summary>
        ''' The order must match the blocking GetTimes.
        ''' </summary>
        Public Overloads Sub GetTimesAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _Date As Date, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.GetTimesOperationCompleted Is Nothing) Then
                Me.GetTimesOperationCompleted = AddressOf Me.OnGetTimesOperationCompleted
            End If
            ' Returns at once. The result arrives through GetTimesCompleted.
            Me.InvokeAsync("GetTimes", New Object() {_Key, _AutoLoginGuid, _Date}, Me.GetTimesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetTimesCompleted when the call ends.
        ''' </summary>
        Private Sub OnGetTimesOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.GetTimesCompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result stays at index 0.
                RaiseEvent GetTimesCompleted(Me, New GetTimesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameter shape as SetReservationBlock, under its own SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SetTimes", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetTimes(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _Value As String, ByRef _Error As String)
            ' As with SetReservationBlock, the ByRef _Error sits at index 0 because the Sub has no
            ' return value.
            Dim results() As Object = Me.Invoke("SetTimes", New Object() {_Key, _AutoLoginGuid, _Value, _Error})
            ' Request index 3 and result index 0 both hold _Error.
            _Error = CType(results(0),String)
        End Sub
        
        ''' <summary>
        ''' _Error is ByVal here. The service's text arrives only through SetTimesCompleted.
        ''' </summary>
        Public Overloads Sub SetTimesAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _Value As String, ByVal _Error As String)
            ' Forwards with no user state.
            Me.SetTimesAsync(_Key, _AutoLoginGuid, _Value, _Error, Nothing)
        End Sub
        
        ''' <summary>
        ''' The order must match the blocking SetTimes.
        ''' </summary>
        Public Overloads Sub SetTimesAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _Value As String, ByVal _Error As String, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.SetTimesOperationCompleted Is Nothing) Then
                Me.SetTimesOperationCompleted = AddressOf Me.OnSetTimesOperationCompleted
            End If
            ' Returns at once. Faults arrive later in invokeArgs.Error.
            Me.InvokeAsync("SetTimes", New Object() {_Key, _AutoLoginGuid, _Value, _Error}, Me.SetTimesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises SetTimesCompleted when the call ends.
        ''' </summary>
        Private Sub OnSetTimesOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.SetTimesCompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' _Error stays at index 0.
                RaiseEvent SetTimesCompleted(Me, New SetTimesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' _Date is a Date value type, so a value is always sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteTimes", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DeleteTimes(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _Date As Date, ByRef _Error As String)
            ' Same index rule: _Error is the only output and is at index 0.
            Dim results() As Object = Me.Invoke("DeleteTimes", New Object() {_Key, _AutoLoginGuid, _Date, _Error})
            ' _Error goes out as request index 3 and comes back at result index 0.
            _Error = CType(results(0),String)
        End Sub
        
        ''' <summary>
        ''' _Error is ByVal here. The reply arrives only through DeleteTimesCompleted.
        ''' </summary>
        Public Overloads Sub DeleteTimesAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _Date As Date, ByVal _Error As String)
            ' Forwards with no user state.
            Me.DeleteTimesAsync(_Key, _AutoLoginGuid, _Date, _Error, Nothing)
        End Sub
        
        ''' <summary>
        ''' The order must match the blocking DeleteTimes.
        ''' </summary>
        Public Overloads Sub DeleteTimesAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _Date As Date, ByVal _Error As String, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.DeleteTimesOperationCompleted Is Nothing) Then
                Me.DeleteTimesOperationCompleted = AddressOf Me.OnDeleteTimesOperationCompleted
            End If
            ' Returns at once. The reply arrives through DeleteTimesCompleted.
            Me.InvokeAsync("DeleteTimes", New Object() {_Key, _AutoLoginGuid, _Date, _Error}, Me.DeleteTimesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises DeleteTimesCompleted when the call ends.
        ''' </summary>
        Private Sub OnDeleteTimesOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.DeleteTimesCompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' _Error stays at index 0.
                RaiseEvent DeleteTimesCompleted(Me, New DeleteTimesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAPAction for sending client log text. All three parameters are input only.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ClientLog", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ClientLog(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _Log As String)
            ' The log text goes out as one string parameter. No answer is read back.
            Me.Invoke("ClientLog", New Object() {_Key, _AutoLoginGuid, _Log})
        End Sub
        
        ''' <summary>
        ''' Forwards with no user state.
        ''' </summary>
        Public Overloads Sub ClientLogAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _Log As String)
            Me.ClientLogAsync(_Key, _AutoLoginGuid, _Log, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same three inputs as the blocking ClientLog.
        ''' </summary>
        Public Overloads Sub ClientLogAsync(ByVal _Key As String, ByVal _AutoLoginGuid As String, ByVal _Log As String, ByVal userState As Object)
            ' Creates the delegate on the first call only.
            If (Me.ClientLogOperationCompleted Is Nothing) Then
                Me.ClientLogOperationCompleted = AddressOf Me.OnClientLogOperationCompleted
            End If
            ' Returns at once. A failed upload shows up only as the Completed event's Error.
            Me.InvokeAsync("ClientLog", New Object() {_Key, _AutoLoginGuid, _Log}, Me.ClientLogOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises ClientLogCompleted when the call ends.
        ''' </summary>
        Private Sub OnClientLogOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.ClientLogCompletedEvent) Is Nothing) Then
                ' Casts back from Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No Results are passed on, because ClientLog has no outputs.
                RaiseEvent ClientLogCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call started with this same userState. A call started with Nothing
        ''' can only be matched by passing Nothing.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Only forwards. A caller holding a base-typed reference reaches the same base method
            ' directly, so both routes behave the same.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether the endpoint counts as a local service for the automatic credential
        ''' rule. Only the host name and port are checked.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and String.Empty count as not local, so no Uri is built for them.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Treated as remote, so the constructor marks credentials as explicit and the Url
                ' setter leaves them alone.
                Return false
            End If
            ' A string that is not an absolute URI throws here. Because of that, the constructor
            ' and the Url setter can both throw for such a value.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Both conditions hold: localhost in any letter case, on a port of 1024 or above.
                Return true
            End If
            ' Any other host, or localhost below port 1024, counts as not local.
            Return false
        End Function
    End Class
    
End Namespace
