' Wraps a set of remote SOAP operations as .NET calls by extending SoapHttpClientProtocol. Each
' operation is offered three ways: a blocking method that hands its arguments to Invoke, a pair of
' Async overloads that hand them to InvokeAsync, and a private callback that turns the finished
' call into a typed Completed event. Arguments travel as an Object array whose order must match
' the declared parameters, and replies come back as an Object array whose first element is the
' return value. The methods share only one lazily created callback delegate per operation and the
' subscribers of each Completed event. A caller must therefore attach its handler before starting
' an Async call, or the result is dropped.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DalreVexService
    
    Partial Public Class FormServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The attribute fixes the SOAPAction value, the namespace of the wrapper elements and
        ''' document/literal wrapped encoding. Each parameter's XmlElement attribute gives no name,
        ''' so the parameter name itself becomes the element name on the wire, and renaming a
        ''' parameter changes the request the service receives. arg3_intSpecified is not written as
        ''' an element; it follows the XmlSerializer Specified convention, so passing arg3_int = 5
        ''' with False leaves the integer element out entirely.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:Authenticate", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Authenticate(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke blocks until the reply arrives and looks up this method's metadata by the
            ' name string, so the string must equal the method name exactly. Values are matched to
            ' parameters by position, so the array order mirrors the parameter list with the flag
            ' included. A SOAP fault or transport failure surfaces here as an exception rather
            ' than as a return value.
            Dim results() As Object = Me.Invoke("Authenticate", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified})
            ' Element zero of the reply array holds the unqualified "return" element, cast to the
            ' String the signature declares.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload for callers that need no token; it passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub AuthenticateAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            ' Passing Nothing means completions started this way cannot be told apart by token,
            ' and CancelAsync cannot single one of them out.
            Me.AuthenticateAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without blocking; userState comes back unchanged in the Completed event
        ''' and is the key CancelAsync uses to abort this particular call.
        ''' </summary>
        Public Overloads Sub AuthenticateAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            ' The callback delegate is built on first use and reused by every later Authenticate
            ' call, so this test runs each time but assigns only once.
            If (Me.AuthenticateOperationCompleted Is Nothing) Then
                Me.AuthenticateOperationCompleted = AddressOf Me.OnAuthenticateOperationCompleted
            End If
            ' InvokeAsync returns at once and later runs the delegate through the synchronization
            ' context captured here, so a call started on a UI thread reports back on that thread.
            ' The argument array must keep the same order as in the blocking method.
            Me.InvokeAsync("Authenticate", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified}, Me.AuthenticateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the raw completion from InvokeAsync and relays it as the typed
        ''' AuthenticateCompleted event.
        ''' </summary>
        Private Sub OnAuthenticateOperationCompleted(ByVal arg As Object)
            ' AuthenticateCompletedEvent is Visual Basic's implicit backing field for the
            ' AuthenticateCompleted event; with no subscribers it is Nothing, and the reply,
            ' including any error, is discarded without notice.
            If (Not (Me.AuthenticateCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs, which is why the
                ' plain Object can be cast directly.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied across unchanged, so a failed
                ' or cancelled call still raises the event and the handler must check Error and
                ' Cancelled before reading the result.
                RaiseEvent AuthenticateCompleted(Me, New AuthenticateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same binding settings as Authenticate, but all four arguments are strings with no
        ''' Specified flags, so nothing here switches an element on or off.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getSMSKeyList", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getSMSKeyList(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Four values, arg0 through arg3, matched by position; the name string must stay equal
            ' to the method name for Invoke's lookup.
            Dim results() As Object = Me.Invoke("getSMSKeyList", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            ' The reply's first element is the return string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getSMSKeyListAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.getSMSKeyListAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getSMSKeyList without blocking; userState identifies this call in the event and
        ''' for CancelAsync.
        ''' </summary>
        Public Overloads Sub getSMSKeyListAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' Each operation has its own delegate field, so replies of different operations never
            ' share a callback or raise each other's events.
            If (Me.getSMSKeyListOperationCompleted Is Nothing) Then
                Me.getSMSKeyListOperationCompleted = AddressOf Me.OngetSMSKeyListOperationCompleted
            End If
            ' The array order here must match the blocking method's array, since both feed the
            ' same serializer metadata.
            Me.InvokeAsync("getSMSKeyList", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getSMSKeyListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays the finished getSMSKeyList call as the getSMSKeyListCompleted event.
        ''' </summary>
        Private Sub OngetSMSKeyListOperationCompleted(ByVal arg As Object)
            ' With no subscriber on getSMSKeyListCompleted the reply is dropped, errors included.
            If (Not (Me.getSMSKeyListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array, Error, Cancelled flag and token pass straight into the
                ' typed event arguments.
                RaiseEvent getSMSKeyListCompleted(Me, New getSMSKeyListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getFormsInfo mixes an optional integer among strings: arg4_intSpecified follows arg4_int
        ''' and decides whether that integer is sent, while arg5 and arg6 come after it in the
        ''' element order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormsInfo", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormsInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Eight values go in. Tracing the positions: arg0 to arg3 at indexes 0 to 3, arg4_int
            ' at 4, its flag at 5, arg5 at 6 and arg6 at 7. Moving the flag would shift every
            ' later value onto the wrong parameter.
            Dim results() As Object = Me.Invoke("getFormsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String})
            ' Element zero of the reply is the returned string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState; all eight values, flag included, pass through
        ''' unchanged.
        ''' </summary>
        Public Overloads Sub getFormsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String)
            Me.getFormsInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getFormsInfo without blocking; the argument list mirrors the blocking method plus
        ''' the trailing token.
        ''' </summary>
        Public Overloads Sub getFormsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal userState As Object)
            ' Lazily creates the getFormsInfo callback once and reuses it for later calls.
            If (Me.getFormsInfoOperationCompleted Is Nothing) Then
                Me.getFormsInfoOperationCompleted = AddressOf Me.OngetFormsInfoOperationCompleted
            End If
            ' The array must keep the eight-value order used by the blocking call, with the flag
            ' at index 5.
            Me.InvokeAsync("getFormsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String}, Me.getFormsInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays the finished getFormsInfo call as the getFormsInfoCompleted event.
        ''' </summary>
        Private Sub OngetFormsInfoOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the reply, including any error, is discarded.
            If (Not (Me.getFormsInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives Error and Cancelled alongside Results and must check them
                ' before using the result.
                RaiseEvent getFormsInfoCompleted(Me, New getFormsInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getFormTemplate2 takes only two strings and has no optional integer, so its arrays have
        ''' just two elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormTemplate2", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormTemplate2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Two values by position; the name string must match the method name for Invoke's
            ' lookup.
            Dim results() As Object = Me.Invoke("getFormTemplate2", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' Element zero of the reply is the returned string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getFormTemplate2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            Me.getFormTemplate2Async(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getFormTemplate2 without blocking; userState comes back in the event and keys
        ''' CancelAsync.
        ''' </summary>
        Public Overloads Sub getFormTemplate2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' The delegate is built once on first use and then reused.
            If (Me.getFormTemplate2OperationCompleted Is Nothing) Then
                Me.getFormTemplate2OperationCompleted = AddressOf Me.OngetFormTemplate2OperationCompleted
            End If
            ' The same two values in the same order as the blocking call.
            Me.InvokeAsync("getFormTemplate2", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.getFormTemplate2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays the finished getFormTemplate2 call as its Completed event.
        ''' </summary>
        Private Sub OngetFormTemplate2OperationCompleted(ByVal arg As Object)
            ' No subscriber means the result and any error are dropped.
            If (Not (Me.getFormTemplate2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getFormTemplate2Completed(Me, New getFormTemplate2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getFormDataNew has the same shape as Authenticate: three strings, then an integer whose
        ''' presence on the wire follows arg3_intSpecified.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormDataNew", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormDataNew(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Five values, with the flag at index 4 directly after the integer it controls.
            Dim results() As Object = Me.Invoke("getFormDataNew", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified})
            ' Element zero of the reply is the returned string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getFormDataNewAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            Me.getFormDataNewAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getFormDataNew without blocking; userState identifies this call.
        ''' </summary>
        Public Overloads Sub getFormDataNewAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            ' Lazily creates the getFormDataNew callback once.
            If (Me.getFormDataNewOperationCompleted Is Nothing) Then
                Me.getFormDataNewOperationCompleted = AddressOf Me.OngetFormDataNewOperationCompleted
            End If
            ' The array order must match the blocking call, with the flag at index 4.
            Me.InvokeAsync("getFormDataNew", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified}, Me.getFormDataNewOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays the finished getFormDataNew call as its Completed event.
        ''' </summary>
        Private Sub OngetFormDataNewOperationCompleted(ByVal arg As Object)
            ' No subscriber means the reply is discarded without notice.
            If (Not (Me.getFormDataNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getFormDataNewCompleted(Me, New getFormDataNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' updateDispatchStatus is a Sub that returns its result through ByRef parameters. [return]
        ''' is bracketed because Return is a keyword, and both [return] and returnSpecified are
        ''' outputs filled from the reply rather than values sent. The optional integer arg1_int is
        ''' sent only when arg1_intSpecified is True.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:updateDispatchStatus", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub updateDispatchStatus(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg1_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Only the four input values go into the array, with the flag at index 2. The ByRef
            ' outputs are not part of the request.
            Dim results() As Object = Me.Invoke("updateDispatchStatus", New Object() {arg0_java_lang_String, arg1_int, arg1_intSpecified, arg2_java_lang_String})
            ' Element zero of the reply carries the integer return element.
            [return] = CType(results(0),Integer)
            ' Element one carries the Specified flag for that integer. When it is False the reply
            ' had no number, and [return] should not be treated as one.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' Forwards with Nothing as userState; the async form has no ByRef outputs, because results
        ''' arrive through the event instead.
        ''' </summary>
        Public Overloads Sub updateDispatchStatusAsync(ByVal arg0_java_lang_String As String, ByVal arg1_int As Integer, ByVal arg1_intSpecified As Boolean, ByVal arg2_java_lang_String As String)
            Me.updateDispatchStatusAsync(arg0_java_lang_String, arg1_int, arg1_intSpecified, arg2_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts updateDispatchStatus without blocking; the caller reads the outcome from
        ''' updateDispatchStatusCompleted rather than from ByRef parameters.
        ''' </summary>
        Public Overloads Sub updateDispatchStatusAsync(ByVal arg0_java_lang_String As String, ByVal arg1_int As Integer, ByVal arg1_intSpecified As Boolean, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            ' The callback delegate is created once and reused.
            If (Me.updateDispatchStatusOperationCompleted Is Nothing) Then
                Me.updateDispatchStatusOperationCompleted = AddressOf Me.OnupdateDispatchStatusOperationCompleted
            End If
            ' The same four inputs in the same order as the blocking call, flag at index 2.
            Me.InvokeAsync("updateDispatchStatus", New Object() {arg0_java_lang_String, arg1_int, arg1_intSpecified, arg2_java_lang_String}, Me.updateDispatchStatusOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays the finished updateDispatchStatus call as its Completed event.
        ''' </summary>
        Private Sub OnupdateDispatchStatusOperationCompleted(ByVal arg As Object)
            ' No subscriber means the outcome and any error are lost.
            If (Not (Me.updateDispatchStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results here is the same reply array the blocking call reads, so the integer
                ' sits at index 0 and its Specified flag at index 1.
                RaiseEvent updateDispatchStatusCompleted(Me, New updateDispatchStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getNoticesInfo takes four strings and then an optional integer whose element is sent
        ''' only when arg4_intSpecified is True.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getNoticesInfo", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getNoticesInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
            System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Six values go in: strings at indexes 0 to 3, the integer at 4 and its flag at 5.
            Dim results() As Object = Me.Invoke("getNoticesInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified})
            ' Element zero of the reply is the returned string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getNoticesInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean)
            Me.getNoticesInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getNoticesInfo without blocking; userState identifies this call for the event and
        ''' CancelAsync.
        ''' </summary>
        Public Overloads Sub getNoticesInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal userState As Object)
            ' Lazily creates the getNoticesInfo callback once.
            If (Me.getNoticesInfoOperationCompleted Is Nothing) Then
                Me.getNoticesInfoOperationCompleted = AddressOf Me.OngetNoticesInfoOperationCompleted
            End If
            ' The array order must match the blocking call, with the flag at index 5.
            Me.InvokeAsync("getNoticesInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified}, Me.getNoticesInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays the finished getNoticesInfo call as its Completed event.
        ''' </summary>
        Private Sub OngetNoticesInfoOperationCompleted(ByVal arg As Object)
            ' No subscriber means the reply is discarded, errors included.
            If (Not (Me.getNoticesInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getNoticesInfoCompleted(Me, New getNoticesInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getRecordKeyByDateRange2 and getRecordKeyByDateRange3 have identical four-string
        ''' signatures and differ only in their names. When one is copied into the other, the
        ''' attribute action, the Invoke string and the InvokeAsync string must all change together.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getRecordKeyByDateRange2", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getRecordKeyByDateRange2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Four string values by position; the name string must equal the method name.
            Dim results() As Object = Me.Invoke("getRecordKeyByDateRange2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            ' Element zero of the reply is the returned string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getRecordKeyByDateRange2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.getRecordKeyByDateRange2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getRecordKeyByDateRange2 without blocking; userState identifies this call.
        ''' </summary>
        Public Overloads Sub getRecordKeyByDateRange2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' The delegate is built once and reused for later calls.
            If (Me.getRecordKeyByDateRange2OperationCompleted Is Nothing) Then
                Me.getRecordKeyByDateRange2OperationCompleted = AddressOf Me.OngetRecordKeyByDateRange2OperationCompleted
            End If
            ' The same four values in the same order as the blocking call.
            Me.InvokeAsync("getRecordKeyByDateRange2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getRecordKeyByDateRange2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays the finished getRecordKeyByDateRange2 call as its Completed event.
        ''' </summary>
        Private Sub OngetRecordKeyByDateRange2OperationCompleted(ByVal arg As Object)
            ' No subscriber means the reply is dropped.
            If (Not (Me.getRecordKeyByDateRange2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getRecordKeyByDateRange2Completed(Me, New getRecordKeyByDateRange2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same binding and argument layout as getRecordKeyByDateRange2, but this is a separate
        ''' remote operation with its own action name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getRecordKeyByDateRange3", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getRecordKeyByDateRange3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Four string values by position, sent under the getRecordKeyByDateRange3 name.
            Dim results() As Object = Me.Invoke("getRecordKeyByDateRange3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            ' Element zero of the reply is the returned string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getRecordKeyByDateRange3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.getRecordKeyByDateRange3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getRecordKeyByDateRange3 without blocking; userState comes back in the event.
        ''' </summary>
        Public Overloads Sub getRecordKeyByDateRange3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' Lazily creates this operation's own callback, kept apart from the
            ' getRecordKeyByDateRange2 callback.
            If (Me.getRecordKeyByDateRange3OperationCompleted Is Nothing) Then
                Me.getRecordKeyByDateRange3OperationCompleted = AddressOf Me.OngetRecordKeyByDateRange3OperationCompleted
            End If
            ' The same four values and order as the blocking call.
            Me.InvokeAsync("getRecordKeyByDateRange3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getRecordKeyByDateRange3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays the finished getRecordKeyByDateRange3 call as its Completed event.
        ''' </summary>
        Private Sub OngetRecordKeyByDateRange3OperationCompleted(ByVal arg As Object)
            ' No subscriber means the reply, including any error, is discarded.
            If (Not (Me.getRecordKeyByDateRange3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler gets Results, Error, Cancelled and the caller's token unchanged and
                ' must check Error before using Results.
                RaiseEvent getRecordKeyByDateRange3Completed(Me, New getRecordKeyByDateRange3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
