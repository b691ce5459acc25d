' Wraps a remote SOAP service so callers can run seven of its operations as ordinary methods, each
' offered three ways: a blocking function, and two Async overloads that return at once and report
' back through a per-operation Completed event. The blocking function has the inherited Invoke
' serialize its arguments into a wrapped, literal SOAP body, send it, and hand back the single
' string the service returns. The Async overloads go through InvokeAsync with a callback delegate
' built on first use, and that callback repackages the completion data into an operation-specific
' event args object before raising the event. For each operation, the name string, the method
' attribute and the order of the argument array must stay in step, because the base class matches
' them by name and position.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DalreVexService
    
    Partial Public Class FormServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The SOAP action header is sent as "urn:getMobileUnitInfoByKey". The two strings and the
        ''' int are written as unqualified child elements inside one wrapper element in the request
        ''' namespace, and the reply is read from an unqualified element named "return".
        ''' arg2_intSpecified is marked XmlIgnore, so it is never sent itself; the serializer uses
        ''' it to decide whether the int element is written at all. Passing False omits arg2_int
        ''' even when it holds a value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getMobileUnitInfoByKey", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getMobileUnitInfoByKey(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg2_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke finds this method's serialization metadata by the name string, so the string
            ' must match the function name exactly. The array must list the arguments in declared
            ' order, with the Specified flag included, because values are bound to parameters by
            ' position. A SOAP fault from the server surfaces here as an exception, and nothing is
            ' returned.
            Dim results() As Object = Me.Invoke("getMobileUnitInfoByKey", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified})
            ' Invoke returns one entry per output value, and this operation has only the return
            ' element, so index 0 holds the reply text. If the reply element carries no value, the
            ' cast yields Nothing instead of failing.
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state, so the completion event reports Nothing for
        ''' UserState and the caller cannot single out this call by a state object later.
        ''' </summary>
        Public Overloads Sub getMobileUnitInfoByKeyAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean)
            Me.getMobileUnitInfoByKeyAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns as soon as the request is queued, and the result arrives later through
        ''' getMobileUnitInfoByKeyCompleted. userState travels unchanged to the event, so a caller
        ''' with several calls in flight can tell which one finished.
        ''' </summary>
        Public Overloads Sub getMobileUnitInfoByKeyAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal userState As Object)
            ' The callback delegate is created once on first use and then kept, so later calls
            ' reuse it instead of allocating a new one each time.
            If (Me.getMobileUnitInfoByKeyOperationCompleted Is Nothing) Then
                Me.getMobileUnitInfoByKeyOperationCompleted = AddressOf Me.OngetMobileUnitInfoByKeyOperationCompleted
            End If
            ' Uses the same name string and argument order as the blocking version, because
            ' InvokeAsync reads the serialization settings from that method's attribute. The
            ' completion callback is posted back through the synchronization context that was
            ' current when this call was made.
            Me.InvokeAsync("getMobileUnitInfoByKey", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified}, Me.getMobileUnitInfoByKeyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the completion notice for a getMobileUnitInfoByKey request and turns it into
        ''' the typed event.
        ''' </summary>
        Private Sub OngetMobileUnitInfoByKeyOperationCompleted(ByVal arg As Object)
            ' The implicit event field is Nothing while no handler is attached, and skipping in
            ' that case avoids building event args that nobody reads.
            If (Not (Me.getMobileUnitInfoByKeyCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs typed as Object, so
                ' it is cast back here to reach Results, Error, Cancelled and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is the same array the blocking call would have returned. A failed call
                ' is delivered through Error instead of being thrown on the calling thread, and
                ' Cancelled is True when the call was cancelled.
                RaiseEvent getMobileUnitInfoByKeyCompleted(Me, New getMobileUnitInfoByKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five strings are followed by an int that has its own Specified flag. For example,
        ''' calling with arg5_int = 3 and arg5_intSpecified = False sends only the five string
        ''' elements, and the server never sees the 3.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getLookupDataInfo", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getLookupDataInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The array holds seven items: the five strings, then the int at index 5 and its flag
            ' at index 6, matching the signature exactly.
            Dim results() As Object = Me.Invoke("getLookupDataInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified})
            ' The single reply string sits at index 0, as with every operation here.
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state, so handlers receive Nothing for UserState.
        ''' </summary>
        Public Overloads Sub getLookupDataInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean)
            Me.getLookupDataInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the request and returns. The outcome is raised later as
        ''' getLookupDataInfoCompleted, carrying userState back unchanged.
        ''' </summary>
        Public Overloads Sub getLookupDataInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal userState As Object)
            ' The delegate is created only on the first asynchronous call and reused after that.
            If (Me.getLookupDataInfoOperationCompleted Is Nothing) Then
                Me.getLookupDataInfoOperationCompleted = AddressOf Me.OngetLookupDataInfoOperationCompleted
            End If
            ' The name string and the seven-item order must match the blocking getLookupDataInfo,
            ' whose attribute supplies the serialization settings for this call too.
            Me.InvokeAsync("getLookupDataInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified}, Me.getLookupDataInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback that turns the framework's notice into getLookupDataInfoCompleted.
        ''' </summary>
        Private Sub OngetLookupDataInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.getLookupDataInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no handler attached this step is skipped, so the reply of a call nobody
                ' listens for is dropped without error.
                RaiseEvent getLookupDataInfoCompleted(Me, New getLookupDataInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one string and four booleans, each boolean paired with its own XmlIgnore Specified
        ''' flag. A value and its flag work together: arg1_boolean = True with arg1_booleanSpecified
        ''' = False sends no arg1 element at all, while arg2_boolean = False with
        ''' arg2_booleanSpecified = True sends an explicit false. An absent element and a false one
        ''' reach the server as different requests.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormHeader2Xl", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormHeader2Xl(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg1_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg2_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_booleanSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Nine items, with each flag placed directly after its value as in the signature.
            ' Moving one entry shifts every later value onto the wrong parameter, so a flag could
            ' end up bound as a value.
            Dim results() As Object = Me.Invoke("getFormHeader2Xl", New Object() {arg0_java_lang_String, arg1_boolean, arg1_booleanSpecified, arg2_boolean, arg2_booleanSpecified, arg3_boolean, arg3_booleanSpecified, arg4_boolean, arg4_booleanSpecified})
            ' Index 0 carries the reply text, or Nothing if the reply element is empty.
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Forwards all nine values with no user state.
        ''' </summary>
        Public Overloads Sub getFormHeader2XlAsync(ByVal arg0_java_lang_String As String, ByVal arg1_boolean As Boolean, ByVal arg1_booleanSpecified As Boolean, ByVal arg2_boolean As Boolean, ByVal arg2_booleanSpecified As Boolean, ByVal arg3_boolean As Boolean, ByVal arg3_booleanSpecified As Boolean, ByVal arg4_boolean As Boolean, ByVal arg4_booleanSpecified As Boolean)
            Me.getFormHeader2XlAsync(arg0_java_lang_String, arg1_boolean, arg1_booleanSpecified, arg2_boolean, arg2_booleanSpecified, arg3_boolean, arg3_booleanSpecified, arg4_boolean, arg4_booleanSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the request and returns immediately. The result comes back as
        ''' getFormHeader2XlCompleted with userState attached.
        ''' </summary>
        Public Overloads Sub getFormHeader2XlAsync(ByVal arg0_java_lang_String As String, ByVal arg1_boolean As Boolean, ByVal arg1_booleanSpecified As Boolean, ByVal arg2_boolean As Boolean, ByVal arg2_booleanSpecified As Boolean, ByVal arg3_boolean As Boolean, ByVal arg3_booleanSpecified As Boolean, ByVal arg4_boolean As Boolean, ByVal arg4_booleanSpecified As Boolean, ByVal userState As Object)
            ' The delegate is built lazily and kept for reuse by later calls.
            If (Me.getFormHeader2XlOperationCompleted Is Nothing) Then
                Me.getFormHeader2XlOperationCompleted = AddressOf Me.OngetFormHeader2XlOperationCompleted
            End If
            ' The same nine-item order as the blocking call is required, because both calls share
            ' one set of serialization metadata looked up by this name.
            Me.InvokeAsync("getFormHeader2Xl", New Object() {arg0_java_lang_String, arg1_boolean, arg1_booleanSpecified, arg2_boolean, arg2_booleanSpecified, arg3_boolean, arg3_booleanSpecified, arg4_boolean, arg4_booleanSpecified}, Me.getFormHeader2XlOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Repackages the completion data of a getFormHeader2Xl call for its typed event.
        ''' </summary>
        Private Sub OngetFormHeader2XlOperationCompleted(ByVal arg As Object)
            If (Not (Me.getFormHeader2XlCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are passed through as received, so handlers
                ' should check Error and Cancelled before using the result.
                RaiseEvent getFormHeader2XlCompleted(Me, New getFormHeader2XlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only two strings and no value-type arguments, so there is no Specified flag, and
        ''' the request always has exactly these two parameters in order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getReportTemplates", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getReportTemplates(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' A two-item array, in the same order as the parameters.
            Dim results() As Object = Me.Invoke("getReportTemplates", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' The one output value at index 0 is returned as the reply string.
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub getReportTemplatesAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            Me.getReportTemplatesAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns without waiting, and the reply is raised later as getReportTemplatesCompleted
        ''' together with userState.
        ''' </summary>
        Public Overloads Sub getReportTemplatesAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' The delegate is created once and then reused across calls.
            If (Me.getReportTemplatesOperationCompleted Is Nothing) Then
                Me.getReportTemplatesOperationCompleted = AddressOf Me.OngetReportTemplatesOperationCompleted
            End If
            ' InvokeAsync takes the same name and two-item array as the blocking call and uses
            ' that method's attribute for the wire format.
            Me.InvokeAsync("getReportTemplates", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.getReportTemplatesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for a getReportTemplates request.
        ''' </summary>
        Private Sub OngetReportTemplatesOperationCompleted(ByVal arg As Object)
            If (Not (Me.getReportTemplatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event args wrap the raw Results array, and a failure is reported
                ' through Error instead of an exception.
                RaiseEvent getReportTemplatesCompleted(Me, New getReportTemplatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four strings followed by an int at position 4 with its flag. For example, arg4_int = 10
        ''' with arg4_intSpecified = True sends a 10 element, while the same call with False sends
        ''' only the four strings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getUsersInfo", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getUsersInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Six items, with the int at index 4 and its flag at index 5 in signature order.
            Dim results() As Object = Me.Invoke("getUsersInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified})
            ' Index 0 holds the reply string.
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Forwards to the overload below with no user state.
        ''' </summary>
        Public Overloads Sub getUsersInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean)
            Me.getUsersInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the request and returns. getUsersInfoCompleted is raised when it finishes,
        ''' carrying userState back.
        ''' </summary>
        Public Overloads Sub getUsersInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal userState As Object)
            ' The delegate is created lazily and reused for later calls.
            If (Me.getUsersInfoOperationCompleted Is Nothing) Then
                Me.getUsersInfoOperationCompleted = AddressOf Me.OngetUsersInfoOperationCompleted
            End If
            ' The six-item layout must match the blocking getUsersInfo, since InvokeAsync resolves
            ' its serialization settings through that method's name.
            Me.InvokeAsync("getUsersInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified}, Me.getUsersInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the completion of a getUsersInfo call into its typed event.
        ''' </summary>
        Private Sub OngetUsersInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.getUsersInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when a handler is attached. Results, Error and Cancelled are passed
                ' through unchanged.
                RaiseEvent getUsersInfoCompleted(Me, New getUsersInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The optional int sits in the middle of the signature, after four strings and before two
        ''' more. Its Specified flag therefore falls in the middle of the argument list, and the
        ''' last two strings follow it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getLookupVersionsInfo", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getLookupVersionsInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Eight items: the strings at indexes 0 to 3, the int at 4, its flag at 5, and the two
            ' trailing strings at 6 and 7. Appending the flag at the end instead would bind every
            ' value from index 5 onward to the wrong parameter.
            Dim results() As Object = Me.Invoke("getLookupVersionsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String})
            ' The reply string is taken from index 0.
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub getLookupVersionsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String)
            Me.getLookupVersionsInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the request, and the result arrives later through getLookupVersionsInfoCompleted
        ''' along with userState.
        ''' </summary>
        Public Overloads Sub getLookupVersionsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal userState As Object)
            ' The delegate is built on first use and kept.
            If (Me.getLookupVersionsInfoOperationCompleted Is Nothing) Then
                Me.getLookupVersionsInfoOperationCompleted = AddressOf Me.OngetLookupVersionsInfoOperationCompleted
            End If
            ' The same eight-item order as the blocking call is needed here, including the flag at
            ' index 5.
            Me.InvokeAsync("getLookupVersionsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String}, Me.getLookupVersionsInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for a getLookupVersionsInfo request.
        ''' </summary>
        Private Sub OngetLookupVersionsInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.getLookupVersionsInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Skipped when no handler is attached. Otherwise the raw completion data is
                ' wrapped in the typed event args.
                RaiseEvent getLookupVersionsInfoCompleted(Me, New getLookupVersionsInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameter shape as getMobileUnitInfoByKey: two strings and an int with its
        ''' Specified flag. Only the operation name and SOAP action differ, so each operation's name
        ''' string must be kept distinct.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getResellerInfoByKey", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getResellerInfoByKey(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg2_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Four items, with the flag at index 3 right after the int it controls.
            Dim results() As Object = Me.Invoke("getResellerInfoByKey", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified})
            ' Index 0 holds the reply string.
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state.
        ''' </summary>
        Public Overloads Sub getResellerInfoByKeyAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean)
            Me.getResellerInfoByKeyAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once, and the outcome is raised as getResellerInfoByKeyCompleted with
        ''' userState attached.
        ''' </summary>
        Public Overloads Sub getResellerInfoByKeyAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal userState As Object)
            ' The delegate is created once and reused.
            If (Me.getResellerInfoByKeyOperationCompleted Is Nothing) Then
                Me.getResellerInfoByKeyOperationCompleted = AddressOf Me.OngetResellerInfoByKeyOperationCompleted
            End If
            ' Uses the same four-item layout and name string as the blocking call.
            Me.InvokeAsync("getResellerInfoByKey", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified}, Me.getResellerInfoByKeyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the completion of a getResellerInfoByKey call into its typed event.
        ''' </summary>
        Private Sub OngetResellerInfoByKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.getResellerInfoByKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Failures and cancellations reach handlers through Error and Cancelled, not as
                ' exceptions.
                RaiseEvent getResellerInfoByKeyCompleted(Me, New getResellerInfoByKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two strings and an optional int. For example, arg2_int = 0 with arg2_intSpecified = True
        ''' sends an explicit 0 element, whereas False omits the element altogether.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getWsIDList2", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getWsIDList2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg2_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Four items in signature order, with the flag last.
            Dim results() As Object = Me.Invoke("getWsIDList2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified})
            ' The reply string is read from index 0.
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub getWsIDList2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean)
            Me.getWsIDList2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the request and returns. getWsIDList2Completed reports the result with userState.
        ''' </summary>
        Public Overloads Sub getWsIDList2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal userState As Object)
            ' The delegate is built lazily and reused afterwards.
            If (Me.getWsIDList2OperationCompleted Is Nothing) Then
                Me.getWsIDList2OperationCompleted = AddressOf Me.OngetWsIDList2OperationCompleted
            End If
            ' The name string must read "getWsIDList2" to match the blocking method whose
            ' attribute drives serialization.
            Me.InvokeAsync("getWsIDList2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified}, Me.getWsIDList2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for a getWsIDList2 request.
        ''' </summary>
        Private Sub OngetWsIDList2OperationCompleted(ByVal arg As Object)
            If (Not (Me.getWsIDList2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when a handler is attached, with the raw results and status passed
                ' through.
                RaiseEvent getWsIDList2Completed(Me, New getWsIDList2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five strings followed by a boolean and its Specified flag. arg5_boolean = True with
        ''' arg5_booleanSpecified = False sends no boolean element, so the server sees it as absent,
        ''' not as true.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:makeFormDraft", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function makeFormDraft(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_booleanSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Seven items, with the boolean at index 5 and its flag at index 6.
            Dim results() As Object = Me.Invoke("makeFormDraft", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_boolean, arg5_booleanSpecified})
            ' Index 0 holds the reply string, or Nothing if the reply element is empty.
            Return CType(results(0), String)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state.
        ''' </summary>
        Public Overloads Sub makeFormDraftAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_boolean As Boolean, ByVal arg5_booleanSpecified As Boolean)
            Me.makeFormDraftAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_boolean, arg5_booleanSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the request and returns. makeFormDraftCompleted is raised later with userState.
        ''' </summary>
        Public Overloads Sub makeFormDraftAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_boolean As Boolean, ByVal arg5_booleanSpecified As Boolean, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call and kept for the ones after
            ' it.
            If (Me.makeFormDraftOperationCompleted Is Nothing) Then
                Me.makeFormDraftOperationCompleted = AddressOf Me.OnmakeFormDraftOperationCompleted
            End If
            ' The seven-item order and the name string must match the blocking makeFormDraft.
            Me.InvokeAsync("makeFormDraft", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_boolean, arg5_booleanSpecified}, Me.makeFormDraftOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the completion of a makeFormDraft call into its typed event.
        ''' </summary>
        Private Sub OnmakeFormDraftOperationCompleted(ByVal arg As Object)
            If (Not (Me.makeFormDraftCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded as received, so a failed
                ' call reaches handlers through Error instead of being thrown.
                RaiseEvent makeFormDraftCompleted(Me, New makeFormDraftCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
