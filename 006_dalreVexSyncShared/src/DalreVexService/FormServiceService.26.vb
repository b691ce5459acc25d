' Wraps remote SOAP operations as ordinary methods on a client proxy. Each operation gets a
' blocking call, asynchronous starters and a private completion handler. A blocking call packs its
' arguments by position into an object array and passes it to the inherited Invoke, which sends a
' document/literal wrapped request and returns the decoded response; slot zero of that response is
' the string result. An asynchronous starter caches a callback delegate in a field on first use,
' then calls InvokeAsync; when the reply arrives the framework calls that handler, which raises an
' operation-specific event only if a handler is attached. Integer and boolean arguments travel
' with a paired Specified flag that decides whether the value is sent at all.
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
        Public Overloads Sub getGPSTrackingPointsByMobileNumber2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean, ByVal userState As Object)
            ' The completion delegate is built on first use and kept in the field, so later calls
            ' for this operation reuse the same instance. It is assigned before InvokeAsync
            ' because it is the callback the framework invokes with the outcome.
            If (Me.getGPSTrackingPointsByMobileNumber2OperationCompleted Is Nothing) Then
                Me.getGPSTrackingPointsByMobileNumber2OperationCompleted = AddressOf Me.OngetGPSTrackingPointsByMobileNumber2OperationCompleted
            End If
            ' The array must hold every parameter in the order the operation's proxy method
            ' declares them, with arg6_intSpecified right after arg6_int, because the serializer
            ' matches slots to parameters by position. This returns at once and the outcome
            ' arrives later through the handler. userState comes back unchanged in the event args,
            ' so callers can tell overlapping calls apart or single one out for CancelAsync.
            Me.InvokeAsync("getGPSTrackingPointsByMobileNumber2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified}, Me.getGPSTrackingPointsByMobileNumber2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the call started above finishes. The framework posts it through the
        ''' synchronization context captured when InvokeAsync was called, so a caller on a UI thread
        ''' receives the event on that thread.
        ''' </summary>
        Private Sub OngetGPSTrackingPointsByMobileNumber2OperationCompleted(ByVal arg As Object)
            ' The event's compiler-generated backing field is Nothing while no handler is
            ' attached. Checking it first skips the cast and the event-args allocation in that
            ' case, and the result is then dropped without notice.
            If (Not (Me.getGPSTrackingPointsByMobileNumber2CompletedEvent) Is Nothing) Then
                ' The framework hands the callback its InvokeCompletedEventArgs typed as Object;
                ' the cast recovers Results, Error, Cancelled and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A fault or transport failure is not thrown here. It rides along in Error, and
                ' Cancelled is set for an aborted call, so handlers should check both before using
                ' the results.
                RaiseEvent getGPSTrackingPointsByMobileNumber2Completed(Me, New getGPSTrackingPointsByMobileNumber2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormDataRange4", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormDataRange4(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Blocks the calling thread until the reply arrives. Invoke finds the SOAP metadata
            ' through the method name string, so that string must match this method's name
            ' exactly. A server fault is thrown from this line as a SoapException, and a network
            ' failure as a WebException.
            Dim results() As Object = Me.Invoke("getFormDataRange4", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            ' In the wrapped style the return element comes first in the response, so slot zero is
            ' the operation's string result. If that element is missing, the slot is Nothing and
            ' CType passes Nothing through instead of throwing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormDataRange4Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            ' This overload starts the same call with userState set to Nothing. The completion
            ' event's UserState is then Nothing, and the call has no token of its own to hand to
            ' CancelAsync.
            Me.getFormDataRange4Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormDataRange4Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' The delegate is created lazily and cached. Repeated or overlapping starts share one
            ' handler, which is correct because the per-call identity travels in userState, not in
            ' the delegate.
            If (Me.getFormDataRange4OperationCompleted Is Nothing) Then
                Me.getFormDataRange4OperationCompleted = AddressOf Me.OngetFormDataRange4OperationCompleted
            End If
            ' Only four plain strings are sent, so there are no Specified flags to manage. The
            ' call runs in the background, and the method returns before any network work has
            ' finished.
            Me.InvokeAsync("getFormDataRange4", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getFormDataRange4OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Adapts the framework's generic completion data to this operation's own event-args type
        ''' so subscribers get a typed result.
        ''' </summary>
        Private Sub OngetFormDataRange4OperationCompleted(ByVal arg As Object)
            ' With no subscribers this test fails and the completed call has no visible effect for
            ' the caller.
            If (Not (Me.getFormDataRange4CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are copied straight from the framework data.
                ' Results is passed as the raw array for the event-args class to read.
                RaiseEvent getFormDataRange4Completed(Me, New getFormDataRange4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormDataInfo1", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormDataInfo1(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' arg3_intSpecified carries XmlIgnore, so it is not sent as an element of its own; the
            ' serializer uses it to decide whether arg3_int goes into the request. For example,
            ' arg3_int = 5 with the flag False sends no arg3 element, so the service sees the
            ' value as absent. With the flag True it sends 5, and arg3_int = 0 with the flag True
            ' sends an explicit zero instead of nothing.
            Dim results() As Object = Me.Invoke("getFormDataInfo1", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified})
            ' The reply's first slot is returned as is, and this method does not interpret its
            ' content.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormDataInfo1Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            ' Both the integer and its Specified flag are forwarded unchanged. Omitting the value
            ' still requires passing False explicitly, because the overload has no default for it.
            Me.getFormDataInfo1Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormDataInfo1Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            ' Same lazy caching as the other operations. Each operation has its own field, so
            ' handlers for different operations never mix.
            If (Me.getFormDataInfo1OperationCompleted Is Nothing) Then
                Me.getFormDataInfo1OperationCompleted = AddressOf Me.OngetFormDataInfo1OperationCompleted
            End If
            ' The flag sits in the array right after the integer, matching the parameter order of
            ' the blocking method that carries the SOAP attributes.
            Me.InvokeAsync("getFormDataInfo1", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified}, Me.getFormDataInfo1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the captured context once the request finishes, fails or is cancelled; all three
        ''' end up here.
        ''' </summary>
        Private Sub OngetFormDataInfo1OperationCompleted(ByVal arg As Object)
            ' Raising the event is skipped entirely when nothing is subscribed.
            If (Not (Me.getFormDataInfo1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers must read Error first, since a failed call still reaches this line
                ' with the other fields filled in.
                RaiseEvent getFormDataInfo1Completed(Me, New getFormDataInfo1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:addLookupTableData", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function addLookupTableData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg6_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Eight slots: six strings, then the integer and its Specified flag. For example,
            ' arg6_int = 3 with arg6_intSpecified True puts a 3 in the request's seventh element;
            ' with the flag False that element is left out whatever arg6_int holds.
            Dim results() As Object = Me.Invoke("addLookupTableData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified})
            ' Whatever string the service puts in its return element comes back unchanged, and
            ' Nothing comes back when it sends none.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub addLookupTableDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean)
            ' Forwards every argument and adds a Nothing userState, so the completion event cannot
            ' tell one such call from another.
            Me.addLookupTableDataAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub addLookupTableDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean, ByVal userState As Object)
            ' Delegate creation happens only on the first asynchronous call. Later calls find the
            ' field set and skip straight to InvokeAsync.
            If (Me.addLookupTableDataOperationCompleted Is Nothing) Then
                Me.addLookupTableDataOperationCompleted = AddressOf Me.OnaddLookupTableDataOperationCompleted
            End If
            ' The slot order must stay in step with the blocking method's parameter list. Swapping
            ' two strings here would send each value under the other element's name without any
            ' error.
            Me.InvokeAsync("addLookupTableData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified}, Me.addLookupTableDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the framework callback to the addLookupTableDataCompleted event.
        ''' </summary>
        Private Sub OnaddLookupTableDataOperationCompleted(ByVal arg As Object)
            ' Handlers attached after a call starts still receive it, because the check happens
            ' only when the reply arrives.
            If (Not (Me.addLookupTableDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The new event-args object wraps the raw results so subscribers see a typed
                ' result.
                RaiseEvent addLookupTableDataCompleted(Me, New addLookupTableDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:deleteDispatch", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function deleteDispatch(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Five slots: three strings, then an integer with its Specified flag. The call blocks,
            ' and a server fault is thrown instead of being returned as a string.
            Dim results() As Object = Me.Invoke("deleteDispatch", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified})
            ' The method passes the service's reply through without checking whether it reports
            ' success.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub deleteDispatchAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            ' Passing Nothing as userState is fine for one call at a time. A caller running
            ' several deletions at once should use the longer overload with a distinct state per
            ' call.
            Me.deleteDispatchAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteDispatchAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            ' The field is shared by every asynchronous deleteDispatch call on this proxy
            ' instance.
            If (Me.deleteDispatchOperationCompleted Is Nothing) Then
                Me.deleteDispatchOperationCompleted = AddressOf Me.OndeleteDispatchOperationCompleted
            End If
            ' Returns before the request is sent over the network, so the caller must not assume
            ' the deletion has happened when this line completes.
            Me.InvokeAsync("deleteDispatch", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified}, Me.deleteDispatchOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for deleteDispatch; it behaves exactly like the other handlers in how it
        ''' checks for subscribers and copies status.
        ''' </summary>
        Private Sub OndeleteDispatchOperationCompleted(ByVal arg As Object)
            ' Without this check, RaiseEvent would still be safe, but the cast and allocation
            ' below would run for nothing.
            If (Not (Me.deleteDispatchCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState is the object passed to the starter, or Nothing when the short
                ' overload was used.
                RaiseEvent deleteDispatchCompleted(Me, New deleteDispatchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormDataInfo", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormDataInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Seven slots: five strings, then arg5_int and its flag. If arg5_intSpecified is False
            ' the integer is left out of the request even when it is non-zero.
            Dim results() As Object = Me.Invoke("getFormDataInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified})
            ' Slot zero holds the operation's single return value, since the wrapped response
            ' defines no output parameters besides it.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormDataInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean)
            ' Forwards to the full overload, supplying Nothing as the state object.
            Me.getFormDataInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormDataInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal userState As Object)
            ' The handler is bound once and reused for every later call.
            If (Me.getFormDataInfoOperationCompleted Is Nothing) Then
                Me.getFormDataInfoOperationCompleted = AddressOf Me.OngetFormDataInfoOperationCompleted
            End If
            ' The argument array is rebuilt on every call, so later changes to the caller's
            ' variables do not affect a request already started.
            Me.InvokeAsync("getFormDataInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified}, Me.getFormDataInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the outcome of an asynchronous getFormDataInfo call.
        ''' </summary>
        Private Sub OngetFormDataInfoOperationCompleted(ByVal arg As Object)
            ' A reply with no subscribers is discarded here.
            If (Not (Me.getFormDataInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Failures and cancellation arrive through these event args, never as exceptions
                ' on this thread.
                RaiseEvent getFormDataInfoCompleted(Me, New getFormDataInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:checkWebUserUnPw", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function checkWebUserUnPw(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Three strings and no optional values, so every argument is sent on each call. The
            ' reply is returned as a plain string, and this method gives it no meaning.
            Dim results() As Object = Me.Invoke("checkWebUserUnPw", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String})
            ' A missing return element gives Nothing instead of an exception, so callers should
            ' handle a Nothing result.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub checkWebUserUnPwAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String)
            ' The short overload supplies Nothing as userState. That suits a single outstanding
            ' check, not several concurrent ones.
            Me.checkWebUserUnPwAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub checkWebUserUnPwAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            ' The same cached-delegate pattern as the other operations, so only the first
            ' asynchronous call allocates the handler.
            If (Me.checkWebUserUnPwOperationCompleted Is Nothing) Then
                Me.checkWebUserUnPwOperationCompleted = AddressOf Me.OncheckWebUserUnPwOperationCompleted
            End If
            ' The three strings are sent in the order given. The handler below reports the result
            ' later.
            Me.InvokeAsync("checkWebUserUnPw", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String}, Me.checkWebUserUnPwOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the framework's completion data into the checkWebUserUnPwCompleted event.
        ''' </summary>
        Private Sub OncheckWebUserUnPwOperationCompleted(ByVal arg As Object)
            ' No event is raised when nothing is attached.
            If (Not (Me.checkWebUserUnPwCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error holds any fault or transport exception that the blocking form would have
                ' thrown.
                RaiseEvent checkWebUserUnPwCompleted(Me, New checkWebUserUnPwCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDispatchCompletedList2", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDispatchCompletedList2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_booleanSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The boolean uses the same Specified rule as the integers. arg4_boolean = False with
            ' arg4_booleanSpecified True sends an explicit false, while the flag False omits the
            ' element, so the service cannot confuse "not given" with "false".
            Dim results() As Object = Me.Invoke("getDispatchCompletedList2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_boolean, arg4_booleanSpecified})
            ' The first result slot is cast to String and returned without further checks.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDispatchCompletedList2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_boolean As Boolean, ByVal arg4_booleanSpecified As Boolean)
            ' Forwards both the boolean and its flag. Callers must set the flag True for the
            ' boolean to be sent at all.
            Me.getDispatchCompletedList2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_boolean, arg4_booleanSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDispatchCompletedList2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_boolean As Boolean, ByVal arg4_booleanSpecified As Boolean, ByVal userState As Object)
            ' The handler field for this operation is separate from the one for
            ' getDispatchCompletedList3, even though their arguments overlap.
            If (Me.getDispatchCompletedList2OperationCompleted Is Nothing) Then
                Me.getDispatchCompletedList2OperationCompleted = AddressOf Me.OngetDispatchCompletedList2OperationCompleted
            End If
            ' Six slots, with each value immediately followed by its Specified flag, matching the
            ' blocking method's parameters.
            Me.InvokeAsync("getDispatchCompletedList2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_boolean, arg4_booleanSpecified}, Me.getDispatchCompletedList2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getDispatchCompletedList2.
        ''' </summary>
        Private Sub OngetDispatchCompletedList2OperationCompleted(ByVal arg As Object)
            ' The handler only acts when a subscriber exists.
            If (Not (Me.getDispatchCompletedList2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The copied fields let subscribers tell success, failure and cancellation apart.
                RaiseEvent getDispatchCompletedList2Completed(Me, New getDispatchCompletedList2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDispatchCompletedList3", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDispatchCompletedList3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Two independent optional values: the boolean pair in slots four and five, and the
            ' integer pair in slots six and seven. For example, arg4_booleanSpecified True with
            ' arg5_intSpecified False sends the boolean but drops the integer, whatever arg5_int
            ' holds.
            Dim results() As Object = Me.Invoke("getDispatchCompletedList3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_boolean, arg4_booleanSpecified, arg5_int, arg5_intSpecified})
            ' Returns the service's string reply directly.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDispatchCompletedList3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_boolean As Boolean, ByVal arg4_booleanSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean)
            ' Forwards all eight arguments unchanged and adds Nothing as userState.
            Me.getDispatchCompletedList3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_boolean, arg4_booleanSpecified, arg5_int, arg5_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDispatchCompletedList3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_boolean As Boolean, ByVal arg4_booleanSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal userState As Object)
            ' The handler is created once and stored for reuse by later calls.
            If (Me.getDispatchCompletedList3OperationCompleted Is Nothing) Then
                Me.getDispatchCompletedList3OperationCompleted = AddressOf Me.OngetDispatchCompletedList3OperationCompleted
            End If
            ' Both optional pairs must stay next to their values. Moving a flag would shift every
            ' following slot onto the wrong parameter.
            Me.InvokeAsync("getDispatchCompletedList3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_boolean, arg4_booleanSpecified, arg5_int, arg5_intSpecified}, Me.getDispatchCompletedList3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous getDispatchCompletedList3 call ends in any way.
        ''' </summary>
        Private Sub OngetDispatchCompletedList3OperationCompleted(ByVal arg As Object)
            ' Nothing happens here when no handler is attached.
            If (Not (Me.getDispatchCompletedList3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is wrapped so subscribers can read a typed result.
                RaiseEvent getDispatchCompletedList3Completed(Me, New getDispatchCompletedList3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:submissionData", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function submissionData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Five strings and no optional values. The call blocks until the service replies or
            ' fails, and a fault is thrown from this line.
            Dim results() As Object = Me.Invoke("submissionData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String})
            ' The return element's text is passed back as is, and Nothing is passed back when the
            ' element is missing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub submissionDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String)
            ' Starts the asynchronous form with Nothing as userState and returns immediately. The
            ' outcome is reported later through the completion event, not through this call.
            Me.submissionDataAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, Nothing)
        End Sub
        
    End Class
    
End Namespace
