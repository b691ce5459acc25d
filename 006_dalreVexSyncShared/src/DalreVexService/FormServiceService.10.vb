' Exposes a set of remote SOAP operations as methods on an HTTP client proxy, each in a blocking
' form and an event-based asynchronous form. The blocking form passes the operation name and an
' ordered argument array to the inherited Invoke, which sends a wrapped, literal document request;
' the first element of the returned response array is cast to String. The asynchronous form stores
' a callback delegate in a per-operation field the first time it is needed. It then starts
' InvokeAsync with that delegate and an optional caller token. When the call ends, the callback
' repackages the completion data into a typed event for subscribers. Each optional integer
' argument travels with a Boolean flag that decides whether the integer is sent at all.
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
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDataByRecordKey5", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDataByRecordKey5(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke matches array positions to the declared parameters by index, so the values
            ' must follow this method's parameter order, with each Specified flag directly after
            ' its integer. Here there are nine entries: positions 3, 5 and 7 hold the integers and
            ' 4, 6 and 8 hold their flags. Under the XmlSerializer convention, an XmlIgnore
            ' Specified member is never written itself but decides whether its partner is written.
            ' So arg3_int = 0 with arg3_intSpecified = False leaves the element out, while 0 with
            ' True sends an explicit zero.
            Dim results() As Object = Me.Invoke("getDataByRecordKey5", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified})
            ' A SOAP fault from the server comes back as an exception thrown by Invoke, so this
            ' line is only reached for a normal response. Element 0 is the value read from the
            ' "return" element.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDataByRecordKey5Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean)
            ' Forwards with a Nothing token, so the completion event reports a Nothing UserState.
            ' Callers that run several of these at once, or want to cancel one with CancelAsync,
            ' need the overload that takes a token.
            Me.getDataByRecordKey5Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDataByRecordKey5Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call and then reused from the
            ' field for every later call on this proxy instance. All calls to this operation
            ' therefore report back through one handler.
            If (Me.getDataByRecordKey5OperationCompleted Is Nothing) Then
                ' Binds to this instance's private handler, which converts the library's generic
                ' completion data into this operation's own event.
                Me.getDataByRecordKey5OperationCompleted = AddressOf Me.OngetDataByRecordKey5OperationCompleted
            End If
            ' Returns at once; the request runs in the background and the stored delegate is
            ' called when it ends. The argument array follows the same nine-entry order as the
            ' blocking call. userState is passed through unchanged so the event can say which call
            ' finished.
            Me.InvokeAsync("getDataByRecordKey5", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified}, Me.getDataByRecordKey5OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class calls this for an event-based call through the synchronization context
        ''' captured when InvokeAsync started. A caller that began the call on a UI thread therefore
        ''' handles the event on that thread.
        ''' </summary>
        Private Sub OngetDataByRecordKey5OperationCompleted(ByVal arg As Object)
            ' getDataByRecordKey5CompletedEvent is the backing delegate that Visual Basic creates
            ' for the event. With no subscribers the handler does nothing, so that call's result,
            ' and any error, are dropped without notice.
            If (Not (Me.getDataByRecordKey5CompletedEvent) Is Nothing) Then
                ' The cast relies on the base class passing an InvokeCompletedEventArgs; any other
                ' object would raise InvalidCastException here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the response array, any exception, the cancel flag and the caller token
                ' to the typed event arguments. A subscriber should check Error and Cancelled
                ' before reading a result.
                RaiseEvent getDataByRecordKey5Completed(Me, New getDataByRecordKey5CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:submissionDispatch4", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function submissionDispatch4(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' This operation has no Specified flags, so the array is just the four strings in
            ' parameter order. Swapping two entries would send each value under the wrong element
            ' name with no error on this side.
            Dim results() As Object = Me.Invoke("submissionDispatch4", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            ' CType of a Nothing element to String gives Nothing rather than throwing, so callers
            ' must allow for a Nothing return as well as a string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub submissionDispatch4Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            ' Same forwarding as the other short overloads: the four strings pass through
            ' untouched and the token is Nothing.
            Me.submissionDispatch4Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub submissionDispatch4Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' The field is checked instead of being assigned on every call. The delegate is built
            ' once per proxy, and later calls reuse the same instance.
            If (Me.submissionDispatch4OperationCompleted Is Nothing) Then
                ' After this assignment the field is never cleared in this class, so the check
                ' above only succeeds the first time.
                Me.submissionDispatch4OperationCompleted = AddressOf Me.OnsubmissionDispatch4OperationCompleted
            End If
            ' The four strings go into the array in the same order the blocking
            ' submissionDispatch4 uses. The blocking and asynchronous paths therefore send
            ' identical requests for identical arguments.
            Me.InvokeAsync("submissionDispatch4", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.submissionDispatch4OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called once per finished submissionDispatch4Async call, whether it succeeded, failed or
        ''' was cancelled.
        ''' </summary>
        Private Sub OnsubmissionDispatch4OperationCompleted(ByVal arg As Object)
            ' Without subscribers the completion data is discarded here, including any exception
            ' raised by the request.
            If (Not (Me.submissionDispatch4CompletedEvent) Is Nothing) Then
                ' The Results array inside these arguments is the same kind of array the blocking
                ' path reads element 0 from.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised with this proxy as sender, so one handler shared by several
                ' proxies can tell them apart.
                RaiseEvent submissionDispatch4Completed(Me, New submissionDispatch4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDataByRecordKey4", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDataByRecordKey4(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Seven entries: three strings, then arg3_int, arg3_intSpecified, arg4_int,
            ' arg4_intSpecified. For example, (a, b, c, 5, True, 0, False) sends 5 for arg3_int
            ' and omits arg4_int entirely, which is not the same as sending 0.
            Dim results() As Object = Me.Invoke("getDataByRecordKey4", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified})
            ' The return value is whatever string the server put in its "return" element. Any
            ' structure inside it is left to the caller to parse.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDataByRecordKey4Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean)
            ' Keeps the seven arguments in the same positions and adds Nothing as the token.
            Me.getDataByRecordKey4Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDataByRecordKey4Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal userState As Object)
            ' Each operation has its own delegate field, so preparing getDataByRecordKey4 here
            ' does not affect getDataByRecordKey3 or getDataByRecordKey5.
            If (Me.getDataByRecordKey4OperationCompleted Is Nothing) Then
                ' The delegate points at the handler for this same operation. Pointing it at
                ' another operation's handler would raise the wrong event with the wrong arguments
                ' type.
                Me.getDataByRecordKey4OperationCompleted = AddressOf Me.OngetDataByRecordKey4OperationCompleted
            End If
            ' The array order must stay identical to the blocking getDataByRecordKey4, because the
            ' same operation name and parameter list describe both requests.
            Me.InvokeAsync("getDataByRecordKey4", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified}, Me.getDataByRecordKey4OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the completion object for getDataByRecordKey4Async calls only, since only that
        ''' method passes this handler's delegate.
        ''' </summary>
        Private Sub OngetDataByRecordKey4OperationCompleted(ByVal arg As Object)
            ' Checking the backing delegate avoids building event arguments that nobody would
            ' read.
            If (Not (Me.getDataByRecordKey4CompletedEvent) Is Nothing) Then
                ' The generic arguments carry the response as an Object array. The typed event
                ' arguments built next take that array over.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is filled when the request failed and Cancelled when CancelAsync stopped
                ' it; otherwise Results holds the response.
                RaiseEvent getDataByRecordKey4Completed(Me, New getDataByRecordKey4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:submissionDispatch3", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function submissionDispatch3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Three strings, in parameter order, with no optional integers.
            Dim results() As Object = Me.Invoke("submissionDispatch3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String})
            ' The cast of element 0 mirrors every blocking method here; only the operation name
            ' and arguments differ.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub submissionDispatch3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String)
            ' Adds a Nothing token so callers who do not need to track the call can use the
            ' shorter signature.
            Me.submissionDispatch3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub submissionDispatch3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            ' The field is checked on every call to submissionDispatch3Async, but the delegate is
            ' assigned only once.
            If (Me.submissionDispatch3OperationCompleted Is Nothing) Then
                ' Binds OnsubmissionDispatch3OperationCompleted, the only handler that raises
                ' submissionDispatch3Completed.
                Me.submissionDispatch3OperationCompleted = AddressOf Me.OnsubmissionDispatch3OperationCompleted
            End If
            ' Several calls may be in progress at the same time. Each reports separately through
            ' the shared delegate, with its own userState.
            Me.InvokeAsync("submissionDispatch3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String}, Me.submissionDispatch3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs after a submissionDispatch3Async call completes, fails or is cancelled.
        ''' </summary>
        Private Sub OnsubmissionDispatch3OperationCompleted(ByVal arg As Object)
            ' If nothing is subscribed to submissionDispatch3Completed, this completion passes
            ' unseen.
            If (Not (Me.submissionDispatch3CompletedEvent) Is Nothing) Then
                ' Converts the base class's Object argument back to the completion type the
                ' library supplies.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The token given to submissionDispatch3Async comes back here as UserState,
                ' letting a subscriber match the event to its request.
                RaiseEvent submissionDispatch3Completed(Me, New submissionDispatch3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:processAutoSynFormData", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function processAutoSynFormData(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Five strings, arg0 through arg4, passed in order; there are no integers, so no
            ' Specified flags are involved.
            Dim results() As Object = Me.Invoke("processAutoSynFormData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String})
            ' The single String result is read from position 0 of the response array.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub processAutoSynFormDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String)
            ' Forwards the five strings unchanged plus a Nothing token.
            Me.processAutoSynFormDataAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub processAutoSynFormDataAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal userState As Object)
            ' Uses the field processAutoSynFormDataOperationCompleted, which is separate from the
            ' other operations' fields.
            If (Me.processAutoSynFormDataOperationCompleted Is Nothing) Then
                ' Ties the delegate to this operation's private completion handler.
                Me.processAutoSynFormDataOperationCompleted = AddressOf Me.OnprocessAutoSynFormDataOperationCompleted
            End If
            ' Sends the same five-element array as the blocking form, together with the stored
            ' callback and the caller's token.
            Me.InvokeAsync("processAutoSynFormData", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String}, Me.processAutoSynFormDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts generic completion data into processAutoSynFormDataCompleted for subscribers.
        ''' </summary>
        Private Sub OnprocessAutoSynFormDataOperationCompleted(ByVal arg As Object)
            ' Raises nothing when the event has no handlers, so errors from an unobserved call are
            ' silent.
            If (Not (Me.processAutoSynFormDataCompletedEvent) Is Nothing) Then
                ' The cast matches what the base class passes to completion callbacks for
                ' InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The response array, error, cancel flag and token are passed on unchanged.
                RaiseEvent processAutoSynFormDataCompleted(Me, New processAutoSynFormDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDataByRecordKey3", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDataByRecordKey3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The layout matches getDataByRecordKey4: three strings and two integer-and-flag pairs
            ' at positions 3 through 6. Only the operation name differs, so a request built for
            ' one operation must not be sent under the other's name.
            Dim results() As Object = Me.Invoke("getDataByRecordKey3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified})
            ' Returns the server's "return" element as a String, or Nothing when the response
            ' array holds Nothing at position 0.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDataByRecordKey3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean)
            ' The seven values pass through in place, followed by a Nothing token.
            Me.getDataByRecordKey3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDataByRecordKey3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal userState As Object)
            ' The delegate is created the first time getDataByRecordKey3Async runs and reused
            ' after that.
            If (Me.getDataByRecordKey3OperationCompleted Is Nothing) Then
                ' Points at OngetDataByRecordKey3OperationCompleted, keeping each operation's
                ' completion path separate.
                Me.getDataByRecordKey3OperationCompleted = AddressOf Me.OngetDataByRecordKey3OperationCompleted
            End If
            ' The flags at positions 4 and 6 decide, as in the blocking call, whether arg3_int and
            ' arg4_int appear in the request.
            Me.InvokeAsync("getDataByRecordKey3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_int, arg4_intSpecified}, Me.getDataByRecordKey3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion for getDataByRecordKey3Async calls.
        ''' </summary>
        Private Sub OngetDataByRecordKey3OperationCompleted(ByVal arg As Object)
            ' Skips all work when nobody listens to getDataByRecordKey3Completed.
            If (Not (Me.getDataByRecordKey3CompletedEvent) Is Nothing) Then
                ' Reads the completion data supplied by the base class.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the typed event with the full response array rather than a single value.
                RaiseEvent getDataByRecordKey3Completed(Me, New getDataByRecordKey3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormCSVDataNew", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormCSVDataNew(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Five entries: three strings, arg3_int and arg3_intSpecified. With the flag False,
            ' the integer is left out of the request whatever its value, so (x, y, z, 10, False)
            ' sends only the three strings.
            Dim results() As Object = Me.Invoke("getFormCSVDataNew", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified})
            ' Any text format inside the returned string is not checked here; it is handed to the
            ' caller as is.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormCSVDataNewAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            ' Forwards the five values with a Nothing token.
            Me.getFormCSVDataNewAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormCSVDataNewAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            ' The field keeps one delegate for all getFormCSVDataNewAsync calls on this proxy.
            If (Me.getFormCSVDataNewOperationCompleted Is Nothing) Then
                ' Created only when the field is still Nothing, that is, on the first asynchronous
                ' call.
                Me.getFormCSVDataNewOperationCompleted = AddressOf Me.OngetFormCSVDataNewOperationCompleted
            End If
            ' Builds the same five-entry array as the blocking form, so the flag at position 4
            ' controls arg3_int here too.
            Me.InvokeAsync("getFormCSVDataNew", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified}, Me.getFormCSVDataNewOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Reports getFormCSVDataNewAsync completions to subscribers.
        ''' </summary>
        Private Sub OngetFormCSVDataNewOperationCompleted(ByVal arg As Object)
            ' Returns without raising the event when there are no subscribers.
            If (Not (Me.getFormCSVDataNewCompletedEvent) Is Nothing) Then
                ' Casts the incoming Object to the library's completion arguments.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The subscriber receives this proxy as sender and the typed arguments built from
                ' the completion data.
                RaiseEvent getFormCSVDataNewCompleted(Me, New getFormCSVDataNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:submissionDispatch2", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function submissionDispatch2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Same three-string shape as submissionDispatch3 but a different operation name, so
            ' the two must not be swapped at call sites.
            Dim results() As Object = Me.Invoke("submissionDispatch2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String})
            ' Reads position 0 of the response array as the String result.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub submissionDispatch2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String)
            ' Short form that adds a Nothing token.
            Me.submissionDispatch2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub submissionDispatch2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            ' The delegate for submissionDispatch2 is created once per proxy instance.
            If (Me.submissionDispatch2OperationCompleted Is Nothing) Then
                ' Binds this operation's private handler.
                Me.submissionDispatch2OperationCompleted = AddressOf Me.OnsubmissionDispatch2OperationCompleted
            End If
            ' Starts the call in the background and returns at once. Results arrive only through
            ' submissionDispatch2Completed.
            Me.InvokeAsync("submissionDispatch2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String}, Me.submissionDispatch2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when a submissionDispatch2Async call finishes.
        ''' </summary>
        Private Sub OnsubmissionDispatch2OperationCompleted(ByVal arg As Object)
            ' Does nothing without subscribers, so an unobserved failure leaves no trace.
            If (Not (Me.submissionDispatch2CompletedEvent) Is Nothing) Then
                ' Takes the generic completion data from the base class.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the response array, error, cancel flag and token on to the typed event.
                RaiseEvent submissionDispatch2Completed(Me, New submissionDispatch2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:appendLookupTableData2", RequestNamespace:="services.wss.portal.dalrevex.melvaria.com", ResponseNamespace:="services.wss.portal.dalrevex.melvaria.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function appendLookupTableData2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg7_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg7_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg8_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg8_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Eleven entries: seven strings at positions 0 to 6, then arg7_int, arg7_intSpecified,
            ' arg8_int, arg8_intSpecified at 7 to 10. For example, (…, 3, True, 9, False) sends 3
            ' as arg7_int and omits arg8_int.
            Dim results() As Object = Me.Invoke("appendLookupTableData2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_int, arg7_intSpecified, arg8_int, arg8_intSpecified})
            ' The String result comes from position 0 of the response array, as in every other
            ' blocking method here.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub appendLookupTableData2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal arg7_int As Integer, ByVal arg7_intSpecified As Boolean, ByVal arg8_int As Integer, ByVal arg8_intSpecified As Boolean)
            ' Forwards all eleven values unchanged and adds a Nothing token.
            Me.appendLookupTableData2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_int, arg7_intSpecified, arg8_int, arg8_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub appendLookupTableData2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal arg7_int As Integer, ByVal arg7_intSpecified As Boolean, ByVal arg8_int As Integer, ByVal arg8_intSpecified As Boolean, ByVal userState As Object)
            ' The field appendLookupTableData2OperationCompleted holds this operation's callback
            ' once it has been created.
            If (Me.appendLookupTableData2OperationCompleted Is Nothing) Then
                ' Refers to OnappendLookupTableData2OperationCompleted, which must exist in this
                ' class for the AddressOf to compile.
                Me.appendLookupTableData2OperationCompleted = AddressOf Me.OnappendLookupTableData2OperationCompleted
            End If
            ' The eleven-entry array must match the blocking appendLookupTableData2 position for
            ' position, including the two Specified flags at 8 and 10.
            Me.InvokeAsync("appendLookupTableData2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_int, arg7_intSpecified, arg8_int, arg8_intSpecified}, Me.appendLookupTableData2OperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
