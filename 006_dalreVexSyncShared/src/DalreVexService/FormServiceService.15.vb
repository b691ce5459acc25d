' Calls a remote SOAP service with one method per operation: lookup tables, dispatch status,
' project forms, incomplete-form CSV data, adding a web service, project info, deleting by record
' key, and record keys by received-date range. Most operations have three parts that work
' together. A blocking function serializes its arguments through the inherited Invoke and casts
' the first result. A pair of Async overloads starts the same request through InvokeAsync. A
' private completion handler turns the framework's completion data into a typed event. The async
' paths share one lazily created callback delegate field per operation. Results reach callers only
' through the matching Completed event, so callers must subscribe before the reply arrives.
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getLookupTableList", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getLookupTableList(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke finds this method's SOAP attributes by the name given, so the string must
            ' match the method name exactly. It writes the array items as request elements in the
            ' order of the parameters, so the array order must match the signature. Because
            ' arg3_intSpecified is marked XmlIgnore and named after arg3_int, it is not sent;
            ' instead it decides whether arg3_int is written. For example, (…, 7, False) sends no
            ' arg3 element at all, and (…, 7, True) sends 7. Nothing strings are left out of the
            ' request, because IsNullable is off by default.
            Dim results() As Object = Me.Invoke("getLookupTableList", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified})
            ' The results array holds the wrapped "return" element first, followed by any ByRef
            ' outputs (this operation has none). If the response has no return element, the cast
            ' yields Nothing rather than throwing. A SOAP fault is raised as an exception by
            ' Invoke before this line is reached.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getLookupTableListAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            ' Passes Nothing as userState, so several of these calls may be pending at once, but
            ' none can be singled out later by a user state.
            Me.getLookupTableListAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getLookupTableListAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            ' The callback delegate is created on the first async call and reused after that, so
            ' later calls allocate no new delegate. The check is not locked, so two threads
            ' starting at the same moment may each create an equal delegate, with the same outcome
            ' either way.
            If (Me.getLookupTableListOperationCompleted Is Nothing) Then
                Me.getLookupTableListOperationCompleted = AddressOf Me.OngetLookupTableListOperationCompleted
            End If
            ' The call returns at once and the reply is handled on a worker thread. The stored
            ' delegate is then posted through the synchronization context captured here, so a call
            ' made from a UI thread completes on that thread. A non-Nothing userState must differ
            ' from the state of any call still pending, or the framework rejects the call.
            Me.InvokeAsync("getLookupTableList", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified}, Me.getLookupTableListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per finished async call, whether it succeeded, failed or was cancelled. The
        ''' framework hands the outcome over as a plain Object.
        ''' </summary>
        Private Sub OngetLookupTableListOperationCompleted(ByVal arg As Object)
            ' Checks the event's backing delegate field. With no subscriber the outcome is dropped
            ' silently, and that includes any server or transport error.
            If (Not (Me.getLookupTableListCompletedEvent) Is Nothing) Then
                ' The argument is always an InvokeCompletedEventArgs, because the framework builds
                ' it for every InvokeAsync completion.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. When Error is
                ' set or Cancelled is True, reading the typed result on the event args is expected
                ' to throw, so handlers should test those first.
                RaiseEvent getLookupTableListCompleted(Me, New getLookupTableListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDispatchStatusByRecordKey", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDispatchStatusByRecordKey(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Sends a single string element. If that string is Nothing, the request body contains
            ' an empty wrapper with no child element.
            Dim results() As Object = Me.Invoke("getDispatchStatusByRecordKey", New Object() {arg0_java_lang_String})
            ' The string comes back as-is, and a response with no return element gives Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDispatchStatusByRecordKeyAsync(ByVal arg0_java_lang_String As String)
            ' Same as the other shortened overloads: the call is started with no user state, so it
            ' cannot be matched later to its caller by state.
            Me.getDispatchStatusByRecordKeyAsync(arg0_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDispatchStatusByRecordKeyAsync(ByVal arg0_java_lang_String As String, ByVal userState As Object)
            ' Lazily caches the completion delegate for this operation, separate from the caches
            ' of the other operations, so each one raises only its own event.
            If (Me.getDispatchStatusByRecordKeyOperationCompleted Is Nothing) Then
                Me.getDispatchStatusByRecordKeyOperationCompleted = AddressOf Me.OngetDispatchStatusByRecordKeyOperationCompleted
            End If
            ' The argument array holds only the record key string, matching the single parameter
            ' of the blocking version.
            Me.InvokeAsync("getDispatchStatusByRecordKey", New Object() {arg0_java_lang_String}, Me.getDispatchStatusByRecordKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OngetDispatchStatusByRecordKeyOperationCompleted(ByVal arg As Object)
            ' With no handler attached to getDispatchStatusByRecordKeyCompleted, the result and
            ' any fault are discarded.
            If (Not (Me.getDispatchStatusByRecordKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getDispatchStatusByRecordKeyCompleted(Me, New getDispatchStatusByRecordKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getProjectFormByAccount", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectFormByAccount(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Six values are written for five elements: arg4_intSpecified only decides whether
            ' arg4_int appears. For example, arg4_int = 0 with arg4_intSpecified = True sends an
            ' explicit 0, and with False sends no element, so the server sees those two cases
            ' differently.
            Dim results() As Object = Me.Invoke("getProjectFormByAccount", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified})
            ' Returns the service's reply string without checking it, so any parsing is up to the
            ' caller.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getProjectFormByAccountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean)
            ' Forwards all six values in the same order and adds a Nothing user state.
            Me.getProjectFormByAccountAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getProjectFormByAccountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal userState As Object)
            ' The delegate is built once per client instance. Disposing or replacing the client
            ' starts over with an empty cache.
            If (Me.getProjectFormByAccountOperationCompleted Is Nothing) Then
                Me.getProjectFormByAccountOperationCompleted = AddressOf Me.OngetProjectFormByAccountOperationCompleted
            End If
            ' This array must list the parameters in the same order as the blocking
            ' getProjectFormByAccount. Otherwise the async and sync paths would send differently
            ' shaped requests.
            Me.InvokeAsync("getProjectFormByAccount", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified}, Me.getProjectFormByAccountOperationCompleted, userState)
        End Sub
        
        Private Sub OngetProjectFormByAccountOperationCompleted(ByVal arg As Object)
            ' Only raises getProjectFormByAccountCompleted when at least one handler is attached,
            ' so an unhandled failure of an async call leaves no trace.
            If (Not (Me.getProjectFormByAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getProjectFormByAccountCompleted(Me, New getProjectFormByAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getIncompleteFormCSVData", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getIncompleteFormCSVData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg2_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Two optional integers each carry their own Specified flag. Each flag is checked on
            ' its own, so (a, b, 10, True, 20, False) sends the first integer and leaves out the
            ' second.
            Dim results() As Object = Me.Invoke("getIncompleteFormCSVData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified})
            ' The reply text is returned as one string. Nothing is split here, so any rows or
            ' fields in it are the caller's to parse.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getIncompleteFormCSVDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            ' Keeps the two value/flag pairs next to each other, matching the order used by the
            ' full overload and by the blocking call.
            Me.getIncompleteFormCSVDataAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getIncompleteFormCSVDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            ' The same lazy-caching rule as for the other operations. The field holds the delegate
            ' for this operation only.
            If (Me.getIncompleteFormCSVDataOperationCompleted Is Nothing) Then
                Me.getIncompleteFormCSVDataOperationCompleted = AddressOf Me.OngetIncompleteFormCSVDataOperationCompleted
            End If
            ' The value/flag pairs stay in place in the array, because position decides which
            ' parameter each value is bound to.
            Me.InvokeAsync("getIncompleteFormCSVData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified}, Me.getIncompleteFormCSVDataOperationCompleted, userState)
        End Sub
        
        Private Sub OngetIncompleteFormCSVDataOperationCompleted(ByVal arg As Object)
            ' The typed event args are built only when someone is listening. Otherwise the work is
            ' skipped.
            If (Not (Me.getIncompleteFormCSVDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getIncompleteFormCSVDataCompleted(Me, New getIncompleteFormCSVDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:addWebService", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function addWebService(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' All seven parameters are plain strings with no Specified flags. Every non-Nothing
            ' value is always written, and every Nothing value is left out of the request.
            Dim results() As Object = Me.Invoke("addWebService", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String})
            ' The string reply is returned as-is. A reply with no return element gives Nothing to
            ' the caller.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub addWebServiceAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String)
            ' Passes all seven strings through in order and adds Nothing for the user state.
            Me.addWebServiceAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub addWebServiceAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal userState As Object)
            ' Reuses one delegate for every addWebService async call made on this client instance.
            If (Me.addWebServiceOperationCompleted Is Nothing) Then
                Me.addWebServiceOperationCompleted = AddressOf Me.OnaddWebServiceOperationCompleted
            End If
            ' Several addWebService calls may be in flight together. Their completions come back
            ' through the same handler, and only UserState tells them apart.
            Me.InvokeAsync("addWebService", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String}, Me.addWebServiceOperationCompleted, userState)
        End Sub
        
        Private Sub OnaddWebServiceOperationCompleted(ByVal arg As Object)
            ' When no handler is attached to addWebServiceCompleted, the outcome of the call is
            ' lost.
            If (Not (Me.addWebServiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent addWebServiceCompleted(Me, New addWebServiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getProjectsInfo", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectsInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The optional integer sits between string parameters, and its flag follows it in the
            ' array. That keeps arg5 and arg6 at their own positions, so moving the flag would
            ' shift which parameter receives those strings.
            Dim results() As Object = Me.Invoke("getProjectsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String})
            ' Returns the reply string, or Nothing when the return element is missing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getProjectsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String)
            ' Keeps the exact parameter order of the blocking getProjectsInfo, including the flag
            ' placed between the integer and the later strings.
            Me.getProjectsInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getProjectsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal userState As Object)
            ' The completion delegate is created on the first call and kept in the field for later
            ' calls.
            If (Me.getProjectsInfoOperationCompleted Is Nothing) Then
                Me.getProjectsInfoOperationCompleted = AddressOf Me.OngetProjectsInfoOperationCompleted
            End If
            ' The array must list its eight entries in the order of the blocking version, for the
            ' same positional reason.
            Me.InvokeAsync("getProjectsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String}, Me.getProjectsInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OngetProjectsInfoOperationCompleted(ByVal arg As Object)
            ' Skips building the typed args when no handler is attached to
            ' getProjectsInfoCompleted.
            If (Not (Me.getProjectsInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getProjectsInfoCompleted(Me, New getProjectsInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:deleteDataByRecordKey2", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub deleteDataByRecordKey2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg1_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg2_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Unlike the other operations, this one returns nothing through its Sub. Both Boolean
            ' inputs are optional: for example, arg1_boolean = False with arg1_booleanSpecified =
            ' True sends an explicit false, and with the flag False sends no element.
            Dim results() As Object = Me.Invoke("deleteDataByRecordKey2", New Object() {arg0_java_lang_String, arg1_boolean, arg1_booleanSpecified, arg2_boolean, arg2_booleanSpecified})
            ' The integer reply is returned through the ByRef [return] parameter rather than as a
            ' function result, because its Specified companion has to be returned alongside it.
            [return] = CType(results(0),Integer)
            ' The second result slot tells the caller whether the response actually held a return
            ' element. When it is False, the integer above is only the default value, not a real
            ' count.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteDataByRecordKey2Async(ByVal arg0_java_lang_String As String, ByVal arg1_boolean As Boolean, ByVal arg1_booleanSpecified As Boolean, ByVal arg2_boolean As Boolean, ByVal arg2_booleanSpecified As Boolean)
            ' Forwards the five inputs with a Nothing user state. The ByRef outputs have no place
            ' in the async path, so they arrive only through the completion event.
            Me.deleteDataByRecordKey2Async(arg0_java_lang_String, arg1_boolean, arg1_booleanSpecified, arg2_boolean, arg2_booleanSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteDataByRecordKey2Async(ByVal arg0_java_lang_String As String, ByVal arg1_boolean As Boolean, ByVal arg1_booleanSpecified As Boolean, ByVal arg2_boolean As Boolean, ByVal arg2_booleanSpecified As Boolean, ByVal userState As Object)
            ' The same lazily filled delegate cache as elsewhere, kept separate for this
            ' operation.
            If (Me.deleteDataByRecordKey2OperationCompleted Is Nothing) Then
                Me.deleteDataByRecordKey2OperationCompleted = AddressOf Me.OndeleteDataByRecordKey2OperationCompleted
            End If
            ' Only the five inputs are sent. The output pair comes back inside the completion
            ' results instead.
            Me.InvokeAsync("deleteDataByRecordKey2", New Object() {arg0_java_lang_String, arg1_boolean, arg1_booleanSpecified, arg2_boolean, arg2_booleanSpecified}, Me.deleteDataByRecordKey2OperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteDataByRecordKey2OperationCompleted(ByVal arg As Object)
            ' When no handler is attached to deleteDataByRecordKey2Completed, the result of the
            ' delete and any fault are discarded.
            If (Not (Me.deleteDataByRecordKey2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent deleteDataByRecordKey2Completed(Me, New deleteDataByRecordKey2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getRecordKeyByReceivedDateRange3", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getRecordKeyByReceivedDateRange3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Sends four strings. The service receives them as text, so the client does no parsing
            ' or validation of any range values.
            Dim results() As Object = Me.Invoke("getRecordKeyByReceivedDateRange3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getRecordKeyByReceivedDateRange3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            ' Passes the four strings on in order with a Nothing user state.
            Me.getRecordKeyByReceivedDateRange3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getRecordKeyByReceivedDateRange3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' Fills this operation's delegate cache on the first use only.
            If (Me.getRecordKeyByReceivedDateRange3OperationCompleted Is Nothing) Then
                Me.getRecordKeyByReceivedDateRange3OperationCompleted = AddressOf Me.OngetRecordKeyByReceivedDateRange3OperationCompleted
            End If
            ' The array order matches the blocking call, so both paths send the same request.
            Me.InvokeAsync("getRecordKeyByReceivedDateRange3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getRecordKeyByReceivedDateRange3OperationCompleted, userState)
        End Sub
        
        Private Sub OngetRecordKeyByReceivedDateRange3OperationCompleted(ByVal arg As Object)
            ' Raises getRecordKeyByReceivedDateRange3Completed only when it has subscribers.
            If (Not (Me.getRecordKeyByReceivedDateRange3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getRecordKeyByReceivedDateRange3Completed(Me, New getRecordKeyByReceivedDateRange3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getProjectFormName", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectFormName(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Sends two strings, leaving out any that are Nothing, and waits for the reply.
            Dim results() As Object = Me.Invoke("getProjectFormName", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getProjectFormNameAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            ' Adds a Nothing user state, so pending calls of this kind cannot be told apart by
            ' state.
            Me.getProjectFormNameAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getProjectFormNameAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' Creates the completion delegate once and reuses it for later calls.
            If (Me.getProjectFormNameOperationCompleted Is Nothing) Then
                Me.getProjectFormNameOperationCompleted = AddressOf Me.OngetProjectFormNameOperationCompleted
            End If
            ' The two-item array mirrors the parameters of the blocking getProjectFormName.
            Me.InvokeAsync("getProjectFormName", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.getProjectFormNameOperationCompleted, userState)
        End Sub
        
        Private Sub OngetProjectFormNameOperationCompleted(ByVal arg As Object)
            ' When no handler is attached to getProjectFormNameCompleted, the completion is
            ' ignored.
            If (Not (Me.getProjectFormNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getProjectFormNameCompleted(Me, New getProjectFormNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getRecordKeyByReceivedDateRange2", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getRecordKeyByReceivedDateRange2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Sends the same four-string shape as getRecordKeyByReceivedDateRange3, but under its
            ' own SOAP action and element name, so the service handles the two as separate
            ' operations.
            Dim results() As Object = Me.Invoke("getRecordKeyByReceivedDateRange2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            ' Returns the reply string, or Nothing when the response has no return element.
            Return CType(results(0),String)
        End Function
        
    End Class
    
End Namespace
