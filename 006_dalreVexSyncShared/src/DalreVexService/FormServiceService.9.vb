' Wraps six operations of a remote SOAP service as methods of a client proxy that gets its HTTP
' transport and serialization from SoapHttpClientProtocol. Each operation has a blocking function
' and two Async overloads. The function serializes its arguments into a wrapped literal request
' and returns the first value of the reply as a String. The Async overloads start the same request
' without waiting. When an async call completes, the framework calls a private callback held in a
' per-operation delegate field, and that callback repackages the framework's completion data into
' an operation-specific Completed event. Integer arguments travel with a paired Boolean flag that
' decides whether the integer is sent at all.
Namespace DalreVexService
    
    Partial Public Class FormServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The SOAP action "urn:getDataByRecordKey2" goes out with the request. Wrapped style puts
        ''' the parameters inside an element named after the method in the request namespace.
        ''' Unqualified form leaves those child elements without a namespace, and their names come
        ''' from the parameter names, so renaming a parameter changes what the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDataByRecordKey2", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDataByRecordKey2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke looks up the method named by its first argument and matches the object array
            ' to that method's parameters by position, so the array must keep the declared order,
            ' including arg3_intSpecified. The flag is marked XmlIgnore and is not sent itself.
            ' When it is False, the serializer leaves arg3_int out of the request, which differs
            ' from sending an explicit zero.
            Dim results() As Object = Me.Invoke("getDataByRecordKey2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified})
            ' Invoke blocks until the reply arrives and returns its values in order, so index 0
            ' holds the "return" element. A SOAP fault surfaces as an exception from Invoke and
            ' never reaches this cast.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so Completed events for calls started through this overload
        ''' cannot be told apart by their state object.
        ''' </summary>
        Public Overloads Sub getDataByRecordKey2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            Me.getDataByRecordKey2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, Nothing)
        End Sub
        
        Public Overloads Sub getDataByRecordKey2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            ' The callback delegate is built on the first async call and kept in the field, so
            ' every later call reuses the same instance instead of allocating a new one.
            If (Me.getDataByRecordKey2OperationCompleted Is Nothing) Then
                Me.getDataByRecordKey2OperationCompleted = AddressOf Me.OngetDataByRecordKey2OperationCompleted
            End If
            ' InvokeAsync returns at once. The framework later calls the stored delegate with an
            ' InvokeCompletedEventArgs that carries the results, any error, the cancelled flag and
            ' this userState unchanged. The argument array follows the same positional rule as the
            ' synchronous call.
            Me.InvokeAsync("getDataByRecordKey2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified}, Me.getDataByRecordKey2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when a getDataByRecordKey2 async call finishes and turns the framework's completion
        ''' object into this class's own event.
        ''' </summary>
        Private Sub OngetDataByRecordKey2OperationCompleted(ByVal arg As Object)
            ' getDataByRecordKey2CompletedEvent is the hidden field Visual Basic creates for the
            ' event. It is Nothing while no handler is attached, and in that case the cast and the
            ' argument object are skipped.
            If (Not (Me.getDataByRecordKey2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded as received, so a failed
                ' or cancelled call still raises the event. A handler must check Error and
                ' Cancelled before relying on the results.
                RaiseEvent getDataByRecordKey2Completed(Me, New getDataByRecordKey2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same wrapped literal binding under its own action. All four parameters are
        ''' strings, so no Specified flags apply. A string left as Nothing is omitted from the
        ''' request rather than sent as an empty element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDeletedRecordKeyByDateRange", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDeletedRecordKeyByDateRange(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The four strings go out in declared order, untouched by this code; any format the
            ' service expects for them must already be met by the caller.
            Dim results() As Object = Me.Invoke("getDeletedRecordKeyByDateRange", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with a Nothing userState.
        ''' </summary>
        Public Overloads Sub getDeletedRecordKeyByDateRangeAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.getDeletedRecordKeyByDateRangeAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        Public Overloads Sub getDeletedRecordKeyByDateRangeAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' Creates the delegate lazily, as the other operations do, so repeated calls share one
            ' callback.
            If (Me.getDeletedRecordKeyByDateRangeOperationCompleted Is Nothing) Then
                Me.getDeletedRecordKeyByDateRangeOperationCompleted = AddressOf Me.OngetDeletedRecordKeyByDateRangeOperationCompleted
            End If
            ' The array must list the same four values in the same order as the synchronous
            ' method, because both paths bind by position to that method's parameters.
            Me.InvokeAsync("getDeletedRecordKeyByDateRange", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getDeletedRecordKeyByDateRangeOperationCompleted, userState)
        End Sub
        
        Private Sub OngetDeletedRecordKeyByDateRangeOperationCompleted(ByVal arg As Object)
            ' Skips building event arguments when nobody subscribes to
            ' getDeletedRecordKeyByDateRangeCompleted.
            If (Not (Me.getDeletedRecordKeyByDateRangeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed through, so subscribers see failures here rather
                ' than as exceptions thrown from the Async call.
                RaiseEvent getDeletedRecordKeyByDateRangeCompleted(Me, New getDeletedRecordKeyByDateRangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three string parameters under action "urn:getFormList2"; like every operation here, the
        ''' reply arrives in an element named "return".
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormList2", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormList2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The reply's single value comes back at index 0 and is returned as a String for the
            ' caller to interpret.
            Dim results() As Object = Me.Invoke("getFormList2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState; use the four-argument overload to tag overlapping calls.
        ''' </summary>
        Public Overloads Sub getFormList2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String)
            Me.getFormList2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, Nothing)
        End Sub
        
        Public Overloads Sub getFormList2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            ' Builds the callback once per proxy instance; later calls reuse the stored delegate.
            If (Me.getFormList2OperationCompleted Is Nothing) Then
                Me.getFormList2OperationCompleted = AddressOf Me.OngetFormList2OperationCompleted
            End If
            ' The order of the three strings must match getFormList2's declaration, since the
            ' request is built from that method's metadata.
            Me.InvokeAsync("getFormList2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String}, Me.getFormList2OperationCompleted, userState)
        End Sub
        
        Private Sub OngetFormList2OperationCompleted(ByVal arg As Object)
            ' Raising the event only when a handler exists avoids an unneeded cast and allocation.
            If (Not (Me.getFormList2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The state object given to getFormList2Async comes back as UserState, letting a
                ' handler match this result to its request.
                RaiseEvent getFormList2Completed(Me, New getFormList2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five strings followed by one integer with its Specified flag. The flag is not sent
        ''' itself; it only controls whether arg5_int appears in the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getWebUserList", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getWebUserList(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' For example, passing 25 with False sends the five strings and no arg5_int element,
            ' while passing 25 with True also sends 25. The flag must stay directly behind its
            ' integer in the array.
            Dim results() As Object = Me.Invoke("getWebUserList", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards all seven values unchanged and adds a Nothing userState.
        ''' </summary>
        Public Overloads Sub getWebUserListAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean)
            Me.getWebUserListAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified, Nothing)
        End Sub
        
        Public Overloads Sub getWebUserListAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal userState As Object)
            ' The completion delegate is created on first use and cached in its field.
            If (Me.getWebUserListOperationCompleted Is Nothing) Then
                Me.getWebUserListOperationCompleted = AddressOf Me.OngetWebUserListOperationCompleted
            End If
            ' Invoke and InvokeAsync share the same positional array, so adding a parameter means
            ' updating both arrays and both Async signatures together.
            Me.InvokeAsync("getWebUserList", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified}, Me.getWebUserListOperationCompleted, userState)
        End Sub
        
        Private Sub OngetWebUserListOperationCompleted(ByVal arg As Object)
            ' No handler means no event arguments are built and the completion is dropped
            ' silently.
            If (Not (Me.getWebUserListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive Results exactly as InvokeAsync produced them, along with Error,
                ' Cancelled and UserState.
                RaiseEvent getWebUserListCompleted(Me, New getWebUserListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter names arg0_url and arg1_password become the element names in the request,
        ''' because the form is unqualified and no explicit element name is given.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormTemplate", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormTemplate(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_url As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_password As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Both strings are passed to the service exactly as supplied; this method does no
            ' encoding or validation of its own.
            Dim results() As Object = Me.Invoke("getFormTemplate", New Object() {arg0_url, arg1_password})
            ' Returns the single "return" value, or Nothing if the reply carries none.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Two-argument form that supplies a Nothing userState.
        ''' </summary>
        Public Overloads Sub getFormTemplateAsync(ByVal arg0_url As String, ByVal arg1_password As String)
            Me.getFormTemplateAsync(arg0_url, arg1_password, Nothing)
        End Sub
        
        Public Overloads Sub getFormTemplateAsync(ByVal arg0_url As String, ByVal arg1_password As String, ByVal userState As Object)
            ' Builds the callback once; the field keeps it for every later getFormTemplateAsync
            ' call.
            If (Me.getFormTemplateOperationCompleted Is Nothing) Then
                Me.getFormTemplateOperationCompleted = AddressOf Me.OngetFormTemplateOperationCompleted
            End If
            ' The framework calls the stored delegate when the reply or an error arrives, on the
            ' context captured when the call starts.
            Me.InvokeAsync("getFormTemplate", New Object() {arg0_url, arg1_password}, Me.getFormTemplateOperationCompleted, userState)
        End Sub
        
        Private Sub OngetFormTemplateOperationCompleted(ByVal arg As Object)
            ' Tests the event's hidden backing field so no work is done without subscribers.
            If (Not (Me.getFormTemplateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the framework's four completion values into
                ' getFormTemplateCompletedEventArgs without inspecting them.
                RaiseEvent getFormTemplateCompleted(Me, New getFormTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three strings followed by three integers, each integer paired with its own XmlIgnore
        ''' flag, so any subset of the integers can be left out of the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDataByRecordKey6", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDataByRecordKey6(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The nine values alternate integer and flag after the strings. For example, 10 with
            ' True, 0 with False and 5 with True sends arg3_int=10 and arg5_int=5 but no arg4_int
            ' element. Swapping slots would bind values to the wrong parameters.
            Dim results() As Object = Me.Invoke("getDataByRecordKey6", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes all nine values through and adds a Nothing userState.
        ''' </summary>
        Public Overloads Sub getDataByRecordKey6Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean)
            Me.getDataByRecordKey6Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified, Nothing)
        End Sub
        
        Public Overloads Sub getDataByRecordKey6Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal userState As Object)
            ' Caches the completion delegate on first use, matching the other operations.
            If (Me.getDataByRecordKey6OperationCompleted Is Nothing) Then
                Me.getDataByRecordKey6OperationCompleted = AddressOf Me.OngetDataByRecordKey6OperationCompleted
            End If
            ' The nine-element array must mirror the synchronous call exactly, flags included,
            ' since the request is serialized from the same method metadata.
            Me.InvokeAsync("getDataByRecordKey6", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified}, Me.getDataByRecordKey6OperationCompleted, userState)
        End Sub
        
        Private Sub OngetDataByRecordKey6OperationCompleted(ByVal arg As Object)
            ' Avoids constructing event arguments when getDataByRecordKey6Completed has no
            ' handlers.
            If (Not (Me.getDataByRecordKey6CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors and cancellation reach subscribers only through these arguments; nothing
                ' is thrown back to the code that called getDataByRecordKey6Async.
                RaiseEvent getDataByRecordKey6Completed(Me, New getDataByRecordKey6CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
