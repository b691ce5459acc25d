' Client-side SOAP proxy calls for a remote form and synchronization service; each remote
' operation gets a blocking method, a pair of asynchronous overloads and a private completion
' handler. The blocking method hands its arguments to Invoke as a positional array and casts the
' first result slot to String. The asynchronous path creates a per-operation callback delegate on
' first use, keeps it in a field for later calls, and passes it to InvokeAsync together with the
' same argument array. When the call finishes, the handler turns the framework's completion data
' into an operation-specific event, which is raised only if something has subscribed to it.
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
        ''' Document/literal wrapped style: the arguments are written as child elements of a wrapper
        ''' named after the operation, in the request namespace given here. The urn string is sent
        ''' as the SOAPAction header. Unqualified form means each argument element and the "return"
        ''' element carry no namespace, so renaming a parameter changes the element name the server
        ''' must match.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getGPSTrackPointsInfo", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getGPSTrackPointsInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke finds this method's SOAP metadata by the name string, so the string must stay
            ' equal to the .NET method name. The array must list the arguments in signature order,
            ' because elements are bound by position. The flag at index 5 is not sent as its own
            ' element: because of XmlIgnore and the Specified naming pattern, it decides whether
            ' arg4_int is written at all. For example, arg4_int = 50 with arg4_intSpecified =
            ' False sends no arg4 element, not a 50 or a 0.
            Dim results() As Object = Me.Invoke("getGPSTrackPointsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified})
            ' A SOAP fault or transport failure makes Invoke throw before this line, so the array
            ' is only read after a completed call. Slot 0 holds the deserialized "return" element,
            ' and an absent element comes back as Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the user state. That state is the token
        ''' CancelAsync uses and the value handed back in the completed event, so callers that start
        ''' overlapping calls should use the other overload with a distinct object per call.
        ''' </summary>
        Public Overloads Sub getGPSTrackPointsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean)
            Me.getGPSTrackPointsInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call and returns without waiting for the reply; the result arrives only
        ''' through the getGPSTrackPointsInfoCompleted event.
        ''' </summary>
        Public Overloads Sub getGPSTrackPointsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal userState As Object)
            ' The delegate is built on the first asynchronous call and kept in the field, so later
            ' calls reuse the same callback instead of allocating a new one each time.
            If (Me.getGPSTrackPointsInfoOperationCompleted Is Nothing) Then
                Me.getGPSTrackPointsInfoOperationCompleted = AddressOf Me.OngetGPSTrackPointsInfoOperationCompleted
            End If
            ' The argument array has the same six-slot layout as the blocking call, so both paths
            ' put the same elements on the wire. InvokeAsync captures the caller's synchronization
            ' context, so the callback runs on the calling UI thread when there is one.
            Me.InvokeAsync("getGPSTrackPointsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified}, Me.getGPSTrackPointsInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the completion object from InvokeAsync; arg is always the framework's
        ''' InvokeCompletedEventArgs for this operation.
        ''' </summary>
        Private Sub OngetGPSTrackPointsInfoOperationCompleted(ByVal arg As Object)
            ' With no subscribers, the completion is dropped silently, including any error it
            ' carries.
            If (Not (Me.getGPSTrackPointsInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array, Error, Cancelled flag and caller's state are copied into
                ' the typed event args. Handlers should check Error and Cancelled before they read
                ' the result.
                RaiseEvent getGPSTrackPointsInfoCompleted(Me, New getGPSTrackPointsInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wrapped/literal binding as the other operations, under the
        ''' urn:updateSynRecordStateFinish1Xl action. Every argument here is a string, so there is
        ''' no Specified flag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:updateSynRecordStateFinish1Xl", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function updateSynRecordStateFinish1Xl(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Four-slot array in signature order. A Nothing string has no IsNullable setting, so
            ' the serializer leaves its element out of the request rather than sending an empty
            ' element.
            Dim results() As Object = Me.Invoke("updateSynRecordStateFinish1Xl", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            ' The reply is returned as the raw string from the "return" element, and no parsing
            ' happens here.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state. Overlapping calls made through this overload cannot
        ''' be told apart by state in the completion event.
        ''' </summary>
        Public Overloads Sub updateSynRecordStateFinish1XlAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.updateSynRecordStateFinish1XlAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form of the four-string update, using the same argument order as the
        ''' blocking version.
        ''' </summary>
        Public Overloads Sub updateSynRecordStateFinish1XlAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' Lazy one-time creation of the callback delegate, kept in the field for reuse by
            ' later calls.
            If (Me.updateSynRecordStateFinish1XlOperationCompleted Is Nothing) Then
                Me.updateSynRecordStateFinish1XlOperationCompleted = AddressOf Me.OnupdateSynRecordStateFinish1XlOperationCompleted
            End If
            ' The user state travels with the call and comes back unchanged in
            ' updateSynRecordStateFinish1XlCompleted, which lets a caller match replies to
            ' requests.
            Me.InvokeAsync("updateSynRecordStateFinish1Xl", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.updateSynRecordStateFinish1XlOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the update call, invoked through the stored delegate.
        ''' </summary>
        Private Sub OnupdateSynRecordStateFinish1XlOperationCompleted(ByVal arg As Object)
            ' Raising the event only when there are handlers avoids building event args that
            ' nobody would read.
            If (Not (Me.updateSynRecordStateFinish1XlCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the framework results in the operation's own event-args type, so
                ' subscribers receive a type specific to this call.
                RaiseEvent updateSynRecordStateFinish1XlCompleted(Me, New updateSynRecordStateFinish1XlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same signature shape as getGPSTrackPointsInfo (four strings, then an optional integer
        ''' with its flag), but under the urn:getMobileUnitsInfo action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getMobileUnitsInfo", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getMobileUnitsInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Slot 4 is the integer and slot 5 its Specified flag. If the flag is False, the
            ' element for arg4_int is not serialized, whatever value the integer holds.
            Dim results() As Object = Me.Invoke("getMobileUnitsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified})
            ' Returns the service's reply string unchanged, or Nothing when the reply has no
            ' return element.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Overload without user state; it delegates so that there is only one real asynchronous
        ''' entry point.
        ''' </summary>
        Public Overloads Sub getMobileUnitsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean)
            Me.getMobileUnitsInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full asynchronous entry point, which takes the same six values as the blocking method
        ''' plus a caller-supplied state object.
        ''' </summary>
        Public Overloads Sub getMobileUnitsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal userState As Object)
            ' First-use initialization of the shared completion delegate for this operation.
            If (Me.getMobileUnitsInfoOperationCompleted Is Nothing) Then
                Me.getMobileUnitsInfoOperationCompleted = AddressOf Me.OngetMobileUnitsInfoOperationCompleted
            End If
            ' Queues the request and returns at once. The reply reaches the caller only through
            ' getMobileUnitsInfoCompleted.
            Me.InvokeAsync("getMobileUnitsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified}, Me.getMobileUnitsInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the getMobileUnitsInfo request finishes, fails or is cancelled.
        ''' </summary>
        Private Sub OngetMobileUnitsInfoOperationCompleted(ByVal arg As Object)
            ' Unsubscribed completions are discarded, so an error here goes unnoticed unless
            ' someone handles the event.
            If (Not (Me.getMobileUnitsInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Error and Cancelled through unchanged, so a faulted call reaches the
                ' subscriber as data instead of as a thrown exception.
                RaiseEvent getMobileUnitsInfoCompleted(Me, New getMobileUnitsInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Eight parameters: four strings, an optional integer with its flag, then two more
        ''' strings. The flag sits between them, so the positions of the later strings are offset by
        ''' it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormDeploysInfo", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormDeploysInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The array order is strings 0–3, the integer at 4, its flag at 5, and the trailing
            ' strings at 6 and 7. Swapping any pair would silently send values under the wrong
            ' element names.
            Dim results() As Object = Me.Invoke("getFormDeploysInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String})
            ' Cast of slot 0. A fault never reaches this line, because Invoke throws first.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Nothing-state shortcut for the eight-argument deploy query.
        ''' </summary>
        Public Overloads Sub getFormDeploysInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String)
            Me.getFormDeploysInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous variant that keeps the same eight-argument order as the blocking method.
        ''' </summary>
        Public Overloads Sub getFormDeploysInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal userState As Object)
            ' The delegate field is filled once, then reused by every later call to this overload.
            If (Me.getFormDeploysInfoOperationCompleted Is Nothing) Then
                Me.getFormDeploysInfoOperationCompleted = AddressOf Me.OngetFormDeploysInfoOperationCompleted
            End If
            ' Uses the same argument array layout as the blocking call, so the synchronous and
            ' asynchronous requests are identical on the wire.
            Me.InvokeAsync("getFormDeploysInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String}, Me.getFormDeploysInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback that turns the framework result into getFormDeploysInfoCompleted.
        ''' </summary>
        Private Sub OngetFormDeploysInfoOperationCompleted(ByVal arg As Object)
            ' Checks for subscribers before doing any work.
            If (Not (Me.getFormDeploysInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the result, error, cancellation flag and user state into the
                ' operation-specific args.
                RaiseEvent getFormDeploysInfoCompleted(Me, New getFormDeploysInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two optional integers, each with its own Specified flag. Each integer is included or
        ''' left out independently of the other.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormDataWithDateRange2", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormDataWithDateRange2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Slots 4/5 and 6/7 are separate value/flag pairs. For example, arg4_int = 1 with True
            ' and arg5_int = 9 with False sends an arg4 element of 1 and no arg5 element.
            Dim results() As Object = Me.Invoke("getFormDataWithDateRange2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified})
            ' Returns the reply string as the server sent it.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Shortcut that fills in Nothing as the user state.
        ''' </summary>
        Public Overloads Sub getFormDataWithDateRange2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean)
            Me.getFormDataWithDateRange2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous entry point that carries both optional integers and their flags in the same
        ''' positions as the blocking call.
        ''' </summary>
        Public Overloads Sub getFormDataWithDateRange2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal userState As Object)
            ' The completion delegate is created lazily and reused.
            If (Me.getFormDataWithDateRange2OperationCompleted Is Nothing) Then
                Me.getFormDataWithDateRange2OperationCompleted = AddressOf Me.OngetFormDataWithDateRange2OperationCompleted
            End If
            ' The eight-slot array mirrors the blocking method, so the flags govern the
            ' asynchronous request the same way.
            Me.InvokeAsync("getFormDataWithDateRange2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified}, Me.getFormDataWithDateRange2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the date-range query.
        ''' </summary>
        Private Sub OngetFormDataWithDateRange2OperationCompleted(ByVal arg As Object)
            ' With no listener, the finished call, and any error in it, is ignored.
            If (Not (Me.getFormDataWithDateRange2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getFormDataWithDateRange2Completed with the raw results and the status
                ' passed through.
                RaiseEvent getFormDataWithDateRange2Completed(Me, New getFormDataWithDateRange2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same eight-parameter layout as getFormDeploysInfo, bound to the
        ''' urn:getProjectMobilesInfo action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getProjectMobilesInfo", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectMobilesInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Positional array: strings, the integer and its flag at 4 and 5, then the strings at
            ' 6 and 7.
            Dim results() As Object = Me.Invoke("getProjectMobilesInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String})
            ' Hands back the service's string reply unchanged.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Overload with a Nothing user state that forwards to the full version.
        ''' </summary>
        Public Overloads Sub getProjectMobilesInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String)
            Me.getProjectMobilesInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous request for project mobiles, taking an optional state object that is echoed
        ''' in the completion event.
        ''' </summary>
        Public Overloads Sub getProjectMobilesInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal userState As Object)
            ' One-time lazy setup of the callback field.
            If (Me.getProjectMobilesInfoOperationCompleted Is Nothing) Then
                Me.getProjectMobilesInfoOperationCompleted = AddressOf Me.OngetProjectMobilesInfoOperationCompleted
            End If
            ' Starts the request without blocking. The result arrives via
            ' getProjectMobilesInfoCompleted.
            Me.InvokeAsync("getProjectMobilesInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_java_lang_String, arg6_java_lang_String}, Me.getProjectMobilesInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Invoked by the framework when the project-mobiles call ends.
        ''' </summary>
        Private Sub OngetProjectMobilesInfoOperationCompleted(ByVal arg As Object)
            ' Skips event creation when nothing is listening.
            If (Not (Me.getProjectMobilesInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards Results, Error, Cancelled and UserState in the typed event args.
                RaiseEvent getProjectMobilesInfoCompleted(Me, New getProjectMobilesInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three strings followed by an optional integer. Here the integer is arg3, so its slots
        ''' differ from the four-string operations above.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getWssListByAccount", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getWssListByAccount(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Five slots: strings at 0–2, the integer at 3 and its flag at 4. With a False flag,
            ' no arg3 element is written.
            Dim results() As Object = Me.Invoke("getWssListByAccount", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified})
            ' Returns the list as the single string the service produces, without parsing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload with no user state.
        ''' </summary>
        Public Overloads Sub getWssListByAccountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            Me.getWssListByAccountAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form of the account list query, keeping the five-argument order.
        ''' </summary>
        Public Overloads Sub getWssListByAccountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            ' Reuses the stored delegate after the first asynchronous call.
            If (Me.getWssListByAccountOperationCompleted Is Nothing) Then
                Me.getWssListByAccountOperationCompleted = AddressOf Me.OngetWssListByAccountOperationCompleted
            End If
            ' Sends the same five-slot array as the blocking call, together with the caller's
            ' state.
            Me.InvokeAsync("getWssListByAccount", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified}, Me.getWssListByAccountOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the account list request.
        ''' </summary>
        Private Sub OngetWssListByAccountOperationCompleted(ByVal arg As Object)
            ' No subscribers means the outcome is discarded.
            If (Not (Me.getWssListByAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the framework results in getWssListByAccountCompletedEventArgs and raises
                ' the event.
                RaiseEvent getWssListByAccountCompleted(Me, New getWssListByAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single-argument lookup. Its one string element is the whole request body inside the
        ''' wrapper.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormKeyByWsID", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormKeyByWsID(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' One-element array. If the argument is Nothing, the wrapper is sent empty.
            Dim results() As Object = Me.Invoke("getFormKeyByWsID", New Object() {arg0_java_lang_String})
            ' Returns the looked-up key string, or Nothing if the reply carries no return element.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards to the stateful overload with Nothing as the state.
        ''' </summary>
        Public Overloads Sub getFormKeyByWsIDAsync(ByVal arg0_java_lang_String As String)
            Me.getFormKeyByWsIDAsync(arg0_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous key lookup. The caller's state object identifies this request in the
        ''' completion event.
        ''' </summary>
        Public Overloads Sub getFormKeyByWsIDAsync(ByVal arg0_java_lang_String As String, ByVal userState As Object)
            ' The callback delegate is built once and kept for later calls.
            If (Me.getFormKeyByWsIDOperationCompleted Is Nothing) Then
                Me.getFormKeyByWsIDOperationCompleted = AddressOf Me.OngetFormKeyByWsIDOperationCompleted
            End If
            ' Queues the single-argument request and returns immediately.
            Me.InvokeAsync("getFormKeyByWsID", New Object() {arg0_java_lang_String}, Me.getFormKeyByWsIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the key lookup finishes.
        ''' </summary>
        Private Sub OngetFormKeyByWsIDOperationCompleted(ByVal arg As Object)
            ' The event is raised only if a handler is attached.
            If (Not (Me.getFormKeyByWsIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the result and status through in the operation's typed event args.
                RaiseEvent getFormKeyByWsIDCompleted(Me, New getFormKeyByWsIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Seven strings and then an optional integer. The integer is the eighth argument, so its
        ''' flag is the last value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:updateLookupTableData", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function updateLookupTableData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg7_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg7_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Nine slots: strings at 0–6, the integer at 7 and its flag at 8. For example,
            ' arg7_int = 3 with True sends an arg7 element of 3, while False sends none.
            Dim results() As Object = Me.Invoke("updateLookupTableData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_int, arg7_intSpecified})
            ' Returns the server's reply string as received.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous shortcut for the lookup-table update. It supplies Nothing as the user state
        ''' and otherwise passes all nine values in order.
        ''' </summary>
        Public Overloads Sub updateLookupTableDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal arg7_int As Integer, ByVal arg7_intSpecified As Boolean)
            ' Forwards all nine arguments plus Nothing to the ten-parameter overload, so that
            ' overload does the delegate setup and InvokeAsync call.
            Me.updateLookupTableDataAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_int, arg7_intSpecified, Nothing)
        End Sub
        
    End Class
    
End Namespace
