' Calls remote SOAP operations over HTTP through a client derived from SoapHttpClientProtocol.
' Each operation is exposed three ways: a blocking method, a pair of asynchronous overloads, and a
' private completion handler. A blocking call passes its arguments, in signature order, to the
' base class's Invoke, which builds a document/literal wrapped request from the method's
' attributes and returns the response values as an object array. An asynchronous call lazily
' caches a callback delegate in a per-operation field and hands the same argument array to
' InvokeAsync. When the reply arrives, that callback repackages the base class's
' InvokeCompletedEventArgs into an operation-specific args object and raises the matching
' Completed event.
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
        ''' Runs as the InvokeAsync callback for getGMapsInfo. The test reads the event's hidden
        ''' backing field, so when no handler is subscribed no args object is built and the outcome
        ''' is discarded without error.
        ''' </summary>
        Private Sub OngetGMapsInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.getGMapsInfoCompletedEvent) Is Nothing) Then
                ' The base class passes its completion data boxed as Object. This cast recovers
                ' Results, Error, Cancelled and UserState so they can be copied into the typed
                ' event args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is forwarded even when Error is set or Cancelled is True, so the event
                ' fires for failed and cancelled calls as well. Handlers have to check Error and
                ' Cancelled before trusting any result.
                RaiseEvent getGMapsInfoCompleted(Me, New getGMapsInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDataByRecordKey9", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDataByRecordKey9(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The string names this method so Invoke can read its SoapDocumentMethodAttribute and
            ' parameter attributes. Renaming the method without changing the string breaks that
            ' lookup. Values are matched to parameters by position. Each argN_intSpecified flag is
            ' marked XmlIgnore and is never sent itself: under the XmlSerializer's Specified
            ' convention, a False flag leaves its value element out. For example, arg3_int = 5
            ' with arg3_intSpecified = False sends no arg3_int element, while arg3_int = 0 with
            ' the flag True sends an explicit 0.
            Dim results() As Object = Me.Invoke("getDataByRecordKey9", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified})
            ' Invoke returns the response's values in order, with the element named "return"
            ' first. If that element is absent the entry is Nothing and the method returns Nothing
            ' rather than failing. A SOAP fault is thrown by Invoke as an exception, so this line
            ' is never reached in that case.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDataByRecordKey9Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean)
            ' Overload without caller state. It passes Nothing as userState, so handlers of
            ' getDataByRecordKey9Completed cannot tell apart several calls started through this
            ' overload.
            Me.getDataByRecordKey9Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDataByRecordKey9Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal userState As Object)
            ' The delegate is created once per client instance and cached in this field, so
            ' repeated calls reuse the same callback instead of allocating a new one each time.
            If (Me.getDataByRecordKey9OperationCompleted Is Nothing) Then
                Me.getDataByRecordKey9OperationCompleted = AddressOf Me.OngetDataByRecordKey9OperationCompleted
            End If
            ' InvokeAsync returns at once; the request runs in the background and the cached
            ' callback receives the outcome. userState travels unchanged into the event args and
            ' is also the key CancelAsync takes to cancel this particular call.
            Me.InvokeAsync("getDataByRecordKey9", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified}, Me.getDataByRecordKey9OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same completion pattern as the getGMapsInfo handler, but bound to
        ''' getDataByRecordKey9Completed. Only subscribers of that event see responses to
        ''' getDataByRecordKey9Async.
        ''' </summary>
        Private Sub OngetDataByRecordKey9OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDataByRecordKey9CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The base class raises this callback on the synchronization context captured when
                ' InvokeAsync started. A handler attached from a UI thread can therefore update
                ' controls without marshalling.
                RaiseEvent getDataByRecordKey9Completed(Me, New getDataByRecordKey9CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDataByRecordKey8", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDataByRecordKey8(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Same nine-value request shape as getDataByRecordKey9, but Invoke reads this method's
            ' own attribute. The SOAPAction and the wrapper element therefore differ, even though
            ' the argument list is identical.
            Dim results() As Object = Me.Invoke("getDataByRecordKey8", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified})
            ' CType only converts what the XmlSerializer produced for the declared String return.
            ' Changing the declared return type without changing this cast would make it throw
            ' InvalidCastException at run time.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDataByRecordKey8Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean)
            ' Forwards with Nothing as userState, so completions from this overload all report
            ' UserState as Nothing.
            Me.getDataByRecordKey8Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDataByRecordKey8Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal userState As Object)
            ' The delegate field is filled lazily. Skipping this check would pass Nothing as the
            ' callback, and no completion event would ever be raised.
            If (Me.getDataByRecordKey8OperationCompleted Is Nothing) Then
                Me.getDataByRecordKey8OperationCompleted = AddressOf Me.OngetDataByRecordKey8OperationCompleted
            End If
            ' The name passed selects getDataByRecordKey8's metadata, so this array must follow
            ' the synchronous method's parameter order, not merely this overload's. Swapping two
            ' adjacent Boolean values would still compile but would attach a flag to the wrong
            ' element.
            Me.InvokeAsync("getDataByRecordKey8", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified}, Me.getDataByRecordKey8OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getDataByRecordKey8, invoked by the base class once the reply, a
        ''' fault or a cancellation is known.
        ''' </summary>
        Private Sub OngetDataByRecordKey8OperationCompleted(ByVal arg As Object)
            If (Not (Me.getDataByRecordKey8CompletedEvent) Is Nothing) Then
                ' The cast depends on the base class passing InvokeCompletedEventArgs; any other
                ' argument would throw InvalidCastException here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds the operation-specific args from the four base values without reading
                ' them, so interpretation of Results is left to
                ' getDataByRecordKey8CompletedEventArgs and its handlers.
                RaiseEvent getDataByRecordKey8Completed(Me, New getDataByRecordKey8CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDataByRecordKey7", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDataByRecordKey7(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Third record-key lookup with the same nine parameters. The request differs from
            ' those of getDataByRecordKey8 and getDataByRecordKey9 only in the operation name and
            ' SOAPAction taken from this method's attribute.
            Dim results() As Object = Me.Invoke("getDataByRecordKey7", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified})
            ' A missing "return" element yields Nothing here, so callers should not assume a
            ' non-Nothing string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDataByRecordKey7Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean)
            ' Passing Nothing as userState lets the base class track the call internally, but it
            ' cannot then be cancelled by a specific userState.
            Me.getDataByRecordKey7Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDataByRecordKey7Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal userState As Object)
            ' Lazily cached callback for getDataByRecordKey7; the delegate is created on the first
            ' asynchronous call only.
            If (Me.getDataByRecordKey7OperationCompleted Is Nothing) Then
                Me.getDataByRecordKey7OperationCompleted = AddressOf Me.OngetDataByRecordKey7OperationCompleted
            End If
            ' The base class keeps pending asynchronous calls keyed by userState. Starting another
            ' call with a non-Nothing userState that is still in use by a pending call is rejected
            ' by the base class.
            Me.InvokeAsync("getDataByRecordKey7", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified}, Me.getDataByRecordKey7OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getDataByRecordKey7.
        ''' </summary>
        Private Sub OngetDataByRecordKey7OperationCompleted(ByVal arg As Object)
            ' RaiseEvent would already do nothing without subscribers; this test additionally
            ' avoids building the event args when nobody is listening.
            If (Not (Me.getDataByRecordKey7CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState is handed back exactly as supplied to getDataByRecordKey7Async,
                ' letting the handler match this result to the call that produced it.
                RaiseEvent getDataByRecordKey7Completed(Me, New getDataByRecordKey7CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormDataWithDateRange", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormDataWithDateRange(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Four strings and no Specified flags. String is a reference type, and the
            ' XmlSerializer omits an element whose string is Nothing, so passing Nothing already
            ' leaves that element out of the request. Integer and Boolean parameters elsewhere
            ' need explicit flags because they cannot be Nothing.
            Dim results() As Object = Me.Invoke("getFormDataWithDateRange", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            ' The service's answer arrives as a single string; no further parsing happens here, so
            ' any structure inside it is the caller's to decode.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormDataWithDateRangeAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            ' Forwards the four strings in the same order, with no userState.
            Me.getFormDataWithDateRangeAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormDataWithDateRangeAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' Lazily creates and caches the getFormDataWithDateRange callback delegate.
            If (Me.getFormDataWithDateRangeOperationCompleted Is Nothing) Then
                Me.getFormDataWithDateRangeOperationCompleted = AddressOf Me.OngetFormDataWithDateRangeOperationCompleted
            End If
            ' The four-element array mirrors the four String parameters of
            ' getFormDataWithDateRange, whose metadata the name selects.
            Me.InvokeAsync("getFormDataWithDateRange", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getFormDataWithDateRangeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getFormDataWithDateRange.
        ''' </summary>
        Private Sub OngetFormDataWithDateRangeOperationCompleted(ByVal arg As Object)
            If (Not (Me.getFormDataWithDateRangeCompletedEvent) Is Nothing) Then
                ' Unpacks the base completion data for repackaging.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised once per completed call, including calls that ended in error or were
                ' cancelled.
                RaiseEvent getFormDataWithDateRangeCompleted(Me, New getFormDataWithDateRangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:markFormUnReadDataAsRead", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function markFormUnReadDataAsRead(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Two-string request. The service still replies with a String "return" element, which
            ' this method passes back unchanged, so any status the service reports is left for the
            ' caller to interpret.
            Dim results() As Object = Me.Invoke("markFormUnReadDataAsRead", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' Nothing comes back when the response omits "return", so an empty reply and a missing
            ' one reach the caller differently.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub markFormUnReadDataAsReadAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            ' Forwards with Nothing as userState.
            Me.markFormUnReadDataAsReadAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub markFormUnReadDataAsReadAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' Same lazy delegate caching as the other asynchronous methods, keyed to
            ' markFormUnReadDataAsRead.
            If (Me.markFormUnReadDataAsReadOperationCompleted Is Nothing) Then
                Me.markFormUnReadDataAsReadOperationCompleted = AddressOf Me.OnmarkFormUnReadDataAsReadOperationCompleted
            End If
            ' Both strings are passed in signature order; a Nothing value leaves its element out
            ' of the request.
            Me.InvokeAsync("markFormUnReadDataAsRead", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.markFormUnReadDataAsReadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for markFormUnReadDataAsRead.
        ''' </summary>
        Private Sub OnmarkFormUnReadDataAsReadOperationCompleted(ByVal arg As Object)
            If (Not (Me.markFormUnReadDataAsReadCompletedEvent) Is Nothing) Then
                ' The cast relies on the base class supplying InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Carries the reply string inside Results to subscribers of
                ' markFormUnReadDataAsReadCompleted.
                RaiseEvent markFormUnReadDataAsReadCompleted(Me, New markFormUnReadDataAsReadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormDataTypes", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormDataTypes(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Same two-string request shape as markFormUnReadDataAsRead; only the operation name
            ' and SOAPAction from this method's attribute differ.
            Dim results() As Object = Me.Invoke("getFormDataTypes", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' Returns the first response value as the method's String result.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormDataTypesAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            ' Forwards with Nothing as userState.
            Me.getFormDataTypesAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormDataTypesAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' Creates the getFormDataTypes callback on first use and caches it in its field.
            If (Me.getFormDataTypesOperationCompleted Is Nothing) Then
                Me.getFormDataTypesOperationCompleted = AddressOf Me.OngetFormDataTypesOperationCompleted
            End If
            ' Starts the request in the background; the result arrives through
            ' getFormDataTypesCompleted.
            Me.InvokeAsync("getFormDataTypes", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.getFormDataTypesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getFormDataTypes; it does nothing when no handler has
        ''' subscribed.
        ''' </summary>
        Private Sub OngetFormDataTypesOperationCompleted(ByVal arg As Object)
            If (Not (Me.getFormDataTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises getFormDataTypesCompleted with the caller's userState so overlapping
                ' requests can be matched up.
                RaiseEvent getFormDataTypesCompleted(Me, New getFormDataTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormDataInfo4Xl", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormDataInfo4Xl(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg6_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg7_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg7_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg8_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg8_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg9_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg9_booleanSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Fifteen values: five strings, then one Integer and four Booleans, each followed by
            ' its Specified flag. A Boolean defaults to False, so the flag is the only way to tell
            ' an intended False from no value. For example, arg6_boolean = False with
            ' arg6_booleanSpecified = True sends an explicit false, while both False sends no
            ' arg6_boolean element.
            Dim results() As Object = Me.Invoke("getFormDataInfo4Xl", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_boolean, arg6_booleanSpecified, arg7_boolean, arg7_booleanSpecified, arg8_boolean, arg8_booleanSpecified, arg9_boolean, arg9_booleanSpecified})
            ' Returns the reply's "return" string as is; the caller is left to read whatever data
            ' it holds.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormDataInfo4XlAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal arg6_boolean As Boolean, ByVal arg6_booleanSpecified As Boolean, ByVal arg7_boolean As Boolean, ByVal arg7_booleanSpecified As Boolean, ByVal arg8_boolean As Boolean, ByVal arg8_booleanSpecified As Boolean, ByVal arg9_boolean As Boolean, ByVal arg9_booleanSpecified As Boolean)
            ' Passes all fifteen values through unchanged and adds Nothing as userState.
            Me.getFormDataInfo4XlAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_boolean, arg6_booleanSpecified, arg7_boolean, arg7_booleanSpecified, arg8_boolean, arg8_booleanSpecified, arg9_boolean, arg9_booleanSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormDataInfo4XlAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal arg6_boolean As Boolean, ByVal arg6_booleanSpecified As Boolean, ByVal arg7_boolean As Boolean, ByVal arg7_booleanSpecified As Boolean, ByVal arg8_boolean As Boolean, ByVal arg8_booleanSpecified As Boolean, ByVal arg9_boolean As Boolean, ByVal arg9_booleanSpecified As Boolean, ByVal userState As Object)
            ' Lazily caches the getFormDataInfo4Xl callback delegate.
            If (Me.getFormDataInfo4XlOperationCompleted Is Nothing) Then
                Me.getFormDataInfo4XlOperationCompleted = AddressOf Me.OngetFormDataInfo4XlOperationCompleted
            End If
            Me.InvokeAsync("getFormDataInfo4Xl", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_int, arg5_intSpecified, arg6_boolean, arg6_booleanSpecified, arg7_boolean, arg7_booleanSpecified, arg8_boolean, arg8_booleanSpecified, arg9_boolean, arg9_booleanSpecified}, Me.getFormDataInfo4XlOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for getFormDataInfo4Xl.
        ''' </summary>
        Private Sub OngetFormDataInfo4XlOperationCompleted(ByVal arg As Object)
            If (Not (Me.getFormDataInfo4XlCompletedEvent) Is Nothing) Then
                ' Unpacks the base completion data for the typed event args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the outcome to getFormDataInfo4XlCompleted subscribers, including
                ' errors and cancellations.
                RaiseEvent getFormDataInfo4XlCompleted(Me, New getFormDataInfo4XlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:deleteData2", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub deleteData2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg1_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Sends three values but returns two. The service's "return" Integer comes back
            ' through the ByRef parameter, and whether that element appeared comes back through
            ' returnSpecified. Invoke lists ByRef outputs in parameter order, so results holds
            ' exactly these two entries.
            Dim results() As Object = Me.Invoke("deleteData2", New Object() {arg0_java_lang_String, arg1_boolean, arg1_booleanSpecified})
            ' If the response omitted "return", this is 0, the Integer default.
            [return] = CType(results(0),Integer)
            ' False when the response omitted the return element. That makes it the caller's only
            ' way to tell a genuine 0 from no value at all.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteData2Async(ByVal arg0_java_lang_String As String, ByVal arg1_boolean As Boolean, ByVal arg1_booleanSpecified As Boolean)
            ' The asynchronous form has no ByRef outputs. The Integer and its presence flag reach
            ' the handler only through the Results array of the completion event args.
            Me.deleteData2Async(arg0_java_lang_String, arg1_boolean, arg1_booleanSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteData2Async(ByVal arg0_java_lang_String As String, ByVal arg1_boolean As Boolean, ByVal arg1_booleanSpecified As Boolean, ByVal userState As Object)
            ' Creates and caches the deleteData2 callback on first use.
            If (Me.deleteData2OperationCompleted Is Nothing) Then
                Me.deleteData2OperationCompleted = AddressOf Me.OndeleteData2OperationCompleted
            End If
            ' Sends only the three input values. The return and returnSpecified outputs are not
            ' part of the request array and come back only in Results.
            Me.InvokeAsync("deleteData2", New Object() {arg0_java_lang_String, arg1_boolean, arg1_booleanSpecified}, Me.deleteData2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for deleteData2.
        ''' </summary>
        Private Sub OndeleteData2OperationCompleted(ByVal arg As Object)
            If (Not (Me.deleteData2CompletedEvent) Is Nothing) Then
                ' The base class supplies InvokeCompletedEventArgs; the cast fails for anything
                ' else.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised even when the call failed, so a handler should check Error before reading
                ' the returned Integer from Results.
                RaiseEvent deleteData2Completed(Me, New deleteData2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
