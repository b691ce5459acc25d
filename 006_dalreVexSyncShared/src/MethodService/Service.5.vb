' Declares part of a SOAP client proxy for a remote web service. Each remote operation gets one
' blocking function, a pair of asynchronous overloads and a private completion callback. The
' blocking function passes the operation name and an ordered argument array to
' SoapHttpClientProtocol.Invoke. Invoke serializes them as a document/literal wrapped request and
' returns the response values as an object array: index 0 is the return value and later indexes
' carry ByRef results. The asynchronous overloads start the same request through InvokeAsync,
' using one cached callback delegate per operation, and that callback raises the matching
' Completed event with an operation-specific argument. A result that finishes while no handler is
' attached is dropped.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MethodService
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Overloads Sub MethodAPIFieldListAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal xmlReturned As String, ByVal strTable As String, ByVal userState As Object)
            ' The callback delegate is created on first use and kept in this field, so later calls
            ' for this operation reuse the same SendOrPostCallback. It must be assigned before
            ' InvokeAsync runs, because the field is what gets passed as the completion callback.
            If (Me.MethodAPIFieldListOperationCompleted Is Nothing) Then
                Me.MethodAPIFieldListOperationCompleted = AddressOf Me.OnMethodAPIFieldListOperationCompleted
            End If
            ' Here xmlReturned is only an input value. Whatever the service sends back for it
            ' reaches the caller only through the completion event, never the caller's own
            ' variable. The array is bound by position to the parameters of the method named by
            ' the first argument, so its order must match that method's signature.
            Me.InvokeAsync("MethodAPIFieldList", New Object() {strCompanyAccount, strLogin, strPassword, xmlReturned, strTable}, Me.MethodAPIFieldListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' InvokeAsync calls this when the request finishes, whether it succeeded, failed with an
        ''' exception or was cancelled. The argument holds the response values, the error, the
        ''' cancelled flag and the caller's userState.
        ''' </summary>
        Private Sub OnMethodAPIFieldListOperationCompleted(ByVal arg As Object)
            ' MethodAPIFieldListCompletedEvent is the hidden backing field Visual Basic creates
            ' for the MethodAPIFieldListCompleted event. When it is Nothing, no handler is
            ' attached, so the cast and the event-argument allocation are skipped and the outcome
            ' is discarded.
            If (Not (Me.MethodAPIFieldListCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs, so this cast holds
                ' for requests started by the Async method above.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are forwarded unchanged next to Results, so a handler has to
                ' look at them before it relies on the response values. Results keeps the same
                ' layout the blocking call reads: index 0 first, then any ByRef values.
                RaiseEvent MethodAPIFieldListCompleted(Me, New MethodAPIFieldListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIFieldListV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIFieldListV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String) As String
            ' The first argument names the method whose SoapDocumentMethod attribute shapes the
            ' request: the action string and a wrapped literal body in the tempuri.org namespace.
            ' The call blocks until the response arrives, and a SOAP fault surfaces as an
            ' exception rather than as a return value.
            Dim results() As Object = Me.Invoke("MethodAPIFieldListV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable})
            ' Only index 0 is read because this operation has no ByRef parameters. The single
            ' response value is converted to String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MethodAPIFieldListV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String)
            ' Forwards to the overload below with a Nothing userState, so handlers cannot tell
            ' concurrent calls of this operation apart through userState.
            Me.MethodAPIFieldListV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strTable, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MethodAPIFieldListV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal userState As Object)
            ' Same lazy setup as the other operations. One delegate per operation is cached and
            ' reused for every asynchronous call of it.
            If (Me.MethodAPIFieldListV2OperationCompleted Is Nothing) Then
                Me.MethodAPIFieldListV2OperationCompleted = AddressOf Me.OnMethodAPIFieldListV2OperationCompleted
            End If
            ' strSessionID sits in the slot that xmlReturned occupies in MethodAPIFieldList, and
            ' no value is returned by reference. The array order must follow the
            ' MethodAPIFieldListV2 signature exactly.
            Me.InvokeAsync("MethodAPIFieldListV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable}, Me.MethodAPIFieldListV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for MethodAPIFieldListV2Async. It receives the
        ''' InvokeCompletedEventArgs built by InvokeAsync.
        ''' </summary>
        Private Sub OnMethodAPIFieldListV2OperationCompleted(ByVal arg As Object)
            ' Checks the event's backing field so that event arguments are built only when at
            ' least one handler is subscribed.
            If (Not (Me.MethodAPIFieldListV2CompletedEvent) Is Nothing) Then
                ' The cast is valid because InvokeAsync always supplies an
                ' InvokeCompletedEventArgs to the callback it was given.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the raw Results array together with any error, the
                ' cancelled flag and the userState passed to the Async call.
                RaiseEvent MethodAPIFieldListV2Completed(Me, New MethodAPIFieldListV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPITableList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPITableList(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByRef xmlReturned As String) As String
            ' xmlReturned is ByRef, so its current value goes out in the request and the service's
            ' reply for it comes back as a second response value after the return value.
            Dim results() As Object = Me.Invoke("MethodAPITableList", New Object() {strCompanyAccount, strLogin, strPassword, xmlReturned})
            ' The order here matters: results(1) holds the ByRef reply and results(0) the
            ' function's own return. Writing xmlReturned before returning is what makes the reply
            ' visible in the caller's variable. Example: a response with return value R and
            ' reference value X leaves the caller's variable holding X, and the function returns
            ' R.
            xmlReturned = CType(results(1),String)
            ' The function's own return value is read only after the ByRef value has been copied
            ' back.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MethodAPITableListAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal xmlReturned As String)
            ' Forwards with a Nothing userState. xmlReturned is ByVal on this path, so the
            ' caller's variable is never updated.
            Me.MethodAPITableListAsync(strCompanyAccount, strLogin, strPassword, xmlReturned, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MethodAPITableListAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal xmlReturned As String, ByVal userState As Object)
            ' The callback delegate is cached on the first asynchronous call of this operation and
            ' reused afterwards.
            If (Me.MethodAPITableListOperationCompleted Is Nothing) Then
                Me.MethodAPITableListOperationCompleted = AddressOf Me.OnMethodAPITableListOperationCompleted
            End If
            ' Sends the same four values as the blocking call. The service's reply for xmlReturned
            ' arrives only inside the Results array of the completion event.
            Me.InvokeAsync("MethodAPITableList", New Object() {strCompanyAccount, strLogin, strPassword, xmlReturned}, Me.MethodAPITableListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on completion of MethodAPITableListAsync. The arg it receives carries both response
        ''' values when the call succeeds.
        ''' </summary>
        Private Sub OnMethodAPITableListOperationCompleted(ByVal arg As Object)
            ' Skips all work when no handler is attached to MethodAPITableListCompleted.
            If (Not (Me.MethodAPITableListCompletedEvent) Is Nothing) Then
                ' InvokeAsync passes InvokeCompletedEventArgs, so the cast matches calls started
                ' above.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results keeps both response values: index 0 is the return value and index 1 is
                ' the returned xmlReturned.
                RaiseEvent MethodAPITableListCompleted(Me, New MethodAPITableListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPITableListV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPITableListV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String) As String
            ' This variant takes strSessionID in place of the ByRef xmlReturned, so the request
            ' carries four plain inputs.
            Dim results() As Object = Me.Invoke("MethodAPITableListV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID})
            ' With no ByRef parameter, the response array has a single meaningful entry at index
            ' 0.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MethodAPITableListV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String)
            ' Forwards with a Nothing userState, the default for callers that do not need to
            ' correlate results.
            Me.MethodAPITableListV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MethodAPITableListV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal userState As Object)
            ' One cached callback delegate per operation, created on the first asynchronous call.
            If (Me.MethodAPITableListV2OperationCompleted Is Nothing) Then
                Me.MethodAPITableListV2OperationCompleted = AddressOf Me.OnMethodAPITableListV2OperationCompleted
            End If
            ' The argument order mirrors the MethodAPITableListV2 signature, which the protocol
            ' uses to name each request element.
            Me.InvokeAsync("MethodAPITableListV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID}, Me.MethodAPITableListV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for MethodAPITableListV2Async.
        ''' </summary>
        Private Sub OnMethodAPITableListV2OperationCompleted(ByVal arg As Object)
            ' The backing field is Nothing when nobody listens; in that case the result is not
            ' reported anywhere.
            If (Not (Me.MethodAPITableListV2CompletedEvent) Is Nothing) Then
                ' The arg object comes from InvokeAsync, so it is an InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the outcome in the operation's own event-argument type before raising the
                ' event.
                RaiseEvent MethodAPITableListV2Completed(Me, New MethodAPITableListV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIAppointment_CopySeries", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIAppointment_CopySeries(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal intCopySeriesFromRecordID As Integer, ByVal intCopySeriesToRecordID As Integer, ByVal strCopySeriesRecurringDatesOption As String, ByVal strCopySeriesDeleteExistingOccurrences As String) As String
            ' The two Integer record IDs are serialized as XML integers. The two option arguments
            ' travel as strings whatever their content, and the proxy sends every value as given,
            ' without checks.
            Dim results() As Object = Me.Invoke("MethodAPIAppointment_CopySeries", New Object() {strCompanyAccount, strLogin, strPassword, strTable, intCopySeriesFromRecordID, intCopySeriesToRecordID, strCopySeriesRecurringDatesOption, strCopySeriesDeleteExistingOccurrences})
            ' Returns the service's single response value as a String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MethodAPIAppointment_CopySeriesAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal intCopySeriesFromRecordID As Integer, ByVal intCopySeriesToRecordID As Integer, ByVal strCopySeriesRecurringDatesOption As String, ByVal strCopySeriesDeleteExistingOccurrences As String)
            ' Forwards all eight values with a Nothing userState.
            Me.MethodAPIAppointment_CopySeriesAsync(strCompanyAccount, strLogin, strPassword, strTable, intCopySeriesFromRecordID, intCopySeriesToRecordID, strCopySeriesRecurringDatesOption, strCopySeriesDeleteExistingOccurrences, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MethodAPIAppointment_CopySeriesAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal intCopySeriesFromRecordID As Integer, ByVal intCopySeriesToRecordID As Integer, ByVal strCopySeriesRecurringDatesOption As String, ByVal strCopySeriesDeleteExistingOccurrences As String, ByVal userState As Object)
            ' Creates the completion delegate once, on the first call, and then reuses it.
            If (Me.MethodAPIAppointment_CopySeriesOperationCompleted Is Nothing) Then
                Me.MethodAPIAppointment_CopySeriesOperationCompleted = AddressOf Me.OnMethodAPIAppointment_CopySeriesOperationCompleted
            End If
            ' The positional order must match the MethodAPIAppointment_CopySeries signature, or
            ' values would be sent under the wrong element names.
            Me.InvokeAsync("MethodAPIAppointment_CopySeries", New Object() {strCompanyAccount, strLogin, strPassword, strTable, intCopySeriesFromRecordID, intCopySeriesToRecordID, strCopySeriesRecurringDatesOption, strCopySeriesDeleteExistingOccurrences}, Me.MethodAPIAppointment_CopySeriesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for MethodAPIAppointment_CopySeriesAsync.
        ''' </summary>
        Private Sub OnMethodAPIAppointment_CopySeriesOperationCompleted(ByVal arg As Object)
            ' Returns without doing anything when MethodAPIAppointment_CopySeriesCompleted has no
            ' handlers.
            If (Not (Me.MethodAPIAppointment_CopySeriesCompletedEvent) Is Nothing) Then
                ' The cast follows from InvokeAsync supplying an InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState pass through untouched next to the response
                ' array.
                RaiseEvent MethodAPIAppointment_CopySeriesCompleted(Me, New MethodAPIAppointment_CopySeriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIAppointment_InsertDate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIAppointment_InsertDate(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal intAppointmentRecordID As Integer, ByVal strAppointmentStartDateAndTime As String, ByVal strAppointmentEndDateAndTime As String) As String
            ' The start and end date-times are plain strings, so their format is whatever the
            ' caller builds. Nothing is parsed or validated before sending. intAppointmentRecordID
            ' is serialized as an XML integer.
            Dim results() As Object = Me.Invoke("MethodAPIAppointment_InsertDate", New Object() {strCompanyAccount, strLogin, strPassword, strTable, intAppointmentRecordID, strAppointmentStartDateAndTime, strAppointmentEndDateAndTime})
            ' Returns the service's response value at index 0 as a String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MethodAPIAppointment_InsertDateAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal intAppointmentRecordID As Integer, ByVal strAppointmentStartDateAndTime As String, ByVal strAppointmentEndDateAndTime As String)
            ' Forwards all seven values with a Nothing userState.
            Me.MethodAPIAppointment_InsertDateAsync(strCompanyAccount, strLogin, strPassword, strTable, intAppointmentRecordID, strAppointmentStartDateAndTime, strAppointmentEndDateAndTime, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MethodAPIAppointment_InsertDateAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal intAppointmentRecordID As Integer, ByVal strAppointmentStartDateAndTime As String, ByVal strAppointmentEndDateAndTime As String, ByVal userState As Object)
            ' The completion delegate is cached so that repeated asynchronous calls share one
            ' callback.
            If (Me.MethodAPIAppointment_InsertDateOperationCompleted Is Nothing) Then
                Me.MethodAPIAppointment_InsertDateOperationCompleted = AddressOf Me.OnMethodAPIAppointment_InsertDateOperationCompleted
            End If
            ' Starts the request with the same argument order the blocking version uses; control
            ' returns before the response arrives.
            Me.InvokeAsync("MethodAPIAppointment_InsertDate", New Object() {strCompanyAccount, strLogin, strPassword, strTable, intAppointmentRecordID, strAppointmentStartDateAndTime, strAppointmentEndDateAndTime}, Me.MethodAPIAppointment_InsertDateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for MethodAPIAppointment_InsertDateAsync.
        ''' </summary>
        Private Sub OnMethodAPIAppointment_InsertDateOperationCompleted(ByVal arg As Object)
            ' Checks the backing field of MethodAPIAppointment_InsertDateCompleted to skip work
            ' when nothing is subscribed.
            If (Not (Me.MethodAPIAppointment_InsertDateCompletedEvent) Is Nothing) Then
                ' InvokeAsync always passes InvokeCompletedEventArgs to the callback, so the cast
                ' matches.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the response array plus error, cancellation and userState in one
                ' argument.
                RaiseEvent MethodAPIAppointment_InsertDateCompleted(Me, New MethodAPIAppointment_InsertDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPICreateMethodTabGroupRoleV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPICreateMethodTabGroupRoleV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal strTabGroupRoleName As String, ByVal arrAssignToUsersArray() As String, ByVal arrAssignTabsArray() As String, ByVal blnAllowedToIntegrateAccounting As String, ByVal blnAllowedToDesignReports As String) As String
            ' The two String arrays are serialized as XML arrays inside the wrapped request.
            ' blnAllowedToIntegrateAccounting and blnAllowedToDesignReports are declared String
            ' here, so they are sent as text rather than as XML booleans.
            Dim results() As Object = Me.Invoke("MethodAPICreateMethodTabGroupRoleV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strDeveloper, strDeveloperGUID, strTabGroupRoleName, arrAssignToUsersArray, arrAssignTabsArray, blnAllowedToIntegrateAccounting, blnAllowedToDesignReports})
            ' Returns the single response value; there are no ByRef parameters to copy back.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MethodAPICreateMethodTabGroupRoleV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal strTabGroupRoleName As String, ByVal arrAssignToUsersArray() As String, ByVal arrAssignTabsArray() As String, ByVal blnAllowedToIntegrateAccounting As String, ByVal blnAllowedToDesignReports As String)
            ' Forwards all eleven values with a Nothing userState.
            Me.MethodAPICreateMethodTabGroupRoleV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strDeveloper, strDeveloperGUID, strTabGroupRoleName, arrAssignToUsersArray, arrAssignTabsArray, blnAllowedToIntegrateAccounting, blnAllowedToDesignReports, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MethodAPICreateMethodTabGroupRoleV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal strTabGroupRoleName As String, ByVal arrAssignToUsersArray() As String, ByVal arrAssignTabsArray() As String, ByVal blnAllowedToIntegrateAccounting As String, ByVal blnAllowedToDesignReports As String, ByVal userState As Object)
            ' The delegate is created lazily and stored so later calls reuse it.
            If (Me.MethodAPICreateMethodTabGroupRoleV2OperationCompleted Is Nothing) Then
                Me.MethodAPICreateMethodTabGroupRoleV2OperationCompleted = AddressOf Me.OnMethodAPICreateMethodTabGroupRoleV2OperationCompleted
            End If
            ' The array references are placed in the request as they stand, so changing their
            ' contents before the request is serialized would change what is sent.
            Me.InvokeAsync("MethodAPICreateMethodTabGroupRoleV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strDeveloper, strDeveloperGUID, strTabGroupRoleName, arrAssignToUsersArray, arrAssignTabsArray, blnAllowedToIntegrateAccounting, blnAllowedToDesignReports}, Me.MethodAPICreateMethodTabGroupRoleV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for MethodAPICreateMethodTabGroupRoleV2Async.
        ''' </summary>
        Private Sub OnMethodAPICreateMethodTabGroupRoleV2OperationCompleted(ByVal arg As Object)
            ' No event arguments are built when no handler is subscribed.
            If (Not (Me.MethodAPICreateMethodTabGroupRoleV2CompletedEvent) Is Nothing) Then
                ' Casts the InvokeAsync completion data to its concrete type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the completion event with response values, error, cancellation flag and
                ' userState.
                RaiseEvent MethodAPICreateMethodTabGroupRoleV2Completed(Me, New MethodAPICreateMethodTabGroupRoleV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPICreateMethodTabV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPICreateMethodTabV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal strTabName As String, ByVal strTabGroupRoleNameArray() As String, ByVal arrTabLinkNameArray() As String, ByVal arrTabLinkScreenArray() As String) As String
            ' Three String arrays follow strTabName and are serialized as XML arrays. Their
            ' relative order decides which request element each array fills.
            Dim results() As Object = Me.Invoke("MethodAPICreateMethodTabV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strDeveloper, strDeveloperGUID, strTabName, strTabGroupRoleNameArray, arrTabLinkNameArray, arrTabLinkScreenArray})
            ' Returns the service's single response value as a String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MethodAPICreateMethodTabV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal strTabName As String, ByVal strTabGroupRoleNameArray() As String, ByVal arrTabLinkNameArray() As String, ByVal arrTabLinkScreenArray() As String)
            ' Forwards all ten values with a Nothing userState.
            Me.MethodAPICreateMethodTabV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strDeveloper, strDeveloperGUID, strTabName, strTabGroupRoleNameArray, arrTabLinkNameArray, arrTabLinkScreenArray, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MethodAPICreateMethodTabV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal strTabName As String, ByVal strTabGroupRoleNameArray() As String, ByVal arrTabLinkNameArray() As String, ByVal arrTabLinkScreenArray() As String, ByVal userState As Object)
            ' Creates the completion delegate on first use only.
            If (Me.MethodAPICreateMethodTabV2OperationCompleted Is Nothing) Then
                Me.MethodAPICreateMethodTabV2OperationCompleted = AddressOf Me.OnMethodAPICreateMethodTabV2OperationCompleted
            End If
            ' Uses the same positional order as the blocking call, matched against the
            ' MethodAPICreateMethodTabV2 signature.
            Me.InvokeAsync("MethodAPICreateMethodTabV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strDeveloper, strDeveloperGUID, strTabName, strTabGroupRoleNameArray, arrTabLinkNameArray, arrTabLinkScreenArray}, Me.MethodAPICreateMethodTabV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for MethodAPICreateMethodTabV2Async.
        ''' </summary>
        Private Sub OnMethodAPICreateMethodTabV2OperationCompleted(ByVal arg As Object)
            ' Leaves the outcome unreported when MethodAPICreateMethodTabV2Completed has no
            ' handlers.
            If (Not (Me.MethodAPICreateMethodTabV2CompletedEvent) Is Nothing) Then
                ' InvokeAsync supplies InvokeCompletedEventArgs, so this cast matches.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the results and status to subscribers in the operation-specific event
                ' argument.
                RaiseEvent MethodAPICreateMethodTabV2Completed(Me, New MethodAPICreateMethodTabV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPICreateMethodUserV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPICreateMethodUserV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal strTabGroupRoleNameArray() As String, ByVal strNewUserName As String, ByVal strNewUserPassword As String, ByVal blnActive As Boolean, ByVal strEmail As String, ByVal strSecurityQuestion As String, ByVal strSecurityAnswer As String, ByVal strDefaultTabGroupRole As String, ByVal strEntityFullName As String, ByVal strEmailSignature As String, ByVal blnAllowedToAddEditAllTables As Boolean, ByVal blnAllowedToAddEditAllScreens As Boolean, ByVal blnAllowedToCreateNewTables As Boolean, ByVal blnAllowedToCreateNewScreens As Boolean, ByVal blnAllowedAccessToQuickBooksSynchronize As Boolean, ByVal blnAllowedAccessToQuickBooksResolveConflicts As Boolean, ByVal blnAllowedAccessToQuickBooksAuditTrail As Boolean, ByVal blnAllowedAccessToCustomizeMyAccount As Boolean, ByVal blnAllowedAccessToCustomizeDisplay As Boolean, ByVal blnAllowedAccessToCustomizeTablesFields As Boolean, ByVal blnAllowedAccessToCustomizeScreens As Boolean, ByVal blnAllowedAccessToCustomizeTabs As Boolean, ByVal blnAllowedAccessToCustomizeUsers As Boolean, ByVal blnAllowedAccessToCustomizeTabGroupsRoles As Boolean, ByVal blnAllowedAccessToCustomizeThirdPartyPortal As Boolean, ByVal blnAllowedToConnectToMethodAPI As Boolean, ByVal blnCanLogIn As Boolean) As String
            ' Thirty-three values are sent, in exactly the signature order. Because the array is
            ' positional, reordering or adding a flag without changing the signature the same way
            ' would put values under the wrong element names. Unlike the tab-group-role call,
            ' these permission flags are typed Boolean and serialize as XML booleans.
            Dim results() As Object = Me.Invoke("MethodAPICreateMethodUserV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strDeveloper, strDeveloperGUID, strTabGroupRoleNameArray, strNewUserName, strNewUserPassword, blnActive, strEmail, strSecurityQuestion, strSecurityAnswer, strDefaultTabGroupRole, strEntityFullName, strEmailSignature, blnAllowedToAddEditAllTables, blnAllowedToAddEditAllScreens, blnAllowedToCreateNewTables, blnAllowedToCreateNewScreens, blnAllowedAccessToQuickBooksSynchronize, blnAllowedAccessToQuickBooksResolveConflicts, blnAllowedAccessToQuickBooksAuditTrail, blnAllowedAccessToCustomizeMyAccount, blnAllowedAccessToCustomizeDisplay, blnAllowedAccessToCustomizeTablesFields, blnAllowedAccessToCustomizeScreens, blnAllowedAccessToCustomizeTabs, blnAllowedAccessToCustomizeUsers, blnAllowedAccessToCustomizeTabGroupsRoles, blnAllowedAccessToCustomizeThirdPartyPortal, blnAllowedToConnectToMethodAPI, blnCanLogIn})
            ' Returns the service's response value at index 0 as a String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MethodAPICreateMethodUserV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal strTabGroupRoleNameArray() As String, ByVal strNewUserName As String, ByVal strNewUserPassword As String, ByVal blnActive As Boolean, ByVal strEmail As String, ByVal strSecurityQuestion As String, ByVal strSecurityAnswer As String, ByVal strDefaultTabGroupRole As String, ByVal strEntityFullName As String, ByVal strEmailSignature As String, ByVal blnAllowedToAddEditAllTables As Boolean, ByVal blnAllowedToAddEditAllScreens As Boolean, ByVal blnAllowedToCreateNewTables As Boolean, ByVal blnAllowedToCreateNewScreens As Boolean, ByVal blnAllowedAccessToQuickBooksSynchronize As Boolean, ByVal blnAllowedAccessToQuickBooksResolveConflicts As Boolean, ByVal blnAllowedAccessToQuickBooksAuditTrail As Boolean, ByVal blnAllowedAccessToCustomizeMyAccount As Boolean, ByVal blnAllowedAccessToCustomizeDisplay As Boolean, ByVal blnAllowedAccessToCustomizeTablesFields As Boolean, ByVal blnAllowedAccessToCustomizeScreens As Boolean, ByVal blnAllowedAccessToCustomizeTabs As Boolean, ByVal blnAllowedAccessToCustomizeUsers As Boolean, ByVal blnAllowedAccessToCustomizeTabGroupsRoles As Boolean, ByVal blnAllowedAccessToCustomizeThirdPartyPortal As Boolean, ByVal blnAllowedToConnectToMethodAPI As Boolean, ByVal blnCanLogIn As Boolean)
            ' Forwards all thirty-three values unchanged, adding a Nothing userState at the end.
            Me.MethodAPICreateMethodUserV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strDeveloper, strDeveloperGUID, strTabGroupRoleNameArray, strNewUserName, strNewUserPassword, blnActive, strEmail, strSecurityQuestion, strSecurityAnswer, strDefaultTabGroupRole, strEntityFullName, strEmailSignature, blnAllowedToAddEditAllTables, blnAllowedToAddEditAllScreens, blnAllowedToCreateNewTables, blnAllowedToCreateNewScreens, blnAllowedAccessToQuickBooksSynchronize, blnAllowedAccessToQuickBooksResolveConflicts, blnAllowedAccessToQuickBooksAuditTrail, blnAllowedAccessToCustomizeMyAccount, blnAllowedAccessToCustomizeDisplay, blnAllowedAccessToCustomizeTablesFields, blnAllowedAccessToCustomizeScreens, blnAllowedAccessToCustomizeTabs, blnAllowedAccessToCustomizeUsers, blnAllowedAccessToCustomizeTabGroupsRoles, blnAllowedAccessToCustomizeThirdPartyPortal, blnAllowedToConnectToMethodAPI, blnCanLogIn, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MethodAPICreateMethodUserV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal strTabGroupRoleNameArray() As String, ByVal strNewUserName As String, ByVal strNewUserPassword As String, ByVal blnActive As Boolean, ByVal strEmail As String, ByVal strSecurityQuestion As String, ByVal strSecurityAnswer As String, ByVal strDefaultTabGroupRole As String, ByVal strEntityFullName As String, ByVal strEmailSignature As String, ByVal blnAllowedToAddEditAllTables As Boolean, ByVal blnAllowedToAddEditAllScreens As Boolean, ByVal blnAllowedToCreateNewTables As Boolean, ByVal blnAllowedToCreateNewScreens As Boolean, ByVal blnAllowedAccessToQuickBooksSynchronize As Boolean, ByVal blnAllowedAccessToQuickBooksResolveConflicts As Boolean, ByVal blnAllowedAccessToQuickBooksAuditTrail As Boolean, ByVal blnAllowedAccessToCustomizeMyAccount As Boolean, ByVal blnAllowedAccessToCustomizeDisplay As Boolean, ByVal blnAllowedAccessToCustomizeTablesFields As Boolean, ByVal blnAllowedAccessToCustomizeScreens As Boolean, ByVal blnAllowedAccessToCustomizeTabs As Boolean, ByVal blnAllowedAccessToCustomizeUsers As Boolean, ByVal blnAllowedAccessToCustomizeTabGroupsRoles As Boolean, ByVal blnAllowedAccessToCustomizeThirdPartyPortal As Boolean, ByVal blnAllowedToConnectToMethodAPI As Boolean, ByVal blnCanLogIn As Boolean, ByVal userState As Object)
            ' The completion delegate is created once and shared by every asynchronous
            ' user-creation call.
            If (Me.MethodAPICreateMethodUserV2OperationCompleted Is Nothing) Then
                Me.MethodAPICreateMethodUserV2OperationCompleted = AddressOf Me.OnMethodAPICreateMethodUserV2OperationCompleted
            End If
            ' This argument list must stay identical in order to the one in the blocking call and
            ' to the method signature, since the request is built by position.
            Me.InvokeAsync("MethodAPICreateMethodUserV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strDeveloper, strDeveloperGUID, strTabGroupRoleNameArray, strNewUserName, strNewUserPassword, blnActive, strEmail, strSecurityQuestion, strSecurityAnswer, strDefaultTabGroupRole, strEntityFullName, strEmailSignature, blnAllowedToAddEditAllTables, blnAllowedToAddEditAllScreens, blnAllowedToCreateNewTables, blnAllowedToCreateNewScreens, blnAllowedAccessToQuickBooksSynchronize, blnAllowedAccessToQuickBooksResolveConflicts, blnAllowedAccessToQuickBooksAuditTrail, blnAllowedAccessToCustomizeMyAccount, blnAllowedAccessToCustomizeDisplay, blnAllowedAccessToCustomizeTablesFields, blnAllowedAccessToCustomizeScreens, blnAllowedAccessToCustomizeTabs, blnAllowedAccessToCustomizeUsers, blnAllowedAccessToCustomizeTabGroupsRoles, blnAllowedAccessToCustomizeThirdPartyPortal, blnAllowedToConnectToMethodAPI, blnCanLogIn}, Me.MethodAPICreateMethodUserV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for MethodAPICreateMethodUserV2Async.
        ''' </summary>
        Private Sub OnMethodAPICreateMethodUserV2OperationCompleted(ByVal arg As Object)
            ' Returns at once when no handler is subscribed to
            ' MethodAPICreateMethodUserV2Completed.
            If (Not (Me.MethodAPICreateMethodUserV2CompletedEvent) Is Nothing) Then
                ' Casts the completion data that InvokeAsync passes to its callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Gives subscribers the response array together with error, cancellation and
                ' userState.
                RaiseEvent MethodAPICreateMethodUserV2Completed(Me, New MethodAPICreateMethodUserV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIDelete", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIDelete(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal intRecordID As String) As String
            ' intRecordID is declared String here, so the record identifier is sent as text.
            Dim results() As Object = Me.Invoke("MethodAPIDelete", New Object() {strCompanyAccount, strLogin, strPassword, strTable, intRecordID})
            ' Returns the service's single response value as a String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MethodAPIDeleteAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal intRecordID As String)
            ' Forwards to the overload that takes a userState, passing Nothing.
            Me.MethodAPIDeleteAsync(strCompanyAccount, strLogin, strPassword, strTable, intRecordID, Nothing)
        End Sub
        
    End Class
    
End Namespace
