' Wraps a set of remote SOAP operations as ordinary Visual Basic calls, inheriting the HTTP
' transport, serialization and fault handling from SoapHttpClientProtocol. Each operation comes in
' up to three forms. A blocking function packs its arguments into an array, calls Invoke and
' returns the first result as a String. An Async overload without userState forwards Nothing to
' the overload that takes one. That fuller overload lazily creates a completion delegate, starts
' InvokeAsync and relies on a private On...OperationCompleted handler to turn the library's
' InvokeCompletedEventArgs into a typed Completed event. The only state the methods share is those
' cached delegates and the event subscriptions.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DalreVexService

    Partial Public Class FormServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Document/literal wrapped binding: the request body is one element named after the
        ''' operation in the given request namespace, with one child per parameter in declaration
        ''' order. Because of the Unqualified form, those children carry no namespace, and the
        ''' reply's value is read from an element named "return". The first argument is the
        ''' SOAPAction header. This overload takes eighteen strings plus one Boolean paired with its
        ''' own Specified flag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:createNewAccount", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function createNewAccount(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg7_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg8_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg9_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg10_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg11_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg12_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg13_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg14_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg15_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg16_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg17_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg18_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg18_booleanSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke finds this method's serialization metadata by the name given as a string, so
            ' the literal must match the function name; renaming one without the other breaks the
            ' call at run time. The array must list every declared parameter in declaration order,
            ' including the XmlIgnore'd Specified flag. The serializer reads that flag to decide
            ' whether to write arg18_boolean at all: with False, the Boolean is left out even if
            ' it is True.
            Dim results() As Object = Me.Invoke("createNewAccount", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_java_lang_String, arg8_java_lang_String, arg9_java_lang_String, arg10_java_lang_String, arg11_java_lang_String, arg12_java_lang_String, arg13_java_lang_String, arg14_java_lang_String, arg15_java_lang_String, arg16_java_lang_String, arg17_java_lang_String, arg18_boolean, arg18_booleanSpecified})
            ' Invoke returns the deserialized return values with the "return" element at index 0.
            ' A SOAP fault surfaces as an exception from Invoke before this line, so nothing here
            ' checks for errors.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Convenience overload that starts the same call with no userState. The caller then cannot
        ''' tell this call apart from others in the Completed event or cancel it individually.
        ''' </summary>
        Public Overloads Sub createNewAccountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal arg7_java_lang_String As String, ByVal arg8_java_lang_String As String, ByVal arg9_java_lang_String As String, ByVal arg10_java_lang_String As String, ByVal arg11_java_lang_String As String, ByVal arg12_java_lang_String As String, ByVal arg13_java_lang_String As String, ByVal arg14_java_lang_String As String, ByVal arg15_java_lang_String As String, ByVal arg16_java_lang_String As String, ByVal arg17_java_lang_String As String, ByVal arg18_boolean As Boolean, ByVal arg18_booleanSpecified As Boolean)
            Me.createNewAccountAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_java_lang_String, arg8_java_lang_String, arg9_java_lang_String, arg10_java_lang_String, arg11_java_lang_String, arg12_java_lang_String, arg13_java_lang_String, arg14_java_lang_String, arg15_java_lang_String, arg16_java_lang_String, arg17_java_lang_String, arg18_boolean, arg18_booleanSpecified, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the call without blocking and returns at once. userState comes back in the
        ''' Completed event's UserState. When it is not Nothing, the protocol base class uses it as
        ''' the key for CancelAsync, so two pending calls must not share the same non-Nothing value.
        ''' </summary>
        Public Overloads Sub createNewAccountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal arg7_java_lang_String As String, ByVal arg8_java_lang_String As String, ByVal arg9_java_lang_String As String, ByVal arg10_java_lang_String As String, ByVal arg11_java_lang_String As String, ByVal arg12_java_lang_String As String, ByVal arg13_java_lang_String As String, ByVal arg14_java_lang_String As String, ByVal arg15_java_lang_String As String, ByVal arg16_java_lang_String As String, ByVal arg17_java_lang_String As String, ByVal arg18_boolean As Boolean, ByVal arg18_booleanSpecified As Boolean, ByVal userState As Object)
            ' Creates the callback delegate on the first asynchronous call only and reuses it
            ' afterwards, so every createNewAccount call completes through the same handler
            ' instance.
            If (Me.createNewAccountOperationCompleted Is Nothing) Then
                Me.createNewAccountOperationCompleted = AddressOf Me.OncreateNewAccountOperationCompleted
            End If
            ' Same name-matching and argument-order rules as the synchronous path apply here. The
            ' base class runs the callback through the synchronization context captured when this
            ' call starts, so a call made from a UI thread is reported back on that thread.
            Me.InvokeAsync("createNewAccount", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_java_lang_String, arg8_java_lang_String, arg9_java_lang_String, arg10_java_lang_String, arg11_java_lang_String, arg12_java_lang_String, arg13_java_lang_String, arg14_java_lang_String, arg15_java_lang_String, arg16_java_lang_String, arg17_java_lang_String, arg18_boolean, arg18_booleanSpecified}, Me.createNewAccountOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion handler shared by every asynchronous createNewAccount call. It receives the
        ''' library's untyped completion arguments and adapts them to the class's own event-argument
        ''' type.
        ''' </summary>
        Private Sub OncreateNewAccountOperationCompleted(ByVal arg As Object)
            ' Tests the event's hidden backing delegate so that, with no subscribers, no cast or
            ' argument object is made. RaiseEvent would also do nothing in that case.
            If (Not (Me.createNewAccountCompletedEvent) Is Nothing) Then
                ' InvokeAsync always reports completion with an InvokeCompletedEventArgs, so this
                ' cast relies on the handler being used only as the callback passed to
                ' InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes results, error, cancellation flag and user state through unchanged. A
                ' failed or cancelled call still raises the event, so subscribers have to inspect
                ' Error and Cancelled before trusting the results.
                RaiseEvent createNewAccountCompleted(Me, New createNewAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes two strings and one Integer paired with a Specified flag. When arg2_intSpecified
        ''' is False, the request has no arg2_int element. For example, (a, b, 5, False) sends only
        ''' the two strings, and the 5 never reaches the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getWsIDList3", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function getWsIDList3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg2_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The flag sits right after the Integer it governs, matching the parameter list.
            ' Moving or dropping it shifts every later value into the wrong parameter.
            Dim results() As Object = Me.Invoke("getWsIDList3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified})
            ' Returns the service's reply text as-is; any parsing of it is left to the caller.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Forwards to the userState overload with Nothing, giving a call that cannot be cancelled
        ''' individually by key.
        ''' </summary>
        Public Overloads Sub getWsIDList3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean)
            Me.getWsIDList3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, Nothing)
        End Sub

        ''' <summary>
        ''' Non-blocking form of getWsIDList3; a non-Nothing userState must be unique among calls
        ''' still pending on this instance.
        ''' </summary>
        Public Overloads Sub getWsIDList3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal userState As Object)
            ' Builds the getWsIDList3 callback once and caches it for later asynchronous calls.
            If (Me.getWsIDList3OperationCompleted Is Nothing) Then
                Me.getWsIDList3OperationCompleted = AddressOf Me.OngetWsIDList3OperationCompleted
            End If
            ' Argument array mirrors the synchronous call exactly, Specified flag included, so
            ' both paths put the same request on the wire.
            Me.InvokeAsync("getWsIDList3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified}, Me.getWsIDList3OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Adapts the untyped completion object into getWsIDList3CompletedEventArgs for
        ''' subscribers.
        ''' </summary>
        Private Sub OngetWsIDList3OperationCompleted(ByVal arg As Object)
            ' Skips all work when nothing has subscribed to getWsIDList3Completed.
            If (Not (Me.getWsIDList3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the event even when the call failed or was cancelled; Error and Cancelled
                ' carry that outcome.
                RaiseEvent getWsIDList3Completed(Me, New getWsIDList3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Eight parameters. The Integer and its Specified flag sit in the middle, as fourth and
        ''' fifth values after four strings, and two more strings follow them. Only arg4_int is
        ''' optional on the wire; every string is always written as an element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getLookupTablesInfo", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function getLookupTablesInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Array order follows the signature: four strings, the Integer, its flag, then the
            ' last two strings. Putting the flag after the last strings would misalign the
            ' serializer's parameter mapping.
            Dim results() As Object = Me.Invoke("getLookupTablesInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String})
            ' The first result is the "return" element's text, cast straight to String.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Forwards with Nothing as userState, keeping the same argument order as the full
        ''' overload.
        ''' </summary>
        Public Overloads Sub getLookupTablesInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String)
            Me.getLookupTablesInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String, Nothing)
        End Sub

        ''' <summary>
        ''' Asynchronous getLookupTablesInfo; results arrive only through the
        ''' getLookupTablesInfoCompleted event.
        ''' </summary>
        Public Overloads Sub getLookupTablesInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal userState As Object)
            ' First asynchronous call creates and caches the completion delegate; later calls
            ' reuse it.
            If (Me.getLookupTablesInfoOperationCompleted Is Nothing) Then
                Me.getLookupTablesInfoOperationCompleted = AddressOf Me.OngetLookupTablesInfoOperationCompleted
            End If
            ' Sends the same eight-value array as the blocking version, so the optional Integer is
            ' omitted in the same cases.
            Me.InvokeAsync("getLookupTablesInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String}, Me.getLookupTablesInfoOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts completion data for getLookupTablesInfo into its typed event arguments.
        ''' </summary>
        Private Sub OngetLookupTablesInfoOperationCompleted(ByVal arg As Object)
            ' No subscriber means no work: the cast and allocation below are skipped.
            If (Not (Me.getLookupTablesInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are forwarded untouched, so one handler can serve
                ' several pending calls by checking UserState.
                RaiseEvent getLookupTablesInfoCompleted(Me, New getLookupTablesInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Four string arguments and a String reply. Although the name speaks of a count, the code
        ''' returns the raw text of the "return" element, and any numeric conversion falls to the
        ''' caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormRecordCountWithDateRange", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function getFormRecordCountWithDateRange(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Operation-name literal and parameter order must stay in step with the function
            ' signature for Invoke to serialize correctly.
            Dim results() As Object = Me.Invoke("getFormRecordCountWithDateRange", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            ' A fault throws from Invoke, so reaching this line means a reply element was
            ' deserialized.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Shortcut overload that passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub getFormRecordCountWithDateRangeAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.getFormRecordCountWithDateRangeAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub

        ''' <summary>
        ''' Non-blocking count request; the outcome is delivered only through
        ''' getFormRecordCountWithDateRangeCompleted.
        ''' </summary>
        Public Overloads Sub getFormRecordCountWithDateRangeAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' The completion delegate is created once per instance and reused for every later
            ' asynchronous call of this operation.
            If (Me.getFormRecordCountWithDateRangeOperationCompleted Is Nothing) Then
                Me.getFormRecordCountWithDateRangeOperationCompleted = AddressOf Me.OngetFormRecordCountWithDateRangeOperationCompleted
            End If
            ' Same four-value array as the blocking path.
            Me.InvokeAsync("getFormRecordCountWithDateRange", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getFormRecordCountWithDateRangeOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Handler for finished getFormRecordCountWithDateRange calls; it only forwards data to
        ''' subscribers.
        ''' </summary>
        Private Sub OngetFormRecordCountWithDateRangeOperationCompleted(ByVal arg As Object)
            ' Avoids building event arguments when no handler is attached.
            If (Not (Me.getFormRecordCountWithDateRangeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers get the raw results array wrapped in the typed arguments, and must
                ' check Error and Cancelled before using it.
                RaiseEvent getFormRecordCountWithDateRangeCompleted(Me, New getFormRecordCountWithDateRangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same shape as getRecordKeyByEditedDateRange2, four strings in and a String out, but
        ''' bound to a different SOAPAction and operation name. Swapping one call for the other
        ''' therefore reaches a different server operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getRecordKeyByEditedDateRange3", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function getRecordKeyByEditedDateRange3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The string names this method, not the 2 variant; copying this line between the two
            ' without changing the literal would invoke the wrong metadata.
            Dim results() As Object = Me.Invoke("getRecordKeyByEditedDateRange3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            ' Returns the reply text directly.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Forwards to the userState overload with Nothing.
        ''' </summary>
        Public Overloads Sub getRecordKeyByEditedDateRange3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.getRecordKeyByEditedDateRange3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub

        ''' <summary>
        ''' Asynchronous form; a non-Nothing userState must not be reused while an earlier call with
        ''' it is still pending.
        ''' </summary>
        Public Overloads Sub getRecordKeyByEditedDateRange3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' Lazily builds and caches the getRecordKeyByEditedDateRange3 completion callback.
            If (Me.getRecordKeyByEditedDateRange3OperationCompleted Is Nothing) Then
                Me.getRecordKeyByEditedDateRange3OperationCompleted = AddressOf Me.OngetRecordKeyByEditedDateRange3OperationCompleted
            End If
            ' Starts the request with the same argument order as the synchronous path.
            Me.InvokeAsync("getRecordKeyByEditedDateRange3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getRecordKeyByEditedDateRange3OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Turns the library's completion object into the typed event for this operation.
        ''' </summary>
        Private Sub OngetRecordKeyByEditedDateRange3OperationCompleted(ByVal arg As Object)
            ' Does nothing when no handler listens.
            If (Not (Me.getRecordKeyByEditedDateRange3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on success, failure and cancellation alike.
                RaiseEvent getRecordKeyByEditedDateRange3Completed(Me, New getRecordKeyByEditedDateRange3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Simplest operation here: one string out, one String back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getLogo", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function getLogo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' A single-element array still has to be passed, because Invoke always takes the
            ' parameter values as an array.
            Dim results() As Object = Me.Invoke("getLogo", New Object() {arg0_java_lang_String})
            ' The String is returned as the service sent it, with no decoding.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getLogoAsync(ByVal arg0_java_lang_String As String)
            Me.getLogoAsync(arg0_java_lang_String, Nothing)
        End Sub

        ''' <summary>
        ''' Non-blocking getLogo; the value arrives through getLogoCompleted.
        ''' </summary>
        Public Overloads Sub getLogoAsync(ByVal arg0_java_lang_String As String, ByVal userState As Object)
            ' Caches the completion delegate on first use.
            If (Me.getLogoOperationCompleted Is Nothing) Then
                Me.getLogoOperationCompleted = AddressOf Me.OngetLogoOperationCompleted
            End If
            ' Starts the asynchronous request with the same one-value array as getLogo.
            Me.InvokeAsync("getLogo", New Object() {arg0_java_lang_String}, Me.getLogoOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Adapts completion data for getLogo into its typed event arguments.
        ''' </summary>
        Private Sub OngetLogoOperationCompleted(ByVal arg As Object)
            ' Skips the conversion when nobody has subscribed.
            If (Not (Me.getLogoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers must check Error and Cancelled before reading the result.
                RaiseEvent getLogoCompleted(Me, New getLogoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Four strings in, String out, bound to its own SOAPAction; only the action and operation
        ''' name separate it from the 3 variant.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getRecordKeyByEditedDateRange2", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function getRecordKeyByEditedDateRange2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The name literal must stay "getRecordKeyByEditedDateRange2" for Invoke to find this
            ' method's metadata.
            Dim results() As Object = Me.Invoke("getRecordKeyByEditedDateRange2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            ' Returns the first deserialized result as text.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Passes Nothing as userState to the full overload.
        ''' </summary>
        Public Overloads Sub getRecordKeyByEditedDateRange2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.getRecordKeyByEditedDateRange2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub

        ''' <summary>
        ''' Asynchronous form delivering its result through getRecordKeyByEditedDateRange2Completed.
        ''' </summary>
        Public Overloads Sub getRecordKeyByEditedDateRange2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' The delegate is created once and reused for all later asynchronous calls.
            If (Me.getRecordKeyByEditedDateRange2OperationCompleted Is Nothing) Then
                Me.getRecordKeyByEditedDateRange2OperationCompleted = AddressOf Me.OngetRecordKeyByEditedDateRange2OperationCompleted
            End If
            ' Same argument order as the synchronous call.
            Me.InvokeAsync("getRecordKeyByEditedDateRange2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getRecordKeyByEditedDateRange2OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Handler invoked when an asynchronous getRecordKeyByEditedDateRange2 call finishes.
        ''' </summary>
        Private Sub OngetRecordKeyByEditedDateRange2OperationCompleted(ByVal arg As Object)
            ' Returns early in effect when the event has no subscribers.
            If (Not (Me.getRecordKeyByEditedDateRange2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards all completion details, including any error, to subscribers.
                RaiseEvent getRecordKeyByEditedDateRange2Completed(Me, New getRecordKeyByEditedDateRange2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Two strings in, String reply out. The blocking form holds the calling thread until the
        ''' server answers or the call fails, and a fault surfaces as an exception.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:deleteAllData", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function deleteAllData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Both strings are sent as unqualified child elements in the order given.
            Dim results() As Object = Me.Invoke("deleteAllData", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' The reply text is returned unchanged; interpreting it is left to the caller.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub deleteAllDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            Me.deleteAllDataAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub

        ''' <summary>
        ''' Non-blocking deleteAllData, reported through deleteAllDataCompleted.
        ''' </summary>
        Public Overloads Sub deleteAllDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' First asynchronous call creates the callback and later ones reuse it.
            If (Me.deleteAllDataOperationCompleted Is Nothing) Then
                Me.deleteAllDataOperationCompleted = AddressOf Me.OndeleteAllDataOperationCompleted
            End If
            ' The two-value array matches the blocking version's request.
            Me.InvokeAsync("deleteAllData", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.deleteAllDataOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Converts completion data into deleteAllDataCompletedEventArgs for subscribers.
        ''' </summary>
        Private Sub OndeleteAllDataOperationCompleted(ByVal arg As Object)
            ' No subscriber means the arguments are never built.
            If (Not (Me.deleteAllDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Failure and cancellation are reported through the event's Error and Cancelled
                ' rather than thrown.
                RaiseEvent deleteAllDataCompleted(Me, New deleteAllDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Two strings, then two Integers, each with its own Specified flag, so either Integer can
        ''' be left off the request on its own. For example, (a, b, 0, True, 10, False) sends
        ''' arg2_int = 0 and no arg3_int.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:listDispatch", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function listDispatch(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg2_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Each flag sits directly after its Integer: value, flag, value, flag. Grouping both
            ' flags together would shift the values into the wrong slots.
            Dim results() As Object = Me.Invoke("listDispatch", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified})
            ' Returns the "return" element's text as a String.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Forwards with Nothing as userState, preserving the interleaved value-and-flag order.
        ''' </summary>
        Public Overloads Sub listDispatchAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            Me.listDispatchAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified, Nothing)
        End Sub

        ''' <summary>
        ''' Non-blocking listDispatch; the same Specified rules decide which Integers are sent.
        ''' </summary>
        Public Overloads Sub listDispatchAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            ' Creates and caches the listDispatch completion delegate on first use.
            If (Me.listDispatchOperationCompleted Is Nothing) Then
                Me.listDispatchOperationCompleted = AddressOf Me.OnlistDispatchOperationCompleted
            End If
            ' Starts the request with the same six-value array as the synchronous path, passing
            ' the cached delegate as the completion callback.
            Me.InvokeAsync("listDispatch", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified}, Me.listDispatchOperationCompleted, userState)
        End Sub

    End Class

End Namespace
