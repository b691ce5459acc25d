' Client-side SOAP proxy operations. Each remote operation appears as a blocking function that
' sends its arguments through Invoke and returns the first result as a String. Beside it sits a
' pair of Async overloads that start the same call through InvokeAsync; the short overload
' forwards a Nothing userState to the long one, which lazily creates and caches a completion
' delegate and hands it to the base class. When the call ends, the base class calls that private
' handler, which wraps the outcome in a typed event-args object and raises the matching Completed
' event, but only if a handler is attached. Every operation uses document/literal wrapped SOAP
' with unqualified argument elements, and each integer argument travels with a companion Boolean
' that decides whether it is sent.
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
        ''' Completion callback for the getMobileUnitsByWsid operation. It runs once per finished
        ''' call, whether the call succeeded, failed or was cancelled, and relays the outcome as an
        ''' event.
        ''' </summary>
        Private Sub OngetMobileUnitsByWsidOperationCompleted(ByVal arg As Object)
            ' getMobileUnitsByWsidCompletedEvent is the hidden backing delegate of the event. It
            ' is Nothing while no handler is attached, and in that case the finished call's
            ' results are dropped without notice.
            If (Not (Me.getMobileUnitsByWsidCompletedEvent) Is Nothing) Then
                ' InvokeAsync passes an InvokeCompletedEventArgs through the Object parameter, so
                ' this cast matches what the base class supplies to the callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is the array of decoded outputs. Error holds any exception from the
                ' transport or a SOAP fault. Cancelled reports a cancelled call. UserState is the
                ' token given when the call began, which lets handlers tell overlapping calls
                ' apart.
                RaiseEvent getMobileUnitsByWsidCompleted(Me, New getMobileUnitsByWsidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAP action header is urn:dropWS. Wrapped means both arguments are serialized as
        ''' children of one request element named after the operation. Literal means they follow the
        ''' schema without SOAP encoding. Element names come from the parameter names, so renaming a
        ''' parameter changes what the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:dropWS", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dropWS(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke finds this function by the name passed, reads its attributes to build the
            ' request, and blocks until the reply or a failure arrives. A SOAP fault or network
            ' error arrives as an exception, not as a return value. The string must equal this
            ' function's name, so renaming one means renaming the other.
            Dim results() As Object = Me.Invoke("dropWS", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' The wrapped response carries a single return element, so the outputs array has one
            ' entry. A missing return value converts to Nothing here rather than raising an error.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Every call through this overload carries the same Nothing userState. The base class
        ''' tracks pending calls by that token, so starting a second call here before the first
        ''' completes on the same proxy is rejected; use the userState overload for overlapping
        ''' calls.
        ''' </summary>
        Public Overloads Sub dropWSAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            Me.dropWSAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        Public Overloads Sub dropWSAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' The delegate is created on first use and kept in the field, so later calls reuse one
            ' instance instead of allocating a new one each time.
            If (Me.dropWSOperationCompleted Is Nothing) Then
                Me.dropWSOperationCompleted = AddressOf Me.OndropWSOperationCompleted
            End If
            ' This returns at once while the request runs in the background, and
            ' OndropWSOperationCompleted receives the outcome. The userState passed here is also
            ' the key that CancelAsync takes to stop this particular call.
            Me.InvokeAsync("dropWS", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.dropWSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class routes this callback through the AsyncOperation it captured at the start.
        ''' In a context with a synchronization context, such as a Windows Forms UI thread, handlers
        ''' therefore run on the thread that began the call.
        ''' </summary>
        Private Sub OndropWSOperationCompleted(ByVal arg As Object)
            If (Not (Me.dropWSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The first entry of Results inside the event args is the returned String. When
                ' Error is set, no valid return value came back.
                RaiseEvent dropWSCompleted(Me, New dropWSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation has the same two-string shape as dropWS; only the SOAP action and the
        ''' wrapper element name differ. Unqualified form means the argument elements carry no
        ''' namespace prefix, while the wrapper element sits in the request namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormUnReadCount", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormUnReadCount(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            Dim results() As Object = Me.Invoke("getFormUnReadCount", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' The reply is declared as String, and no numeric conversion happens here; any parsing
            ' of the value is left to the caller.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getFormUnReadCountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            Me.getFormUnReadCountAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        Public Overloads Sub getFormUnReadCountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' The check-then-assign is not synchronized. Two threads racing here could each assign
            ' a delegate, and both would point to the same handler.
            If (Me.getFormUnReadCountOperationCompleted Is Nothing) Then
                Me.getFormUnReadCountOperationCompleted = AddressOf Me.OngetFormUnReadCountOperationCompleted
            End If
            ' The order of this array must follow the parameter order of getFormUnReadCount,
            ' because the base class pairs the values with that method's parameter list by
            ' position.
            Me.InvokeAsync("getFormUnReadCount", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.getFormUnReadCountOperationCompleted, userState)
        End Sub
        
        Private Sub OngetFormUnReadCountOperationCompleted(ByVal arg As Object)
            ' Callers see the reply only if they subscribed to getFormUnReadCountCompleted before
            ' the call finished.
            If (Not (Me.getFormUnReadCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getFormUnReadCountCompleted(Me, New getFormUnReadCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four String arguments are wrapped under one request element. No argument is a date type,
        ''' so all four go out as text exactly as passed, with no formatting or checking on this
        ''' side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getRecordKeyByDateRange", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getRecordKeyByDateRange(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' A Nothing argument is not rejected here. The serializer builds the request without a
            ' value for it, and the server decides how to treat that.
            Dim results() As Object = Me.Invoke("getRecordKeyByDateRange", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getRecordKeyByDateRangeAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.getRecordKeyByDateRangeAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        Public Overloads Sub getRecordKeyByDateRangeAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            If (Me.getRecordKeyByDateRangeOperationCompleted Is Nothing) Then
                Me.getRecordKeyByDateRangeOperationCompleted = AddressOf Me.OngetRecordKeyByDateRangeOperationCompleted
            End If
            ' The async path sends the same four values in the same order as the blocking version,
            ' so both produce identical requests.
            Me.InvokeAsync("getRecordKeyByDateRange", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getRecordKeyByDateRangeOperationCompleted, userState)
        End Sub
        
        Private Sub OngetRecordKeyByDateRangeOperationCompleted(ByVal arg As Object)
            If (Not (Me.getRecordKeyByDateRangeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A new event-args object is built for each completion, so a handler may keep it
                ' after returning without a later call overwriting it.
                RaiseEvent getRecordKeyByDateRangeCompleted(Me, New getRecordKeyByDateRangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The trailing 1 is part of the operation name on the wire. The SOAP action, the wrapper
        ''' element and the Invoke string all use updateSynRecordStateFinish1 exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:updateSynRecordStateFinish1", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function updateSynRecordStateFinish1(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The calling thread blocks for the whole round trip. The wait is bounded by the
            ' Timeout property inherited from the base class, and when it expires an exception is
            ' thrown instead of a value being returned.
            Dim results() As Object = Me.Invoke("updateSynRecordStateFinish1", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub updateSynRecordStateFinish1Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.updateSynRecordStateFinish1Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        Public Overloads Sub updateSynRecordStateFinish1Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            If (Me.updateSynRecordStateFinish1OperationCompleted Is Nothing) Then
                Me.updateSynRecordStateFinish1OperationCompleted = AddressOf Me.OnupdateSynRecordStateFinish1OperationCompleted
            End If
            ' There is only one delegate field per operation, but the base class tracks each
            ' InvokeAsync call separately by its userState, so sharing the delegate does not mix
            ' results between calls.
            Me.InvokeAsync("updateSynRecordStateFinish1", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.updateSynRecordStateFinish1OperationCompleted, userState)
        End Sub
        
        Private Sub OnupdateSynRecordStateFinish1OperationCompleted(ByVal arg As Object)
            If (Not (Me.updateSynRecordStateFinish1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent updateSynRecordStateFinish1Completed(Me, New updateSynRecordStateFinish1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' These parameters break the argN_java_lang_String naming pattern. Because element names
        ''' come from parameter names, these are the exact element names the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getAccountUsers", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAccountUsers(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_mdtAdminEmail As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_mdtAdminPassword As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_customerKey As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_reqID As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Each value fills the slot at its position in this array. The position, not the
            ' variable name, decides which parameter each value fills.
            Dim results() As Object = Me.Invoke("getAccountUsers", New Object() {arg0_mdtAdminEmail, arg1_mdtAdminPassword, arg2_customerKey, arg3_reqID})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getAccountUsersAsync(ByVal arg0_mdtAdminEmail As String, ByVal arg1_mdtAdminPassword As String, ByVal arg2_customerKey As String, ByVal arg3_reqID As String)
            Me.getAccountUsersAsync(arg0_mdtAdminEmail, arg1_mdtAdminPassword, arg2_customerKey, arg3_reqID, Nothing)
        End Sub
        
        Public Overloads Sub getAccountUsersAsync(ByVal arg0_mdtAdminEmail As String, ByVal arg1_mdtAdminPassword As String, ByVal arg2_customerKey As String, ByVal arg3_reqID As String, ByVal userState As Object)
            If (Me.getAccountUsersOperationCompleted Is Nothing) Then
                Me.getAccountUsersOperationCompleted = AddressOf Me.OngetAccountUsersOperationCompleted
            End If
            ' The async request carries the same four values as the blocking one. A second
            ' overlapping call on this proxy needs its own distinct userState.
            Me.InvokeAsync("getAccountUsers", New Object() {arg0_mdtAdminEmail, arg1_mdtAdminPassword, arg2_customerKey, arg3_reqID}, Me.getAccountUsersOperationCompleted, userState)
        End Sub
        
        Private Sub OngetAccountUsersOperationCompleted(ByVal arg As Object)
            If (Not (Me.getAccountUsersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' getAccountUsersCompletedEventArgs wraps the same four pieces as every other
                ' completion in this class. Only its type differs, which lets handlers be typed
                ' per operation.
                RaiseEvent getAccountUsersCompleted(Me, New getAccountUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five String arguments go into one wrapped request element. As with every operation here,
        ''' the single return element is read back as text.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getLookupUseFormInfo", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getLookupUseFormInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The array must hold exactly five entries in signature order to line up with the five
            ' parameter mappings read from this function's attributes.
            Dim results() As Object = Me.Invoke("getLookupUseFormInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getLookupUseFormInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String)
            Me.getLookupUseFormInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, Nothing)
        End Sub
        
        Public Overloads Sub getLookupUseFormInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal userState As Object)
            If (Me.getLookupUseFormInfoOperationCompleted Is Nothing) Then
                Me.getLookupUseFormInfoOperationCompleted = AddressOf Me.OngetLookupUseFormInfoOperationCompleted
            End If
            ' The blocking and async paths share the operation name string, so a rename of the
            ' operation has to touch both Invoke and InvokeAsync calls.
            Me.InvokeAsync("getLookupUseFormInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String}, Me.getLookupUseFormInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OngetLookupUseFormInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.getLookupUseFormInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getLookupUseFormInfoCompleted(Me, New getLookupUseFormInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return is declared as String, so whatever the server sends comes back as the text of
        ''' the return element. This proxy does no further decoding of it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getExcelReport2", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getExcelReport2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Three arguments means three slots. The result array again holds the single return
            ' value at index 0.
            Dim results() As Object = Me.Invoke("getExcelReport2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub getExcelReport2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String)
            Me.getExcelReport2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, Nothing)
        End Sub
        
        Public Overloads Sub getExcelReport2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            If (Me.getExcelReport2OperationCompleted Is Nothing) Then
                Me.getExcelReport2OperationCompleted = AddressOf Me.OngetExcelReport2OperationCompleted
            End If
            ' The three values are forwarded unchanged. The cached
            ' getExcelReport2OperationCompleted delegate routes the outcome to
            ' OngetExcelReport2OperationCompleted below.
            Me.InvokeAsync("getExcelReport2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String}, Me.getExcelReport2OperationCompleted, userState)
        End Sub
        
        Private Sub OngetExcelReport2OperationCompleted(ByVal arg As Object)
            ' With no subscriber, the completed call is simply dropped, and the blocking
            ' getExcelReport2 is the only way to obtain the result without an event.
            If (Not (Me.getExcelReport2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getExcelReport2Completed(Me, New getExcelReport2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' arg3_intSpecified is marked XmlIgnore, so it never appears on the wire; XmlSerializer
        ''' treats it as the presence flag for arg3_int. For example, arg3_int = 7 with
        ''' arg3_intSpecified = True sends an arg3_int element holding 7. The same 7 with the flag
        ''' False omits that element entirely.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:deleteDataSourceContent4Services", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function deleteDataSourceContent4Services(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The Boolean still takes its own slot right after the integer, giving six entries for
            ' at most five wire elements. Dropping it would shift arg4_java_lang_String into the
            ' wrong position.
            Dim results() As Object = Me.Invoke("deleteDataSourceContent4Services", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub deleteDataSourceContent4ServicesAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_java_lang_String As String)
            Me.deleteDataSourceContent4ServicesAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_java_lang_String, Nothing)
        End Sub
        
        Public Overloads Sub deleteDataSourceContent4ServicesAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_java_lang_String As String, ByVal userState As Object)
            If (Me.deleteDataSourceContent4ServicesOperationCompleted Is Nothing) Then
                Me.deleteDataSourceContent4ServicesOperationCompleted = AddressOf Me.OndeleteDataSourceContent4ServicesOperationCompleted
            End If
            ' The async call passes the same six-slot array, so the presence flag works the same
            ' way here. Passing False drops the integer with no error raised.
            Me.InvokeAsync("deleteDataSourceContent4Services", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_java_lang_String}, Me.deleteDataSourceContent4ServicesOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteDataSourceContent4ServicesOperationCompleted(ByVal arg As Object)
            If (Not (Me.deleteDataSourceContent4ServicesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent deleteDataSourceContent4ServicesCompleted(Me, New deleteDataSourceContent4ServicesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two integers each carry their own flag. For example, arg5_int = 3, arg5_intSpecified =
        ''' True, arg6_int = 0 and arg6_intSpecified = False send an arg5_int element holding 3 and
        ''' no arg6_int element at all. A 0 is sent only when its flag is True, so a 0 and an absent
        ''' value differ on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:validateFormDataInfo", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function validateFormDataInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg6_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' There are nine entries for up to seven wire elements: the five strings, then an
            ' integer and its flag, then another integer and its flag.
            Dim results() As Object = Me.Invoke("validateFormDataInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_int, arg6_intSpecified})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub validateFormDataInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean)
            Me.validateFormDataInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_int, arg6_intSpecified, Nothing)
        End Sub
        
        Public Overloads Sub validateFormDataInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean, ByVal userState As Object)
            If (Me.validateFormDataInfoOperationCompleted Is Nothing) Then
                Me.validateFormDataInfoOperationCompleted = AddressOf Me.OnvalidateFormDataInfoOperationCompleted
            End If
            ' The async path must keep each flag directly after its integer, exactly as the
            ' blocking version does, or values would pair with the wrong mapping.
            Me.InvokeAsync("validateFormDataInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_int, arg6_intSpecified}, Me.validateFormDataInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnvalidateFormDataInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.validateFormDataInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent validateFormDataInfoCompleted(Me, New validateFormDataInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Here the optional integer sits second, between two strings. For example, arg1_kind = 2
        ''' with arg1_kindSpecified = True yields three elements: arg0_reqID, arg1_kind holding 2,
        ''' and arg2_customerKey. With the flag False, only the two string elements go out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:deleteReqID", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function deleteReqID(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_reqID As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_kind As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg1_kindSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_customerKey As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The array order mirrors the signature, flag included, which the positional mapping
            ' requires.
            Dim results() As Object = Me.Invoke("deleteReqID", New Object() {arg0_reqID, arg1_kind, arg1_kindSpecified, arg2_customerKey})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub deleteReqIDAsync(ByVal arg0_reqID As String, ByVal arg1_kind As Integer, ByVal arg1_kindSpecified As Boolean, ByVal arg2_customerKey As String)
            Me.deleteReqIDAsync(arg0_reqID, arg1_kind, arg1_kindSpecified, arg2_customerKey, Nothing)
        End Sub
        
        Public Overloads Sub deleteReqIDAsync(ByVal arg0_reqID As String, ByVal arg1_kind As Integer, ByVal arg1_kindSpecified As Boolean, ByVal arg2_customerKey As String, ByVal userState As Object)
            If (Me.deleteReqIDOperationCompleted Is Nothing) Then
                Me.deleteReqIDOperationCompleted = AddressOf Me.OndeleteReqIDOperationCompleted
            End If
            ' As with the other async calls, the same four-slot array is sent, and the outcome
            ' arrives through deleteReqIDCompleted.
            Me.InvokeAsync("deleteReqID", New Object() {arg0_reqID, arg1_kind, arg1_kindSpecified, arg2_customerKey}, Me.deleteReqIDOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteReqIDOperationCompleted(ByVal arg As Object)
            ' If deleteReqIDCompleted has no subscriber, the server's reply is discarded. The call
            ' itself still ran on the server.
            If (Not (Me.deleteReqIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent deleteReqIDCompleted(Me, New deleteReqIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

    End Class

End Namespace
