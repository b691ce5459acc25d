' Calls remote SOAP operations over HTTP, offering most of them as a blocking call and as an
' event-based asynchronous call. A blocking method packs its arguments, in declared order, into an
' array for Invoke under the operation's name and casts the first returned element. Each async
' overload without userState forwards to the one with it, which creates a completion callback on
' first use and queues the request with InvokeAsync. When the request ends, the matching private
' On...OperationCompleted handler copies the InvokeCompletedEventArgs into a typed args object and
' raises the operation's Completed event. The callback fields and events are per-instance state
' shared by every call of the same operation.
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
        ''' Returns at once without waiting for the server. The two strings are sent in the given
        ''' order. The result, any failure and any cancellation arrive only through
        ''' getFormList4NESCompleted, with userState handed back unchanged so a handler can tell
        ''' concurrent calls apart.
        ''' </summary>
        Public Overloads Sub getFormList4NESAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' The SendOrPostCallback is built on the first async call and kept in the field, so
            ' later calls on this instance reuse one delegate instead of allocating one per
            ' request.
            If (Me.getFormList4NESOperationCompleted Is Nothing) Then
                Me.getFormList4NESOperationCompleted = AddressOf Me.OngetFormList4NESOperationCompleted
            End If
            ' InvokeAsync captures the caller's synchronization context through the async
            ' operation manager. The completion handler therefore runs on that context, for
            ' example the UI thread in a Windows Forms app, not on the network thread.
            Me.InvokeAsync("getFormList4NES", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.getFormList4NESOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called once per finished request. arg is the InvokeCompletedEventArgs that InvokeAsync
        ''' passes to the callback, which is why the cast below can be made without a type check.
        ''' </summary>
        Private Sub OngetFormList4NESOperationCompleted(ByVal arg As Object)
            ' getFormList4NESCompletedEvent is the hidden field VB keeps behind the event. It is
            ' Nothing while no handler is attached, and then the outcome, including any error, is
            ' dropped without building an args object.
            If (Not (Me.getFormList4NESCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the deserialized response values, with the return value at index
                ' 0. Error is set when the call failed, and Cancelled is set when CancelAsync was
                ' called with this call's userState.
                RaiseEvent getFormList4NESCompleted(Me, New getFormList4NESCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal, wrapped style: the urn: string is sent as the SOAPAction, the request
        ''' and response wrapper elements sit in the given namespace, and the Unqualified parameter
        ''' elements carry no namespace prefix.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getUnReadData3", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getUnReadData3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg2_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke finds this method by the name string to read its SOAP attributes, so the
            ' string must match the method name exactly; a mismatch fails only at run time. Array
            ' items map to parameters by position. XmlIgnore keeps each Specified flag from being
            ' sent itself, but a False flag makes the serializer omit its paired int. For example,
            ' arg3_int = 0 with arg3_intSpecified = False sends no arg3 element, while True sends
            ' 0.
            Dim results() As Object = Me.Invoke("getUnReadData3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified})
            ' results(0) is the deserialized "return" element. If the response lacks it, the cast
            ' yields Nothing rather than an empty string. A SOAP fault is thrown as an exception
            ' by Invoke, so this line is not reached in that case.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience form that passes Nothing as userState, so the completion event's UserState
        ''' is Nothing and this call cannot be singled out for CancelAsync by a state object.
        ''' </summary>
        Public Overloads Sub getUnReadData3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean)
            Me.getUnReadData3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes back unchanged on getUnReadData3Completed and is the key CancelAsync
        ''' uses to stop this particular request.
        ''' </summary>
        Public Overloads Sub getUnReadData3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal userState As Object)
            ' The same callback field is reused for every later getUnReadData3 async call on this
            ' instance.
            If (Me.getUnReadData3OperationCompleted Is Nothing) Then
                Me.getUnReadData3OperationCompleted = AddressOf Me.OngetUnReadData3OperationCompleted
            End If
            ' The int/Specified pairs go into the array exactly as in the blocking form. A False
            ' flag therefore omits that int here as well, and the argument order must stay
            ' identical to the method signature.
            Me.InvokeAsync("getUnReadData3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified}, Me.getUnReadData3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured when getUnReadData3Async was called.
        ''' </summary>
        Private Sub OngetUnReadData3OperationCompleted(ByVal arg As Object)
            ' Skips building the args object when nothing is subscribed, so an unobserved failure
            ' is silently lost.
            If (Not (Me.getUnReadData3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args object wraps the whole Results array, so its string is read from
                ' index 0 as in the blocking call.
                RaiseEvent getUnReadData3Completed(Me, New getUnReadData3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes four strings and returns one string. Only the strings travel, so there are no
        ''' Specified flags to manage.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getRecordKeyByEditedDateRange", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getRecordKeyByEditedDateRange(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The four strings are sent as arg0 to arg3 in this exact order. Swapping two
            ' arguments changes which element the server reads, with no compile-time error.
            Dim results() As Object = Me.Invoke("getRecordKeyByEditedDateRange", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            ' Gives Nothing if the response carries no return element.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState to the five-argument overload below.
        ''' </summary>
        Public Overloads Sub getRecordKeyByEditedDateRangeAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.getRecordKeyByEditedDateRangeAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the request and returns immediately. The outcome is delivered only through
        ''' getRecordKeyByEditedDateRangeCompleted.
        ''' </summary>
        Public Overloads Sub getRecordKeyByEditedDateRangeAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' The callback is created once per instance and reused by every later call of this
            ' operation.
            If (Me.getRecordKeyByEditedDateRangeOperationCompleted Is Nothing) Then
                Me.getRecordKeyByEditedDateRangeOperationCompleted = AddressOf Me.OngetRecordKeyByEditedDateRangeOperationCompleted
            End If
            ' The operation name string must equal the name of the blocking method above, because
            ' the library reads that method's SOAP attributes by name.
            Me.InvokeAsync("getRecordKeyByEditedDateRange", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getRecordKeyByEditedDateRangeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is the completion object that InvokeAsync passes back, so it is cast directly.
        ''' </summary>
        Private Sub OngetRecordKeyByEditedDateRangeOperationCompleted(ByVal arg As Object)
            ' Nothing here means no handler is attached to getRecordKeyByEditedDateRangeCompleted.
            If (Not (Me.getRecordKeyByEditedDateRangeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results, Error, Cancelled and UserState through unchanged, so handlers
                ' see the same values the blocking call would have produced or thrown.
                RaiseEvent getRecordKeyByEditedDateRangeCompleted(Me, New getRecordKeyByEditedDateRangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Exposes its result through ByRef parameters instead of a return value. The brackets
        ''' around return escape the VB keyword so the parameter can keep the element name "return".
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:deleteSubmittedData", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub deleteSubmittedData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByRef [return] As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByRef returnSpecified As Boolean)
            ' Only arg0 is sent. The ByRef parameters are output only, so whatever the caller
            ' passes in for them is ignored and never serialized.
            Dim results() As Object = Me.Invoke("deleteSubmittedData", New Object() {arg0_java_lang_String})
            ' results(0) is the integer the server returned. If the element is missing, converting
            ' Nothing to Integer gives 0, so a caller needs returnSpecified to tell a real 0 from
            ' no value.
            [return] = CType(results(0),Integer)
            ' results(1) is the flag set during deserialization. It is True only when the response
            ' actually contained the return element.
            returnSpecified = CType(results(1),Boolean)
        End Sub
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub deleteSubmittedDataAsync(ByVal arg0_java_lang_String As String)
            Me.deleteSubmittedDataAsync(arg0_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' The outcome arrives on deleteSubmittedDataCompleted. The integer and its Specified flag
        ''' are both in that event's Results array, at index 0 and index 1.
        ''' </summary>
        Public Overloads Sub deleteSubmittedDataAsync(ByVal arg0_java_lang_String As String, ByVal userState As Object)
            ' The callback is created lazily once and then shared by every deleteSubmittedData
            ' async call.
            If (Me.deleteSubmittedDataOperationCompleted Is Nothing) Then
                Me.deleteSubmittedDataOperationCompleted = AddressOf Me.OndeleteSubmittedDataOperationCompleted
            End If
            ' Only the single string goes into the request array, mirroring the blocking form. The
            ' output values come back in Results, not through parameters.
            Me.InvokeAsync("deleteSubmittedData", New Object() {arg0_java_lang_String}, Me.deleteSubmittedDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called by the protocol layer when the deleteSubmittedData request ends, successfully or
        ''' not.
        ''' </summary>
        Private Sub OndeleteSubmittedDataOperationCompleted(ByVal arg As Object)
            ' Without subscribers the result, error or cancellation is discarded.
            If (Not (Me.deleteSubmittedDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is handed over as is, so the integer and the flag keep the
                ' same positions they have in the blocking call.
                RaiseEvent deleteSubmittedDataCompleted(Me, New deleteSubmittedDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes one string and returns one string, using the same binding style as the other
        ''' operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getWssURL", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getWssURL(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The one-element array maps to arg0 by position.
            Dim results() As Object = Me.Invoke("getWssURL", New Object() {arg0_java_lang_String})
            ' Yields Nothing when the response has no return element.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub getWssURLAsync(ByVal arg0_java_lang_String As String)
            Me.getWssURLAsync(arg0_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns immediately. The result is delivered through getWssURLCompleted together with
        ''' this userState.
        ''' </summary>
        Public Overloads Sub getWssURLAsync(ByVal arg0_java_lang_String As String, ByVal userState As Object)
            ' Shares one callback delegate across all getWssURL async calls on this instance.
            If (Me.getWssURLOperationCompleted Is Nothing) Then
                Me.getWssURLOperationCompleted = AddressOf Me.OngetWssURLOperationCompleted
            End If
            ' "getWssURL" must match the blocking method's name for the SOAP attributes to be
            ' found.
            Me.InvokeAsync("getWssURL", New Object() {arg0_java_lang_String}, Me.getWssURLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured when the async call was started.
        ''' </summary>
        Private Sub OngetWssURLOperationCompleted(ByVal arg As Object)
            ' Nothing means no subscriber, and the outcome is then dropped.
            If (Not (Me.getWssURLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args carry the full Results array, with the returned string at index
                ' 0.
                RaiseEvent getWssURLCompleted(Me, New getWssURLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes three strings and returns one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getProjectListXl", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectListXl(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Argument order here fixes which of the three elements the server receives each value
            ' in.
            Dim results() As Object = Me.Invoke("getProjectListXl", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String})
            ' Nothing if the return element is absent from the response.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getProjectListXlAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String)
            Me.getProjectListXlAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' The request is queued, and its outcome comes only through getProjectListXlCompleted.
        ''' </summary>
        Public Overloads Sub getProjectListXlAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            ' The callback is built once and reused for every later call.
            If (Me.getProjectListXlOperationCompleted Is Nothing) Then
                Me.getProjectListXlOperationCompleted = AddressOf Me.OngetProjectListXlOperationCompleted
            End If
            ' Sends the same three-element array as the blocking form, in the same order.
            Me.InvokeAsync("getProjectListXl", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String}, Me.getProjectListXlOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Invoked by the protocol layer once the request ends.
        ''' </summary>
        Private Sub OngetProjectListXlOperationCompleted(ByVal arg As Object)
            ' The event's backing field is Nothing when no handler is attached.
            If (Not (Me.getProjectListXlCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged.
                RaiseEvent getProjectListXlCompleted(Me, New getProjectListXlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes four strings and one optional integer. arg4_intSpecified decides whether arg4_int
        ''' is sent at all.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormDataInfo4NES", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormDataInfo4NES(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' With arg4_intSpecified False the arg4 element is left out of the request whatever
            ' arg4_int holds. With True, even a value of 0 is sent.
            Dim results() As Object = Me.Invoke("getFormDataInfo4NES", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified})
            ' Nothing when the response has no return element.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState and keeps the int/Specified pair intact.
        ''' </summary>
        Public Overloads Sub getFormDataInfo4NESAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean)
            Me.getFormDataInfo4NESAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' The outcome arrives via getFormDataInfo4NESCompleted, and the int/Specified pair works
        ''' the same way as in the blocking call.
        ''' </summary>
        Public Overloads Sub getFormDataInfo4NESAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal userState As Object)
            ' The callback is created on first use and kept for later calls.
            If (Me.getFormDataInfo4NESOperationCompleted Is Nothing) Then
                Me.getFormDataInfo4NESOperationCompleted = AddressOf Me.OngetFormDataInfo4NESOperationCompleted
            End If
            ' The flag is carried in the array next to its int so the serializer can apply the
            ' same omit-or-send rule as the blocking form.
            Me.InvokeAsync("getFormDataInfo4NES", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified}, Me.getFormDataInfo4NESOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the caller's captured synchronization context.
        ''' </summary>
        Private Sub OngetFormDataInfo4NESOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is subscribed.
            If (Not (Me.getFormDataInfo4NESCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args wrap Results, with the returned string at index 0.
                RaiseEvent getFormDataInfo4NESCompleted(Me, New getFormDataInfo4NESCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes two strings and returns one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getExcelPDFReport", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getExcelPDFReport(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The two strings are mapped to arg0 and arg1 by position.
            Dim results() As Object = Me.Invoke("getExcelPDFReport", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' Nothing when the return element is missing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getExcelPDFReportAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            Me.getExcelPDFReportAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once, and the result comes through getExcelPDFReportCompleted.
        ''' </summary>
        Public Overloads Sub getExcelPDFReportAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' One callback delegate per instance, created lazily.
            If (Me.getExcelPDFReportOperationCompleted Is Nothing) Then
                Me.getExcelPDFReportOperationCompleted = AddressOf Me.OngetExcelPDFReportOperationCompleted
            End If
            ' The operation name string must stay in step with the blocking method's name.
            Me.InvokeAsync("getExcelPDFReport", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.getExcelPDFReportOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called when the getExcelPDFReport request ends.
        ''' </summary>
        Private Sub OngetExcelPDFReportOperationCompleted(ByVal arg As Object)
            ' No args object is built when nothing listens.
            If (Not (Me.getExcelPDFReportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the completion details through unchanged.
                RaiseEvent getExcelPDFReportCompleted(Me, New getExcelPDFReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes eight strings and returns one string. All of them are positional, so their order
        ''' is the only thing that tells them apart on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getPdfReport4NES2", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPdfReport4NES2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg7_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The array order must follow arg0 through arg7 exactly, since Invoke maps elements to
            ' parameters by position.
            Dim results() As Object = Me.Invoke("getPdfReport4NES2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_java_lang_String})
            ' Nothing if the response lacks the return element.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards all eight strings with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getPdfReport4NES2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal arg7_java_lang_String As String)
            Me.getPdfReport4NES2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' The result arrives through getPdfReport4NES2Completed, with this userState handed back.
        ''' </summary>
        Public Overloads Sub getPdfReport4NES2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal arg7_java_lang_String As String, ByVal userState As Object)
            ' The callback is created once and shared by later calls.
            If (Me.getPdfReport4NES2OperationCompleted Is Nothing) Then
                Me.getPdfReport4NES2OperationCompleted = AddressOf Me.OngetPdfReport4NES2OperationCompleted
            End If
            ' Same eight-element order as the blocking form.
            Me.InvokeAsync("getPdfReport4NES2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_java_lang_String}, Me.getPdfReport4NES2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured when the call was queued.
        ''' </summary>
        Private Sub OngetPdfReport4NES2OperationCompleted(ByVal arg As Object)
            ' Without subscribers the outcome is discarded.
            If (Not (Me.getPdfReport4NES2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results index 0 holds the returned string.
                RaiseEvent getPdfReport4NES2Completed(Me, New getPdfReport4NES2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes nine strings and returns one string, one argument more than getPdfReport4NES2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getPdfReport4NES3", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPdfReport4NES3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg7_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg8_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Nine elements, mapped by position to arg0 through arg8.
            Dim results() As Object = Me.Invoke("getPdfReport4NES3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_java_lang_String, arg8_java_lang_String})
            ' Nothing when the return element is missing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards all nine strings with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getPdfReport4NES3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal arg7_java_lang_String As String, ByVal arg8_java_lang_String As String)
            Me.getPdfReport4NES3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_java_lang_String, arg8_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' The outcome is delivered only through getPdfReport4NES3Completed.
        ''' </summary>
        Public Overloads Sub getPdfReport4NES3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal arg7_java_lang_String As String, ByVal arg8_java_lang_String As String, ByVal userState As Object)
            ' The callback is built on first use and kept for later calls.
            If (Me.getPdfReport4NES3OperationCompleted Is Nothing) Then
                Me.getPdfReport4NES3OperationCompleted = AddressOf Me.OngetPdfReport4NES3OperationCompleted
            End If
            ' The array must list the nine strings in the same order as the blocking call.
            Me.InvokeAsync("getPdfReport4NES3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_java_lang_String, arg8_java_lang_String}, Me.getPdfReport4NES3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called once the getPdfReport4NES3 request ends.
        ''' </summary>
        Private Sub OngetPdfReport4NES3OperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.getPdfReport4NES3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands Results, Error, Cancelled and UserState to subscribers unchanged.
                RaiseEvent getPdfReport4NES3Completed(Me, New getPdfReport4NES3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
