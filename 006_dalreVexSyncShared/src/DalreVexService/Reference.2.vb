' Wraps a SOAP web service as a client class. Each remote operation gets a blocking method that
' calls Invoke, and two Async overloads that call InvokeAsync. A private On...OperationCompleted
' callback turns each finished async call into a public ...Completed event. Arguments go out by
' position, and optional integers travel with a matching ...Specified flag. The single string
' reply comes back as element zero of an object array. The callback fields are filled on the first
' async call and reused afterwards. The CompletedEventArgs classes carry that array and release
' the string only after checking for an error or cancellation.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports System.Xml.Schema

Namespace DalreVexService
    
    Partial Public Class FormServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callbacks passed to InvokeAsync, one per operation. Each starts as Nothing
        ''' and is set to its On...OperationCompleted method the first time that operation's Async
        ''' overload runs. Later calls reuse the same delegate instead of building a new one.
        ''' </summary>
        Private deleteLookupTableData3OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Only getDataFileJsonAsync sets this; the blocking getDataFileJson never touches it.
        ''' </summary>
        Private getDataFileJsonOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Shared by every updateSynRecordStateAsync call made on this instance, whatever userState
        ''' each one carries.
        ''' </summary>
        Private updateSynRecordStateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getExcelTemplatesInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormList2XlOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormRecordCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getRecordKeyByDateRange4RestOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set on the first getPrimaryKeysAsync call and never cleared again.
        ''' </summary>
        Private getPrimaryKeysOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Raised once for each finished InvokeAsync call of the matching operation, whether it
        ''' succeeded, failed or was cancelled. Handlers must check Error or Cancelled before
        ''' reading Result, because Result throws in those cases. The event is posted to the
        ''' synchronization context that was current when the Async method was called, so on a UI
        ''' thread the handlers run on that thread.
        ''' </summary>
        Public Event deleteLookupTableData3Completed As deleteLookupTableData3CompletedEventHandler
        
        ''' <summary>
        ''' Subscribe before calling getDataFileJsonAsync; a completion that arrives while no
        ''' handler is attached is lost.
        ''' </summary>
        Public Event getDataFileJsonCompleted As getDataFileJsonCompletedEventHandler
        
        Public Event updateSynRecordStateCompleted As updateSynRecordStateCompletedEventHandler
        
        Public Event getExcelTemplatesInfoCompleted As getExcelTemplatesInfoCompletedEventHandler
        
        Public Event getFormList2XlCompleted As getFormList2XlCompletedEventHandler
        
        Public Event getFormRecordCountCompleted As getFormRecordCountCompletedEventHandler
        
        Public Event getRecordKeyByDateRange4RestCompleted As getRecordKeyByDateRange4RestCompletedEventHandler
        
        ''' <summary>
        ''' Fires for getPrimaryKeysAsync calls only; the blocking getPrimaryKeys returns its value
        ''' directly and raises nothing.
        ''' </summary>
        Public Event getPrimaryKeysCompleted As getPrimaryKeysCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:deleteLookupTableData3", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function deleteLookupTableData3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke looks the operation up by this name among the class's SOAP methods. It then
            ' serializes the array by position against that method's parameters, so the array must
            ' list the arguments in declaration order, Specified flags included. Renaming the
            ' string or reordering the array breaks the request. When a Specified flag is False,
            ' the serializer leaves the matching integer element out, so passing 0 with its flag
            ' False sends nothing rather than zero. A SOAP fault from the server surfaces here as
            ' an exception and no value is returned.
            Dim results() As Object = Me.Invoke("deleteLookupTableData3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified})
            ' With the wrapped parameter style, the reply has one element named return, and it
            ' arrives as the only entry of results. CType converts that entry to the string handed
            ' back.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub deleteLookupTableData3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean)
            ' Convenience overload that passes Nothing as userState, so the handler cannot tell
            ' this call apart from others through UserState.
            Me.deleteLookupTableData3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteLookupTableData3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal userState As Object)
            ' Lazily binds the callback on the first async call. A thread racing through this
            ' check would assign a delegate to the same method on the same instance.
            If (Me.deleteLookupTableData3OperationCompleted Is Nothing) Then
                Me.deleteLookupTableData3OperationCompleted = AddressOf Me.OndeleteLookupTableData3OperationCompleted
            End If
            ' InvokeAsync returns at once and the request runs in the background. The callback is
            ' later posted with an InvokeCompletedEventArgs carrying the result array, any
            ' exception and the cancelled flag. Calls in flight at the same time need distinct
            ' userState objects, because the base class keys pending calls by that object.
            Me.InvokeAsync("deleteLookupTableData3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified}, Me.deleteLookupTableData3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the InvokeCompletedEventArgs built by the base class and republishes it as the
        ''' typed deleteLookupTableData3Completed event.
        ''' </summary>
        Private Sub OndeleteLookupTableData3OperationCompleted(ByVal arg As Object)
            ' deleteLookupTableData3CompletedEvent is the delegate field Visual Basic creates
            ' behind the event. When nobody has subscribed, the outcome, including any server
            ' error, is simply dropped.
            If (Not (Me.deleteLookupTableData3CompletedEvent) Is Nothing) Then
                ' The base class always hands this callback an InvokeCompletedEventArgs, so the
                ' narrowing cast matches the object it receives.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are handed to the typed args, so the
                ' handler's Result property can check for failure before unwrapping element zero.
                RaiseEvent deleteLookupTableData3Completed(Me, New deleteLookupTableData3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDataFileJson", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDataFileJson(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' One string goes out, and with no integer parameter there is no Specified flag. The
            ' reply is returned as the first and only result.
            Dim results() As Object = Me.Invoke("getDataFileJson", New Object() {arg0_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDataFileJsonAsync(ByVal arg0_java_lang_String As String)
            ' Starts the call with a Nothing userState; the outcome reaches subscribers of
            ' getDataFileJsonCompleted.
            Me.getDataFileJsonAsync(arg0_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDataFileJsonAsync(ByVal arg0_java_lang_String As String, ByVal userState As Object)
            If (Me.getDataFileJsonOperationCompleted Is Nothing) Then
                Me.getDataFileJsonOperationCompleted = AddressOf Me.OngetDataFileJsonOperationCompleted
            End If
            ' The argument array must match the blocking method's single parameter, because
            ' InvokeAsync serializes it against the same method metadata.
            Me.InvokeAsync("getDataFileJson", New Object() {arg0_java_lang_String}, Me.getDataFileJsonOperationCompleted, userState)
        End Sub
        
        Private Sub OngetDataFileJsonOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the reply, or the error that replaced it, is discarded here.
            If (Not (Me.getDataFileJsonCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDataFileJsonCompleted(Me, New getDataFileJsonCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:updateSynRecordState", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function updateSynRecordState(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Sends three strings and an optional integer. arg3_int reaches the server only when
            ' arg3_intSpecified is True; for example, passing 2 with the flag False writes no
            ' arg3_int element at all.
            Dim results() As Object = Me.Invoke("updateSynRecordState", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub updateSynRecordStateAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            ' Forwards every argument unchanged and adds a Nothing userState.
            Me.updateSynRecordStateAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub updateSynRecordStateAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            If (Me.updateSynRecordStateOperationCompleted Is Nothing) Then
                Me.updateSynRecordStateOperationCompleted = AddressOf Me.OnupdateSynRecordStateOperationCompleted
            End If
            ' This array mirrors the blocking call item for item, flag included, so the two paths
            ' send the same message for the same inputs.
            Me.InvokeAsync("updateSynRecordState", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified}, Me.updateSynRecordStateOperationCompleted, userState)
        End Sub
        
        Private Sub OnupdateSynRecordStateOperationCompleted(ByVal arg As Object)
            ' Checks for subscribers before casting, so a completion with no listeners costs only
            ' this test.
            If (Not (Me.updateSynRecordStateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent updateSynRecordStateCompleted(Me, New updateSynRecordStateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getExcelTemplatesInfo", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getExcelTemplatesInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Four strings, then an optional integer in fifth place. Its flag follows it in the
            ' array, matching the parameter list.
            Dim results() As Object = Me.Invoke("getExcelTemplatesInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getExcelTemplatesInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean)
            ' Adds only a Nothing userState; callers that need to match replies to requests should
            ' use the other overload.
            Me.getExcelTemplatesInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getExcelTemplatesInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal userState As Object)
            If (Me.getExcelTemplatesInfoOperationCompleted Is Nothing) Then
                Me.getExcelTemplatesInfoOperationCompleted = AddressOf Me.OngetExcelTemplatesInfoOperationCompleted
            End If
            ' Posts the same six values the blocking call would send, then returns without
            ' waiting.
            Me.InvokeAsync("getExcelTemplatesInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified}, Me.getExcelTemplatesInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OngetExcelTemplatesInfoOperationCompleted(ByVal arg As Object)
            ' The typed args are built only when at least one handler is attached.
            If (Not (Me.getExcelTemplatesInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getExcelTemplatesInfoCompleted(Me, New getExcelTemplatesInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormList2Xl", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormList2Xl(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' All three arguments are strings, so no Specified flag controls whether any of them
            ' is written.
            Dim results() As Object = Me.Invoke("getFormList2Xl", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormList2XlAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String)
            ' Passes the three strings through and supplies Nothing as userState.
            Me.getFormList2XlAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormList2XlAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            If (Me.getFormList2XlOperationCompleted Is Nothing) Then
                Me.getFormList2XlOperationCompleted = AddressOf Me.OngetFormList2XlOperationCompleted
            End If
            ' Uses the shared getFormList2XlOperationCompleted delegate, so every call's outcome
            ' is routed through the same callback.
            Me.InvokeAsync("getFormList2Xl", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String}, Me.getFormList2XlOperationCompleted, userState)
        End Sub
        
        Private Sub OngetFormList2XlOperationCompleted(ByVal arg As Object)
            If (Not (Me.getFormList2XlCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers read the server's reply from the args' Result after checking Error
                ' and Cancelled.
                RaiseEvent getFormList2XlCompleted(Me, New getFormList2XlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormRecordCount", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormRecordCount(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Two strings in, one string out. Any count in the reply stays text, and the caller
            ' has to parse it.
            Dim results() As Object = Me.Invoke("getFormRecordCount", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormRecordCountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            Me.getFormRecordCountAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormRecordCountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' Lazily creates the delegate, exactly as the other operations do.
            If (Me.getFormRecordCountOperationCompleted Is Nothing) Then
                Me.getFormRecordCountOperationCompleted = AddressOf Me.OngetFormRecordCountOperationCompleted
            End If
            Me.InvokeAsync("getFormRecordCount", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.getFormRecordCountOperationCompleted, userState)
        End Sub
        
        Private Sub OngetFormRecordCountOperationCompleted(ByVal arg As Object)
            If (Not (Me.getFormRecordCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getFormRecordCountCompleted with the reply array, error, cancelled flag
                ' and userState of this call.
                RaiseEvent getFormRecordCountCompleted(Me, New getFormRecordCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getRecordKeyByDateRange4Rest", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getRecordKeyByDateRange4Rest(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Sends four string arguments in order. Nothing here checks or formats them, so they
            ' go out exactly as the caller gives them.
            Dim results() As Object = Me.Invoke("getRecordKeyByDateRange4Rest", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getRecordKeyByDateRange4RestAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            ' Adds a Nothing userState and forwards the four strings.
            Me.getRecordKeyByDateRange4RestAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getRecordKeyByDateRange4RestAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            If (Me.getRecordKeyByDateRange4RestOperationCompleted Is Nothing) Then
                Me.getRecordKeyByDateRange4RestOperationCompleted = AddressOf Me.OngetRecordKeyByDateRange4RestOperationCompleted
            End If
            ' The array order must stay in step with the blocking method's parameters, or values
            ' land in the wrong elements.
            Me.InvokeAsync("getRecordKeyByDateRange4Rest", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getRecordKeyByDateRange4RestOperationCompleted, userState)
        End Sub
        
        Private Sub OngetRecordKeyByDateRange4RestOperationCompleted(ByVal arg As Object)
            If (Not (Me.getRecordKeyByDateRange4RestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the typed event for this operation, even when the call failed or was
                ' cancelled.
                RaiseEvent getRecordKeyByDateRange4RestCompleted(Me, New getRecordKeyByDateRange4RestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getPrimaryKeys", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPrimaryKeys(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg2_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Two strings followed by two optional integers, each followed by its own flag. With
            ' arg2_intSpecified True and arg3_intSpecified False, only arg2_int is written, so the
            ' server sees a single integer element.
            Dim results() As Object = Me.Invoke("getPrimaryKeys", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getPrimaryKeysAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            ' Forwards both integers and both flags unchanged, so a False flag still suppresses
            ' its value on the async path.
            Me.getPrimaryKeysAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getPrimaryKeysAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            If (Me.getPrimaryKeysOperationCompleted Is Nothing) Then
                Me.getPrimaryKeysOperationCompleted = AddressOf Me.OngetPrimaryKeysOperationCompleted
            End If
            ' Six entries in declaration order, including both flags, which tell the serializer
            ' which integer elements to omit.
            Me.InvokeAsync("getPrimaryKeys", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified}, Me.getPrimaryKeysOperationCompleted, userState)
        End Sub
        
        Private Sub OngetPrimaryKeysOperationCompleted(ByVal arg As Object)
            If (Not (Me.getPrimaryKeysCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the outcome in getPrimaryKeysCompletedEventArgs for the subscribers.
                RaiseEvent getPrimaryKeysCompleted(Me, New getPrimaryKeysCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows the base method only to forward to it. It cancels the pending async call
            ' that was started with this same userState object.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Reports whether a URL points at localhost on a port of 1024 or above. A null url gives
        ''' False before any parsing. Any other text goes to the Uri constructor, which throws on a
        ''' malformed or relative address instead of returning False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both tests must hold. A localhost URL on port 8080 gives True. One with no port uses
            ' the scheme default, 80 for http, which is below 1024, so False. A numeric loopback
            ' host on port 8080 fails the name comparison, so False. The name comparison ignores
            ' case, so LOCALHOST also matches.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getDataByRecordKey2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw reply array from the finished call; on success, element zero holds the string
        ''' return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly builds these args. The exception and cancelled
        ''' flag go to the base AsyncCompletedEventArgs, which exposes them as Error and Cancelled.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws before the array is read. It raises a TargetInvocationException wrapping
                ' Error when the call failed, otherwise an InvalidOperationException when it was
                ' cancelled. So Result never yields a value from a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Reached only on success, where element zero is the string reply.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getDeletedRecordKeyByDateRangeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the getDeletedRecordKeyByDateRange reply array as the base class delivered it.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState live in the base class; only the array is kept here.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Guards the read the same way: a failure or cancellation throws instead of
                ' returning a string.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getFormList2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply array for getFormList2; element zero is read only through Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reference the caller passed in, without copying or checking its length.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows a stored failure, or reports cancellation, before element zero is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getWebUserListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The getWebUserList reply array, held until a handler reads Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' A handler that reads Result without checking Error first gets the failure thrown
                ' here.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getFormTemplateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply array for getFormTemplate, exposed only through the guarded Result property.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' CType narrows element zero to String, the type the reply is declared with.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getDataByRecordKey6CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Carries the getDataByRecordKey6 reply array for the duration of the event.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Same check as the other args classes: failure or cancellation throws and no
                ' value is returned.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getDataByRecordKey5CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Array received from the completed getDataByRecordKey5 call.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element zero as a string once the call is known to have succeeded.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class submissionDispatch4CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply array for submissionDispatch4, kept alongside the base class's error and
        ''' cancellation state.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Surfaces the stored error or cancellation first, so callers never get a value
                ' from a failed dispatch.
                Me.RaiseExceptionIfNecessary
                ' Element zero holds the single return value of a successful call.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
