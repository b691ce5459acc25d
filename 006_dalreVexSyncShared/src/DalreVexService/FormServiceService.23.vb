' Client-side SOAP proxy members that call remote operations over HTTP, each offered as a blocking
' call and as an event-based asynchronous call. A blocking method passes its arguments, in
' declaration order, to the inherited Invoke. Invoke builds a document/literal wrapped request
' from the method's own attributes and returns the decoded response values, the first of which is
' the single String result. An asynchronous method stores a completion callback in a per-operation
' field on first use and passes the same argument array to InvokeAsync; that callback later wraps
' the outcome in operation-specific event arguments and raises the matching Completed event. Each
' integer argument travels with a companion Boolean that decides whether the integer is written
' into the request at all.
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
        ''' Completion callback for the listDispatch operation, run by the InvokeAsync machinery; it
        ''' receives the outcome as a plain Object and turns it into the typed event arguments that
        ''' listDispatchCompleted subscribers expect.
        ''' </summary>
        Private Sub OnlistDispatchOperationCompleted(ByVal arg As Object)
            ' listDispatchCompletedEvent is the backing delegate Visual Basic creates for the
            ' listDispatchCompleted event. It is Nothing while no handler is attached, so the cast
            ' and the event-args allocation are skipped when nobody would receive them.
            If (Not (Me.listDispatchCompletedEvent) Is Nothing) Then
                ' The callback is handed to InvokeAsync as a SendOrPostCallback, so its argument
                ' is an InvokeCompletedEventArgs; any other object here would make CType throw
                ' InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded unchanged. A handler
                ' therefore learns of a failed or cancelled call through these values, not through
                ' an exception thrown from this callback.
                RaiseEvent listDispatchCompleted(Me, New listDispatchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The first attribute argument becomes the SOAPAction header. Wrapped style puts the
        ''' parameters inside an element named after the method in the request namespace, and
        ''' Literal use writes them without SOAP encoding type attributes. The Unqualified forms
        ''' write each parameter and the 'return' element without a namespace. Invoke finds these
        ''' attributes through the method name it is given, so that name must match this function's
        ''' name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:autoDeleteFormData", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function autoDeleteFormData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke blocks until the response arrives. The array order must match the parameter
            ' order above, because values are mapped to parameter elements by position. A SOAP
            ' fault from the server surfaces as an exception from this call, so the return line is
            ' not reached in that case.
            Dim results() As Object = Me.Invoke("autoDeleteFormData", New Object() {arg0_java_lang_String})
            ' The first and only out value is the decoded 'return' element, cast back to String.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload that starts the call with Nothing as user state, so the completion
        ''' event's UserState cannot tell concurrent calls of this operation apart.
        ''' </summary>
        Public Overloads Sub autoDeleteFormDataAsync(ByVal arg0_java_lang_String As String)
            Me.autoDeleteFormDataAsync(arg0_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request and returns at once; the outcome arrives only through the
        ''' autoDeleteFormDataCompleted event. userState comes back unchanged as the event's
        ''' UserState and is the token that CancelAsync uses to find this call.
        ''' </summary>
        Public Overloads Sub autoDeleteFormDataAsync(ByVal arg0_java_lang_String As String, ByVal userState As Object)
            ' The callback delegate is created once and cached in its field, so every later call
            ' reuses the same SendOrPostCallback instead of allocating a new one.
            If (Me.autoDeleteFormDataOperationCompleted Is Nothing) Then
                Me.autoDeleteFormDataOperationCompleted = AddressOf Me.OnautoDeleteFormDataOperationCompleted
            End If
            ' InvokeAsync posts the callback through the synchronization context captured when the
            ' call starts. With a UI context, the Completed event is therefore raised on the
            ' thread that started the call.
            Me.InvokeAsync("autoDeleteFormData", New Object() {arg0_java_lang_String}, Me.autoDeleteFormDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Skips all work when no handler is attached. Otherwise it wraps the
        ''' InvokeCompletedEventArgs in autoDeleteFormDataCompletedEventArgs and raises the event
        ''' with this proxy as sender.
        ''' </summary>
        Private Sub OnautoDeleteFormDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.autoDeleteFormDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent autoDeleteFormDataCompleted(Me, New autoDeleteFormDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' arg5_intSpecified carries XmlIgnore, so it never becomes an element itself; under the
        ''' XmlSerializer naming convention it decides whether arg5_int is written. For example,
        ''' arg5_int = 7 with arg5_intSpecified = False sends no arg5_int element, while True sends
        ''' &lt;arg5_int&gt;7&lt;/arg5_int&gt;.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:validateFormDataInfoNew", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function validateFormDataInfoNew(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The array holds eight entries because each Specified flag takes a slot right after
            ' its integer, mirroring the parameter list. Dropping or moving the flag would shift
            ' every later value, so arg6_java_lang_String would be bound to the wrong parameter.
            Dim results() As Object = Me.Invoke("validateFormDataInfoNew", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards all eight values plus Nothing as user state. A caller who wants arg5_int sent
        ''' must also pass arg5_intSpecified = True here.
        ''' </summary>
        Public Overloads Sub validateFormDataInfoNewAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal arg6_java_lang_String As String)
            Me.validateFormDataInfoNewAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Begins the validateFormDataInfoNew request without blocking; the String result is read
        ''' later from the validateFormDataInfoNewCompleted event arguments.
        ''' </summary>
        Public Overloads Sub validateFormDataInfoNewAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal arg6_java_lang_String As String, ByVal userState As Object)
            If (Me.validateFormDataInfoNewOperationCompleted Is Nothing) Then
                Me.validateFormDataInfoNewOperationCompleted = AddressOf Me.OnvalidateFormDataInfoNewOperationCompleted
            End If
            ' The value array must keep the same order and length as the one the blocking
            ' validateFormDataInfoNew builds, because both are bound to the same method
            ' description, looked up by name.
            Me.InvokeAsync("validateFormDataInfoNew", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_java_lang_String}, Me.validateFormDataInfoNewOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the validateFormDataInfoNew request finishes, fails or is cancelled. It raises
        ''' validateFormDataInfoNewCompleted only if a handler is attached at that moment, so a
        ''' handler attached after completion never sees this result.
        ''' </summary>
        Private Sub OnvalidateFormDataInfoNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.validateFormDataInfoNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent validateFormDataInfoNewCompleted(Me, New validateFormDataInfoNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five string parameters and no integers, so there are no Specified flags and the wrapper
        ''' carries one element per parameter that has a value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDispatchListByAccount", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDispatchListByAccount(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Sends the five strings in parameter order and blocks until the response is decoded.
            Dim results() As Object = Me.Invoke("getDispatchListByAccount", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts getDispatchListByAccount with Nothing as user state by delegating to the
        ''' six-argument overload.
        ''' </summary>
        Public Overloads Sub getDispatchListByAccountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String)
            Me.getDispatchListByAccountAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form; the String result is delivered later through
        ''' getDispatchListByAccountCompleted, along with this userState.
        ''' </summary>
        Public Overloads Sub getDispatchListByAccountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal userState As Object)
            If (Me.getDispatchListByAccountOperationCompleted Is Nothing) Then
                Me.getDispatchListByAccountOperationCompleted = AddressOf Me.OngetDispatchListByAccountOperationCompleted
            End If
            ' Reuses the cached getDispatchListByAccount callback, so every outstanding call of
            ' this operation reports through the same completion method.
            Me.InvokeAsync("getDispatchListByAccount", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String}, Me.getDispatchListByAccountOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getDispatchListByAccount; it repackages the outcome, including
        ''' any Error or Cancelled flag, as getDispatchListByAccountCompletedEventArgs.
        ''' </summary>
        Private Sub OngetDispatchListByAccountOperationCompleted(ByVal arg As Object)
            If (Not (Me.getDispatchListByAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDispatchListByAccountCompleted(Me, New getDispatchListByAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three integer parameters each have their own XmlIgnore Specified flag, so any
        ''' combination of them can be left out of the request. For example, arg4_intSpecified =
        ''' True, arg5_intSpecified = False and arg6_intSpecified = True writes arg4_int and
        ''' arg6_int but no arg5_int element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getLookupTableData", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getLookupTableData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg6_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Ten values in parameter order: four strings, then three integer-and-flag pairs. The
            ' flags only control serialization, so the server receives at most seven parameter
            ' elements.
            Dim results() As Object = Me.Invoke("getLookupTableData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified, arg6_int, arg6_intSpecified})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Under Option Strict Off, an Integer passed where a flag is expected converts silently
        ''' (nonzero becomes True). The value-then-flag order of each pair therefore has to be
        ''' followed by hand when calling this overload.
        ''' </summary>
        Public Overloads Sub getLookupTableDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean)
            Me.getLookupTableDataAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified, arg6_int, arg6_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous start for getLookupTableData; it returns immediately and reports through
        ''' getLookupTableDataCompleted.
        ''' </summary>
        Public Overloads Sub getLookupTableDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean, ByVal userState As Object)
            If (Me.getLookupTableDataOperationCompleted Is Nothing) Then
                Me.getLookupTableDataOperationCompleted = AddressOf Me.OngetLookupTableDataOperationCompleted
            End If
            ' Uses the same ten-value layout as the blocking call, so both paths produce the same
            ' request for the same arguments.
            Me.InvokeAsync("getLookupTableData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified, arg6_int, arg6_intSpecified}, Me.getLookupTableDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getLookupTableData; it does nothing unless a
        ''' getLookupTableDataCompleted handler is attached, and otherwise forwards the outcome
        ''' unchanged.
        ''' </summary>
        Private Sub OngetLookupTableDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.getLookupTableDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getLookupTableDataCompleted(Me, New getLookupTableDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Six strings, then two integer-and-flag pairs. arg6_intSpecified and arg7_intSpecified
        ''' independently decide whether arg6_int and arg7_int are sent, and an integer whose flag
        ''' is False is left out whatever its value, even when it is nonzero.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:updateLookupTableData3", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function updateLookupTableData3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg6_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg7_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg7_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Ten values: each flag sits right after its integer, at indexes 7 and 9, following
            ' the integers at 6 and 8.
            Dim results() As Object = Me.Invoke("updateLookupTableData3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified, arg7_int, arg7_intSpecified})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Delegates to the eleven-argument overload with Nothing as user state, keeping the same
        ''' value-then-flag order.
        ''' </summary>
        Public Overloads Sub updateLookupTableData3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean, ByVal arg7_int As Integer, ByVal arg7_intSpecified As Boolean)
            Me.updateLookupTableData3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified, arg7_int, arg7_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of updateLookupTableData3; the String result is delivered later
        ''' through updateLookupTableData3Completed.
        ''' </summary>
        Public Overloads Sub updateLookupTableData3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean, ByVal arg7_int As Integer, ByVal arg7_intSpecified As Boolean, ByVal userState As Object)
            If (Me.updateLookupTableData3OperationCompleted Is Nothing) Then
                Me.updateLookupTableData3OperationCompleted = AddressOf Me.OnupdateLookupTableData3OperationCompleted
            End If
            ' The argument array mirrors the blocking updateLookupTableData3 exactly, since both
            ' are bound by the operation name to the same parameter list.
            Me.InvokeAsync("updateLookupTableData3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified, arg7_int, arg7_intSpecified}, Me.updateLookupTableData3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for updateLookupTableData3; it builds
        ''' updateLookupTableData3CompletedEventArgs only when a handler is attached.
        ''' </summary>
        Private Sub OnupdateLookupTableData3OperationCompleted(ByVal arg As Object)
            If (Not (Me.updateLookupTableData3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent updateLookupTableData3Completed(Me, New updateLookupTableData3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' One optional integer, arg3_int, whose presence in the request depends on
        ''' arg3_intSpecified; passing False sends only the three strings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getWssByProjectForm", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getWssByProjectForm(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Five values: three strings, then the integer at index 3 and its flag at index 4.
            Dim results() As Object = Me.Invoke("getWssByProjectForm", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts getWssByProjectForm with Nothing as user state by delegating to the six-argument
        ''' overload.
        ''' </summary>
        Public Overloads Sub getWssByProjectFormAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            Me.getWssByProjectFormAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form; the String result arrives later through getWssByProjectFormCompleted.
        ''' </summary>
        Public Overloads Sub getWssByProjectFormAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            If (Me.getWssByProjectFormOperationCompleted Is Nothing) Then
                Me.getWssByProjectFormOperationCompleted = AddressOf Me.OngetWssByProjectFormOperationCompleted
            End If
            ' Same five-value layout as the blocking getWssByProjectForm, so the flag at index 4
            ' governs arg3_int on this path as well.
            Me.InvokeAsync("getWssByProjectForm", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified}, Me.getWssByProjectFormOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getWssByProjectForm; it forwards Results, Error, Cancelled and
        ''' UserState into getWssByProjectFormCompletedEventArgs.
        ''' </summary>
        Private Sub OngetWssByProjectFormOperationCompleted(ByVal arg As Object)
            If (Not (Me.getWssByProjectFormCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getWssByProjectFormCompleted(Me, New getWssByProjectFormCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Seven strings, then two optional integers. Compared with updateLookupTableData3, it
        ''' sends one more string before the integers, so the integer parameters are numbered arg7
        ''' and arg8 here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:updateLookupTableData2", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function updateLookupTableData2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg7_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg7_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg8_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg8_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Eleven values: the flags sit at indexes 8 and 10, each right after its integer at 7
            ' and 9.
            Dim results() As Object = Me.Invoke("updateLookupTableData2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_int, arg7_intSpecified, arg8_int, arg8_intSpecified})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Delegates to the twelve-argument overload with Nothing as user state.
        ''' </summary>
        Public Overloads Sub updateLookupTableData2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal arg7_int As Integer, ByVal arg7_intSpecified As Boolean, ByVal arg8_int As Integer, ByVal arg8_intSpecified As Boolean)
            Me.updateLookupTableData2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_int, arg7_intSpecified, arg8_int, arg8_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of updateLookupTableData2; the String result is delivered later
        ''' through updateLookupTableData2Completed.
        ''' </summary>
        Public Overloads Sub updateLookupTableData2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal arg7_int As Integer, ByVal arg7_intSpecified As Boolean, ByVal arg8_int As Integer, ByVal arg8_intSpecified As Boolean, ByVal userState As Object)
            If (Me.updateLookupTableData2OperationCompleted Is Nothing) Then
                Me.updateLookupTableData2OperationCompleted = AddressOf Me.OnupdateLookupTableData2OperationCompleted
            End If
            ' The eleven-value array must stay in step with the blocking updateLookupTableData2,
            ' because both are bound to the same parameter list by operation name.
            Me.InvokeAsync("updateLookupTableData2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_int, arg7_intSpecified, arg8_int, arg8_intSpecified}, Me.updateLookupTableData2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for updateLookupTableData2; it raises
        ''' updateLookupTableData2Completed only if a handler is attached when the call finishes.
        ''' </summary>
        Private Sub OnupdateLookupTableData2OperationCompleted(ByVal arg As Object)
            If (Not (Me.updateLookupTableData2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent updateLookupTableData2Completed(Me, New updateLookupTableData2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four string parameters and no integers, so no Specified flags are involved. As with
        ''' every operation here, the reply is a single String read from the 'return' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormRecordCount2", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormRecordCount2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Sends the four strings in parameter order and blocks until the reply is decoded.
            Dim results() As Object = Me.Invoke("getFormRecordCount2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts getFormRecordCount2 with Nothing as user state by delegating to the five-argument
        ''' overload.
        ''' </summary>
        Public Overloads Sub getFormRecordCount2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.getFormRecordCount2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form; the String result arrives later through getFormRecordCount2Completed,
        ''' and userState identifies this call there and to CancelAsync.
        ''' </summary>
        Public Overloads Sub getFormRecordCount2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            If (Me.getFormRecordCount2OperationCompleted Is Nothing) Then
                Me.getFormRecordCount2OperationCompleted = AddressOf Me.OngetFormRecordCount2OperationCompleted
            End If
            ' Reuses the cached callback, so every outstanding getFormRecordCount2 call completes
            ' through OngetFormRecordCount2OperationCompleted.
            Me.InvokeAsync("getFormRecordCount2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getFormRecordCount2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getFormRecordCount2; it skips the cast and the event-args
        ''' allocation when no handler is attached.
        ''' </summary>
        Private Sub OngetFormRecordCount2OperationCompleted(ByVal arg As Object)
            If (Not (Me.getFormRecordCount2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is this proxy instance, so one handler shared across several proxies
                ' can tell them apart by sender.
                RaiseEvent getFormRecordCount2Completed(Me, New getFormRecordCount2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
