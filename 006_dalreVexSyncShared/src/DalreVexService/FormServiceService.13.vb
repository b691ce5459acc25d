' Calls a set of remote SOAP operations over HTTP, and offers each one in three forms: a blocking
' method, a pair of async overloads, and a private completion callback. The blocking method passes
' its arguments to the inherited Invoke and returns the first deserialized result. The async
' overloads start the same operation through InvokeAsync and return at once. The callback turns
' the finished call into a typed event. Each operation keeps one cached callback delegate per
' client instance, created on first async use. Option Strict Off lets the Object results be
' narrowed with CType unchecked, so a wrong result type surfaces only as a run-time cast failure.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DalreVexService
    
    Partial Public Class FormServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The attribute sets the SOAP action and the message shape. With Literal use and the
        ''' Wrapped style, the arguments travel as child elements of one wrapper element named after
        ''' the operation, and the answer comes back inside a response wrapper. Unqualified form
        ''' keeps each argument element free of a namespace prefix. getAccounts sends three strings
        ''' in their declared order and returns the string held in the element named return.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getAccounts", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAccounts(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_melvariaAdminEmail As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_melvariaAdminPassword As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_reqID As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke finds this method by the name string to read its SOAP metadata, so the string
            ' must match the method name exactly. The serializer pairs array entries with
            ' parameters by position, so swapping the first two entries would send each value
            ' under the other's element name. The call blocks until the HTTP response arrives and
            ' throws on a SOAP fault or transport error.
            Dim results() As Object = Me.Invoke("getAccounts", New Object() {arg0_melvariaAdminEmail, arg1_melvariaAdminPassword, arg2_reqID})
            ' results holds one entry per output of the method, and this method's only output is
            ' the return string, so index 0 is the whole answer.
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState, so a completion handler cannot tell this call apart from
        ''' other getAccounts calls started the same way.
        ''' </summary>
        Public Overloads Sub getAccountsAsync(ByVal arg0_melvariaAdminEmail As String, ByVal arg1_melvariaAdminPassword As String, ByVal arg2_reqID As String)
            Me.getAccountsAsync(arg0_melvariaAdminEmail, arg1_melvariaAdminPassword, arg2_reqID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call and returns without waiting. A failure of the remote call is reported
        ''' through the Error value of the completion event rather than thrown from here.
        ''' </summary>
        Public Overloads Sub getAccountsAsync(ByVal arg0_melvariaAdminEmail As String, ByVal arg1_melvariaAdminPassword As String, ByVal arg2_reqID As String, ByVal userState As Object)
            ' The delegate is created only on the first async call and then kept in the field, so
            ' later calls on this instance reuse the same callback instead of allocating a new
            ' one.
            If (Me.getAccountsOperationCompleted Is Nothing) Then
                Me.getAccountsOperationCompleted = AddressOf Me.OngetAccountsOperationCompleted
            End If
            ' userState travels with the call and comes back unchanged in the event args. A caller
            ' with several getAccounts calls in flight uses it to match each result to its
            ' request.
            Me.InvokeAsync("getAccounts", New Object() {arg0_melvariaAdminEmail, arg1_melvariaAdminPassword, arg2_reqID}, Me.getAccountsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes, posted to the synchronization context captured when the
        ''' call started, such as a UI thread, so handlers can touch that context's objects
        ''' directly.
        ''' </summary>
        Private Sub OngetAccountsOperationCompleted(ByVal arg As Object)
            ' getAccountsCompletedEvent is the hidden delegate field Visual Basic creates for the
            ' event. Testing it first skips building event args when no handler is attached, and
            ' the result is then simply dropped.
            If (Not (Me.getAccountsCompletedEvent) Is Nothing) Then
                ' The object carries the result array, any error, the cancelled flag and the user
                ' state supplied at start.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four values are forwarded as they are, so a handler must look at Error and
                ' Cancelled before relying on the result.
                RaiseEvent getAccountsCompleted(Me, New getAccountsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' updateSynRecordStateFinish sends four strings, named arg0_java_lang_String through
        ''' arg3_java_lang_String on the wire, and returns one string. It uses the same wrapped
        ''' literal layout as getAccounts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:updateSynRecordStateFinish", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function updateSynRecordStateFinish(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Four entries, one per wire element, in parameter order.
            Dim results() As Object = Me.Invoke("updateSynRecordStateFinish", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Convenience overload that forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub updateSynRecordStateFinishAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.updateSynRecordStateFinishAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches its callback lazily in a field shared by every async call of this operation on
        ''' the same client instance.
        ''' </summary>
        Public Overloads Sub updateSynRecordStateFinishAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            If (Me.updateSynRecordStateFinishOperationCompleted Is Nothing) Then
                Me.updateSynRecordStateFinishOperationCompleted = AddressOf Me.OnupdateSynRecordStateFinishOperationCompleted
            End If
            ' The array order must match the blocking method, because InvokeAsync serializes it
            ' the same way.
            Me.InvokeAsync("updateSynRecordStateFinish", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.updateSynRecordStateFinishOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises updateSynRecordStateFinishCompleted only when a handler is attached, wrapping the
        ''' base class's completion data in the operation's own event args type.
        ''' </summary>
        Private Sub OnupdateSynRecordStateFinishOperationCompleted(ByVal arg As Object)
            If (Not (Me.updateSynRecordStateFinishCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent updateSynRecordStateFinishCompleted(Me, New updateSynRecordStateFinishCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' listDispatch2 takes two integers, and each has a Boolean partner marked XmlIgnore. Under
        ''' the XmlSerializer convention for names ending in Specified, the partner is never sent as
        ''' an element. It only decides whether the matching integer element is written. Passing
        ''' False leaves the integer out, so the service can tell "not given" from zero.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:listDispatch2", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function listDispatch2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg2_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The array has seven entries, although at most five elements are sent, because the
            ' Specified flags ride along as inputs. Example: arg2_int 5 with its flag True, and
            ' arg3_int 9 with its flag False, sends arg2_int as 5 and omits arg3_int, so the 9
            ' never reaches the service.
            Dim results() As Object = Me.Invoke("listDispatch2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified, arg4_java_lang_String})
            ' The reply is a single string taken from the return element.
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState. The Specified flags are passed through unchanged, so they
        ''' must be set here just as for the blocking call.
        ''' </summary>
        Public Overloads Sub listDispatch2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_java_lang_String As String)
            Me.listDispatch2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified, arg4_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts listDispatch2 without blocking and delivers the string through
        ''' listDispatch2Completed.
        ''' </summary>
        Public Overloads Sub listDispatch2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_java_lang_String As String, ByVal userState As Object)
            If (Me.listDispatch2OperationCompleted Is Nothing) Then
                Me.listDispatch2OperationCompleted = AddressOf Me.OnlistDispatch2OperationCompleted
            End If
            ' Same seven entries in the same order as the blocking call. Each integer must stay
            ' directly before its own flag.
            Me.InvokeAsync("listDispatch2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified, arg4_java_lang_String}, Me.listDispatch2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Hands the finished listDispatch2 call to any listDispatch2Completed handlers, with the
        ''' results, error, cancellation flag and user state.
        ''' </summary>
        Private Sub OnlistDispatch2OperationCompleted(ByVal arg As Object)
            If (Not (Me.listDispatch2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent listDispatch2Completed(Me, New listDispatch2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' checkAccount is a Sub: its answer comes back through two ByRef parameters instead of a
        ''' return value. The response element named return maps to [return]. returnSpecified,
        ''' marked XmlIgnore, reports whether that element was present, following the same Specified
        ''' convention used for the optional integers.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:checkAccount", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub checkAccount(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Only the three input strings go into the request. The ByRef outputs are filled from
            ' the response, not sent.
            Dim results() As Object = Me.Invoke("checkAccount", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String})
            ' results(0) is the integer from the return element and results(1) is its Specified
            ' flag, so the index order follows the order of the ByRef parameters.
            [return] = CType(results(0),Integer)
            ' When the flag comes back False, the response had no return element, and the integer
            ' in [return] is not a value sent by the service. Callers should test this flag before
            ' using the number.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub checkAccountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String)
            Me.checkAccountAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' The async form has no ByRef parameters to fill. Both the integer and its flag arrive
        ''' later inside the results carried by checkAccountCompleted.
        ''' </summary>
        Public Overloads Sub checkAccountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            If (Me.checkAccountOperationCompleted Is Nothing) Then
                Me.checkAccountOperationCompleted = AddressOf Me.OncheckAccountOperationCompleted
            End If
            ' Sends the same three strings as the blocking call, in the same order.
            Me.InvokeAsync("checkAccount", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String}, Me.checkAccountOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises checkAccountCompleted. The event args receive the whole results array, which for
        ''' this operation holds two values rather than one.
        ''' </summary>
        Private Sub OncheckAccountOperationCompleted(ByVal arg As Object)
            If (Not (Me.checkAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent checkAccountCompleted(Me, New checkAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' listDispatch3 extends the listDispatch2 shape to eight possible wire elements. It has
        ''' three optional integers (arg2, arg3 and arg5), each gated by its Specified partner, plus
        ''' five strings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:listDispatch3", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function listDispatch3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg2_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg7_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Eleven entries, with each optional integer followed directly by its flag, matching
            ' the declaration. Example: with the arg2 and arg3 flags True and arg5_intSpecified
            ' False, seven elements are sent (two integers and five strings), and arg5_int is
            ' omitted whatever its value.
            Dim results() As Object = Me.Invoke("listDispatch3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_java_lang_String, arg7_java_lang_String})
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState, with every flag passed through.
        ''' </summary>
        Public Overloads Sub listDispatch3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal arg6_java_lang_String As String, ByVal arg7_java_lang_String As String)
            Me.listDispatch3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_java_lang_String, arg7_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the same lazy callback caching as the other operations.
        ''' </summary>
        Public Overloads Sub listDispatch3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal arg6_java_lang_String As String, ByVal arg7_java_lang_String As String, ByVal userState As Object)
            If (Me.listDispatch3OperationCompleted Is Nothing) Then
                Me.listDispatch3OperationCompleted = AddressOf Me.OnlistDispatch3OperationCompleted
            End If
            ' The serializer pairs values with parameters by position, so this eleven-entry order
            ' must stay identical to the declaration and to the blocking call.
            Me.InvokeAsync("listDispatch3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_java_lang_String, arg7_java_lang_String}, Me.listDispatch3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises listDispatch3Completed with the string result, error, cancellation flag and user
        ''' state when a handler is attached.
        ''' </summary>
        Private Sub OnlistDispatch3OperationCompleted(ByVal arg As Object)
            If (Not (Me.listDispatch3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent listDispatch3Completed(Me, New listDispatch3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getAccountInfo sends four strings and returns one string from the return element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getAccountInfo", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAccountInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Four entries in parameter order.
            Dim results() As Object = Me.Invoke("getAccountInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub getAccountInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.getAccountInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getAccountInfo asynchronously. Its outcome is reported only through
        ''' getAccountInfoCompleted.
        ''' </summary>
        Public Overloads Sub getAccountInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            If (Me.getAccountInfoOperationCompleted Is Nothing) Then
                Me.getAccountInfoOperationCompleted = AddressOf Me.OngetAccountInfoOperationCompleted
            End If
            Me.InvokeAsync("getAccountInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getAccountInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getAccountInfoCompleted when a handler is attached; otherwise the finished call
        ''' is dropped.
        ''' </summary>
        Private Sub OngetAccountInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.getAccountInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getAccountInfoCompleted(Me, New getAccountInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' downloadViewDataCompleted is itself a remote operation taking two strings and returning
        ''' one. Its async form therefore raises an event named downloadViewDataCompletedCompleted:
        ''' one "Completed" comes from the operation name and one from the async pattern.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:downloadViewDataCompleted", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function downloadViewDataCompleted(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Two entries in parameter order.
            Dim results() As Object = Me.Invoke("downloadViewDataCompleted", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub downloadViewDataCompletedAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            Me.downloadViewDataCompletedAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the operation asynchronously and reuses the callback cached in
        ''' downloadViewDataCompletedOperationCompleted.
        ''' </summary>
        Public Overloads Sub downloadViewDataCompletedAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            If (Me.downloadViewDataCompletedOperationCompleted Is Nothing) Then
                Me.downloadViewDataCompletedOperationCompleted = AddressOf Me.OndownloadViewDataCompletedOperationCompleted
            End If
            Me.InvokeAsync("downloadViewDataCompleted", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.downloadViewDataCompletedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises downloadViewDataCompletedCompleted with the forwarded completion data when a
        ''' handler is attached.
        ''' </summary>
        Private Sub OndownloadViewDataCompletedOperationCompleted(ByVal arg As Object)
            If (Not (Me.downloadViewDataCompletedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent downloadViewDataCompletedCompleted(Me, New downloadViewDataCompletedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getProjectKeyByWsID sends one string and returns one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getProjectKeyByWsID", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectKeyByWsID(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' A one-entry array: the single input string.
            Dim results() As Object = Me.Invoke("getProjectKeyByWsID", New Object() {arg0_java_lang_String})
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub getProjectKeyByWsIDAsync(ByVal arg0_java_lang_String As String)
            Me.getProjectKeyByWsIDAsync(arg0_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getProjectKeyByWsID asynchronously through the cached callback.
        ''' </summary>
        Public Overloads Sub getProjectKeyByWsIDAsync(ByVal arg0_java_lang_String As String, ByVal userState As Object)
            If (Me.getProjectKeyByWsIDOperationCompleted Is Nothing) Then
                Me.getProjectKeyByWsIDOperationCompleted = AddressOf Me.OngetProjectKeyByWsIDOperationCompleted
            End If
            Me.InvokeAsync("getProjectKeyByWsID", New Object() {arg0_java_lang_String}, Me.getProjectKeyByWsIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getProjectKeyByWsIDCompleted when a handler is attached.
        ''' </summary>
        Private Sub OngetProjectKeyByWsIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.getProjectKeyByWsIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getProjectKeyByWsIDCompleted(Me, New getProjectKeyByWsIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getProjectFormsInfo has seven possible wire elements: six strings and one optional
        ''' integer, arg4_int, gated by arg4_intSpecified.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getProjectFormsInfo", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectFormsInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Eight entries, with the flag directly after its integer. Example: arg4_int 3 with
            ' the flag True sends all seven elements. With the flag False it sends six, and the 3
            ' is discarded.
            Dim results() As Object = Me.Invoke("getProjectFormsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String})
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState, passing the integer and its flag through unchanged.
        ''' </summary>
        Public Overloads Sub getProjectFormsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String)
            Me.getProjectFormsInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getProjectFormsInfo asynchronously through its cached callback.
        ''' </summary>
        Public Overloads Sub getProjectFormsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal userState As Object)
            If (Me.getProjectFormsInfoOperationCompleted Is Nothing) Then
                Me.getProjectFormsInfoOperationCompleted = AddressOf Me.OngetProjectFormsInfoOperationCompleted
            End If
            ' Same eight entries, in the same order as the blocking call.
            Me.InvokeAsync("getProjectFormsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String}, Me.getProjectFormsInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getProjectFormsInfoCompleted with the forwarded completion data when a handler is
        ''' attached.
        ''' </summary>
        Private Sub OngetProjectFormsInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.getProjectFormsInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getProjectFormsInfoCompleted(Me, New getProjectFormsInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' getGMapsInfo sends four strings and returns one string from the return element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getGMapsInfo", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getGMapsInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Four entries in parameter order, under an operation name that matches the method
            ' name.
            Dim results() As Object = Me.Invoke("getGMapsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub getGMapsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.getGMapsInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts getGMapsInfo asynchronously, creating its callback delegate on first use.
        ''' </summary>
        Public Overloads Sub getGMapsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            If (Me.getGMapsInfoOperationCompleted Is Nothing) Then
                Me.getGMapsInfoOperationCompleted = AddressOf Me.OngetGMapsInfoOperationCompleted
            End If
            ' The cached delegate points at OngetGMapsInfoOperationCompleted, which receives the
            ' InvokeCompletedEventArgs when the call ends.
            Me.InvokeAsync("getGMapsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getGMapsInfoOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
