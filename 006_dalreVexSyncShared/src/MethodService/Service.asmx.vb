' Wraps a remote SOAP web service as a client proxy built on SoapHttpClientProtocol: operations
' get a blocking function that sends its arguments through Invoke and returns the reply's first
' value as a String, plus a pair of Async overloads that start the same call through InvokeAsync
' and report back through a typed completion event. Arguments are packed positionally into an
' Object array, the library serializes them as a document/literal wrapped message, and reply
' values come back in an array whose index 0 is the return value. Asynchronous calls share a
' pattern of per-operation callback fields filled lazily on first use, and event backing fields
' that show whether anyone is listening. The client keeps no login state; identifying values
' travel as ordinary parameters in each request, with newer variants adding a session identifier.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace MethodService


    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Convenience overload that forwards all seven values unchanged and supplies Nothing as
        ''' userState, so the completion event later reports a Nothing UserState. intRecordID is
        ''' declared String and travels as a string despite its prefix.
        ''' </summary>
        Public Overloads Sub MethodAPIGetScreenURLV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTabLinkName As String, ByVal strTabName As String, ByVal intRecordID As String)
            Me.MethodAPIGetScreenURLV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strTabLinkName, strTabName, intRecordID, Nothing)
        End Sub

        ''' <summary>
        ''' The operation name handed to InvokeAsync must match the name of a synchronous proxy
        ''' method on this class that carries the SOAP attribute, because the library reads that
        ''' method's attribute and parameter names to build the request; the seven values must
        ''' follow that method's parameter order.
        ''' </summary>
        Public Overloads Sub MethodAPIGetScreenURLV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTabLinkName As String, ByVal strTabName As String, ByVal intRecordID As String, ByVal userState As Object)
            ' The callback delegate is created only when its field is still Nothing, so one
            ' delegate per proxy instance is reused by every later call to this operation.
            If (Me.MethodAPIGetScreenURLV2OperationCompleted Is Nothing) Then
                Me.MethodAPIGetScreenURLV2OperationCompleted = AddressOf Me.OnMethodAPIGetScreenURLV2OperationCompleted
            End If
            ' userState comes back untouched in the completion arguments and is the key
            ' HttpWebClientProtocol.CancelAsync takes to cancel a pending call, so callers running
            ' several calls at once should pass distinct objects to tell them apart.
            Me.InvokeAsync("MethodAPIGetScreenURLV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTabLinkName, strTabName, intRecordID}, Me.MethodAPIGetScreenURLV2OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Called by the library when the asynchronous call ends, whether it succeeded, failed or
        ''' was cancelled; it turns the untyped argument into the operation-specific event
        ''' arguments.
        ''' </summary>
        Private Sub OnMethodAPIGetScreenURLV2OperationCompleted(ByVal arg As Object)
            ' MethodAPIGetScreenURLV2CompletedEvent is the hidden backing field Visual Basic
            ' generates for the event; it is Nothing while no handler is attached, in which case
            ' no event arguments are built and the reply is dropped.
            If (Not (Me.MethodAPIGetScreenURLV2CompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs; any other type would
                ' make this CType throw InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded unchanged; when Error is
                ' set or Cancelled is True the Results array does not hold a usable reply, so
                ' handlers should check those two before reading the result.
                RaiseEvent MethodAPIGetScreenURLV2Completed(Me, New MethodAPIGetScreenURLV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Blocking call for the twelve-value screen-URL operation. The attribute fixes the
        ''' SOAPAction header and the request and response wrapper namespaces, which must agree with
        ''' the service's published description; Literal use with Wrapped style makes each parameter
        ''' a child element of a wrapper named after the operation, using the parameter names shown
        ''' here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIGetScreenURLV3", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function MethodAPIGetScreenURLV3(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal DomainLinkOrMIurl As String, ByVal TabName As String, ByVal TabLinkName As String, ByVal RecordID As String, ByVal RoleName As String, ByVal ExpiryDate As String, ByVal isPortal As Boolean, ByVal PortalName As String) As String
            ' Array positions follow the parameter list: TabName comes before TabLinkName here,
            ' the reverse of the V2 async call, so reusing an argument list between versions would
            ' swap those two values. isPortal is sent as an XML boolean.
            Dim results() As Object = Me.Invoke("MethodAPIGetScreenURLV3", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, DomainLinkOrMIurl, TabName, TabLinkName, RecordID, RoleName, ExpiryDate, isPortal, PortalName})
            ' Invoke returns the reply's values with the return value at index 0; a failed call
            ' throws from Invoke instead, so this line runs only with a reply. A nil return
            ' element converts to Nothing, not to an empty string.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Forwards the twelve values with Nothing as userState; nothing identifies this call in
        ''' its completion event.
        ''' </summary>
        Public Overloads Sub MethodAPIGetScreenURLV3Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal DomainLinkOrMIurl As String, ByVal TabName As String, ByVal TabLinkName As String, ByVal RecordID As String, ByVal RoleName As String, ByVal ExpiryDate As String, ByVal isPortal As Boolean, ByVal PortalName As String)
            Me.MethodAPIGetScreenURLV3Async(strCompanyAccount, strLogin, strPassword, strSessionID, DomainLinkOrMIurl, TabName, TabLinkName, RecordID, RoleName, ExpiryDate, isPortal, PortalName, Nothing)
        End Sub

        Public Overloads Sub MethodAPIGetScreenURLV3Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal DomainLinkOrMIurl As String, ByVal TabName As String, ByVal TabLinkName As String, ByVal RecordID As String, ByVal RoleName As String, ByVal ExpiryDate As String, ByVal isPortal As Boolean, ByVal PortalName As String, ByVal userState As Object)
            ' Same lazy set-up as the other operations, but with its own field, so the V3 callback
            ' is never shared with V2 or V4.
            If (Me.MethodAPIGetScreenURLV3OperationCompleted Is Nothing) Then
                Me.MethodAPIGetScreenURLV3OperationCompleted = AddressOf Me.OnMethodAPIGetScreenURLV3OperationCompleted
            End If
            Me.InvokeAsync("MethodAPIGetScreenURLV3", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, DomainLinkOrMIurl, TabName, TabLinkName, RecordID, RoleName, ExpiryDate, isPortal, PortalName}, Me.MethodAPIGetScreenURLV3OperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPIGetScreenURLV3OperationCompleted(ByVal arg As Object)
            ' Handlers attached to the V3 event are invoked only for V3 calls, since each
            ' operation raises its own event from its own callback.
            If (Not (Me.MethodAPIGetScreenURLV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIGetScreenURLV3Completed(Me, New MethodAPIGetScreenURLV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Identical to V3 except for PortalEntityRecordID, appended as the thirteenth value, at
        ''' index 12 of the array; every earlier position is unchanged, so a V3 argument list plus
        ''' one trailing value fits this call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIGetScreenURLV4", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function MethodAPIGetScreenURLV4(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal DomainLinkOrMIurl As String, ByVal TabName As String, ByVal TabLinkName As String, ByVal RecordID As String, ByVal RoleName As String, ByVal ExpiryDate As String, ByVal isPortal As Boolean, ByVal PortalName As String, ByVal PortalEntityRecordID As String) As String
            Dim results() As Object = Me.Invoke("MethodAPIGetScreenURLV4", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, DomainLinkOrMIurl, TabName, TabLinkName, RecordID, RoleName, ExpiryDate, isPortal, PortalName, PortalEntityRecordID})
            ' Only the first reply value is read; the operation declares no ByRef parameters, so
            ' no further indices are expected.
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPIGetScreenURLV4Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal DomainLinkOrMIurl As String, ByVal TabName As String, ByVal TabLinkName As String, ByVal RecordID As String, ByVal RoleName As String, ByVal ExpiryDate As String, ByVal isPortal As Boolean, ByVal PortalName As String, ByVal PortalEntityRecordID As String)
            Me.MethodAPIGetScreenURLV4Async(strCompanyAccount, strLogin, strPassword, strSessionID, DomainLinkOrMIurl, TabName, TabLinkName, RecordID, RoleName, ExpiryDate, isPortal, PortalName, PortalEntityRecordID, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the thirteen-value call without blocking; the string "MethodAPIGetScreenURLV4"
        ''' must stay in step with the synchronous function's name above, or the library cannot find
        ''' the method metadata it needs.
        ''' </summary>
        Public Overloads Sub MethodAPIGetScreenURLV4Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal DomainLinkOrMIurl As String, ByVal TabName As String, ByVal TabLinkName As String, ByVal RecordID As String, ByVal RoleName As String, ByVal ExpiryDate As String, ByVal isPortal As Boolean, ByVal PortalName As String, ByVal PortalEntityRecordID As String, ByVal userState As Object)
            If (Me.MethodAPIGetScreenURLV4OperationCompleted Is Nothing) Then
                Me.MethodAPIGetScreenURLV4OperationCompleted = AddressOf Me.OnMethodAPIGetScreenURLV4OperationCompleted
            End If
            Me.InvokeAsync("MethodAPIGetScreenURLV4", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, DomainLinkOrMIurl, TabName, TabLinkName, RecordID, RoleName, ExpiryDate, isPortal, PortalName, PortalEntityRecordID}, Me.MethodAPIGetScreenURLV4OperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPIGetScreenURLV4OperationCompleted(ByVal arg As Object)
            ' Skips building event arguments when no V4 handler is attached; the reply is then
            ' discarded.
            If (Not (Me.MethodAPIGetScreenURLV4CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIGetScreenURLV4Completed(Me, New MethodAPIGetScreenURLV4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Blocking call that asks the service to enumerate documents for an object identified by
        ''' strObject and strListIDorTxnID. AssignedToRecordID is an Integer, so it is always
        ''' serialized as a number; a caller cannot leave it out, and 0 is sent as an ordinary
        ''' value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPISmartVaultEnumerateDocuments", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function MethodAPISmartVaultEnumerateDocuments(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strObject As String, ByVal strListIDorTxnID As String, ByVal AssignedToRecordID As Integer) As String
            ' Seven values; AssignedToRecordID sits at index 6 and is boxed into the Object array.
            Dim results() As Object = Me.Invoke("MethodAPISmartVaultEnumerateDocuments", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strObject, strListIDorTxnID, AssignedToRecordID})
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Supplies Nothing as userState and otherwise passes the seven values through in the same
        ''' order.
        ''' </summary>
        Public Overloads Sub MethodAPISmartVaultEnumerateDocumentsAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strObject As String, ByVal strListIDorTxnID As String, ByVal AssignedToRecordID As Integer)
            Me.MethodAPISmartVaultEnumerateDocumentsAsync(strCompanyAccount, strLogin, strPassword, strSessionID, strObject, strListIDorTxnID, AssignedToRecordID, Nothing)
        End Sub

        Public Overloads Sub MethodAPISmartVaultEnumerateDocumentsAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strObject As String, ByVal strListIDorTxnID As String, ByVal AssignedToRecordID As Integer, ByVal userState As Object)
            If (Me.MethodAPISmartVaultEnumerateDocumentsOperationCompleted Is Nothing) Then
                Me.MethodAPISmartVaultEnumerateDocumentsOperationCompleted = AddressOf Me.OnMethodAPISmartVaultEnumerateDocumentsOperationCompleted
            End If
            ' The completion callback here is the one stored above, so it reaches
            ' OnMethodAPISmartVaultEnumerateDocumentsOperationCompleted and raises only this
            ' operation's event.
            Me.InvokeAsync("MethodAPISmartVaultEnumerateDocuments", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strObject, strListIDorTxnID, AssignedToRecordID}, Me.MethodAPISmartVaultEnumerateDocumentsOperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPISmartVaultEnumerateDocumentsOperationCompleted(ByVal arg As Object)
            ' With no handler attached the reply is ignored; the call itself still ran on the
            ' server.
            If (Not (Me.MethodAPISmartVaultEnumerateDocumentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPISmartVaultEnumerateDocumentsCompleted(Me, New MethodAPISmartVaultEnumerateDocumentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Blocking call that adds a field to a table, carrying account, login and password but no
        ''' session identifier. intFieldSize, blnUnique and blnRequired are value types and are
        ''' always sent, so 0 and False reach the server as real values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPICreateField", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function MethodAPICreateField(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal strFieldName As String, ByVal strFieldType As String, ByVal intFieldSize As Integer, ByVal blnUnique As Boolean, ByVal blnRequired As Boolean, ByVal strDropdownToTable As String, ByVal strDropdownToField As String) As String
            ' Eleven values in parameter order; intFieldSize is at index 6, followed by the two
            ' flags and the two dropdown names.
            Dim results() As Object = Me.Invoke("MethodAPICreateField", New Object() {strCompanyAccount, strLogin, strPassword, strTable, strFieldName, strFieldType, intFieldSize, blnUnique, blnRequired, strDropdownToTable, strDropdownToField})
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPICreateFieldAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal strFieldName As String, ByVal strFieldType As String, ByVal intFieldSize As Integer, ByVal blnUnique As Boolean, ByVal blnRequired As Boolean, ByVal strDropdownToTable As String, ByVal strDropdownToField As String)
            Me.MethodAPICreateFieldAsync(strCompanyAccount, strLogin, strPassword, strTable, strFieldName, strFieldType, intFieldSize, blnUnique, blnRequired, strDropdownToTable, strDropdownToField, Nothing)
        End Sub

        ''' <summary>
        ''' Callback set-up and InvokeAsync mirror the blocking function; the eleven values must
        ''' keep the same order as MethodAPICreateField's parameters.
        ''' </summary>
        Public Overloads Sub MethodAPICreateFieldAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal strFieldName As String, ByVal strFieldType As String, ByVal intFieldSize As Integer, ByVal blnUnique As Boolean, ByVal blnRequired As Boolean, ByVal strDropdownToTable As String, ByVal strDropdownToField As String, ByVal userState As Object)
            If (Me.MethodAPICreateFieldOperationCompleted Is Nothing) Then
                Me.MethodAPICreateFieldOperationCompleted = AddressOf Me.OnMethodAPICreateFieldOperationCompleted
            End If
            Me.InvokeAsync("MethodAPICreateField", New Object() {strCompanyAccount, strLogin, strPassword, strTable, strFieldName, strFieldType, intFieldSize, blnUnique, blnRequired, strDropdownToTable, strDropdownToField}, Me.MethodAPICreateFieldOperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPICreateFieldOperationCompleted(ByVal arg As Object)
            ' Raises MethodAPICreateFieldCompleted only when a handler exists; the typed arguments
            ' carry the reply string along with any error.
            If (Not (Me.MethodAPICreateFieldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPICreateFieldCompleted(Me, New MethodAPICreateFieldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same as MethodAPICreateField with strSessionID inserted as the fourth value, which
        ''' shifts every later value by one: intFieldSize moves from index 6 in the older call to
        ''' index 7 here, and strDropdownToField from index 10 to 11.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPICreateFieldV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function MethodAPICreateFieldV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal strFieldName As String, ByVal strFieldType As String, ByVal intFieldSize As Integer, ByVal blnUnique As Boolean, ByVal blnRequired As Boolean, ByVal strDropdownToTable As String, ByVal strDropdownToField As String) As String
            Dim results() As Object = Me.Invoke("MethodAPICreateFieldV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable, strFieldName, strFieldType, intFieldSize, blnUnique, blnRequired, strDropdownToTable, strDropdownToField})
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPICreateFieldV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal strFieldName As String, ByVal strFieldType As String, ByVal intFieldSize As Integer, ByVal blnUnique As Boolean, ByVal blnRequired As Boolean, ByVal strDropdownToTable As String, ByVal strDropdownToField As String)
            ' Forwards all twelve values and Nothing as userState.
            Me.MethodAPICreateFieldV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strTable, strFieldName, strFieldType, intFieldSize, blnUnique, blnRequired, strDropdownToTable, strDropdownToField, Nothing)
        End Sub

        Public Overloads Sub MethodAPICreateFieldV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal strFieldName As String, ByVal strFieldType As String, ByVal intFieldSize As Integer, ByVal blnUnique As Boolean, ByVal blnRequired As Boolean, ByVal strDropdownToTable As String, ByVal strDropdownToField As String, ByVal userState As Object)
            If (Me.MethodAPICreateFieldV2OperationCompleted Is Nothing) Then
                Me.MethodAPICreateFieldV2OperationCompleted = AddressOf Me.OnMethodAPICreateFieldV2OperationCompleted
            End If
            ' The array must match MethodAPICreateFieldV2's parameter list, with strSessionID at
            ' index 3, or values would go out under the wrong element names.
            Me.InvokeAsync("MethodAPICreateFieldV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable, strFieldName, strFieldType, intFieldSize, blnUnique, blnRequired, strDropdownToTable, strDropdownToField}, Me.MethodAPICreateFieldV2OperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPICreateFieldV2OperationCompleted(ByVal arg As Object)
            ' Only V2 handlers see this result; the older MethodAPICreateField event is never
            ' raised by a V2 call.
            If (Not (Me.MethodAPICreateFieldV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPICreateFieldV2Completed(Me, New MethodAPICreateFieldV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Blocking account-creation call: eleven values, starting with account, login and password
        ''' and followed by contact, security question and answer, a Boolean choosing whether to use
        ''' an existing account, and three application and developer identifiers plus
        ''' strCustomerInfo.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPICreateMethodAccountV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function MethodAPICreateMethodAccountV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strEmail As String, ByVal strSecurityQuestion As String, ByVal strSecurityAnswer As String, ByVal blnUseExisting As Boolean, ByVal strAppName As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal strCustomerInfo As String) As String
            ' blnUseExisting is at index 6; every string can be Nothing, but the Boolean always
            ' has a value.
            Dim results() As Object = Me.Invoke("MethodAPICreateMethodAccountV2", New Object() {strCompanyAccount, strLogin, strPassword, strEmail, strSecurityQuestion, strSecurityAnswer, blnUseExisting, strAppName, strDeveloper, strDeveloperGUID, strCustomerInfo})
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPICreateMethodAccountV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strEmail As String, ByVal strSecurityQuestion As String, ByVal strSecurityAnswer As String, ByVal blnUseExisting As Boolean, ByVal strAppName As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal strCustomerInfo As String)
            Me.MethodAPICreateMethodAccountV2Async(strCompanyAccount, strLogin, strPassword, strEmail, strSecurityQuestion, strSecurityAnswer, blnUseExisting, strAppName, strDeveloper, strDeveloperGUID, strCustomerInfo, Nothing)
        End Sub

        ''' <summary>
        ''' Sets up the account-creation callback once and starts the eleven-value call; userState
        ''' is returned with the completion event.
        ''' </summary>
        Public Overloads Sub MethodAPICreateMethodAccountV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strEmail As String, ByVal strSecurityQuestion As String, ByVal strSecurityAnswer As String, ByVal blnUseExisting As Boolean, ByVal strAppName As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal strCustomerInfo As String, ByVal userState As Object)
            If (Me.MethodAPICreateMethodAccountV2OperationCompleted Is Nothing) Then
                Me.MethodAPICreateMethodAccountV2OperationCompleted = AddressOf Me.OnMethodAPICreateMethodAccountV2OperationCompleted
            End If
            Me.InvokeAsync("MethodAPICreateMethodAccountV2", New Object() {strCompanyAccount, strLogin, strPassword, strEmail, strSecurityQuestion, strSecurityAnswer, blnUseExisting, strAppName, strDeveloper, strDeveloperGUID, strCustomerInfo}, Me.MethodAPICreateMethodAccountV2OperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPICreateMethodAccountV2OperationCompleted(ByVal arg As Object)
            ' Raises the V2 account-creation event only when a handler is attached; errors travel
            ' in the event arguments rather than being thrown.
            If (Not (Me.MethodAPICreateMethodAccountV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPICreateMethodAccountV2Completed(Me, New MethodAPICreateMethodAccountV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Twenty-value account-creation call that takes the new customer's own account name, login
        ''' and password instead of an existing account's credentials, followed by security data,
        ''' the existing-account flag, application and developer identifiers, and the customer's
        ''' name, postal address, company and contact details.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPICreateMethodAccountV3", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function MethodAPICreateMethodAccountV3(ByVal strNewCustomerAccountName As String, ByVal strNewCustomerLogin As String, ByVal strNewCustomerPassword As String, ByVal strSecurityNewCustomerQuestion As String, ByVal strSecurityNewCustomerAnswer As String, ByVal blnUseExistingAccount As Boolean, ByVal strAppName As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal strNewCustomerFirstName As String, ByVal strNewCustomerLastName As String, ByVal strNewCustomerAddress As String, ByVal strNewCustomerAddressCity As String, ByVal strNewCustomerAddressState As String, ByVal strNewCustomerAddressCountry As String, ByVal strNewCustomerAddressZipCode As String, ByVal strNewCustomerCompanyName As String, ByVal strNewCustomerContact As String, ByVal strNewCustomerPhone As String, ByVal strNewCustomerEmail As String) As String
            ' Order here defines the wire order: blnUseExistingAccount is at index 5 and
            ' strNewCustomerEmail is the last value, at index 19.
            Dim results() As Object = Me.Invoke("MethodAPICreateMethodAccountV3", New Object() {strNewCustomerAccountName, strNewCustomerLogin, strNewCustomerPassword, strSecurityNewCustomerQuestion, strSecurityNewCustomerAnswer, blnUseExistingAccount, strAppName, strDeveloper, strDeveloperGUID, strNewCustomerFirstName, strNewCustomerLastName, strNewCustomerAddress, strNewCustomerAddressCity, strNewCustomerAddressState, strNewCustomerAddressCountry, strNewCustomerAddressZipCode, strNewCustomerCompanyName, strNewCustomerContact, strNewCustomerPhone, strNewCustomerEmail})
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPICreateMethodAccountV3Async(ByVal strNewCustomerAccountName As String, ByVal strNewCustomerLogin As String, ByVal strNewCustomerPassword As String, ByVal strSecurityNewCustomerQuestion As String, ByVal strSecurityNewCustomerAnswer As String, ByVal blnUseExistingAccount As Boolean, ByVal strAppName As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal strNewCustomerFirstName As String, ByVal strNewCustomerLastName As String, ByVal strNewCustomerAddress As String, ByVal strNewCustomerAddressCity As String, ByVal strNewCustomerAddressState As String, ByVal strNewCustomerAddressCountry As String, ByVal strNewCustomerAddressZipCode As String, ByVal strNewCustomerCompanyName As String, ByVal strNewCustomerContact As String, ByVal strNewCustomerPhone As String, ByVal strNewCustomerEmail As String)
            ' Forwards all twenty values and Nothing as userState.
            Me.MethodAPICreateMethodAccountV3Async(strNewCustomerAccountName, strNewCustomerLogin, strNewCustomerPassword, strSecurityNewCustomerQuestion, strSecurityNewCustomerAnswer, blnUseExistingAccount, strAppName, strDeveloper, strDeveloperGUID, strNewCustomerFirstName, strNewCustomerLastName, strNewCustomerAddress, strNewCustomerAddressCity, strNewCustomerAddressState, strNewCustomerAddressCountry, strNewCustomerAddressZipCode, strNewCustomerCompanyName, strNewCustomerContact, strNewCustomerPhone, strNewCustomerEmail, Nothing)
        End Sub

        Public Overloads Sub MethodAPICreateMethodAccountV3Async(ByVal strNewCustomerAccountName As String, ByVal strNewCustomerLogin As String, ByVal strNewCustomerPassword As String, ByVal strSecurityNewCustomerQuestion As String, ByVal strSecurityNewCustomerAnswer As String, ByVal blnUseExistingAccount As Boolean, ByVal strAppName As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal strNewCustomerFirstName As String, ByVal strNewCustomerLastName As String, ByVal strNewCustomerAddress As String, ByVal strNewCustomerAddressCity As String, ByVal strNewCustomerAddressState As String, ByVal strNewCustomerAddressCountry As String, ByVal strNewCustomerAddressZipCode As String, ByVal strNewCustomerCompanyName As String, ByVal strNewCustomerContact As String, ByVal strNewCustomerPhone As String, ByVal strNewCustomerEmail As String, ByVal userState As Object)
            If (Me.MethodAPICreateMethodAccountV3OperationCompleted Is Nothing) Then
                Me.MethodAPICreateMethodAccountV3OperationCompleted = AddressOf Me.OnMethodAPICreateMethodAccountV3OperationCompleted
            End If
            ' The twenty-value array must stay identical in order to the blocking function's array
            ' above; the two are maintained separately.
            Me.InvokeAsync("MethodAPICreateMethodAccountV3", New Object() {strNewCustomerAccountName, strNewCustomerLogin, strNewCustomerPassword, strSecurityNewCustomerQuestion, strSecurityNewCustomerAnswer, blnUseExistingAccount, strAppName, strDeveloper, strDeveloperGUID, strNewCustomerFirstName, strNewCustomerLastName, strNewCustomerAddress, strNewCustomerAddressCity, strNewCustomerAddressState, strNewCustomerAddressCountry, strNewCustomerAddressZipCode, strNewCustomerCompanyName, strNewCustomerContact, strNewCustomerPhone, strNewCustomerEmail}, Me.MethodAPICreateMethodAccountV3OperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPICreateMethodAccountV3OperationCompleted(ByVal arg As Object)
            ' No event arguments are created when nobody handles the V3 account-creation event.
            If (Not (Me.MethodAPICreateMethodAccountV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPICreateMethodAccountV3Completed(Me, New MethodAPICreateMethodAccountV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Smallest call here: four values, account, login, password and the table name, with no
        ''' session identifier.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPICreateTable", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function MethodAPICreateTable(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String) As String
            Dim results() As Object = Me.Invoke("MethodAPICreateTable", New Object() {strCompanyAccount, strLogin, strPassword, strTable})
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPICreateTableAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String)
            ' Passes Nothing as userState; the completion event will carry no caller state.
            Me.MethodAPICreateTableAsync(strCompanyAccount, strLogin, strPassword, strTable, Nothing)
        End Sub

        ''' <summary>
        ''' Lazily stores the table-creation callback, then starts the four-value call.
        ''' </summary>
        Public Overloads Sub MethodAPICreateTableAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal userState As Object)
            If (Me.MethodAPICreateTableOperationCompleted Is Nothing) Then
                Me.MethodAPICreateTableOperationCompleted = AddressOf Me.OnMethodAPICreateTableOperationCompleted
            End If
            Me.InvokeAsync("MethodAPICreateTable", New Object() {strCompanyAccount, strLogin, strPassword, strTable}, Me.MethodAPICreateTableOperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPICreateTableOperationCompleted(ByVal arg As Object)
            ' Skips raising MethodAPICreateTableCompleted when nothing subscribes.
            If (Not (Me.MethodAPICreateTableCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPICreateTableCompleted(Me, New MethodAPICreateTableCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' MethodAPICreateTable with strSessionID added as the fourth value, which pushes strTable
        ''' from index 3 to index 4.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPICreateTableV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function MethodAPICreateTableV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String) As String
            Dim results() As Object = Me.Invoke("MethodAPICreateTableV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable})
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPICreateTableV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String)
            ' Forwards the five values with Nothing as userState.
            Me.MethodAPICreateTableV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strTable, Nothing)
        End Sub

        ''' <summary>
        ''' Same lazy-callback and InvokeAsync pattern, keyed to the V2 table-creation operation and
        ''' its own field.
        ''' </summary>
        Public Overloads Sub MethodAPICreateTableV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal userState As Object)
            If (Me.MethodAPICreateTableV2OperationCompleted Is Nothing) Then
                Me.MethodAPICreateTableV2OperationCompleted = AddressOf Me.OnMethodAPICreateTableV2OperationCompleted
            End If
            Me.InvokeAsync("MethodAPICreateTableV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable}, Me.MethodAPICreateTableV2OperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPICreateTableV2OperationCompleted(ByVal arg As Object)
            ' Handles only V2 table-creation completions; the older table event is raised from its
            ' own callback.
            If (Not (Me.MethodAPICreateTableV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPICreateTableV2Completed(Me, New MethodAPICreateTableV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' xmlReturned is ByRef: its current value goes out in the request, and the reply writes a
        ''' new value back into the caller's variable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIFieldList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function MethodAPIFieldList(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByRef xmlReturned As String, ByVal strTable As String) As String
            ' xmlReturned is sent at index 3 of the request array, between the password and
            ' strTable, matching the parameter order.
            Dim results() As Object = Me.Invoke("MethodAPIFieldList", New Object() {strCompanyAccount, strLogin, strPassword, xmlReturned, strTable})
            ' Reply values follow the return value in declaration order, so the single ByRef
            ' parameter arrives at index 1; with a reply of two values, index 0 is returned and
            ' index 1 replaces the caller's xmlReturned.
            xmlReturned = CType(results(1), String)
            ' Returned after xmlReturned has been updated, so the caller sees both values together
            ' once the call returns.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Here xmlReturned is ByVal, so the asynchronous form cannot write a value back into the
        ''' caller's variable; it forwards the five values with Nothing as userState, and any
        ''' returned text can only arrive through the completion path.
        ''' </summary>
        Public Overloads Sub MethodAPIFieldListAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal xmlReturned As String, ByVal strTable As String)
            Me.MethodAPIFieldListAsync(strCompanyAccount, strLogin, strPassword, xmlReturned, strTable, Nothing)
        End Sub

    End Class
End Namespace
