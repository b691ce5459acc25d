' Wraps a remote SOAP service in callable methods, each sending named operations in
' document/literal wrapped form. Every operation follows the same path: a blocking method passes
' an ordered argument array to Invoke and casts the reply parts it needs. A pair of Async
' overloads sends the same array through InvokeAsync, and the shorter overload only forwards a
' Nothing userState. A private callback then turns the base class's InvokeCompletedEventArgs into
' an operation-specific event. The state shared across calls is one lazily created completion
' delegate per operation, plus the backing field of each Completed event, which tells whether
' anyone is listening.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DalreVexService
    
    Partial Public Class FormServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Overloads Sub submissionDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal userState As Object)
            ' The completion delegate is built on the first asynchronous submissionData call and
            ' cached in this field. Every later call on the same proxy reuses it rather than
            ' allocating a new SendOrPostCallback; if the field were cleared it would simply be
            ' rebuilt here.
            If (Me.submissionDataOperationCompleted Is Nothing) Then
                Me.submissionDataOperationCompleted = AddressOf Me.OnsubmissionDataOperationCompleted
            End If
            ' InvokeAsync returns at once. When the reply or a failure arrives, the cached
            ' callback runs on the synchronization context that was current when this call began.
            ' The five strings must sit in the same order as the parameters of the synchronous
            ' method named "submissionData", because the base class takes the serialization layout
            ' from that method by name and matches values by position.
            Me.InvokeAsync("submissionData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String}, Me.submissionDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the InvokeCompletedEventArgs prepared by the base class, typed as Object only
        ''' because SendOrPostCallback takes an Object.
        ''' </summary>
        Private Sub OnsubmissionDataOperationCompleted(ByVal arg As Object)
            ' submissionDataCompletedEvent is the hidden field Visual Basic generates for the
            ' submissionDataCompleted event and is Nothing while no handler is attached. In that
            ' case the outcome, whether a result, an error or a cancellation, is dropped without
            ' any notice.
            If (Not (Me.submissionDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the typed event
                ' arguments. An error is not thrown here, so a failed call reaches the handler as
                ' an ordinary event rather than as an exception.
                RaiseEvent submissionDataCompleted(Me, New submissionDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormDataInfo2", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormDataInfo2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke blocks until the reply arrives and serializes the array by position against
            ' this method's parameters. arg3_intSpecified carries XmlIgnore, so it is never
            ' written itself but decides whether arg3_int is: (…, 7, True) sends arg3_int as 7,
            ' while (…, 7, False) leaves that element out entirely. SOAP faults and transport
            ' failures come out of this line as exceptions.
            Dim results() As Object = Me.Invoke("getFormDataInfo2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified})
            ' For this operation the wrapped response has a single part, the "return" string, at
            ' index 0. If the reply has no return element the entry stays Nothing and so does the
            ' result, rather than an empty string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormDataInfo2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            ' Forwards with userState Nothing. Callers of this overload therefore cannot tell
            ' concurrent getFormDataInfo2 calls apart in the completed event.
            Me.getFormDataInfo2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormDataInfo2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            ' Lazy, one-time creation of the completion delegate, the same pattern every operation
            ' uses.
            If (Me.getFormDataInfo2OperationCompleted Is Nothing) Then
                Me.getFormDataInfo2OperationCompleted = AddressOf Me.OngetFormDataInfo2OperationCompleted
            End If
            ' The array must match the one built by the synchronous getFormDataInfo2 exactly,
            ' since both are serialized from that method's parameter attributes, including the
            ' rule that a False arg3_intSpecified omits arg3_int.
            Me.InvokeAsync("getFormDataInfo2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified}, Me.getFormDataInfo2OperationCompleted, userState)
        End Sub
        
        Private Sub OngetFormDataInfo2OperationCompleted(ByVal arg As Object)
            ' With no subscriber to getFormDataInfo2Completed, the returned string is discarded.
            If (Not (Me.getFormDataInfo2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event arguments receive the whole Results array, whose first entry is
                ' the string the synchronous method would have returned.
                RaiseEvent getFormDataInfo2Completed(Me, New getFormDataInfo2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormDataInfo3", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormDataInfo3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg6_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg7_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg7_booleanSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Thirteen entries: three strings, then one int and four booleans, each followed at
            ' once by its Specified flag. A shifted entry would send a flag as a value. The flags
            ' make False and "absent" different on the wire: arg4_boolean False with
            ' arg4_booleanSpecified True sends an explicit false, while the same value with the
            ' flag False sends nothing.
            Dim results() As Object = Me.Invoke("getFormDataInfo3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_boolean, arg4_booleanSpecified, arg5_boolean, arg5_booleanSpecified, arg6_boolean, arg6_booleanSpecified, arg7_boolean, arg7_booleanSpecified})
            ' Reads the same single "return" string part as the other string operations; a missing
            ' element yields Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormDataInfo3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_boolean As Boolean, ByVal arg4_booleanSpecified As Boolean, ByVal arg5_boolean As Boolean, ByVal arg5_booleanSpecified As Boolean, ByVal arg6_boolean As Boolean, ByVal arg6_booleanSpecified As Boolean, ByVal arg7_boolean As Boolean, ByVal arg7_booleanSpecified As Boolean)
            ' Passes Nothing as userState. Nothing is exempt from the base class check that
            ' pending operations have distinct state objects, so this overload can be called
            ' repeatedly without waiting.
            Me.getFormDataInfo3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_boolean, arg4_booleanSpecified, arg5_boolean, arg5_booleanSpecified, arg6_boolean, arg6_booleanSpecified, arg7_boolean, arg7_booleanSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormDataInfo3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_boolean As Boolean, ByVal arg4_booleanSpecified As Boolean, ByVal arg5_boolean As Boolean, ByVal arg5_booleanSpecified As Boolean, ByVal arg6_boolean As Boolean, ByVal arg6_booleanSpecified As Boolean, ByVal arg7_boolean As Boolean, ByVal arg7_booleanSpecified As Boolean, ByVal userState As Object)
            ' Caches OngetFormDataInfo3OperationCompleted so that repeated calls share one
            ' delegate.
            If (Me.getFormDataInfo3OperationCompleted Is Nothing) Then
                Me.getFormDataInfo3OperationCompleted = AddressOf Me.OngetFormDataInfo3OperationCompleted
            End If
            ' Passing the same non-Nothing userState for two getFormDataInfo3 calls still
            ' outstanding on this proxy makes the base class reject the second call with an
            ' exception.
            Me.InvokeAsync("getFormDataInfo3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_boolean, arg4_booleanSpecified, arg5_boolean, arg5_booleanSpecified, arg6_boolean, arg6_booleanSpecified, arg7_boolean, arg7_booleanSpecified}, Me.getFormDataInfo3OperationCompleted, userState)
        End Sub
        
        Private Sub OngetFormDataInfo3OperationCompleted(ByVal arg As Object)
            ' Without a handler for getFormDataInfo3Completed, the outcome is lost.
            If (Not (Me.getFormDataInfo3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The cast above holds for every callback queued by InvokeAsync, which always
                ' supplies InvokeCompletedEventArgs.
                RaiseEvent getFormDataInfo3Completed(Me, New getFormDataInfo3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormList", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormList(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Takes the simplest shape here, one string in and one string out, with no Specified
            ' flags to manage.
            Dim results() As Object = Me.Invoke("getFormList", New Object() {arg0_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormListAsync(ByVal arg0_java_lang_String As String)
            ' Forwards to the userState overload with Nothing.
            Me.getFormListAsync(arg0_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormListAsync(ByVal arg0_java_lang_String As String, ByVal userState As Object)
            ' Builds the delegate once; later getFormList calls reuse it.
            If (Me.getFormListOperationCompleted Is Nothing) Then
                Me.getFormListOperationCompleted = AddressOf Me.OngetFormListOperationCompleted
            End If
            ' The one-element array mirrors the synchronous getFormList call, whose attributes
            ' govern how this asynchronous request is serialized.
            Me.InvokeAsync("getFormList", New Object() {arg0_java_lang_String}, Me.getFormListOperationCompleted, userState)
        End Sub
        
        Private Sub OngetFormListOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when getFormListCompleted has no handler, so a failure here goes
            ' unseen.
            If (Not (Me.getFormListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Any error stays inside the event arguments for the handler to inspect.
                RaiseEvent getFormListCompleted(Me, New getFormListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormDataInfo4", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormDataInfo4(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg6_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg7_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg7_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg8_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg8_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg9_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg9_booleanSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Fifteen entries: five strings, the int with arg5_intSpecified, and four booleans
            ' each paired with its flag (5 + 2 + 8 = 15). Parameters are matched by position, so
            ' inserting or reordering an argument here without changing the method signature the
            ' same way would misalign every later element.
            Dim results() As Object = Me.Invoke("getFormDataInfo4", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_boolean, arg6_booleanSpecified, arg7_boolean, arg7_booleanSpecified, arg8_boolean, arg8_booleanSpecified, arg9_boolean, arg9_booleanSpecified})
            ' Single "return" string part; Nothing when the reply omits it.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormDataInfo4Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal arg6_boolean As Boolean, ByVal arg6_booleanSpecified As Boolean, ByVal arg7_boolean As Boolean, ByVal arg7_booleanSpecified As Boolean, ByVal arg8_boolean As Boolean, ByVal arg8_booleanSpecified As Boolean, ByVal arg9_boolean As Boolean, ByVal arg9_booleanSpecified As Boolean)
            ' Forwards all fifteen values with a Nothing userState.
            Me.getFormDataInfo4Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_boolean, arg6_booleanSpecified, arg7_boolean, arg7_booleanSpecified, arg8_boolean, arg8_booleanSpecified, arg9_boolean, arg9_booleanSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormDataInfo4Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal arg6_boolean As Boolean, ByVal arg6_booleanSpecified As Boolean, ByVal arg7_boolean As Boolean, ByVal arg7_booleanSpecified As Boolean, ByVal arg8_boolean As Boolean, ByVal arg8_booleanSpecified As Boolean, ByVal arg9_boolean As Boolean, ByVal arg9_booleanSpecified As Boolean, ByVal userState As Object)
            ' One-time creation of the getFormDataInfo4 completion delegate.
            If (Me.getFormDataInfo4OperationCompleted Is Nothing) Then
                Me.getFormDataInfo4OperationCompleted = AddressOf Me.OngetFormDataInfo4OperationCompleted
            End If
            ' The array must equal the one sent by the synchronous method, element for element,
            ' because the serialization layout is read from that method by name.
            Me.InvokeAsync("getFormDataInfo4", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_boolean, arg6_booleanSpecified, arg7_boolean, arg7_booleanSpecified, arg8_boolean, arg8_booleanSpecified, arg9_boolean, arg9_booleanSpecified}, Me.getFormDataInfo4OperationCompleted, userState)
        End Sub
        
        Private Sub OngetFormDataInfo4OperationCompleted(ByVal arg As Object)
            ' If getFormDataInfo4Completed has no handler, the reply is discarded.
            If (Not (Me.getFormDataInfo4CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands Results, Error, Cancelled and UserState to
                ' getFormDataInfo4CompletedEventArgs unchanged.
                RaiseEvent getFormDataInfo4Completed(Me, New getFormDataInfo4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getPdfReportByAsyncExec", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPdfReportByAsyncExec(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Although "AsyncExec" appears in its name, this method blocks like the other
            ' synchronous methods. That text is part of the operation name and SOAP action and has
            ' nothing to do with the Async overloads below.
            Dim results() As Object = Me.Invoke("getPdfReportByAsyncExec", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String})
            ' Returns the single "return" string part, or Nothing if the reply omits it.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getPdfReportByAsyncExecAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String)
            ' Supplies Nothing as userState to the full overload.
            Me.getPdfReportByAsyncExecAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getPdfReportByAsyncExecAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            ' Caches the completion delegate for getPdfReportByAsyncExec on first use.
            If (Me.getPdfReportByAsyncExecOperationCompleted Is Nothing) Then
                Me.getPdfReportByAsyncExecOperationCompleted = AddressOf Me.OngetPdfReportByAsyncExecOperationCompleted
            End If
            ' Sends the three strings in the same order as the synchronous method's parameters.
            Me.InvokeAsync("getPdfReportByAsyncExec", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String}, Me.getPdfReportByAsyncExecOperationCompleted, userState)
        End Sub
        
        Private Sub OngetPdfReportByAsyncExecOperationCompleted(ByVal arg As Object)
            ' With no handler for getPdfReportByAsyncExecCompleted, the returned string is lost.
            If (Not (Me.getPdfReportByAsyncExecCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A transport error or SOAP fault reaches the handler through the Error value, not
                ' as a thrown exception.
                RaiseEvent getPdfReportByAsyncExecCompleted(Me, New getPdfReportByAsyncExecCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getProjectList", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectList(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Blocking call carrying three strings, with a string reply taken from index 0.
            Dim results() As Object = Me.Invoke("getProjectList", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String})
            ' Nothing when the reply has no return element.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getProjectListAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String)
            ' Forwards with a Nothing userState.
            Me.getProjectListAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getProjectListAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            ' Creates the getProjectList completion delegate once per proxy instance.
            If (Me.getProjectListOperationCompleted Is Nothing) Then
                Me.getProjectListOperationCompleted = AddressOf Me.OngetProjectListOperationCompleted
            End If
            ' The argument order matches the synchronous getProjectList exactly.
            Me.InvokeAsync("getProjectList", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String}, Me.getProjectListOperationCompleted, userState)
        End Sub
        
        Private Sub OngetProjectListOperationCompleted(ByVal arg As Object)
            ' The outcome is discarded if no handler is attached to getProjectListCompleted.
            If (Not (Me.getProjectListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the completion data in getProjectListCompletedEventArgs for subscribers.
                RaiseEvent getProjectListCompleted(Me, New getProjectListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:addFormToProject", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function addFormToProject(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_booleanSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Seven entries: five strings, then arg5_boolean and its flag. Passing
            ' arg5_booleanSpecified False omits the boolean altogether, so the server sees no
            ' value instead of false.
            Dim results() As Object = Me.Invoke("addFormToProject", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_boolean, arg5_booleanSpecified})
            ' Returns the single "return" string part.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub addFormToProjectAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_boolean As Boolean, ByVal arg5_booleanSpecified As Boolean)
            ' Forwards all seven values and a Nothing userState.
            Me.addFormToProjectAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_boolean, arg5_booleanSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub addFormToProjectAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_boolean As Boolean, ByVal arg5_booleanSpecified As Boolean, ByVal userState As Object)
            ' One-time creation of the addFormToProject completion delegate.
            If (Me.addFormToProjectOperationCompleted Is Nothing) Then
                Me.addFormToProjectOperationCompleted = AddressOf Me.OnaddFormToProjectOperationCompleted
            End If
            ' Reuses the seven-entry layout of the synchronous addFormToProject, so the Specified
            ' flag works the same way here.
            Me.InvokeAsync("addFormToProject", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_boolean, arg5_booleanSpecified}, Me.addFormToProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnaddFormToProjectOperationCompleted(ByVal arg As Object)
            ' Without a handler for addFormToProjectCompleted, the result or error is not reported
            ' anywhere.
            If (Not (Me.addFormToProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw Results array on to addFormToProjectCompletedEventArgs.
                RaiseEvent addFormToProjectCompleted(Me, New addFormToProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:markUnReadDataAsRead", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub markUnReadDataAsRead(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Unlike the other operations, the request carries only one string, while the response
            ' has two parts: the integer return value and its Specified flag. Both come back in
            ' results and are handed out through the ByRef parameters instead of a function
            ' result.
            Dim results() As Object = Me.Invoke("markUnReadDataAsRead", New Object() {arg0_java_lang_String})
            ' The integer reply part is at index 0. When the server sends return as 3, the caller
            ' gets 3 and returnSpecified True; when it leaves the element out, the entry is the
            ' Integer default 0.
            [return] = CType(results(0),Integer)
            ' The flag at index 1 is what separates a real 0 from an absent value, so callers
            ' should test returnSpecified before trusting [return].
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub markUnReadDataAsReadAsync(ByVal arg0_java_lang_String As String)
            ' Forwards with userState Nothing; the ByRef outputs of the synchronous form have no
            ' counterpart on this asynchronous path.
            Me.markUnReadDataAsReadAsync(arg0_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub markUnReadDataAsReadAsync(ByVal arg0_java_lang_String As String, ByVal userState As Object)
            ' Caches the markUnReadDataAsRead completion delegate on first use.
            If (Me.markUnReadDataAsReadOperationCompleted Is Nothing) Then
                Me.markUnReadDataAsReadOperationCompleted = AddressOf Me.OnmarkUnReadDataAsReadOperationCompleted
            End If
            ' Only the single string is sent; the two reply parts come back later through the
            ' completion event rather than through ByRef parameters.
            Me.InvokeAsync("markUnReadDataAsRead", New Object() {arg0_java_lang_String}, Me.markUnReadDataAsReadOperationCompleted, userState)
        End Sub
        
        Private Sub OnmarkUnReadDataAsReadOperationCompleted(ByVal arg As Object)
            ' If markUnReadDataAsReadCompleted has no handler, both the integer and its flag are
            ' dropped.
            If (Not (Me.markUnReadDataAsReadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' invokeArgs.Results holds both reply parts, the integer at index 0 and its flag
                ' at index 1, so the event arguments carry what the synchronous form writes to
                ' [return] and returnSpecified.
                RaiseEvent markUnReadDataAsReadCompleted(Me, New markUnReadDataAsReadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
