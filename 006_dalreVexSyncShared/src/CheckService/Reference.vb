' Wraps a remote SOAP web service so the rest of the program can call its operations as ordinary
' methods, either blocking or in the event-based asynchronous style. Each operation has a blocking
' function that passes the method name and an argument array to the inherited Invoke and casts the
' first returned value. It also has a pair of Async overloads that start the same request through
' InvokeAsync, and a private completion handler that turns the library's completion arguments into
' a typed event. The endpoint is read from application settings in the constructor. A shared flag
' links the Url and UseDefaultCredentials properties, so the current user's default credentials,
' switched on automatically for a local endpoint, are dropped when the client is pointed somewhere
' else.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CheckService
    
    ''' <summary>
    ''' The binding namespace here is the same one every SoapDocumentMethod attribute below uses for
    ''' its request and response elements, so all of them have to agree with the service
    ''' description. DebuggerStepThrough makes the debugger step over these members instead of into
    ''' them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CheckSoap", [Namespace]:="http://alvenex.com/webservices/")>  _
    Public Class Check
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each operation has one cached completion callback. It is created on the first Async call
        ''' of that operation and reused afterwards, so repeated asynchronous calls do not allocate
        ''' a new delegate each time.
        ''' </summary>
        Private SerialMethodOperationCompleted As Threading.SendOrPostCallback
        
        Private CheckIdOperationCompleted As Threading.SendOrPostCallback
        
        Private CheckId2OperationCompleted As Threading.SendOrPostCallback
        
        Private CheckId3OperationCompleted As Threading.SendOrPostCallback
        
        Private CheckId4OperationCompleted As Threading.SendOrPostCallback
        
        Private CheckId5OperationCompleted As Threading.SendOrPostCallback
        
        Private CheckId6OperationCompleted As Threading.SendOrPostCallback
        
        Private CheckId7OperationCompleted As Threading.SendOrPostCallback
        
        Private RemoveIdOperationCompleted As Threading.SendOrPostCallback
        
        Private RemoveId2OperationCompleted As Threading.SendOrPostCallback
        
        Private RemoveId3OperationCompleted As Threading.SendOrPostCallback
        
        Private RemoveId4OperationCompleted As Threading.SendOrPostCallback
        
        Private RemoveId5OperationCompleted As Threading.SendOrPostCallback
        
        Private RemoveId6OperationCompleted As Threading.SendOrPostCallback
        
        Private RemoveId7OperationCompleted As Threading.SendOrPostCallback
        
        Private CheckVersionOperationCompleted As Threading.SendOrPostCallback
        
        Private RequestDemoOperationCompleted As Threading.SendOrPostCallback
        
        Private UpdateAccountOperationCompleted As Threading.SendOrPostCallback
        
        Private NotifyWebServiceQuotaReachedOperationCompleted As Threading.SendOrPostCallback
        
        Private NotifyWebServiceQuotaReached2OperationCompleted As Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials was chosen by a caller rather than switched on
        ''' automatically for a local endpoint. The Url setter may turn default credentials back off
        ''' only while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url setter below, which changes
            ' credentials only when the URL being replaced was a local one.
            Me.Url = My.MySettings.Default.dalreVex_Sync_Shared_CheckService_Check
            ' A local endpoint gets the current user's default credentials automatically; here
            ' local means host localhost on port 1024 or above. The flag is reset to False after
            ' the property assignment because the shadowed UseDefaultCredentials setter has just
            ' marked it True. Leaving it True would stop a later switch to a remote Url from
            ' clearing those credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint the credential setting counts as explicit from the start,
                ' so later Url changes never alter UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that moving the client off a local endpoint also removes the
        ''' default credentials the constructor turned on for it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are cleared only when all three conditions hold: the current URL is
                ' local, no caller has set UseDefaultCredentials, and the new value is not local.
                ' Moving from localhost port 8080 to a remote host clears them, while moving
                ' between two localhost ports keeps them. The old URL has to be tested before
                ' MyBase.Url is overwritten, which is why this check comes first.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False. Going
                    ' through the shadowed setter would mark the change as the caller's own
                    ' choice.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any assignment by a caller, True or False, is remembered
        ''' as explicit and is never undone by the Url setter.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised when the matching Async call finishes. Handlers receive
        ''' the result, any error, the cancellation flag and the userState given when the call
        ''' started. If no handler is attached, the completion is dropped silently.
        ''' </summary>
        Public Event SerialMethodCompleted As SerialMethodCompletedEventHandler
        
        Public Event CheckIdCompleted As CheckIdCompletedEventHandler
        
        Public Event CheckId2Completed As CheckId2CompletedEventHandler
        
        Public Event CheckId3Completed As CheckId3CompletedEventHandler
        
        Public Event CheckId4Completed As CheckId4CompletedEventHandler
        
        Public Event CheckId5Completed As CheckId5CompletedEventHandler
        
        Public Event CheckId6Completed As CheckId6CompletedEventHandler
        
        Public Event CheckId7Completed As CheckId7CompletedEventHandler
        
        Public Event RemoveIdCompleted As RemoveIdCompletedEventHandler
        
        Public Event RemoveId2Completed As RemoveId2CompletedEventHandler
        
        Public Event RemoveId3Completed As RemoveId3CompletedEventHandler
        
        Public Event RemoveId4Completed As RemoveId4CompletedEventHandler
        
        Public Event RemoveId5Completed As RemoveId5CompletedEventHandler
        
        Public Event RemoveId6Completed As RemoveId6CompletedEventHandler
        
        Public Event RemoveId7Completed As RemoveId7CompletedEventHandler
        
        Public Event CheckVersionCompleted As CheckVersionCompletedEventHandler
        
        Public Event RequestDemoCompleted As RequestDemoCompletedEventHandler
        
        Public Event UpdateAccountCompleted As UpdateAccountCompletedEventHandler
        
        Public Event NotifyWebServiceQuotaReachedCompleted As NotifyWebServiceQuotaReachedCompletedEventHandler
        
        Public Event NotifyWebServiceQuotaReached2Completed As NotifyWebServiceQuotaReached2CompletedEventHandler
        
        ''' <summary>
        ''' The attribute sets the SOAPAction header and selects document/literal wrapped style, so
        ''' each request is sent as a single element named after the operation that contains its
        ''' arguments. This operation takes no arguments and returns an integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/SerialMethod", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SerialMethod() As Integer
            ' Invoke finds the operation's metadata by this name, so the string must match the
            ' name of the method carrying the attribute. The empty Object array (upper bound -1)
            ' sends no arguments. A SOAP fault returned by the server surfaces as an exception
            ' from Invoke rather than as a return value.
            Dim results() As Object = Me.Invoke("SerialMethod", New Object(-1) {})
            ' Invoke returns the reply values in an array whose first element is the operation's
            ' return value. Because Option Strict is Off, CType converts the boxed value at run
            ' time, and a Nothing would become 0 here rather than raise an error.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Starts the call with no userState, so handlers see Nothing as UserState and cannot tell
        ''' this call apart from other SerialMethod calls by its state.
        ''' </summary>
        Public Overloads Sub SerialMethodAsync()
            Me.SerialMethodAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once while the request runs in the background, and the integer result arrives
        ''' through SerialMethodCompleted. The callback field is filled only when it is still empty,
        ''' which keeps one delegate per client instance.
        ''' </summary>
        Public Overloads Sub SerialMethodAsync(ByVal userState As Object)
            If (Me.SerialMethodOperationCompleted Is Nothing) Then
                Me.SerialMethodOperationCompleted = AddressOf Me.OnSerialMethodOperationCompleted
            End If
            Me.InvokeAsync("SerialMethod", New Object(-1) {}, Me.SerialMethodOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes, on the synchronization context captured when the call
        ''' started, which is the UI thread in a forms application. SerialMethodCompletedEvent is
        ''' the hidden backing delegate of the event. Testing it first avoids the cast and the
        ''' allocation when nobody is listening.
        ''' </summary>
        Private Sub OnSerialMethodOperationCompleted(ByVal arg As Object)
            If (Not (Me.SerialMethodCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The library's completion arguments carry the raw result array. They are wrapped
                ' again in the operation's own argument type, together with the error, the
                ' cancelled flag and the caller's userState.
                RaiseEvent SerialMethodCompleted(Me, New SerialMethodCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes two strings. Invoke serializes arguments by position against this method's
        ''' parameters, so input must come before sourcePath in the array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/CheckId", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckId(ByVal input As String, ByVal sourcePath As String) As String
            Dim results() As Object = Me.Invoke("CheckId", New Object() {input, sourcePath})
            ' The string reply is passed back unchanged. If the reply carries no value, the cast
            ' yields Nothing, so callers should be ready for Nothing as well as text.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CheckIdAsync(ByVal input As String, ByVal sourcePath As String)
            ' Passes Nothing as userState, so CheckIdCompleted handlers have no state of their own
            ' to match against.
            Me.CheckIdAsync(input, sourcePath, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the completion callback the first time it is needed, then queues the request with
        ''' both strings in the same order the blocking call uses. The method returns before the
        ''' server replies.
        ''' </summary>
        Public Overloads Sub CheckIdAsync(ByVal input As String, ByVal sourcePath As String, ByVal userState As Object)
            If (Me.CheckIdOperationCompleted Is Nothing) Then
                Me.CheckIdOperationCompleted = AddressOf Me.OnCheckIdOperationCompleted
            End If
            Me.InvokeAsync("CheckId", New Object() {input, sourcePath}, Me.CheckIdOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckIdOperationCompleted(ByVal arg As Object)
            ' Handlers are checked before the cast, so a completed call with no CheckIdCompleted
            ' subscribers does no further work.
            If (Not (Me.CheckIdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckIdCompleted(Me, New CheckIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single-argument operation. In wrapped style the request element for the argument takes
        ''' the parameter's name, input, so renaming the parameter changes what the service
        ''' receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/CheckId2", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckId2(ByVal input As String) As String
            ' The one-element array carries input as the only part of the wrapped request, and the
            ' first result is cast to String.
            Dim results() As Object = Me.Invoke("CheckId2", New Object() {input})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CheckId2Async(ByVal input As String)
            Me.CheckId2Async(input, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same asynchronous pattern as the other operations. The result string is delivered later
        ''' through CheckId2Completed, with userState passed back untouched.
        ''' </summary>
        Public Overloads Sub CheckId2Async(ByVal input As String, ByVal userState As Object)
            If (Me.CheckId2OperationCompleted Is Nothing) Then
                Me.CheckId2OperationCompleted = AddressOf Me.OnCheckId2OperationCompleted
            End If
            Me.InvokeAsync("CheckId2", New Object() {input}, Me.CheckId2OperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckId2OperationCompleted(ByVal arg As Object)
            ' Raises CheckId2Completed only when at least one handler is attached. Otherwise the
            ' completion is discarded.
            If (Not (Me.CheckId2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckId2Completed(Me, New CheckId2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same signature and result handling as CheckId2 but sends its own SOAPAction and
        ''' wrapper element, so the service can tell the two requests apart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/CheckId3", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckId3(ByVal input As String) As String
            ' The string result is returned as sent by the service. A fault or a transport failure
            ' is thrown from Invoke here instead of being returned.
            Dim results() As Object = Me.Invoke("CheckId3", New Object() {input})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CheckId3Async(ByVal input As String)
            Me.CheckId3Async(input, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts CheckId3 in the background. The cached callback routes completion to
        ''' OnCheckId3OperationCompleted, which turns it into the CheckId3Completed event.
        ''' </summary>
        Public Overloads Sub CheckId3Async(ByVal input As String, ByVal userState As Object)
            If (Me.CheckId3OperationCompleted Is Nothing) Then
                Me.CheckId3OperationCompleted = AddressOf Me.OnCheckId3OperationCompleted
            End If
            Me.InvokeAsync("CheckId3", New Object() {input}, Me.CheckId3OperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckId3OperationCompleted(ByVal arg As Object)
            ' The argument object arriving here is the library's InvokeCompletedEventArgs, and the
            ' cast relies on that.
            If (Not (Me.CheckId3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckId3Completed(Me, New CheckId3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' One string goes out and one string comes back, carried in a request element named after
        ''' this operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/CheckId4", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckId4(ByVal input As String) As String
            ' Arguments are boxed into an Object array because Invoke accepts any parameter list
            ' and matches it to this method's signature by position.
            Dim results() As Object = Me.Invoke("CheckId4", New Object() {input})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CheckId4Async(ByVal input As String)
            Me.CheckId4Async(input, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback field is shared by every CheckId4Async call on this instance, so all of
        ''' them report through the same handler and event.
        ''' </summary>
        Public Overloads Sub CheckId4Async(ByVal input As String, ByVal userState As Object)
            If (Me.CheckId4OperationCompleted Is Nothing) Then
                Me.CheckId4OperationCompleted = AddressOf Me.OnCheckId4OperationCompleted
            End If
            Me.InvokeAsync("CheckId4", New Object() {input}, Me.CheckId4OperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckId4OperationCompleted(ByVal arg As Object)
            ' A missing subscriber leaves the result unobserved, including any error the call
            ' produced.
            If (Not (Me.CheckId4CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckId4Completed(Me, New CheckId4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' String-in, string-out operation. The SOAPAction header and the element name both come
        ''' from the attribute and method name, not from any argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/CheckId5", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckId5(ByVal input As String) As String
            ' The blocking call holds the calling thread until the server replies or the client's
            ' timeout expires.
            Dim results() As Object = Me.Invoke("CheckId5", New Object() {input})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CheckId5Async(ByVal input As String)
            Me.CheckId5Async(input, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues CheckId5 without waiting. The userState given here comes back unchanged in
        ''' CheckId5Completed, so callers can match replies to requests.
        ''' </summary>
        Public Overloads Sub CheckId5Async(ByVal input As String, ByVal userState As Object)
            If (Me.CheckId5OperationCompleted Is Nothing) Then
                Me.CheckId5OperationCompleted = AddressOf Me.OnCheckId5OperationCompleted
            End If
            Me.InvokeAsync("CheckId5", New Object() {input}, Me.CheckId5OperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckId5OperationCompleted(ByVal arg As Object)
            ' Completion is forwarded only when CheckId5Completed has handlers.
            If (Not (Me.CheckId5CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckId5Completed(Me, New CheckId5CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a string and a DataSet. The DataSet is written into the request as XML, so its
        ''' tables and rows travel inside the SOAP body next to input.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/CheckId6", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckId6(ByVal input As String, ByVal ds As DataSet) As String
            ' Order matters: input fills the first parameter and ds the second.
            Dim results() As Object = Me.Invoke("CheckId6", New Object() {input, ds})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CheckId6Async(ByVal input As String, ByVal ds As DataSet)
            Me.CheckId6Async(input, ds, Nothing)
        End Sub
        
        ''' <summary>
        ''' The DataSet is captured in the argument array when the call is queued. Changing it
        ''' before the request has been serialized may change what is sent.
        ''' </summary>
        Public Overloads Sub CheckId6Async(ByVal input As String, ByVal ds As DataSet, ByVal userState As Object)
            If (Me.CheckId6OperationCompleted Is Nothing) Then
                Me.CheckId6OperationCompleted = AddressOf Me.OnCheckId6OperationCompleted
            End If
            Me.InvokeAsync("CheckId6", New Object() {input, ds}, Me.CheckId6OperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckId6OperationCompleted(ByVal arg As Object)
            ' Builds CheckId6CompletedEventArgs from the completed call only when a handler is
            ' subscribed.
            If (Not (Me.CheckId6CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckId6Completed(Me, New CheckId6CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same parameter shape as CheckId6, a string plus a DataSet sent as XML, but goes
        ''' to a different operation on the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/CheckId7", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckId7(ByVal input As String, ByVal ds As DataSet) As String
            ' The first element of the reply array is this operation's string result.
            Dim results() As Object = Me.Invoke("CheckId7", New Object() {input, ds})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CheckId7Async(ByVal input As String, ByVal ds As DataSet)
            Me.CheckId7Async(input, ds, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts CheckId7 asynchronously with both arguments. The reply arrives through
        ''' CheckId7Completed on the captured synchronization context.
        ''' </summary>
        Public Overloads Sub CheckId7Async(ByVal input As String, ByVal ds As DataSet, ByVal userState As Object)
            If (Me.CheckId7OperationCompleted Is Nothing) Then
                Me.CheckId7OperationCompleted = AddressOf Me.OnCheckId7OperationCompleted
            End If
            Me.InvokeAsync("CheckId7", New Object() {input, ds}, Me.CheckId7OperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckId7OperationCompleted(ByVal arg As Object)
            ' As with the other handlers, nothing is raised when CheckId7Completed has no
            ' subscribers.
            If (Not (Me.CheckId7CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckId7Completed(Me, New CheckId7CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one string and returns the service's string reply. It follows the same wrapped
        ''' document/literal layout as the Check operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/RemoveId", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveId(ByVal input As String) As String
            ' Invoke blocks until the reply or a fault arrives, and a fault is raised as an
            ' exception.
            Dim results() As Object = Me.Invoke("RemoveId", New Object() {input})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RemoveIdAsync(ByVal input As String)
            Me.RemoveIdAsync(input, Nothing)
        End Sub
        
        ''' <summary>
        ''' The completion callback is bound once per instance, then RemoveId is queued with input
        ''' and the optional userState.
        ''' </summary>
        Public Overloads Sub RemoveIdAsync(ByVal input As String, ByVal userState As Object)
            If (Me.RemoveIdOperationCompleted Is Nothing) Then
                Me.RemoveIdOperationCompleted = AddressOf Me.OnRemoveIdOperationCompleted
            End If
            Me.InvokeAsync("RemoveId", New Object() {input}, Me.RemoveIdOperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveIdOperationCompleted(ByVal arg As Object)
            ' RemoveIdCompleted is raised only when handlers exist. Otherwise the result and any
            ' error are dropped.
            If (Not (Me.RemoveIdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RemoveIdCompleted(Me, New RemoveIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' String-in, string-out. Only the operation name and SOAPAction separate it from RemoveId.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/RemoveId2", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveId2(ByVal input As String) As String
            ' A one-element argument array is sent as the single child of the wrapper element.
            Dim results() As Object = Me.Invoke("RemoveId2", New Object() {input})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RemoveId2Async(ByVal input As String)
            Me.RemoveId2Async(input, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of RemoveId2. The caller's userState is carried through to
        ''' RemoveId2Completed.
        ''' </summary>
        Public Overloads Sub RemoveId2Async(ByVal input As String, ByVal userState As Object)
            If (Me.RemoveId2OperationCompleted Is Nothing) Then
                Me.RemoveId2OperationCompleted = AddressOf Me.OnRemoveId2OperationCompleted
            End If
            Me.InvokeAsync("RemoveId2", New Object() {input}, Me.RemoveId2OperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveId2OperationCompleted(ByVal arg As Object)
            ' Completion arguments are rewrapped into RemoveId2CompletedEventArgs before the event
            ' is raised.
            If (Not (Me.RemoveId2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RemoveId2Completed(Me, New RemoveId2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Accepts one string and returns one string through the shared Invoke path.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/RemoveId3", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveId3(ByVal input As String) As String
            ' The operation name given to Invoke must match this method's name for the library to
            ' find its serialization settings.
            Dim results() As Object = Me.Invoke("RemoveId3", New Object() {input})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RemoveId3Async(ByVal input As String)
            Me.RemoveId3Async(input, Nothing)
        End Sub
        
        ''' <summary>
        ''' Reuses the cached RemoveId3 callback after the first call, then hands the request to
        ''' InvokeAsync.
        ''' </summary>
        Public Overloads Sub RemoveId3Async(ByVal input As String, ByVal userState As Object)
            If (Me.RemoveId3OperationCompleted Is Nothing) Then
                Me.RemoveId3OperationCompleted = AddressOf Me.OnRemoveId3OperationCompleted
            End If
            Me.InvokeAsync("RemoveId3", New Object() {input}, Me.RemoveId3OperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveId3OperationCompleted(ByVal arg As Object)
            ' Silently skips the event when there are no subscribers.
            If (Not (Me.RemoveId3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RemoveId3Completed(Me, New RemoveId3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Synchronous RemoveId4, whose result string is taken from the first reply value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/RemoveId4", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveId4(ByVal input As String) As String
            ' Errors come back as exceptions thrown from this call.
            Dim results() As Object = Me.Invoke("RemoveId4", New Object() {input})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RemoveId4Async(ByVal input As String)
            Me.RemoveId4Async(input, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues RemoveId4 and returns immediately. The result is read from
        ''' RemoveId4CompletedEventArgs in the event handler.
        ''' </summary>
        Public Overloads Sub RemoveId4Async(ByVal input As String, ByVal userState As Object)
            If (Me.RemoveId4OperationCompleted Is Nothing) Then
                Me.RemoveId4OperationCompleted = AddressOf Me.OnRemoveId4OperationCompleted
            End If
            Me.InvokeAsync("RemoveId4", New Object() {input}, Me.RemoveId4OperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveId4OperationCompleted(ByVal arg As Object)
            ' The cast to InvokeCompletedEventArgs depends on the library always passing that type
            ' to operation callbacks.
            If (Not (Me.RemoveId4CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RemoveId4Completed(Me, New RemoveId4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends input and returns the reply string, using the shared namespace for both request
        ''' and response elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/RemoveId5", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveId5(ByVal input As String) As String
            ' Wrapped parameter style puts input inside an element named after the operation.
            Dim results() As Object = Me.Invoke("RemoveId5", New Object() {input})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RemoveId5Async(ByVal input As String)
            Me.RemoveId5Async(input, Nothing)
        End Sub
        
        ''' <summary>
        ''' The asynchronous version passes the same argument array as the blocking call, plus the
        ''' callback and userState.
        ''' </summary>
        Public Overloads Sub RemoveId5Async(ByVal input As String, ByVal userState As Object)
            If (Me.RemoveId5OperationCompleted Is Nothing) Then
                Me.RemoveId5OperationCompleted = AddressOf Me.OnRemoveId5OperationCompleted
            End If
            Me.InvokeAsync("RemoveId5", New Object() {input}, Me.RemoveId5OperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveId5OperationCompleted(ByVal arg As Object)
            ' Raises RemoveId5Completed only for attached handlers.
            If (Not (Me.RemoveId5CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RemoveId5Completed(Me, New RemoveId5CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same one-string contract as the other Remove operations, addressed by its own
        ''' SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/RemoveId6", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveId6(ByVal input As String) As String
            ' Blocks the calling thread for the whole round trip.
            Dim results() As Object = Me.Invoke("RemoveId6", New Object() {input})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RemoveId6Async(ByVal input As String)
            Me.RemoveId6Async(input, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is assigned only while its field is still Nothing, so concurrent first
        ''' calls at worst assign the same handler twice.
        ''' </summary>
        Public Overloads Sub RemoveId6Async(ByVal input As String, ByVal userState As Object)
            If (Me.RemoveId6OperationCompleted Is Nothing) Then
                Me.RemoveId6OperationCompleted = AddressOf Me.OnRemoveId6OperationCompleted
            End If
            Me.InvokeAsync("RemoveId6", New Object() {input}, Me.RemoveId6OperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveId6OperationCompleted(ByVal arg As Object)
            ' No work is done past this check when RemoveId6Completed is unsubscribed.
            If (Not (Me.RemoveId6CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RemoveId6Completed(Me, New RemoveId6CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' String-in, string-out. The reply is cast from the first result element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/RemoveId7", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveId7(ByVal input As String) As String
            ' Invoke serializes input, sends the request and deserializes the response before this
            ' line returns.
            Dim results() As Object = Me.Invoke("RemoveId7", New Object() {input})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RemoveId7Async(ByVal input As String)
            Me.RemoveId7Async(input, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts RemoveId7 in the background. The outcome, including any error or cancellation,
        ''' arrives in RemoveId7Completed.
        ''' </summary>
        Public Overloads Sub RemoveId7Async(ByVal input As String, ByVal userState As Object)
            If (Me.RemoveId7OperationCompleted Is Nothing) Then
                Me.RemoveId7OperationCompleted = AddressOf Me.OnRemoveId7OperationCompleted
            End If
            Me.InvokeAsync("RemoveId7", New Object() {input}, Me.RemoveId7OperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveId7OperationCompleted(ByVal arg As Object)
            ' The error, cancelled flag and userState are copied from the library arguments into
            ' the typed event arguments.
            If (Not (Me.RemoveId7CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RemoveId7Completed(Me, New RemoveId7CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' In wrapped style the request element takes the parameter's name, so the capitalised
        ''' Version is the element name the service receives and must keep this spelling.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/CheckVersion", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckVersion(ByVal Version As String) As String
            ' The single version string is the only argument, and the reply is returned as a
            ' string.
            Dim results() As Object = Me.Invoke("CheckVersion", New Object() {Version})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CheckVersionAsync(ByVal Version As String)
            Me.CheckVersionAsync(Version, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues CheckVersion and returns. The answer is read later from CheckVersionCompleted.
        ''' </summary>
        Public Overloads Sub CheckVersionAsync(ByVal Version As String, ByVal userState As Object)
            If (Me.CheckVersionOperationCompleted Is Nothing) Then
                Me.CheckVersionOperationCompleted = AddressOf Me.OnCheckVersionOperationCompleted
            End If
            Me.InvokeAsync("CheckVersion", New Object() {Version}, Me.CheckVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckVersionOperationCompleted(ByVal arg As Object)
            ' Raises CheckVersionCompleted only when at least one handler is attached.
            If (Not (Me.CheckVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckVersionCompleted(Me, New CheckVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends four strings in one request. Their positions in the argument array must follow the
        ''' parameter order program, accountCode, customerName, emailAddress.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/RequestDemo", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RequestDemo(ByVal program As String, ByVal accountCode As String, ByVal customerName As String, ByVal emailAddress As String) As String
            ' All four values become separate child elements of the wrapper. Nothing values are
            ' sent as empty or omitted elements, depending on the serializer.
            Dim results() As Object = Me.Invoke("RequestDemo", New Object() {program, accountCode, customerName, emailAddress})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RequestDemoAsync(ByVal program As String, ByVal accountCode As String, ByVal customerName As String, ByVal emailAddress As String)
            Me.RequestDemoAsync(program, accountCode, customerName, emailAddress, Nothing)
        End Sub
        
        ''' <summary>
        ''' The asynchronous form keeps the same four-argument order as the blocking call and adds
        ''' the callback and userState.
        ''' </summary>
        Public Overloads Sub RequestDemoAsync(ByVal program As String, ByVal accountCode As String, ByVal customerName As String, ByVal emailAddress As String, ByVal userState As Object)
            If (Me.RequestDemoOperationCompleted Is Nothing) Then
                Me.RequestDemoOperationCompleted = AddressOf Me.OnRequestDemoOperationCompleted
            End If
            Me.InvokeAsync("RequestDemo", New Object() {program, accountCode, customerName, emailAddress}, Me.RequestDemoOperationCompleted, userState)
        End Sub
        
        Private Sub OnRequestDemoOperationCompleted(ByVal arg As Object)
            ' Raises RequestDemoCompleted with the reply string once the request finishes, if
            ' anyone is listening.
            If (Not (Me.RequestDemoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RequestDemoCompleted(Me, New RequestDemoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one string and returns the service's string reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/UpdateAccount", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateAccount(ByVal input As String) As String
            ' The name passed to Invoke matches this method, so the library serializes input
            ' according to the attribute above.
            Dim results() As Object = Me.Invoke("UpdateAccount", New Object() {input})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub UpdateAccountAsync(ByVal input As String)
            Me.UpdateAccountAsync(input, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts UpdateAccount without blocking, and the callback is cached for later calls.
        ''' </summary>
        Public Overloads Sub UpdateAccountAsync(ByVal input As String, ByVal userState As Object)
            If (Me.UpdateAccountOperationCompleted Is Nothing) Then
                Me.UpdateAccountOperationCompleted = AddressOf Me.OnUpdateAccountOperationCompleted
            End If
            Me.InvokeAsync("UpdateAccount", New Object() {input}, Me.UpdateAccountOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateAccountOperationCompleted(ByVal arg As Object)
            ' Unsubscribed completions of UpdateAccount are discarded without building event
            ' arguments.
            If (Not (Me.UpdateAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateAccountCompleted(Me, New UpdateAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' One string goes out and the string result is returned. Like every operation here, it
        ''' runs over the same endpoint and credentials as the rest of the client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/NotifyWebServiceQuotaReached", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NotifyWebServiceQuotaReached(ByVal input As String) As String
            ' Blocks until the service answers, and a fault is thrown as an exception.
            Dim results() As Object = Me.Invoke("NotifyWebServiceQuotaReached", New Object() {input})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub NotifyWebServiceQuotaReachedAsync(ByVal input As String)
            Me.NotifyWebServiceQuotaReachedAsync(input, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the notification in the background, with userState passed through to the
        ''' completion event.
        ''' </summary>
        Public Overloads Sub NotifyWebServiceQuotaReachedAsync(ByVal input As String, ByVal userState As Object)
            If (Me.NotifyWebServiceQuotaReachedOperationCompleted Is Nothing) Then
                Me.NotifyWebServiceQuotaReachedOperationCompleted = AddressOf Me.OnNotifyWebServiceQuotaReachedOperationCompleted
            End If
            Me.InvokeAsync("NotifyWebServiceQuotaReached", New Object() {input}, Me.NotifyWebServiceQuotaReachedOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotifyWebServiceQuotaReachedOperationCompleted(ByVal arg As Object)
            ' The event fires only when NotifyWebServiceQuotaReachedCompleted has handlers.
            If (Not (Me.NotifyWebServiceQuotaReachedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NotifyWebServiceQuotaReachedCompleted(Me, New NotifyWebServiceQuotaReachedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as NotifyWebServiceQuotaReached but addressed to a separate operation name
        ''' and SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alvenex.com/webservices/NotifyWebServiceQuotaReached2", RequestNamespace:="http://alvenex.com/webservices/", ResponseNamespace:="http://alvenex.com/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NotifyWebServiceQuotaReached2(ByVal input As String) As String
            ' The first element of the reply array is cast to the returned string.
            Dim results() As Object = Me.Invoke("NotifyWebServiceQuotaReached2", New Object() {input})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub NotifyWebServiceQuotaReached2Async(ByVal input As String)
            Me.NotifyWebServiceQuotaReached2Async(input, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the callback on first use and sends input asynchronously.
        ''' </summary>
        Public Overloads Sub NotifyWebServiceQuotaReached2Async(ByVal input As String, ByVal userState As Object)
            If (Me.NotifyWebServiceQuotaReached2OperationCompleted Is Nothing) Then
                Me.NotifyWebServiceQuotaReached2OperationCompleted = AddressOf Me.OnNotifyWebServiceQuotaReached2OperationCompleted
            End If
            Me.InvokeAsync("NotifyWebServiceQuotaReached2", New Object() {input}, Me.NotifyWebServiceQuotaReached2OperationCompleted, userState)
        End Sub
        
        Private Sub OnNotifyWebServiceQuotaReached2OperationCompleted(ByVal arg As Object)
            ' This is the last of the completion handlers, and like the others it rewraps the
            ' library arguments into the operation's own type before raising the event.
            If (Not (Me.NotifyWebServiceQuotaReached2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NotifyWebServiceQuotaReached2Completed(Me, New NotifyWebServiceQuotaReached2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Makes the base class's protected CancelAsync public, so callers can cancel a pending
        ''' asynchronous call by passing the same userState object they gave when starting it.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at a local endpoint. The constructor and the Url setter use
        ''' the answer to decide on automatic default credentials.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty string count as not local and are rejected before parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes the Uri constructor throw, and the
            ' exception reaches whoever set the Url.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions are required. localhost:8080 counts as local, but plain localhost
            ' over http uses port 80 and does not. The host is compared as text ignoring case, so
            ' LOCALHOST matches but a numeric loopback address does not.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
