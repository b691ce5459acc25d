' Client-side SOAP proxy methods that send form, record, report, push-notification and account
' requests to a remote web service and return each reply as a string. Each operation comes as a
' blocking function that calls the base class's Invoke, an Async pair that calls InvokeAsync, and
' a private completion handler that turns the base class's result into a typed Completed event.
' The Async overload with userState lazily creates a cached callback delegate, and the handler
' raises the event only when a subscriber exists. Wire format, SOAPAction and namespaces all come
' from the attributes on the blocking functions.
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
        ''' Runs when an asynchronous deleteDataByRecordKey call finishes; the base class passes the
        ''' outcome as an InvokeCompletedEventArgs boxed in Object.
        ''' </summary>
        Private Sub OndeleteDataByRecordKeyOperationCompleted(ByVal arg As Object)
            ' Reads the event's backing field directly so that, with no subscribers, the cast and
            ' the event-args allocation are skipped entirely.
            If (Not (Me.deleteDataByRecordKeyCompletedEvent) Is Nothing) Then
                ' The cast cannot fail for calls started through this class, because InvokeAsync
                ' always hands its callback an InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied unchanged, so a subscriber
                ' must check Error and Cancelled before reading the result, and can use UserState
                ' to match this completion to the call that started it.
                RaiseEvent deleteDataByRecordKeyCompleted(Me, New deleteDataByRecordKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal wrapped: the request body is one element named after the operation in
        ''' the service namespace, each argument becomes an unqualified child element named after
        ''' its parameter, and the reply's "return" child is read back as a string;
        ''' "urn:getRecordKeyByReceivedDateRange" is sent as the SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getRecordKeyByReceivedDateRange", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getRecordKeyByReceivedDateRange(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke finds this method's attributes by the name passed here, so the string must
            ' stay identical to the method name; the four strings are serialized in array order,
            ' and a SOAP fault or transport error surfaces as an exception thrown from this line.
            Dim results() As Object = Me.Invoke("getRecordKeyByReceivedDateRange", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            ' Element 0 of the results array is the deserialized "return" element; if the reply
            ' omits it, the value is Nothing and this function returns Nothing rather than an
            ' empty string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState, so the completion cannot be told
        ''' apart from other stateless calls by its UserState.
        ''' </summary>
        Public Overloads Sub getRecordKeyByReceivedDateRangeAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            ' Forwards all four arguments unchanged; only userState is added.
            Me.getRecordKeyByReceivedDateRangeAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without blocking; the result arrives later through the
        ''' getRecordKeyByReceivedDateRangeCompleted event.
        ''' </summary>
        Public Overloads Sub getRecordKeyByReceivedDateRangeAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' The callback delegate is built on the first asynchronous call and reused afterwards,
            ' so repeated calls do not allocate a new delegate each time.
            If (Me.getRecordKeyByReceivedDateRangeOperationCompleted Is Nothing) Then
                Me.getRecordKeyByReceivedDateRangeOperationCompleted = AddressOf Me.OngetRecordKeyByReceivedDateRangeOperationCompleted
            End If
            ' The base class runs the request in the background and posts the callback to the
            ' synchronization context captured here, so on a UI thread the Completed event fires
            ' back on that thread; while a call is outstanding, each new call needs a different
            ' userState.
            Me.InvokeAsync("getRecordKeyByReceivedDateRange", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getRecordKeyByReceivedDateRangeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for getRecordKeyByReceivedDateRange, following the same pattern as
        ''' the delete handler above: it only wraps the base-class result in the operation's own
        ''' event args type.
        ''' </summary>
        Private Sub OngetRecordKeyByReceivedDateRangeOperationCompleted(ByVal arg As Object)
            ' Skips the work when nobody has subscribed, so an unobserved call finishes silently,
            ' including any error it carried.
            If (Not (Me.getRecordKeyByReceivedDateRangeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getRecordKeyByReceivedDateRangeCompleted(Me, New getRecordKeyByReceivedDateRangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wrapped literal binding as the other operations; the SOAPAction is
        ''' "urn:getPdfReport4" and the reply is a single string element named "return".
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getPdfReport4", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPdfReport4(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Four string arguments are sent as unqualified elements in the order listed; renaming
            ' a parameter changes the element name the server receives.
            Dim results() As Object = Me.Invoke("getPdfReport4", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Shorthand for the userState overload with Nothing as state.
        ''' </summary>
        Public Overloads Sub getPdfReport4Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.getPdfReport4Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form of getPdfReport4; the string result is delivered through
        ''' getPdfReport4Completed.
        ''' </summary>
        Public Overloads Sub getPdfReport4Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            If (Me.getPdfReport4OperationCompleted Is Nothing) Then
                Me.getPdfReport4OperationCompleted = AddressOf Me.OngetPdfReport4OperationCompleted
            End If
            ' The callback delegate created on the first call is shared by every later
            ' getPdfReport4 call on this instance; UserState is what tells their completions
            ' apart.
            Me.InvokeAsync("getPdfReport4", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getPdfReport4OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base-class completion into getPdfReport4CompletedEventArgs and raises the
        ''' event only if a handler is attached.
        ''' </summary>
        Private Sub OngetPdfReport4OperationCompleted(ByVal arg As Object)
            If (Not (Me.getPdfReport4CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getPdfReport4Completed(Me, New getPdfReport4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Wrapped literal operation with SOAPAction "urn:unRegisterPushNotification"; like every
        ''' operation here it returns the server's reply as a single string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:unRegisterPushNotification", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function unRegisterPushNotification(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The operation name string passed to Invoke must match this method's name, because
            ' the base class uses it to look up the SOAP attributes shown above.
            Dim results() As Object = Me.Invoke("unRegisterPushNotification", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Calls the full overload with a Nothing userState.
        ''' </summary>
        Public Overloads Sub unRegisterPushNotificationAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            Me.unRegisterPushNotificationAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking variant; any exception from the request is not thrown here but is carried
        ''' in the Error property of the completion event.
        ''' </summary>
        Public Overloads Sub unRegisterPushNotificationAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            If (Me.unRegisterPushNotificationOperationCompleted Is Nothing) Then
                Me.unRegisterPushNotificationOperationCompleted = AddressOf Me.OnunRegisterPushNotificationOperationCompleted
            End If
            ' Arguments are sent in the same order as the blocking version, so the two forms
            ' produce the same request body.
            Me.InvokeAsync("unRegisterPushNotification", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.unRegisterPushNotificationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises unRegisterPushNotificationCompleted with the outcome copied from the base-class
        ''' result.
        ''' </summary>
        Private Sub OnunRegisterPushNotificationOperationCompleted(ByVal arg As Object)
            If (Not (Me.unRegisterPushNotificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent unRegisterPushNotificationCompleted(Me, New unRegisterPushNotificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes two string arguments and returns the reply as a string, not as a number, so any
        ''' numeric conversion is left to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getIncompleteRecordCount", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getIncompleteRecordCount(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Two elements are serialized in array order under the wrapper element for
            ' "getIncompleteRecordCount".
            Dim results() As Object = Me.Invoke("getIncompleteRecordCount", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Two-argument asynchronous call with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getIncompleteRecordCountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            Me.getIncompleteRecordCountAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous getIncompleteRecordCount; the reply arrives through
        ''' getIncompleteRecordCountCompleted.
        ''' </summary>
        Public Overloads Sub getIncompleteRecordCountAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            If (Me.getIncompleteRecordCountOperationCompleted Is Nothing) Then
                Me.getIncompleteRecordCountOperationCompleted = AddressOf Me.OngetIncompleteRecordCountOperationCompleted
            End If
            ' Reuses the cached completion delegate that was assigned in the check just before
            ' this line.
            Me.InvokeAsync("getIncompleteRecordCount", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.getIncompleteRecordCountOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the outcome in getIncompleteRecordCountCompletedEventArgs when a subscriber is
        ''' present.
        ''' </summary>
        Private Sub OngetIncompleteRecordCountOperationCompleted(ByVal arg As Object)
            If (Not (Me.getIncompleteRecordCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getIncompleteRecordCountCompleted(Me, New getIncompleteRecordCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Each Boolean argument has a matching argN_booleanSpecified flag marked XmlIgnore; under
        ''' the XmlSerializer Specified convention, the flag itself is never sent, and when it is
        ''' False the matching Boolean element is left out of the request altogether. For example,
        ''' arg1_boolean = True with arg1_booleanSpecified = False sends no arg1 element at all.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormHeader2", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormHeader2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
                    ByVal arg1_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()>  _
                    ByVal arg1_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
                    ByVal arg2_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()>  _
                    ByVal arg2_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
                    ByVal arg3_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()>  _
                    ByVal arg3_booleanSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
                    ByVal arg4_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()>  _
                    ByVal arg4_booleanSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Value and Specified flags are passed in pairs because the serializer pairs each
            ' Specified flag with its Boolean when building the request; reordering the array
            ' would misalign them with the parameter list.
            Dim results() As Object = Me.Invoke("getFormHeader2", New Object() {arg0_java_lang_String, arg1_boolean, arg1_booleanSpecified, arg2_boolean, arg2_booleanSpecified, arg3_boolean, arg3_booleanSpecified, arg4_boolean, arg4_booleanSpecified})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Calls the full overload, keeping the value and flag pairs and adding a Nothing
        ''' userState.
        ''' </summary>
        Public Overloads Sub getFormHeader2Async(ByVal arg0_java_lang_String As String, ByVal arg1_boolean As Boolean, ByVal arg1_booleanSpecified As Boolean, ByVal arg2_boolean As Boolean, ByVal arg2_booleanSpecified As Boolean, ByVal arg3_boolean As Boolean, ByVal arg3_booleanSpecified As Boolean, ByVal arg4_boolean As Boolean, ByVal arg4_booleanSpecified As Boolean)
            Me.getFormHeader2Async(arg0_java_lang_String, arg1_boolean, arg1_booleanSpecified, arg2_boolean, arg2_booleanSpecified, arg3_boolean, arg3_booleanSpecified, arg4_boolean, arg4_booleanSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous getFormHeader2 with the same nine arguments; each Boolean still needs its
        ''' Specified flag set to True to reach the server.
        ''' </summary>
        Public Overloads Sub getFormHeader2Async(ByVal arg0_java_lang_String As String, ByVal arg1_boolean As Boolean, ByVal arg1_booleanSpecified As Boolean, ByVal arg2_boolean As Boolean, ByVal arg2_booleanSpecified As Boolean, ByVal arg3_boolean As Boolean, ByVal arg3_booleanSpecified As Boolean, ByVal arg4_boolean As Boolean, ByVal arg4_booleanSpecified As Boolean, ByVal userState As Object)
            If (Me.getFormHeader2OperationCompleted Is Nothing) Then
                Me.getFormHeader2OperationCompleted = AddressOf Me.OngetFormHeader2OperationCompleted
            End If
            ' Sends the same nine-element array as the blocking form, so the optional-element
            ' rules apply identically here.
            Me.InvokeAsync("getFormHeader2", New Object() {arg0_java_lang_String, arg1_boolean, arg1_booleanSpecified, arg2_boolean, arg2_booleanSpecified, arg3_boolean, arg3_booleanSpecified, arg4_boolean, arg4_booleanSpecified}, Me.getFormHeader2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getFormHeader2Completed with the base-class outcome wrapped in the operation's
        ''' event args.
        ''' </summary>
        Private Sub OngetFormHeader2OperationCompleted(ByVal arg As Object)
            If (Not (Me.getFormHeader2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getFormHeader2Completed(Me, New getFormHeader2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single-argument operation with SOAPAction "urn:getFormHeader1"; the reply is a single
        ''' string element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormHeader1", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormHeader1(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' A one-element array still goes through the same wrapped serialization as the larger
            ' operations.
            Dim results() As Object = Me.Invoke("getFormHeader1", New Object() {arg0_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Calls the userState overload with Nothing.
        ''' </summary>
        Public Overloads Sub getFormHeader1Async(ByVal arg0_java_lang_String As String)
            Me.getFormHeader1Async(arg0_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous getFormHeader1; the result is delivered through getFormHeader1Completed.
        ''' </summary>
        Public Overloads Sub getFormHeader1Async(ByVal arg0_java_lang_String As String, ByVal userState As Object)
            If (Me.getFormHeader1OperationCompleted Is Nothing) Then
                Me.getFormHeader1OperationCompleted = AddressOf Me.OngetFormHeader1OperationCompleted
            End If
            Me.InvokeAsync("getFormHeader1", New Object() {arg0_java_lang_String}, Me.getFormHeader1OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base-class completion into getFormHeader1CompletedEventArgs only when a
        ''' subscriber exists.
        ''' </summary>
        Private Sub OngetFormHeader1OperationCompleted(ByVal arg As Object)
            If (Not (Me.getFormHeader1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getFormHeader1Completed(Me, New getFormHeader1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four strings followed by an optional Boolean: arg4_booleanSpecified decides whether
        ''' arg4_boolean is written into the request at all, and the flag itself is never
        ''' serialized.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getViewDataCompletedList", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getViewDataCompletedList(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
                    ByVal arg4_boolean As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()>  _
                    ByVal arg4_booleanSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The Specified flag sits right after its Boolean in the array, matching the parameter
            ' order the serializer expects.
            Dim results() As Object = Me.Invoke("getViewDataCompletedList", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_boolean, arg4_booleanSpecified})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the six arguments and adds a Nothing userState.
        ''' </summary>
        Public Overloads Sub getViewDataCompletedListAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_boolean As Boolean, ByVal arg4_booleanSpecified As Boolean)
            Me.getViewDataCompletedListAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_boolean, arg4_booleanSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous getViewDataCompletedList; as in the blocking form, arg4_boolean is sent
        ''' only when arg4_booleanSpecified is True.
        ''' </summary>
        Public Overloads Sub getViewDataCompletedListAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_boolean As Boolean, ByVal arg4_booleanSpecified As Boolean, ByVal userState As Object)
            If (Me.getViewDataCompletedListOperationCompleted Is Nothing) Then
                Me.getViewDataCompletedListOperationCompleted = AddressOf Me.OngetViewDataCompletedListOperationCompleted
            End If
            ' Puts the six arguments in the same order as the blocking call, so both forms build
            ' the same request.
            Me.InvokeAsync("getViewDataCompletedList", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_boolean, arg4_booleanSpecified}, Me.getViewDataCompletedListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getViewDataCompletedListCompleted when a handler is attached.
        ''' </summary>
        Private Sub OngetViewDataCompletedListOperationCompleted(ByVal arg As Object)
            If (Not (Me.getViewDataCompletedListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getViewDataCompletedListCompleted(Me, New getViewDataCompletedListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two-string operation bound to SOAPAction "urn:getPdfReport2"; it returns a string like
        ''' the other report variants.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getPdfReport2", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPdfReport2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Sends two unqualified elements inside the "getPdfReport2" wrapper.
            Dim results() As Object = Me.Invoke("getPdfReport2", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Calls the full overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getPdfReport2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            Me.getPdfReport2Async(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous getPdfReport2; the result comes back through getPdfReport2Completed.
        ''' </summary>
        Public Overloads Sub getPdfReport2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            If (Me.getPdfReport2OperationCompleted Is Nothing) Then
                Me.getPdfReport2OperationCompleted = AddressOf Me.OngetPdfReport2OperationCompleted
            End If
            ' The shared delegate routes completion to OngetPdfReport2OperationCompleted for every
            ' call on this instance.
            Me.InvokeAsync("getPdfReport2", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.getPdfReport2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the outcome in getPdfReport2CompletedEventArgs when a subscriber exists.
        ''' </summary>
        Private Sub OngetPdfReport2OperationCompleted(ByVal arg As Object)
            If (Not (Me.getPdfReport2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getPdfReport2Completed(Me, New getPdfReport2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three-string variant bound to SOAPAction "urn:getPdfReport3"; it follows the same
        ''' wrapped literal rules as getPdfReport2 and getPdfReport4.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getPdfReport3", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPdfReport3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Three elements are sent in declaration order; the reply's "return" element becomes
            ' the result.
            Dim results() As Object = Me.Invoke("getPdfReport3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Calls the four-parameter overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub getPdfReport3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String)
            Me.getPdfReport3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous getPdfReport3, reporting through getPdfReport3Completed.
        ''' </summary>
        Public Overloads Sub getPdfReport3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            If (Me.getPdfReport3OperationCompleted Is Nothing) Then
                Me.getPdfReport3OperationCompleted = AddressOf Me.OngetPdfReport3OperationCompleted
            End If
            ' Starts the background request with the cached delegate and the caller's userState.
            Me.InvokeAsync("getPdfReport3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String}, Me.getPdfReport3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getPdfReport3Completed with the copied Results, Error, Cancelled and UserState.
        ''' </summary>
        Private Sub OngetPdfReport3OperationCompleted(ByVal arg As Object)
            If (Not (Me.getPdfReport3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getPdfReport3Completed(Me, New getPdfReport3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the other operations, the four string parameters here have descriptive names, and
        ''' those names become the unqualified element names sent to the server, so renaming a
        ''' parameter changes the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getAccountMobiles", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getAccountMobiles(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_melvariaAdminEmail As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_melvariaAdminPassword As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_customerKey As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_reqID As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Arguments are serialized as plain element text in the order given, inside the
            ' "getAccountMobiles" wrapper.
            Dim results() As Object = Me.Invoke("getAccountMobiles", New Object() {arg0_melvariaAdminEmail, arg1_melvariaAdminPassword, arg2_customerKey, arg3_reqID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Calls the full overload with a Nothing userState.
        ''' </summary>
        Public Overloads Sub getAccountMobilesAsync(ByVal arg0_melvariaAdminEmail As String, ByVal arg1_melvariaAdminPassword As String, ByVal arg2_customerKey As String, ByVal arg3_reqID As String)
            Me.getAccountMobilesAsync(arg0_melvariaAdminEmail, arg1_melvariaAdminPassword, arg2_customerKey, arg3_reqID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous getAccountMobiles; the string reply arrives through
        ''' getAccountMobilesCompleted.
        ''' </summary>
        Public Overloads Sub getAccountMobilesAsync(ByVal arg0_melvariaAdminEmail As String, ByVal arg1_melvariaAdminPassword As String, ByVal arg2_customerKey As String, ByVal arg3_reqID As String, ByVal userState As Object)
            If (Me.getAccountMobilesOperationCompleted Is Nothing) Then
                Me.getAccountMobilesOperationCompleted = AddressOf Me.OngetAccountMobilesOperationCompleted
            End If
            ' Same element order and names as the blocking call, so both forms send an identical
            ' body.
            Me.InvokeAsync("getAccountMobiles", New Object() {arg0_melvariaAdminEmail, arg1_melvariaAdminPassword, arg2_customerKey, arg3_reqID}, Me.getAccountMobilesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the result in getAccountMobilesCompletedEventArgs and raises the event only when
        ''' someone is listening.
        ''' </summary>
        Private Sub OngetAccountMobilesOperationCompleted(ByVal arg As Object)
            If (Not (Me.getAccountMobilesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getAccountMobilesCompleted(Me, New getAccountMobilesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two-string operation with SOAPAction "urn:getFormHeader"; it is separate from
        ''' getFormHeader1 and getFormHeader2, each of which has its own wrapper element and
        ''' argument list.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormHeader", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormHeader(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Blocks until the server replies; faults and transport errors are thrown from this
            ' line as exceptions.
            Dim results() As Object = Me.Invoke("getFormHeader", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' Returns Nothing when the reply has no "return" element, since CType on a Nothing
            ' element yields Nothing.
            Return CType(results(0),String)
        End Function
        
    End Class
    
End Namespace
