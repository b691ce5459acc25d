' Exposes a set of remote SOAP operations as methods on a client proxy class, each offered as a
' blocking function that calls Invoke and returns the one string reply, a short async overload
' that forwards with a Nothing user state, and a full async overload that starts InvokeAsync. Each
' async start routes completion through a private handler held in a lazily filled per-operation
' delegate field, and that handler rewraps the base class's InvokeCompletedEventArgs into an
' operation-specific args type before raising the matching Completed event. Argument arrays must
' keep the method's parameter order, because values are mapped to parameters by position. Callers
' subscribe to a Completed event before starting the matching async call to receive its outcome.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DalreVexService
    
    Partial Public Class FormServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Overloads Sub getRecordKeyByReceivedDateRange2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String)
            ' Supplies Nothing as the user state, so the Completed event's UserState is Nothing
            ' and this call cannot be told apart by that value from other calls of the same
            ' operation.
            Me.getRecordKeyByReceivedDateRange2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getRecordKeyByReceivedDateRange2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal userState As Object)
            ' The completion delegate is created on the first async call only and then reused for
            ' every later call of this operation on the same proxy instance, so no new delegate is
            ' allocated per request.
            If (Me.getRecordKeyByReceivedDateRange2OperationCompleted Is Nothing) Then
                Me.getRecordKeyByReceivedDateRange2OperationCompleted = AddressOf Me.OngetRecordKeyByReceivedDateRange2OperationCompleted
            End If
            ' The operation name string must match the method name the base class resolves for its
            ' SOAP action and serialization settings, and the four strings must stay in the order
            ' that operation declares, because the serializer assigns values by position.
            Me.InvokeAsync("getRecordKeyByReceivedDateRange2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String}, Me.getRecordKeyByReceivedDateRange2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an async getRecordKeyByReceivedDateRange2 call ends and turns the base class's
        ''' generic completion data into the operation's own event args, so subscribers get Results,
        ''' Error, Cancelled and UserState together.
        ''' </summary>
        Private Sub OngetRecordKeyByReceivedDateRange2OperationCompleted(ByVal arg As Object)
            ' Tests the event's hidden backing field so that no event args object is built when
            ' nobody has subscribed; RaiseEvent alone would already do nothing in that case.
            If (Not (Me.getRecordKeyByReceivedDateRange2CompletedEvent) Is Nothing) Then
                ' arg is expected to be the completion args the base class passes to its callback;
                ' any other type makes CType throw InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed through unchanged, so a failed or cancelled call
                ' still raises this event and subscribers must check those before reading a
                ' result.
                RaiseEvent getRecordKeyByReceivedDateRange2Completed(Me, New getRecordKeyByReceivedDateRange2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getPageSettingsInfo", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPageSettingsInfo(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg4_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Blocks until the reply arrives. arg4_intSpecified is in the array only to keep
            ' positions aligned; being XmlIgnore, it acts as the serializer's presence flag for
            ' arg4_int, so with arg4_int = 7 and arg4_intSpecified = False no arg4_int element is
            ' written and the server sees the number as absent.
            Dim results() As Object = Me.Invoke("getPageSettingsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified})
            ' The wrapped reply carries one part, the element named return, which lands in
            ' results(0); a Nothing there converts to Nothing rather than an empty string. A SOAP
            ' fault surfaces as an exception from Invoke, so this line is never reached then.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getPageSettingsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean)
            ' Passes the integer and its presence flag through unchanged with a Nothing user
            ' state; the flag still decides whether arg4_int is sent.
            Me.getPageSettingsInfoAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getPageSettingsInfoAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_int As Integer, ByVal arg4_intSpecified As Boolean, ByVal userState As Object)
            ' Same lazy setup as the other operations: one delegate per operation, kept in its own
            ' field and reused across calls.
            If (Me.getPageSettingsInfoOperationCompleted Is Nothing) Then
                Me.getPageSettingsInfoOperationCompleted = AddressOf Me.OngetPageSettingsInfoOperationCompleted
            End If
            ' Six entries in the same order as the getPageSettingsInfo parameters, flag included;
            ' dropping or reordering one shifts every later value onto the wrong parameter.
            Me.InvokeAsync("getPageSettingsInfo", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_int, arg4_intSpecified}, Me.getPageSettingsInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for getPageSettingsInfoAsync; it fires once per started call, on
        ''' success, failure or cancellation alike.
        ''' </summary>
        Private Sub OngetPageSettingsInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.getPageSettingsInfoCompletedEvent) Is Nothing) Then
                ' The cast assumes the base class hands over InvokeCompletedEventArgs, whose
                ' Results array holds the reply parts in order.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The new args object gets the raw Results array, so any typed result it offers
                ' comes from that array.
                RaiseEvent getPageSettingsInfoCompleted(Me, New getPageSettingsInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormHeader1Xl", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormHeader1Xl(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Wrapped style places the single argument inside a request element named after the
            ' operation, written without a namespace prefix because the parameter form is
            ' Unqualified.
            Dim results() As Object = Me.Invoke("getFormHeader1Xl", New Object() {arg0_java_lang_String})
            ' Reads the one return element; a Nothing reply yields Nothing here.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormHeader1XlAsync(ByVal arg0_java_lang_String As String)
            ' Convenience overload that only adds a Nothing user state.
            Me.getFormHeader1XlAsync(arg0_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormHeader1XlAsync(ByVal arg0_java_lang_String As String, ByVal userState As Object)
            ' Fills the getFormHeader1Xl delegate field once; later calls skip the assignment.
            If (Me.getFormHeader1XlOperationCompleted Is Nothing) Then
                Me.getFormHeader1XlOperationCompleted = AddressOf Me.OngetFormHeader1XlOperationCompleted
            End If
            ' The one-element array must match the single parameter of getFormHeader1Xl.
            Me.InvokeAsync("getFormHeader1Xl", New Object() {arg0_java_lang_String}, Me.getFormHeader1XlOperationCompleted, userState)
        End Sub
        
        Private Sub OngetFormHeader1XlOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached to getFormHeader1XlCompleted.
            If (Not (Me.getFormHeader1XlCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState move from the generic args into the
                ' operation's own args unchanged.
                RaiseEvent getFormHeader1XlCompleted(Me, New getFormHeader1XlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getFormHeader4NES", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getFormHeader4NES(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Two string arguments, written as unqualified child elements in this order; swapping
            ' them changes what the server receives without any error on the client.
            Dim results() As Object = Me.Invoke("getFormHeader4NES", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' The first and only reply part is the return string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getFormHeader4NESAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            ' Forwards both strings and a Nothing user state.
            Me.getFormHeader4NESAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getFormHeader4NESAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' The delegate field starts as Nothing and is set here on first use.
            If (Me.getFormHeader4NESOperationCompleted Is Nothing) Then
                Me.getFormHeader4NESOperationCompleted = AddressOf Me.OngetFormHeader4NESOperationCompleted
            End If
            ' Starts the call without blocking; the outcome reaches callers only through
            ' getFormHeader4NESCompleted.
            Me.InvokeAsync("getFormHeader4NES", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.getFormHeader4NESOperationCompleted, userState)
        End Sub
        
        Private Sub OngetFormHeader4NESOperationCompleted(ByVal arg As Object)
            ' Event args are built only when a subscriber exists.
            If (Not (Me.getFormHeader4NESCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A failed call still raises this event, with Error set.
                RaiseEvent getFormHeader4NESCompleted(Me, New getFormHeader4NESCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getMobileUnits", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getMobileUnits(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg3_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Five array entries for four wire values: arg3_intSpecified is not sent itself but
            ' gates arg3_int, so passing 12 with the flag False leaves the number off the request.
            Dim results() As Object = Me.Invoke("getMobileUnits", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified})
            ' Casts the single reply part to String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getMobileUnitsAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean)
            ' Keeps the integer and flag together and adds a Nothing user state.
            Me.getMobileUnitsAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getMobileUnitsAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_int As Integer, ByVal arg3_intSpecified As Boolean, ByVal userState As Object)
            ' Lazily creates and caches the getMobileUnits completion delegate.
            If (Me.getMobileUnitsOperationCompleted Is Nothing) Then
                Me.getMobileUnitsOperationCompleted = AddressOf Me.OngetMobileUnitsOperationCompleted
            End If
            ' Order must stay arg0, arg1, arg2, arg3_int, arg3_intSpecified, matching the
            ' getMobileUnits parameters.
            Me.InvokeAsync("getMobileUnits", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_int, arg3_intSpecified}, Me.getMobileUnitsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetMobileUnitsOperationCompleted(ByVal arg As Object)
            ' Raises getMobileUnitsCompleted only when it has subscribers.
            If (Not (Me.getMobileUnitsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the raw Results array and status values to the typed args.
                RaiseEvent getMobileUnitsCompleted(Me, New getMobileUnitsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getProjectList4NES", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getProjectList4NES(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Two strings sent in declared order inside the getProjectList4NES wrapper element.
            Dim results() As Object = Me.Invoke("getProjectList4NES", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' Returns the return element's text, or Nothing when the reply carries none.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getProjectList4NESAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            ' Adds a Nothing user state and forwards.
            Me.getProjectList4NESAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getProjectList4NESAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' One delegate per operation, created on the first async call.
            If (Me.getProjectList4NESOperationCompleted Is Nothing) Then
                Me.getProjectList4NESOperationCompleted = AddressOf Me.OngetProjectList4NESOperationCompleted
            End If
            ' Completion is reported through getProjectList4NESCompleted, not a return value.
            Me.InvokeAsync("getProjectList4NES", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.getProjectList4NESOperationCompleted, userState)
        End Sub
        
        Private Sub OngetProjectList4NESOperationCompleted(ByVal arg As Object)
            ' No subscriber means the completion is dropped without building args.
            If (Not (Me.getProjectList4NESCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed on for subscribers to check first.
                RaiseEvent getProjectList4NESCompleted(Me, New getProjectList4NESCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:getDataByRecordKey", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getDataByRecordKey(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Three strings, positional, matching the getDataByRecordKey parameters.
            Dim results() As Object = Me.Invoke("getDataByRecordKey", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String})
            ' The single reply part becomes the string result.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getDataByRecordKeyAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String)
            ' Forwards all three strings with a Nothing user state.
            Me.getDataByRecordKeyAsync(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getDataByRecordKeyAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal userState As Object)
            ' Builds the getDataByRecordKey completion delegate once and reuses it.
            If (Me.getDataByRecordKeyOperationCompleted Is Nothing) Then
                Me.getDataByRecordKeyOperationCompleted = AddressOf Me.OngetDataByRecordKeyOperationCompleted
            End If
            ' The three-entry array must mirror the synchronous getDataByRecordKey signature.
            Me.InvokeAsync("getDataByRecordKey", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String}, Me.getDataByRecordKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OngetDataByRecordKeyOperationCompleted(ByVal arg As Object)
            ' Event args are created only when the event has a handler.
            If (Not (Me.getDataByRecordKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Carries the raw Results array plus status into the typed args.
                RaiseEvent getDataByRecordKeyCompleted(Me, New getDataByRecordKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:downloadDispatchCompleted", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function downloadDispatchCompleted(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Despite its name this is a normal request and reply exchange: two strings go out and
            ' one string comes back.
            Dim results() As Object = Me.Invoke("downloadDispatchCompleted", New Object() {arg0_java_lang_String, arg1_java_lang_String})
            ' Reads results(0), the return element.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub downloadDispatchCompletedAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String)
            ' Supplies a Nothing user state.
            Me.downloadDispatchCompletedAsync(arg0_java_lang_String, arg1_java_lang_String, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub downloadDispatchCompletedAsync(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal userState As Object)
            ' Lazily fills the downloadDispatchCompleted delegate field.
            If (Me.downloadDispatchCompletedOperationCompleted Is Nothing) Then
                Me.downloadDispatchCompletedOperationCompleted = AddressOf Me.OndownloadDispatchCompletedOperationCompleted
            End If
            ' Results arrive via downloadDispatchCompletedCompleted, whose doubled name comes from
            ' appending Completed to the operation name.
            Me.InvokeAsync("downloadDispatchCompleted", New Object() {arg0_java_lang_String, arg1_java_lang_String}, Me.downloadDispatchCompletedOperationCompleted, userState)
        End Sub
        
        Private Sub OndownloadDispatchCompletedOperationCompleted(ByVal arg As Object)
            ' Checks the downloadDispatchCompletedCompleted backing field before doing any work.
            If (Not (Me.downloadDispatchCompletedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results, Error, Cancelled and UserState through unchanged.
                RaiseEvent downloadDispatchCompletedCompleted(Me, New downloadDispatchCompletedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:addLookupTableData2", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function addLookupTableData2(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg6_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg7_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg7_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Ten entries for eight possible wire values; each integer is followed by its
            ' XmlIgnore flag, so arg6_int = 3 with True and arg7_int = 0 with False sends arg6 but
            ' leaves arg7 off the request.
            Dim results() As Object = Me.Invoke("addLookupTableData2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified, arg7_int, arg7_intSpecified})
            ' One return string is read back from the reply.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub addLookupTableData2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean, ByVal arg7_int As Integer, ByVal arg7_intSpecified As Boolean)
            ' Forwards all ten values in order plus a Nothing user state.
            Me.addLookupTableData2Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified, arg7_int, arg7_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub addLookupTableData2Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean, ByVal arg7_int As Integer, ByVal arg7_intSpecified As Boolean, ByVal userState As Object)
            ' The addLookupTableData2 delegate field is set on first use only.
            If (Me.addLookupTableData2OperationCompleted Is Nothing) Then
                Me.addLookupTableData2OperationCompleted = AddressOf Me.OnaddLookupTableData2OperationCompleted
            End If
            ' The ten-entry order must match addLookupTableData2's parameters exactly, including
            ' where the two flags sit.
            Me.InvokeAsync("addLookupTableData2", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified, arg7_int, arg7_intSpecified}, Me.addLookupTableData2OperationCompleted, userState)
        End Sub
        
        Private Sub OnaddLookupTableData2OperationCompleted(ByVal arg As Object)
            ' Returns at once when addLookupTableData2Completed has no subscribers.
            If (Not (Me.addLookupTableData2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Status and raw results pass through to the typed args.
                RaiseEvent addLookupTableData2Completed(Me, New addLookupTableData2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:addLookupTableData3", RequestNamespace:="services.wss.portal.dalrevex.mdt.com", ResponseNamespace:="services.wss.portal.dalrevex.mdt.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function addLookupTableData3(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg0_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg1_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg2_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg3_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg4_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg5_java_lang_String As String, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg6_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg6_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg7_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg7_intSpecified As Boolean, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal arg8_int As Integer, <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), System.Xml.Serialization.XmlIgnoreAttribute()> ByVal arg8_intSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> String
            ' Twelve entries: six strings, then three integer and flag pairs. With all three flags
            ' False only the six strings reach the server, whatever the integers hold.
            Dim results() As Object = Me.Invoke("addLookupTableData3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified, arg7_int, arg7_intSpecified, arg8_int, arg8_intSpecified})
            ' The reply's single return element is cast to String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub addLookupTableData3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean, ByVal arg7_int As Integer, ByVal arg7_intSpecified As Boolean, ByVal arg8_int As Integer, ByVal arg8_intSpecified As Boolean)
            ' Keeps every integer next to its flag and adds a Nothing user state.
            Me.addLookupTableData3Async(arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified, arg7_int, arg7_intSpecified, arg8_int, arg8_intSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub addLookupTableData3Async(ByVal arg0_java_lang_String As String, ByVal arg1_java_lang_String As String, ByVal arg2_java_lang_String As String, ByVal arg3_java_lang_String As String, ByVal arg4_java_lang_String As String, ByVal arg5_java_lang_String As String, ByVal arg6_int As Integer, ByVal arg6_intSpecified As Boolean, ByVal arg7_int As Integer, ByVal arg7_intSpecified As Boolean, ByVal arg8_int As Integer, ByVal arg8_intSpecified As Boolean, ByVal userState As Object)
            ' Creates the addLookupTableData3 completion delegate on the first async call.
            If (Me.addLookupTableData3OperationCompleted Is Nothing) Then
                Me.addLookupTableData3OperationCompleted = AddressOf Me.OnaddLookupTableData3OperationCompleted
            End If
            ' The array layout must stay in step with the addLookupTableData3 parameters; the
            ' pairs sit at positions 6 through 11.
            Me.InvokeAsync("addLookupTableData3", New Object() {arg0_java_lang_String, arg1_java_lang_String, arg2_java_lang_String, arg3_java_lang_String, arg4_java_lang_String, arg5_java_lang_String, arg6_int, arg6_intSpecified, arg7_int, arg7_intSpecified, arg8_int, arg8_intSpecified}, Me.addLookupTableData3OperationCompleted, userState)
        End Sub
        
        Private Sub OnaddLookupTableData3OperationCompleted(ByVal arg As Object)
            ' Completion work happens only when addLookupTableData3Completed has a handler.
            If (Not (Me.addLookupTableData3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args get the raw Results array with Error, Cancelled and UserState.
                RaiseEvent addLookupTableData3Completed(Me, New addLookupTableData3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
