' Client proxy for a SOAP web service, built on SoapHttpClientProtocol, where each remote
' operation appears in up to three forms. The blocking function packs its arguments into an object
' array, calls Invoke and casts the first reply element. The Async overload without userState
' forwards to the one with userState using Nothing. That overload creates a per-operation
' completion callback on first use and calls InvokeAsync, and a private handler then turns the
' base class's InvokeCompletedEventArgs into the operation's own completed event. Integer
' arguments travel with a Boolean Specified flag that decides whether the integer is written into
' the request at all.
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
        Public Overloads Sub updateLookupTableDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal arg7_int As Integer, ByVal arg7_intSpecified As Boolean, ByVal userState As Object)
            ' The callback field is filled on the first asynchronous call and reused by every
            ' later call of this operation on this proxy instance, so one delegate serves all
            ' outstanding calls.
            If (Me.updateLookupTableDataOperationCompleted Is Nothing) Then
                ' AddressOf binds the handler to this instance, so completions are reported
                ' through this proxy's own events and never through another instance's.
                Me.updateLookupTableDataOperationCompleted = AddressOf Me.OnupdateLookupTableDataOperationCompleted
            End If
            ' The base class pairs values with the operation's parameters by position, so this
            ' array must follow the parameter order exactly. arg7_intSpecified rides next to
            ' arg7_int: with False the integer is left out of the request, whatever its value.
            ' InvokeAsync returns at once. userState comes back unchanged in the completion event
            ' and, when not Nothing, must differ from that of any call still pending on this
            ' proxy, or the base class rejects the call.
            Me.InvokeAsync("updateLookupTableData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_int, arg7_intSpecified}, Me.updateLookupTableDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous updateLookupTableData call finishes. The call is posted
        ''' through the synchronization context captured when the request began, so in a Windows
        ''' Forms program subscribers run on the thread that started the call.
        ''' </summary>
        Private Sub OnupdateLookupTableDataOperationCompleted(ByVal arg As Object)
            ' Testing the event's hidden backing field skips building event args when nobody has
            ' subscribed. In that case the reply, including any error, is dropped without notice.
            If (Not (Me.updateLookupTableDataCompletedEvent) Is Nothing) Then
                ' The base class hands its own InvokeCompletedEventArgs to this callback, so the
                ' cast holds for every completion it delivers.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied across unchanged. When the
                ' call failed, Error holds the exception and Results carries no reply, so handlers
                ' must check Error and Cancelled before reading a result.
                RaiseEvent updateLookupTableDataCompleted(Me, New updateLookupTableDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getWsIDList", RequestNamespace:="services.wss.portal.vendor.example", ResponseNamespace:="services.wss.portal.vendor.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getWsIDList(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke blocks the calling thread until the reply arrives. A SOAP fault or a
            ' transport failure is thrown here as an exception, not returned. The name string must
            ' match this method's name, because the base class reads the SOAP attributes from the
            ' method it finds under that name.
            Dim results() As Object = Me.Invoke("getWsIDList", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' Element 0 is the unwrapped return element. A reply carrying "abc" yields "abc". A
            ' reply without that element yields Nothing rather than an empty string, so callers
            ' should test for Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getWsIDListAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            ' With Nothing as userState, any number of these calls may be pending at once. Their
            ' completion events cannot then be told apart by state, and replies need not arrive in
            ' the order the calls were made.
            Me.getWsIDListAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getWsIDListAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' Shares the same lazily created delegate pattern: the first call builds it and later
            ' calls reuse it.
            If (Me.getWsIDListOperationCompleted Is Nothing) Then
                ' Points at this instance's handler, which raises getWsIDListCompleted.
                Me.getWsIDListOperationCompleted = AddressOf Me.OngetWsIDListOperationCompleted
            End If
            ' The two strings go in the same order as in getWsIDList, so the asynchronous and
            ' blocking forms send identical requests.
            Me.InvokeAsync("getWsIDList", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.getWsIDListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion side of getWsIDListAsync, entered with the base class's completion args.
        ''' </summary>
        Private Sub OngetWsIDListOperationCompleted(ByVal arg As Object)
            ' No subscriber means the result is discarded here.
            If (Not (Me.getWsIDListCompletedEvent) Is Nothing) Then
                ' The base class supplies this args type for each completion it reports.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The base class's Results array is passed on as is, so the return string sits at
                ' index 0, as in the blocking form.
                RaiseEvent getWsIDListCompleted(Me, New getWsIDListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getIsUseAutoSynFormData", RequestNamespace:="services.wss.portal.vendor.example", ResponseNamespace:="services.wss.portal.vendor.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getIsUseAutoSynFormData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Five string arguments are sent in declared order. Any of them may be Nothing, and
            ' the serializer then omits that element rather than sending an empty one.
            Dim results() As Object = Me.Invoke("getIsUseAutoSynFormData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String})
            ' Yields Nothing when the reply has no return element, so a caller comparing the text
            ' should test for Nothing first.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getIsUseAutoSynFormDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String)
            ' Forwards with Nothing as userState, so the completion event carries no caller state.
            Me.getIsUseAutoSynFormDataAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getIsUseAutoSynFormDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal userState As Object)
            ' First use on this instance creates the callback, and each later call reuses it.
            If (Me.getIsUseAutoSynFormDataOperationCompleted Is Nothing) Then
                ' Binds the completion to OngetIsUseAutoSynFormDataOperationCompleted on this
                ' instance.
                Me.getIsUseAutoSynFormDataOperationCompleted = AddressOf Me.OngetIsUseAutoSynFormDataOperationCompleted
            End If
            ' Argument order matches the blocking getIsUseAutoSynFormData call, so both forms send
            ' the same request.
            Me.InvokeAsync("getIsUseAutoSynFormData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String}, Me.getIsUseAutoSynFormDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the finished asynchronous getIsUseAutoSynFormData call on the captured
        ''' synchronization context.
        ''' </summary>
        Private Sub OngetIsUseAutoSynFormDataOperationCompleted(ByVal arg As Object)
            ' Skips the work when no handler is attached.
            If (Not (Me.getIsUseAutoSynFormDataCompletedEvent) Is Nothing) Then
                ' The cast relies on the base class always passing InvokeCompletedEventArgs to
                ' this callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState pass through untouched, so a caller that supplied
                ' a state object gets the same reference back.
                RaiseEvent getIsUseAutoSynFormDataCompleted(Me, New getIsUseAutoSynFormDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getAccountInfoByKey", RequestNamespace:="services.wss.portal.vendor.example", ResponseNamespace:="services.wss.portal.vendor.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAccountInfoByKey(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg2_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' arg2_intSpecified is marked XmlIgnore, so it is never sent as an element of its own.
            ' It only tells the serializer whether to write arg2_int. For example, (…, 5, True)
            ' sends 5, while (…, 5, False) sends no integer element at all.
            Dim results() As Object = Me.Invoke("getAccountInfoByKey", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified})
            ' A missing return element gives Nothing, as with the other string-returning calls
            ' here.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getAccountInfoByKeyAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean)
            ' Forwards with Nothing as userState. The integer and its Specified flag are passed
            ' along as a pair.
            Me.getAccountInfoByKeyAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getAccountInfoByKeyAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal userState As Object)
            ' The delegate is created once per instance on first use.
            If (Me.getAccountInfoByKeyOperationCompleted Is Nothing) Then
                ' Ties completion to this instance's getAccountInfoByKey handler.
                Me.getAccountInfoByKeyOperationCompleted = AddressOf Me.OngetAccountInfoByKeyOperationCompleted
            End If
            ' The flag sits right after its integer, in the same order as the blocking form.
            ' Passing False for the flag omits arg2_int from the request.
            Me.InvokeAsync("getAccountInfoByKey", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified}, Me.getAccountInfoByKeyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles the completed asynchronous getAccountInfoByKey call.
        ''' </summary>
        Private Sub OngetAccountInfoByKeyOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the reply and any error are dropped.
            If (Not (Me.getAccountInfoByKeyCompletedEvent) Is Nothing) Then
                ' Converts the untyped callback argument into the base class's completion args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw results for subscribers. A failed call still raises the event,
                ' with Error set.
                RaiseEvent getAccountInfoByKeyCompleted(Me, New getAccountInfoByKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:checkAccountName", RequestNamespace:="services.wss.portal.vendor.example", ResponseNamespace:="services.wss.portal.vendor.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function checkAccountName(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Blocks until the service replies. A fault is raised as an exception instead of
            ' returned.
            Dim results() As Object = Me.Invoke("checkAccountName", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' The reply's string is taken from index 0, and an absent element gives Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub checkAccountNameAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            ' Forwards with Nothing as userState, so several checkAccountName calls may run at
            ' once without distinct state.
            Me.checkAccountNameAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub checkAccountNameAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' The callback is created on first use and kept for later calls.
            If (Me.checkAccountNameOperationCompleted Is Nothing) Then
                ' Routes completion to OncheckAccountNameOperationCompleted on this instance.
                Me.checkAccountNameOperationCompleted = AddressOf Me.OncheckAccountNameOperationCompleted
            End If
            ' The request carries the same two strings, in the same order, as the blocking
            ' checkAccountName.
            Me.InvokeAsync("checkAccountName", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.checkAccountNameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for checkAccountNameAsync.
        ''' </summary>
        Private Sub OncheckAccountNameOperationCompleted(ByVal arg As Object)
            ' Does nothing when no handler has subscribed to checkAccountNameCompleted.
            If (Not (Me.checkAccountNameCompletedEvent) Is Nothing) Then
                ' The base class passes its completion args here, so the cast matches.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the base class's completion data through to subscribers unchanged.
                RaiseEvent checkAccountNameCompleted(Me, New checkAccountNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getPdfReport4NES", RequestNamespace:="services.wss.portal.vendor.example", ResponseNamespace:="services.wss.portal.vendor.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPdfReport4NES(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Seven strings are sent in declared order, with no integer or Specified flags. The
            ' reply still arrives as a single string.
            Dim results() As Object = Me.Invoke("getPdfReport4NES", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String})
            ' Element 0 is the return string, and it is Nothing when the service sends no return
            ' element.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getPdfReport4NESAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String)
            ' Forwards with Nothing as userState to the overload that takes one.
            Me.getPdfReport4NESAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getPdfReport4NESAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal userState As Object)
            ' Lazily creates the shared callback for getPdfReport4NES on this instance.
            If (Me.getPdfReport4NESOperationCompleted Is Nothing) Then
                ' Binds to this instance's getPdfReport4NES handler.
                Me.getPdfReport4NESOperationCompleted = AddressOf Me.OngetPdfReport4NESOperationCompleted
            End If
            ' The same seven values, in the same order, as the blocking getPdfReport4NES.
            ' userState must be unique among pending calls when it is not Nothing.
            Me.InvokeAsync("getPdfReport4NES", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String}, Me.getPdfReport4NESOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous getPdfReport4NES call ends, whether it succeeded, failed or
        ''' was cancelled.
        ''' </summary>
        Private Sub OngetPdfReport4NESOperationCompleted(ByVal arg As Object)
            ' The event args are built only if a handler is listening.
            If (Not (Me.getPdfReport4NESCompletedEvent) Is Nothing) Then
                ' Casts the callback's untyped argument to the base class's completion args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers must check Error and Cancelled before reading the result.
                RaiseEvent getPdfReport4NESCompleted(Me, New getPdfReport4NESCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getPdfReport", RequestNamespace:="services.wss.portal.vendor.example", ResponseNamespace:="services.wss.portal.vendor.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPdfReport(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The operation name must match this method's name so the base class can find its SOAP
            ' attributes.
            Dim results() As Object = Me.Invoke("getPdfReport", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' Yields the reply's return string, or Nothing if the reply left it out.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getPdfReportAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            ' Forwards with Nothing as userState.
            Me.getPdfReportAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getPdfReportAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' The callback is built on the first asynchronous getPdfReport call and reused
            ' afterward.
            If (Me.getPdfReportOperationCompleted Is Nothing) Then
                ' Completion goes to this instance's OngetPdfReportOperationCompleted.
                Me.getPdfReportOperationCompleted = AddressOf Me.OngetPdfReportOperationCompleted
            End If
            ' Starts the request and returns at once. The reply comes back only through
            ' getPdfReportCompleted.
            Me.InvokeAsync("getPdfReport", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.getPdfReportOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion side of getPdfReportAsync.
        ''' </summary>
        Private Sub OngetPdfReportOperationCompleted(ByVal arg As Object)
            ' A call finished with no subscriber is dropped here.
            If (Not (Me.getPdfReportCompletedEvent) Is Nothing) Then
                ' Casts the callback argument to the base class's completion args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the base class's results to the operation's own event args.
                RaiseEvent getPdfReportCompleted(Me, New getPdfReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getWebServiceInfo", RequestNamespace:="services.wss.portal.vendor.example", ResponseNamespace:="services.wss.portal.vendor.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getWebServiceInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Six strings are sent positionally, so their order must stay in step with the
            ' operation's parameters.
            Dim results() As Object = Me.Invoke("getWebServiceInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String})
            ' Returns the string at index 0, or Nothing when the reply has no return element.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getWebServiceInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String)
            ' Forwards with Nothing as userState.
            Me.getWebServiceInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getWebServiceInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal userState As Object)
            ' Creates the getWebServiceInfo callback once per instance.
            If (Me.getWebServiceInfoOperationCompleted Is Nothing) Then
                ' Binds to this instance's completion handler.
                Me.getWebServiceInfoOperationCompleted = AddressOf Me.OngetWebServiceInfoOperationCompleted
            End If
            ' The six values are passed in the same order as the blocking call.
            Me.InvokeAsync("getWebServiceInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String}, Me.getWebServiceInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Reports the outcome of getWebServiceInfoAsync.
        ''' </summary>
        Private Sub OngetWebServiceInfoOperationCompleted(ByVal arg As Object)
            ' Only builds and raises the event when there is a subscriber.
            If (Not (Me.getWebServiceInfoCompletedEvent) Is Nothing) Then
                ' Unpacks the base class's completion args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards results, error, cancellation and state unchanged.
                RaiseEvent getWebServiceInfoCompleted(Me, New getWebServiceInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:deleteData", RequestNamespace:="services.wss.portal.vendor.example", ResponseNamespace:="services.wss.portal.vendor.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub deleteData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' deleteData returns its reply through ByRef parameters instead of a return value.
            ' Only the string is sent: [return] and returnSpecified are outputs, and whatever
            ' values they held before the call are overwritten.
            Dim results() As Object = Me.Invoke("deleteData", New Object() {arg0_java_lang_String})
            ' Element 0 is the reply's integer. If the service sent no such element, it is 0 here.
            [return] = CType(results(0),Integer)
            ' Element 1 says whether the integer was actually present. For example, (0, False)
            ' means no value was returned, while (0, True) means the service returned zero, so
            ' callers should check returnSpecified before trusting [return].
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteDataAsync(ByVal arg0_java_lang_String As String)
            ' Forwards with Nothing as userState.
            Me.deleteDataAsync(arg0_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteDataAsync(ByVal arg0_java_lang_String As String, ByVal userState As Object)
            ' Creates the deleteData callback on first use and keeps it for later calls.
            If (Me.deleteDataOperationCompleted Is Nothing) Then
                ' Routes completion to OndeleteDataOperationCompleted on this instance.
                Me.deleteDataOperationCompleted = AddressOf Me.OndeleteDataOperationCompleted
            End If
            ' Only the input string is sent. The integer and its flag come back inside the
            ' completion's Results array rather than through ByRef parameters.
            Me.InvokeAsync("deleteData", New Object() {arg0_java_lang_String}, Me.deleteDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of deleteDataAsync.
        ''' </summary>
        Private Sub OndeleteDataOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the outcome of the delete call goes unreported.
            If (Not (Me.deleteDataCompletedEvent) Is Nothing) Then
                ' Casts to the base class's completion args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results here holds both the integer and its presence flag, in that order, as in
                ' the blocking form.
                RaiseEvent deleteDataCompleted(Me, New deleteDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormDataRange3", RequestNamespace:="services.wss.portal.vendor.example", ResponseNamespace:="services.wss.portal.vendor.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormDataRange3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Two optional integers each carry their own flag, in the order arg4_int,
            ' arg4_intSpecified, arg5_int, arg5_intSpecified. For example, (…, 10, True, 20,
            ' False) sends 10 and leaves out the second integer entirely.
            Dim results() As Object = Me.Invoke("getFormDataRange3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified})
            ' Returns the reply string, or Nothing if the return element is absent.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormDataRange3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean)
            ' Forwards all eight values, plus Nothing as userState, keeping each integer next to
            ' its flag.
            Me.getFormDataRange3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormDataRange3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal userState As Object)
            ' Creates the getFormDataRange3 callback once per instance.
            If (Me.getFormDataRange3OperationCompleted Is Nothing) Then
                ' Binds completion to this instance's handler.
                Me.getFormDataRange3OperationCompleted = AddressOf Me.OngetFormDataRange3OperationCompleted
            End If
            ' Same positional layout as the blocking call. Swapping an integer with its flag would
            ' mis-serialize both of them.
            Me.InvokeAsync("getFormDataRange3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified}, Me.getFormDataRange3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getFormDataRange3Async.
        ''' </summary>
        Private Sub OngetFormDataRange3OperationCompleted(ByVal arg As Object)
            ' Skips raising the event when nothing is subscribed.
            If (Not (Me.getFormDataRange3CompletedEvent) Is Nothing) Then
                ' Unpacks the base class's completion args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes results and error state through, so a failed range request still reaches
                ' subscribers with Error set.
                RaiseEvent getFormDataRange3Completed(Me, New getFormDataRange3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getGPSTrackingPointsByMobileNumber2", RequestNamespace:="services.wss.portal.vendor.example", ResponseNamespace:="services.wss.portal.vendor.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getGPSTrackingPointsByMobileNumber2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg6_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Six strings are followed by one optional integer and its flag. When
            ' arg6_intSpecified is False, arg6_int is not written, whatever its value.
            Dim results() As Object = Me.Invoke("getGPSTrackingPointsByMobileNumber2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified})
            ' Element 0 is the reply string, and it is Nothing if the service omits it.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getGPSTrackingPointsByMobileNumber2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean)
            ' Forwards with Nothing as userState, with the integer and its flag passed along
            ' together.
            Me.getGPSTrackingPointsByMobileNumber2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified, Nothing)
        End Sub
        
    End Class
    
End Namespace
