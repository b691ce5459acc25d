' Exposes remote SOAP operations as methods of a client proxy class built on
' SoapHttpClientProtocol, and each operation returns the single string the service sends back.
' Every operation has three entry points. A blocking function calls Invoke. A short async overload
' forwards with no user state. A full async overload starts InvokeAsync with a cached completion
' delegate. When a background call ends, a private handler receives the library's
' InvokeCompletedEventArgs and raises it again as that operation's own Completed event. The
' operation name string, the argument array order and the method's serialization attributes must
' stay in step, because the base class uses all three together.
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
        Private Sub OnappendLookupTableData2OperationCompleted(ByVal arg As Object)
            ' Runs when an appendLookupTableData2 call started with InvokeAsync ends, whether it
            ' succeeded, faulted or was cancelled. The check reads the hidden backing field that
            ' Visual Basic creates for the event, so no event args are built when no handler is
            ' attached.
            If (Not (Me.appendLookupTableData2CompletedEvent) Is Nothing) Then
                ' InvokeAsync always passes its callback an InvokeCompletedEventArgs, so this cast
                ' holds for calls started through the async methods. Results holds the
                ' deserialized return values, and Error holds any exception from the call,
                ' including a SOAP fault.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four parts of the library args are handed on unchanged. The callback is
                ' posted through the synchronization context captured when the call started, so in
                ' a UI application the handlers run on the thread that began the call.
                RaiseEvent appendLookupTableData2Completed(Me, New appendLookupTableData2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getExcelReport", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getExcelReport(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Invoke finds the method in this class whose name matches the string, so the text
            ' must match the function name exactly. It serializes the array items in order as that
            ' method's parameters, posts the request and blocks until a response arrives. A SOAP
            ' fault is raised as an exception instead of being returned.
            Dim results() As Object = Me.Invoke("getExcelReport", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' The response is wrapped and has one "return" element, so results holds one item and
            ' index 0 is that string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getExcelReportAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            ' Passing Nothing leaves the Completed handler with Nothing in UserState. Callers that
            ' must tell overlapping calls apart, or cancel one through CancelAsync, should use the
            ' overload that takes userState.
            Me.getExcelReportAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getExcelReportAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' The callback delegate is created on first use and kept in its field, so later async
            ' calls reuse the same instance instead of allocating a new one each time.
            If (Me.getExcelReportOperationCompleted Is Nothing) Then
                ' AddressOf binds to this instance's private handler, so completions are routed
                ' back to this proxy object's event.
                Me.getExcelReportOperationCompleted = AddressOf Me.OngetExcelReportOperationCompleted
            End If
            ' InvokeAsync returns at once and the request runs in the background. The cached
            ' delegate is then called with the outcome. userState travels unchanged to the
            ' Completed event and is the value CancelAsync accepts to pick out this call.
            Me.InvokeAsync("getExcelReport", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.getExcelReportOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OngetExcelReportOperationCompleted(ByVal arg As Object)
            ' The handler is skipped entirely when nothing subscribes to getExcelReportCompleted,
            ' so a fault from such a call is never reported to anyone.
            If (Not (Me.getExcelReportCompletedEvent) Is Nothing) Then
                ' The argument arrives typed as Object because the callback delegate is untyped.
                ' It holds what InvokeAsync recorded for this call.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is handed over as the raw object array. The specific args class decides
                ' how its typed result is read from it.
                RaiseEvent getExcelReportCompleted(Me, New getExcelReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:submissionDispatch", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function submissionDispatch(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Three strings go out in parameter order, so arg0 becomes the first child element of
            ' the wrapped request. Swapping items in this array silently changes which element
            ' each value is sent as.
            Dim results() As Object = Me.Invoke("submissionDispatch", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String})
            ' Index 0 is the single "return" element of the wrapped response, cast back to String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub submissionDispatchAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String)
            ' Forwards with Nothing as user state, so handlers of submissionDispatchCompleted
            ' cannot tell concurrent calls apart through UserState.
            Me.submissionDispatchAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub submissionDispatchAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            ' Creates the submissionDispatch callback only once per proxy instance. Later calls
            ' reuse it.
            If (Me.submissionDispatchOperationCompleted Is Nothing) Then
                Me.submissionDispatchOperationCompleted = AddressOf Me.OnsubmissionDispatchOperationCompleted
            End If
            ' The operation name and the three-item array must match the blocking function,
            ' because the base class resolves the parameter layout from the named method.
            Me.InvokeAsync("submissionDispatch", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String}, Me.submissionDispatchOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnsubmissionDispatchOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when no handler is attached to submissionDispatchCompleted. The
            ' finished call's result is then dropped.
            If (Not (Me.submissionDispatchCompletedEvent) Is Nothing) Then
                ' The cast relies on InvokeAsync supplying InvokeCompletedEventArgs to every
                ' callback it runs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are passed on as received, so a handler sees
                ' exactly the outcome the base class recorded.
                RaiseEvent submissionDispatchCompleted(Me, New submissionDispatchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:appendLookupTableData3", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function appendLookupTableData3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg6_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg7_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg7_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' The two integers are optional on the wire. Each Specified flag carries XmlIgnore, so
            ' no element is written for the flag itself. Instead, XmlSerializer writes the
            ' matching integer element only when the flag is True. For example, with arg6_int = 10
            ' and arg6_intSpecified = False, and arg7_int = 3 and arg7_intSpecified = True, only
            ' an arg7 element with 3 is sent. The flags must still sit in the array right after
            ' their values, in declaration order.
            Dim results() As Object = Me.Invoke("appendLookupTableData3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified, arg7_int, arg7_intSpecified})
            ' The one string result is taken from the first and only slot of the response array.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub appendLookupTableData3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean, ByVal arg7_int As Integer, ByVal arg7_intSpecified As Boolean)
            ' Ten values are forwarded in the same order as the full overload's parameters, and a
            ' trailing Nothing is added as user state.
            Me.appendLookupTableData3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified, arg7_int, arg7_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub appendLookupTableData3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean, ByVal arg7_int As Integer, ByVal arg7_intSpecified As Boolean, ByVal userState As Object)
            ' Creates the appendLookupTableData3 completion delegate lazily and keeps it for every
            ' later call on this instance.
            If (Me.appendLookupTableData3OperationCompleted Is Nothing) Then
                Me.appendLookupTableData3OperationCompleted = AddressOf Me.OnappendLookupTableData3OperationCompleted
            End If
            ' The array must list the same ten values, Specified flags included, in the same order
            ' as the blocking call. Otherwise the serializer pairs values with the wrong elements.
            Me.InvokeAsync("appendLookupTableData3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified, arg7_int, arg7_intSpecified}, Me.appendLookupTableData3OperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnappendLookupTableData3OperationCompleted(ByVal arg As Object)
            ' Builds event args only when appendLookupTableData3Completed has at least one
            ' subscriber.
            If (Not (Me.appendLookupTableData3CompletedEvent) Is Nothing) Then
                ' Reads the outcome that InvokeAsync gathered for this one call.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raised args carry the raw Results array together with the error, cancel flag
                ' and user state.
                RaiseEvent appendLookupTableData3Completed(Me, New appendLookupTableData3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:updateDataSource4Services", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function updateDataSource4Services(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg7_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg8_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' There is one optional integer at position 3, and its Specified flag must follow it
            ' directly. Five strings come after it. For example, if arg3_intSpecified is False,
            ' the request carries nine elements and the server never receives arg3_int, whatever
            ' value it holds.
            Dim results() As Object = Me.Invoke("updateDataSource4Services", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_java_lang_String, arg8_java_lang_String})
            ' Returns the single "return" string from slot 0 of the response array.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub updateDataSource4ServicesAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal arg7_java_lang_String As String, ByVal arg8_java_lang_String As String)
            ' Forwards all ten values with Nothing as user state, so UserState is Nothing in the
            ' Completed handler.
            Me.updateDataSource4ServicesAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_java_lang_String, arg8_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub updateDataSource4ServicesAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_java_lang_String As String, ByVal arg7_java_lang_String As String, ByVal arg8_java_lang_String As String, ByVal userState As Object)
            ' Creates the updateDataSource4Services callback the first time an async call is made,
            ' then reuses it.
            If (Me.updateDataSource4ServicesOperationCompleted Is Nothing) Then
                Me.updateDataSource4ServicesOperationCompleted = AddressOf Me.OnupdateDataSource4ServicesOperationCompleted
            End If
            ' The operation name and the argument order match the blocking version, so both paths
            ' serialize identically.
            Me.InvokeAsync("updateDataSource4Services", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, arg4_java_lang_String, arg5_java_lang_String, arg6_java_lang_String, arg7_java_lang_String, arg8_java_lang_String}, Me.updateDataSource4ServicesOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnupdateDataSource4ServicesOperationCompleted(ByVal arg As Object)
            ' The check skips raising updateDataSource4ServicesCompleted when nobody listens.
            If (Not (Me.updateDataSource4ServicesCompletedEvent) Is Nothing) Then
                ' The cast succeeds for callbacks that InvokeAsync delivers, since they carry
                ' InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The outcome is wrapped in the operation's own args type so handlers can be
                ' written per operation.
                RaiseEvent updateDataSource4ServicesCompleted(Me, New updateDataSource4ServicesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:deleteLookupTableData2", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function deleteLookupTableData2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg5_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Four strings are followed by two optional integers, each with its own Specified
            ' flag. Either integer can be left out of the request independently by passing False
            ' for its flag.
            Dim results() As Object = Me.Invoke("deleteLookupTableData2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified})
            ' Slot 0 holds the service's single string answer.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub deleteLookupTableData2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean)
            ' Forwards the eight values with Nothing as user state.
            Me.deleteLookupTableData2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub deleteLookupTableData2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal arg5_int As Integer, ByVal arg5_intSpecified As Boolean, ByVal userState As Object)
            ' Creates the deleteLookupTableData2 callback once per instance. Every later async
            ' delete reuses it.
            If (Me.deleteLookupTableData2OperationCompleted Is Nothing) Then
                Me.deleteLookupTableData2OperationCompleted = AddressOf Me.OndeleteLookupTableData2OperationCompleted
            End If
            ' The eight-item array keeps each Specified flag right after its integer, the same
            ' layout the blocking function uses.
            Me.InvokeAsync("deleteLookupTableData2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, arg5_int, arg5_intSpecified}, Me.deleteLookupTableData2OperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OndeleteLookupTableData2OperationCompleted(ByVal arg As Object)
            ' deleteLookupTableData2Completed is raised only when a handler exists. Otherwise the
            ' finished call is ignored.
            If (Not (Me.deleteLookupTableData2CompletedEvent) Is Nothing) Then
                ' The cast is safe here because InvokeAsync supplies InvokeCompletedEventArgs to
                ' its callbacks.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled is True only if the call was cancelled before it completed. Error and
                ' Results are passed on as they are.
                RaiseEvent deleteLookupTableData2Completed(Me, New deleteLookupTableData2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:registerPushNotification", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function registerPushNotification(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Sends four strings in declaration order and blocks until the service answers or
            ' raises a fault.
            Dim results() As Object = Me.Invoke("registerPushNotification", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            ' Converts the single returned element to String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub registerPushNotificationAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            ' Forwards with Nothing as user state, so handlers get Nothing in UserState.
            Me.registerPushNotificationAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub registerPushNotificationAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' Creates the registerPushNotification completion delegate lazily and keeps it on the
            ' instance.
            If (Me.registerPushNotificationOperationCompleted Is Nothing) Then
                Me.registerPushNotificationOperationCompleted = AddressOf Me.OnregisterPushNotificationOperationCompleted
            End If
            ' The name string must match the registerPushNotification function, because the base
            ' class reads the SOAP action and namespaces from that method's attribute.
            Me.InvokeAsync("registerPushNotification", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.registerPushNotificationOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnregisterPushNotificationOperationCompleted(ByVal arg As Object)
            ' No event args are built when registerPushNotificationCompleted has no handler.
            If (Not (Me.registerPushNotificationCompletedEvent) Is Nothing) Then
                ' The cast unpacks the outcome object that the library recorded for the call.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Completed event receives the library's values unchanged.
                RaiseEvent registerPushNotificationCompleted(Me, New registerPushNotificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getGPSTrackingPoints", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getGPSTrackingPoints(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg6_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Six strings are followed by one optional integer. If arg6_intSpecified is False, the
            ' serializer leaves the integer element out, so for example an arg6_int of 0 is not
            ' sent as an explicit zero.
            Dim results() As Object = Me.Invoke("getGPSTrackingPoints", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified})
            ' Slot 0 of the single-element response is returned as a String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getGPSTrackingPointsAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean)
            ' Forwards eight values and adds Nothing as user state.
            Me.getGPSTrackingPointsAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getGPSTrackingPointsAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean, ByVal userState As Object)
            ' Creates the getGPSTrackingPoints callback the first time and reuses it afterwards.
            If (Me.getGPSTrackingPointsOperationCompleted Is Nothing) Then
                Me.getGPSTrackingPointsOperationCompleted = AddressOf Me.OngetGPSTrackingPointsOperationCompleted
            End If
            ' The argument layout is the same as the blocking call, with the Specified flag placed
            ' right after its integer.
            Me.InvokeAsync("getGPSTrackingPoints", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified}, Me.getGPSTrackingPointsOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OngetGPSTrackingPointsOperationCompleted(ByVal arg As Object)
            ' The handler does nothing when getGPSTrackingPointsCompleted has no subscriber.
            If (Not (Me.getGPSTrackingPointsCompletedEvent) Is Nothing) Then
                ' The callback parameter is cast to the library type that InvokeAsync supplies.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState go to the event exactly as received.
                RaiseEvent getGPSTrackingPointsCompleted(Me, New getGPSTrackingPointsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDispatchCompletedList", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDispatchCompletedList(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Sends four strings as unqualified child elements of the wrapped request, in
            ' parameter order.
            Dim results() As Object = Me.Invoke("getDispatchCompletedList", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String})
            ' Returns the lone string carried in the response's "return" element.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDispatchCompletedListAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            ' Forwards the four strings with Nothing as user state.
            Me.getDispatchCompletedListAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDispatchCompletedListAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' Creates the getDispatchCompletedList callback once. Later async calls share it.
            If (Me.getDispatchCompletedListOperationCompleted Is Nothing) Then
                Me.getDispatchCompletedListOperationCompleted = AddressOf Me.OngetDispatchCompletedListOperationCompleted
            End If
            ' The operation name and the array order match the blocking function, so both paths
            ' send the same request.
            Me.InvokeAsync("getDispatchCompletedList", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getDispatchCompletedListOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OngetDispatchCompletedListOperationCompleted(ByVal arg As Object)
            ' getDispatchCompletedListCompleted is raised only if something subscribes to it.
            If (Not (Me.getDispatchCompletedListCompletedEvent) Is Nothing) Then
                ' Unpacks the library's outcome for this call.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args wrap the raw Results array along with the error, cancel and state
                ' values.
                RaiseEvent getDispatchCompletedListCompleted(Me, New getDispatchCompletedListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getMobileUnitsByWsid", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getMobileUnitsByWsid(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
                System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg2_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Two strings are followed by one optional integer. For example, with arg2_int = 5 and
            ' arg2_intSpecified = True the request carries the value 5. With the flag False the
            ' request carries no integer element at all.
            Dim results() As Object = Me.Invoke("getMobileUnitsByWsid", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified})
            ' The single string result comes from slot 0.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getMobileUnitsByWsidAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean)
            ' Forwards the four values with Nothing as user state.
            Me.getMobileUnitsByWsidAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getMobileUnitsByWsidAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_int As Integer, ByVal arg2_intSpecified As Boolean, ByVal userState As Object)
            ' Creates the getMobileUnitsByWsid completion delegate on the first async call and
            ' reuses it afterwards.
            If (Me.getMobileUnitsByWsidOperationCompleted Is Nothing) Then
                Me.getMobileUnitsByWsidOperationCompleted = AddressOf Me.OngetMobileUnitsByWsidOperationCompleted
            End If
            ' Starts the background request. Its outcome reaches the cached delegate, which points
            ' at this instance's getMobileUnitsByWsid completion handler.
            Me.InvokeAsync("getMobileUnitsByWsid", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_int, arg2_intSpecified}, Me.getMobileUnitsByWsidOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
