' Acts as a client proxy that calls a set of remote SOAP operations over HTTP. Each operation has
' a blocking method that calls the base class's Invoke and casts the reply, plus two async
' overloads that queue the same request through InvokeAsync. Each operation's async path keeps one
' lazily created callback delegate in a field; that callback turns the framework's
' InvokeCompletedEventArgs into an operation-specific completed event. The wire format comes from
' the attributes, and each Boolean parameter ending in Specified pairs with the value just before
' it to mark whether that optional value is present.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DalreVexService
    
    Partial Public Class FormServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The attribute fixes the SOAPAction header and a wrapped literal body. Invoke finds this
        ''' method by the name string it is given, so that string must match the method's own name.
        ''' With the wrapped style, the parameter names become child element names, so renaming a
        ''' parameter changes the XML the server receives. The reply value is read from an
        ''' unqualified element named return.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getUnReadData", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getUnReadData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg2_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The array holds the values in signature order, and the XmlSerializer maps them to
            ' message parts by position. Each Boolean marked XmlIgnore is not sent as an element;
            ' it tells the serializer whether to write the integer just before it. For example,
            ' (5, True, 0, False, 10, True) sends arg2_int=5, leaves out arg3_int entirely and
            ' sends arg4_int=10.
            Dim results() As Object = Me.Invoke("getUnReadData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified})
            ' Only one out value exists, so results(0) holds the deserialized return element; a
            ' reply without that element yields Nothing rather than an exception here.
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. The base class tracks outstanding calls by their state
        ''' object, so starting a second call this way while one is still pending raises an error
        ''' instead of queuing it.
        ''' </summary>
        Public Overloads Sub getUnReadDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean)
            Me.getUnReadDataAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, Nothing)
        End Sub
        
        Public Overloads Sub getUnReadDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal userState As Object)
            ' The delegate is created on first use and then reused for every later call, so all
            ' getUnReadData requests share one completion routine.
            If (Me.getUnReadDataOperationCompleted Is Nothing) Then
                Me.getUnReadDataOperationCompleted = AddressOf Me.OngetUnReadDataOperationCompleted
            End If
            ' Returns at once; the request runs in the background and the callback is posted
            ' through the synchronization context captured when the call started, so handlers on a
            ' UI thread run on that thread.
            Me.InvokeAsync("getUnReadData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified}, Me.getUnReadDataOperationCompleted, userState)
        End Sub
        
        Private Sub OngetUnReadDataOperationCompleted(ByVal arg As Object)
            ' Tests the event's hidden backing field, which stays Nothing until a handler is
            ' attached. With no handler, the finished call's result and any error it carries are
            ' dropped without notice.
            If (Not (Me.getUnReadDataCompletedEvent) Is Nothing) Then
                ' The base class always calls this routine with InvokeCompletedEventArgs, so the
                ' cast cannot fail for callbacks that come from InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the raw results array together with the error, cancellation flag and
                ' caller's userState, so a handler can tell concurrent calls apart by the state
                ' object it passed in.
                RaiseEvent getUnReadDataCompleted(Me, New getUnReadDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the functions, this operation is a Sub, because its reply carries an optional
        ''' Boolean that needs a companion flag; both come back through ByRef parameters instead of
        ''' a return value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:testWS", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub testWS(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Only the two input strings go into the request; the ByRef pair is not serialized
            ' outward and is filled purely from the response.
            Dim results() As Object = Me.Invoke("testWS", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' results(0) is the return element's value. If the reply omits it, this stays False,
            ' so False alone does not mean the server answered False.
            [return] = CType(results(0),Boolean)
            ' Check this flag before trusting the value above; True means the return element was
            ' actually present in the reply.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' Convenience form with no state object, under the same rule that only one such call may
        ''' be pending at a time.
        ''' </summary>
        Public Overloads Sub testWSAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            Me.testWSAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        Public Overloads Sub testWSAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' The completion delegate is created only once per proxy instance, so calling this
            ' repeatedly does not allocate a new callback each time.
            If (Me.testWSOperationCompleted Is Nothing) Then
                Me.testWSOperationCompleted = AddressOf Me.OntestWSOperationCompleted
            End If
            ' The ByRef output pair of the blocking form has no counterpart here; the outcome
            ' arrives only through the completed event's results array.
            Me.InvokeAsync("testWS", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.testWSOperationCompleted, userState)
        End Sub
        
        Private Sub OntestWSOperationCompleted(ByVal arg As Object)
            ' If no handler is attached, the result is discarded, including any transport or SOAP
            ' fault raised while the call ran.
            If (Not (Me.testWSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the results array straight through; the handler, not this routine,
                ' decides how to read the value and its Specified flag.
                RaiseEvent testWSCompleted(Me, New testWSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three strings and one optional integer make up the request, and a single string comes
        ''' back in the return element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getLookupDataItem4Services", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getLookupDataItem4Services(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Five values are sent in signature order. For example, passing arg3_int=0 with
            ' arg3_intSpecified False omits the element, while 0 with True sends an explicit zero.
            Dim results() As Object = Me.Invoke("getLookupDataItem4Services", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified})
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Delegates with a null state object, so overlapping calls through this overload clash in
        ''' the base class's tracking of pending operations.
        ''' </summary>
        Public Overloads Sub getLookupDataItem4ServicesAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            Me.getLookupDataItem4ServicesAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, Nothing)
        End Sub
        
        Public Overloads Sub getLookupDataItem4ServicesAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            ' The delegate is built once per proxy instance and then reused for every later call.
            If (Me.getLookupDataItem4ServicesOperationCompleted Is Nothing) Then
                Me.getLookupDataItem4ServicesOperationCompleted = AddressOf Me.OngetLookupDataItem4ServicesOperationCompleted
            End If
            ' The argument array must match the blocking method's parameter order exactly, because
            ' the same serializer metadata, read from the blocking method, is used for both paths.
            Me.InvokeAsync("getLookupDataItem4Services", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified}, Me.getLookupDataItem4ServicesOperationCompleted, userState)
        End Sub
        
        Private Sub OngetLookupDataItem4ServicesOperationCompleted(ByVal arg As Object)
            ' No subscriber means the outcome, success or fault, is silently lost.
            If (Not (Me.getLookupDataItem4ServicesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the untouched results array, in which index 0 is the
                ' returned string.
                RaiseEvent getLookupDataItem4ServicesCompleted(Me, New getLookupDataItem4ServicesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This is the widest request: ten values, in which two optional integers each carry their
        ''' own Specified flag, with a plain string placed between them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDataSource4Services", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDataSource4Services(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg6_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The order alternates between value and flag. For example, (…, 7, True, "x", 3,
            ' False, 9, True) sends arg3_int=7 and arg4 "x", omits arg5_int and sends arg6_int=9.
            Dim results() As Object = Me.Invoke("getDataSource4Services", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_int, arg6_intSpecified})
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Adds only a null userState to the full argument list, with the same one-pending-call
        ''' rule as the other stateless overloads.
        ''' </summary>
        Public Overloads Sub getDataSource4ServicesAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean)
            Me.getDataSource4ServicesAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_int, arg6_intSpecified, Nothing)
        End Sub
        
        Public Overloads Sub getDataSource4ServicesAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean, ByVal userState As Object)
            ' Lazy one-time creation of the callback, shared by every async call to this
            ' operation.
            If (Me.getDataSource4ServicesOperationCompleted Is Nothing) Then
                Me.getDataSource4ServicesOperationCompleted = AddressOf Me.OngetDataSource4ServicesOperationCompleted
            End If
            ' The eleven-argument overload keeps its ten wire values in exactly the same positions
            ' as the blocking form.
            Me.InvokeAsync("getDataSource4Services", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_int, arg6_intSpecified}, Me.getDataSource4ServicesOperationCompleted, userState)
        End Sub
        
        Private Sub OngetDataSource4ServicesOperationCompleted(ByVal arg As Object)
            ' Raises nothing when unsubscribed, so a fault in this call goes unseen unless a
            ' handler is attached.
            If (Not (Me.getDataSource4ServicesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the base-class results into the operation-specific event arguments before
                ' raising the event on the captured context.
                RaiseEvent getDataSource4ServicesCompleted(Me, New getDataSource4ServicesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three string inputs and no optional numeric parts. A string passed as Nothing is left
        ''' out of the request rather than sent as an element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getAccountChangeDate", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAccountChangeDate(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' No Specified flags exist here, so the array is just the three strings in order.
            Dim results() As Object = Me.Invoke("getAccountChangeDate", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String})
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Stateless overload, so only one call through it can be outstanding at a time.
        ''' </summary>
        Public Overloads Sub getAccountChangeDateAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String)
            Me.getAccountChangeDateAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, Nothing)
        End Sub
        
        Public Overloads Sub getAccountChangeDateAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            ' The completion delegate is built on the first async call and kept in a field for
            ' reuse.
            If (Me.getAccountChangeDateOperationCompleted Is Nothing) Then
                Me.getAccountChangeDateOperationCompleted = AddressOf Me.OngetAccountChangeDateOperationCompleted
            End If
            ' Returns immediately; the reply arrives later through the completed event and never
            ' as a return value.
            Me.InvokeAsync("getAccountChangeDate", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String}, Me.getAccountChangeDateOperationCompleted, userState)
        End Sub
        
        Private Sub OngetAccountChangeDateOperationCompleted(ByVal arg As Object)
            ' A missing handler means the reply, and any error, is dropped.
            If (Not (Me.getAccountChangeDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState is passed back unchanged, so callers can match this reply to the
                ' request that produced it.
                RaiseEvent getAccountChangeDateCompleted(Me, New getAccountChangeDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends three strings and reads back one string; the request has no optional parts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:dispatchSubmission", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dispatchSubmission(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The three inputs map one to one onto the wrapped body's child elements, in this
            ' order.
            Dim results() As Object = Me.Invoke("dispatchSubmission", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String})
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Forwards with no state object, under the same single-outstanding-call rule.
        ''' </summary>
        Public Overloads Sub dispatchSubmissionAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String)
            Me.dispatchSubmissionAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, Nothing)
        End Sub
        
        Public Overloads Sub dispatchSubmissionAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            ' The callback is set up once and shared by every dispatchSubmission async call on
            ' this instance.
            If (Me.dispatchSubmissionOperationCompleted Is Nothing) Then
                Me.dispatchSubmissionOperationCompleted = AddressOf Me.OndispatchSubmissionOperationCompleted
            End If
            ' The same wire layout as the blocking call, sent on a background request.
            Me.InvokeAsync("dispatchSubmission", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String}, Me.dispatchSubmissionOperationCompleted, userState)
        End Sub
        
        Private Sub OndispatchSubmissionOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the result is discarded silently.
            If (Not (Me.dispatchSubmissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the raw results, error and cancellation flag to the subscriber through the
                ' operation-specific arguments type.
                RaiseEvent dispatchSubmissionCompleted(Me, New dispatchSubmissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four strings and one optional integer; the integer element is written only when
        ''' arg4_intSpecified is True.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:deleteLookupTableData", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function deleteLookupTableData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Six values in order, where the last one only decides whether arg4_int goes on the
            ' wire. For example, (…, 2, False) sends just the four strings.
            Dim results() As Object = Me.Invoke("deleteLookupTableData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified})
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Null-state overload; overlapping calls through it conflict in the base class.
        ''' </summary>
        Public Overloads Sub deleteLookupTableDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean)
            Me.deleteLookupTableDataAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, Nothing)
        End Sub
        
        Public Overloads Sub deleteLookupTableDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal userState As Object)
            ' Creates the shared completion delegate once per instance.
            If (Me.deleteLookupTableDataOperationCompleted Is Nothing) Then
                Me.deleteLookupTableDataOperationCompleted = AddressOf Me.OndeleteLookupTableDataOperationCompleted
            End If
            ' The argument order matches the blocking method, which supplies the serialization
            ' layout.
            Me.InvokeAsync("deleteLookupTableData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified}, Me.deleteLookupTableDataOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteLookupTableDataOperationCompleted(ByVal arg As Object)
            ' Nothing is raised if no handler is attached, so errors from this call go unseen.
            If (Not (Me.deleteLookupTableDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results array passes through unchanged to the handler.
                RaiseEvent deleteLookupTableDataCompleted(Me, New deleteLookupTableDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Six plain string inputs with a string reply; none of the parameters has a Specified
        ''' companion.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:makeFormPublic", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function makeFormPublic(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The six strings are sent in signature order, and any that is Nothing is left out of
            ' the request.
            Dim results() As Object = Me.Invoke("makeFormPublic", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String})
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Adds a null userState; only one such call can be pending at a time.
        ''' </summary>
        Public Overloads Sub makeFormPublicAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String)
            Me.makeFormPublicAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, Nothing)
        End Sub
        
        Public Overloads Sub makeFormPublicAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal userState As Object)
            ' The callback delegate is created only on the first async call and then kept.
            If (Me.makeFormPublicOperationCompleted Is Nothing) Then
                Me.makeFormPublicOperationCompleted = AddressOf Me.OnmakeFormPublicOperationCompleted
            End If
            ' Runs the request in the background and reports back through the completed event.
            Me.InvokeAsync("makeFormPublic", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String}, Me.makeFormPublicOperationCompleted, userState)
        End Sub
        
        Private Sub OnmakeFormPublicOperationCompleted(ByVal arg As Object)
            ' Without a handler the outcome is lost, including any fault.
            If (Not (Me.makeFormPublicCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results(0) in the forwarded array carries the returned string.
                RaiseEvent makeFormPublicCompleted(Me, New makeFormPublicCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only single-input operation here: one string in, one string out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getWssURLXl", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getWssURLXl(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' A one-element array, because there is one input and it has no Specified flag.
            Dim results() As Object = Me.Invoke("getWssURLXl", New Object() {arg0_java_lang_String})
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the state object, with the same single-pending-call limit.
        ''' </summary>
        Public Overloads Sub getWssURLXlAsync(ByVal arg0_java_lang_String As String)
            Me.getWssURLXlAsync(arg0_java_lang_String, Nothing)
        End Sub
        
        Public Overloads Sub getWssURLXlAsync(ByVal arg0_java_lang_String As String, ByVal userState As Object)
            ' Lazy, one-time creation of the shared callback.
            If (Me.getWssURLXlOperationCompleted Is Nothing) Then
                Me.getWssURLXlOperationCompleted = AddressOf Me.OngetWssURLXlOperationCompleted
            End If
            ' Sends the lone string asynchronously through the same serializer layout as the
            ' blocking method.
            Me.InvokeAsync("getWssURLXl", New Object() {arg0_java_lang_String}, Me.getWssURLXlOperationCompleted, userState)
        End Sub
        
        Private Sub OngetWssURLXlOperationCompleted(ByVal arg As Object)
            ' A missing subscriber means the reply is discarded without notice.
            If (Not (Me.getWssURLXlCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the event with the results array, error, cancellation flag and caller
                ' state.
                RaiseEvent getWssURLXlCompleted(Me, New getWssURLXlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns its result through ByRef parameters: an optional integer plus a flag saying
        ''' whether the reply held it. The Boolean input is likewise optional and is written only
        ''' when arg1_booleanSpecified is True.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:deleteDataByRecordKey", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub deleteDataByRecordKey(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg1_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Three inputs are sent: the string, the Boolean and its flag. For example, (key,
            ' True, False) sends only the string, so the server sees no Boolean at all.
            Dim results() As Object = Me.Invoke("deleteDataByRecordKey", New Object() {arg0_java_lang_String, arg1_boolean, arg1_booleanSpecified})
            ' results(0) is the returned integer, or 0 when the reply left out the return element.
            [return] = CType(results(0),Integer)
            ' results(1) tells whether the integer above came from the reply; 0 with this flag
            ' False means "no value", not zero.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' Forwards with a null state object, so a second overlapping call through this overload is
        ''' refused.
        ''' </summary>
        Public Overloads Sub deleteDataByRecordKeyAsync(ByVal arg0_java_lang_String As String, ByVal arg1_boolean As Boolean, ByVal arg1_booleanSpecified As Boolean)
            Me.deleteDataByRecordKeyAsync(arg0_java_lang_String, arg1_boolean, arg1_booleanSpecified, Nothing)
        End Sub
        
        Public Overloads Sub deleteDataByRecordKeyAsync(ByVal arg0_java_lang_String As String, ByVal arg1_boolean As Boolean, ByVal arg1_booleanSpecified As Boolean, ByVal userState As Object)
            ' Creates the completion delegate on first use and keeps it for later calls.
            If (Me.deleteDataByRecordKeyOperationCompleted Is Nothing) Then
                Me.deleteDataByRecordKeyOperationCompleted = AddressOf Me.OndeleteDataByRecordKeyOperationCompleted
            End If
            ' Starts the background request with the shared callback; only the three input values
            ' are sent, matching the blocking form.
            Me.InvokeAsync("deleteDataByRecordKey", New Object() {arg0_java_lang_String, arg1_boolean, arg1_booleanSpecified}, Me.deleteDataByRecordKeyOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
