' Client-side proxy that turns local calls into SOAP requests against a remote web service,
' covering card and gateway refunds, three email variants, send-to-desktop, a bulk push, a
' stylesheet fetch and a screen URL lookup. Each operation follows one pattern. A blocking method
' packs its arguments in declaration order into an Object array, calls Invoke and returns the
' first result as a String. An async pair starts the same request through InvokeAsync. A private
' completion handler then converts the library's InvokeCompletedEventArgs into an
' operation-specific event. The only per-instance state is one lazily created callback delegate
' per operation, reused by every later async call on that instance.
Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MethodService
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Convenience overload that forwards to the userState overload with Nothing. Because no
        ''' token is attached, this particular call cannot later be singled out for cancellation or
        ''' matched to its completion by state.
        ''' </summary>
        Public Overloads Sub MethodAPIActionRefundCreditCard_ElectraCashV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayMerchantID As String, ByVal strGatewayAuthKey As String, ByVal strGatewayCustomerTotal As String, ByVal strGatewayOrderID As String)
            Me.MethodAPIActionRefundCreditCard_ElectraCashV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayMerchantID, strGatewayAuthKey, strGatewayCustomerTotal, strGatewayOrderID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the refund request without blocking and returns as soon as it is queued. The
        ''' outcome arrives only through the completion event, so callers must subscribe to that
        ''' event before calling if they need the result or any error.
        ''' </summary>
        Public Overloads Sub MethodAPIActionRefundCreditCard_ElectraCashV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayMerchantID As String, ByVal strGatewayAuthKey As String, ByVal strGatewayCustomerTotal As String, ByVal strGatewayOrderID As String, ByVal userState As Object)
            ' Creates the callback delegate on the first async call and keeps it for later ones,
            ' so repeated calls share one delegate instead of allocating a new one each time.
            If (Me.MethodAPIActionRefundCreditCard_ElectraCashV2OperationCompleted Is Nothing) Then
                Me.MethodAPIActionRefundCreditCard_ElectraCashV2OperationCompleted = AddressOf Me.OnMethodAPIActionRefundCreditCard_ElectraCashV2OperationCompleted
            End If
            ' The operation name string must match the proxy method that carries the SOAP
            ' attribute for this operation, since the library resolves the message layout by that
            ' name. The Object array must list the values in the same order as that method's
            ' parameters, or values land in the wrong elements.
            Me.InvokeAsync("MethodAPIActionRefundCreditCard_ElectraCashV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayMerchantID, strGatewayAuthKey, strGatewayCustomerTotal, strGatewayOrderID}, Me.MethodAPIActionRefundCreditCard_ElectraCashV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an async refund finishes, whether it succeeded, failed or was cancelled. Under
        ''' the event-based async pattern it is posted back to the synchronization context captured
        ''' when the call started, so UI subscribers receive it on their own thread.
        ''' </summary>
        Private Sub OnMethodAPIActionRefundCreditCard_ElectraCashV2OperationCompleted(ByVal arg As Object)
            ' Skips all work when nobody has subscribed, so a finished call with no listener is
            ' silently dropped, including any error it carried.
            If (Not (Me.MethodAPIActionRefundCreditCard_ElectraCashV2CompletedEvent) Is Nothing) Then
                ' The library always hands this callback an InvokeCompletedEventArgs, typed only
                ' as Object by the delegate signature, so the cast recovers the results, error,
                ' cancelled flag and user state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Repackages the four values into the operation-specific event args and passes
                ' this proxy as the sender, so one handler can tell which instance raised it.
                RaiseEvent MethodAPIActionRefundCreditCard_ElectraCashV2Completed(Me, New MethodAPIActionRefundCreditCard_ElectraCashV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Describes the SOAP message for this refund: the action header value, the XML namespace
        ''' for request and response, literal encoding, and wrapped style. Wrapped style means each
        ''' parameter becomes a child element inside one element named after the operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIActionRefundCreditCard_PsiGateV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIActionRefundCreditCard_PsiGateV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayUserName As String, ByVal strGatewayPassword As String, ByVal strGatewayRefundAmount As String, ByVal strGatewayOrderID As String) As String
            ' Blocks until the HTTP round trip completes. A SOAP fault from the server surfaces
            ' here as an exception, and it propagates to the caller because nothing in this method
            ' catches it.
            Dim results() As Object = Me.Invoke("MethodAPIActionRefundCreditCard_PsiGateV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayUserName, strGatewayPassword, strGatewayRefundAmount, strGatewayOrderID})
            ' In wrapped style, the return value is the first element of the results array. The
            ' cast yields Nothing if the response carried no value, so callers should not assume a
            ' non-null string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Async form of the refund above, without a user state; it passes Nothing as the state so
        ''' all arguments keep their positions.
        ''' </summary>
        Public Overloads Sub MethodAPIActionRefundCreditCard_PsiGateV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayUserName As String, ByVal strGatewayPassword As String, ByVal strGatewayRefundAmount As String, ByVal strGatewayOrderID As String)
            Me.MethodAPIActionRefundCreditCard_PsiGateV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayUserName, strGatewayPassword, strGatewayRefundAmount, strGatewayOrderID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same flow as the blocking call, but the string result is delivered later through the
        ''' completion event's args rather than returned.
        ''' </summary>
        Public Overloads Sub MethodAPIActionRefundCreditCard_PsiGateV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayUserName As String, ByVal strGatewayPassword As String, ByVal strGatewayRefundAmount As String, ByVal strGatewayOrderID As String, ByVal userState As Object)
            ' Lazy, one-time creation of the callback delegate; the field keeps it for all later
            ' async calls on this instance.
            If (Me.MethodAPIActionRefundCreditCard_PsiGateV2OperationCompleted Is Nothing) Then
                Me.MethodAPIActionRefundCreditCard_PsiGateV2OperationCompleted = AddressOf Me.OnMethodAPIActionRefundCreditCard_PsiGateV2OperationCompleted
            End If
            ' Nine values go over the wire in this order. For example, the refund amount is the
            ' eighth entry (index 7), between the gateway password and the order ID. Swapping
            ' entries would send the amount in the wrong element.
            Me.InvokeAsync("MethodAPIActionRefundCreditCard_PsiGateV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayUserName, strGatewayPassword, strGatewayRefundAmount, strGatewayOrderID}, Me.MethodAPIActionRefundCreditCard_PsiGateV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for the async refund; it forwards the outcome to subscribers only if
        ''' any are attached.
        ''' </summary>
        Private Sub OnMethodAPIActionRefundCreditCard_PsiGateV2OperationCompleted(ByVal arg As Object)
            ' With no handler attached, the result and any error are discarded here.
            If (Not (Me.MethodAPIActionRefundCreditCard_PsiGateV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The cancelled flag and error are passed through unchanged. Subscribers should
                ' check them before reading the result.
                RaiseEvent MethodAPIActionRefundCreditCard_PsiGateV2Completed(Me, New MethodAPIActionRefundCreditCard_PsiGateV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Gateway-neutral refund: one operation carries both card fields and ACH fields, plus a
        ''' transaction reference and a post URL override. The caller fills the fields that fit the
        ''' chosen gateway and credit type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIActionRefundPaymentGateway", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIActionRefundPaymentGateway(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayUserNameOrMerchantID As String, ByVal strGatewayPasswordOrKey As String, ByVal strGatewayRefundAmount As String, ByVal strGatewayOrderID As String, ByVal strCreditType As String, ByVal strGatewayCustomerCreditCardNumber As String, ByVal strGatewayCustomerExpiryMonth As String, ByVal strGatewayCustomerExpiryYear As String, ByVal strGatewayACHAccountNumber As String, ByVal strGatewayACHRoutingNumber As String, ByVal strGatewayTransRefNumber As String, ByVal OverridePostURL As String) As String
            ' Seventeen values in fixed order. For example, strCreditType is entry 10 (index 9)
            ' and OverridePostURL is entry 17 (index 16). Adding a parameter means adding its
            ' value at the matching position in this array and in both async methods.
            Dim results() As Object = Me.Invoke("MethodAPIActionRefundPaymentGateway", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayUserNameOrMerchantID, strGatewayPasswordOrKey, strGatewayRefundAmount, strGatewayOrderID, strCreditType, strGatewayCustomerCreditCardNumber, strGatewayCustomerExpiryMonth, strGatewayCustomerExpiryYear, strGatewayACHAccountNumber, strGatewayACHRoutingNumber, strGatewayTransRefNumber, OverridePostURL})
            ' Returns the service's string reply as is. Any meaning of its content is up to the
            ' server, since nothing here parses or checks it.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards all seventeen arguments unchanged and adds Nothing as the user state.
        ''' </summary>
        Public Overloads Sub MethodAPIActionRefundPaymentGatewayAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayUserNameOrMerchantID As String, ByVal strGatewayPasswordOrKey As String, ByVal strGatewayRefundAmount As String, ByVal strGatewayOrderID As String, ByVal strCreditType As String, ByVal strGatewayCustomerCreditCardNumber As String, ByVal strGatewayCustomerExpiryMonth As String, ByVal strGatewayCustomerExpiryYear As String, ByVal strGatewayACHAccountNumber As String, ByVal strGatewayACHRoutingNumber As String, ByVal strGatewayTransRefNumber As String, ByVal OverridePostURL As String)
            Me.MethodAPIActionRefundPaymentGatewayAsync(strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayUserNameOrMerchantID, strGatewayPasswordOrKey, strGatewayRefundAmount, strGatewayOrderID, strCreditType, strGatewayCustomerCreditCardNumber, strGatewayCustomerExpiryMonth, strGatewayCustomerExpiryYear, strGatewayACHAccountNumber, strGatewayACHRoutingNumber, strGatewayTransRefNumber, OverridePostURL, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of the gateway refund. The argument list must stay in step with the
        ''' blocking method, because both send the same operation name.
        ''' </summary>
        Public Overloads Sub MethodAPIActionRefundPaymentGatewayAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayUserNameOrMerchantID As String, ByVal strGatewayPasswordOrKey As String, ByVal strGatewayRefundAmount As String, ByVal strGatewayOrderID As String, ByVal strCreditType As String, ByVal strGatewayCustomerCreditCardNumber As String, ByVal strGatewayCustomerExpiryMonth As String, ByVal strGatewayCustomerExpiryYear As String, ByVal strGatewayACHAccountNumber As String, ByVal strGatewayACHRoutingNumber As String, ByVal strGatewayTransRefNumber As String, ByVal OverridePostURL As String, ByVal userState As Object)
            ' The callback is created only once per proxy instance and reused afterwards.
            If (Me.MethodAPIActionRefundPaymentGatewayOperationCompleted Is Nothing) Then
                Me.MethodAPIActionRefundPaymentGatewayOperationCompleted = AddressOf Me.OnMethodAPIActionRefundPaymentGatewayOperationCompleted
            End If
            ' The seventeen-entry array here must match the blocking method's array entry for
            ' entry, or async calls would serialize fields into different elements than sync
            ' calls.
            Me.InvokeAsync("MethodAPIActionRefundPaymentGateway", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayUserNameOrMerchantID, strGatewayPasswordOrKey, strGatewayRefundAmount, strGatewayOrderID, strCreditType, strGatewayCustomerCreditCardNumber, strGatewayCustomerExpiryMonth, strGatewayCustomerExpiryYear, strGatewayACHAccountNumber, strGatewayACHRoutingNumber, strGatewayTransRefNumber, OverridePostURL}, Me.MethodAPIActionRefundPaymentGatewayOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called when the async gateway refund ends; it builds the typed args only when a
        ''' subscriber exists.
        ''' </summary>
        Private Sub OnMethodAPIActionRefundPaymentGatewayOperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPIActionRefundPaymentGatewayCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results array is handed to the typed event args unchanged.
                RaiseEvent MethodAPIActionRefundPaymentGatewayCompleted(Me, New MethodAPIActionRefundPaymentGatewayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' First email operation. It takes no session ID, and the attachment is a single string.
        ''' SMTP server address and credentials travel with each request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIActionSendEmail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIActionSendEmail(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strToEmail As String, ByVal strFromEmail As String, ByVal strFromName As String, ByVal strCCEmail As String, ByVal strBCCEmail As String, ByVal strSubject As String, ByVal strBody As String, ByVal strPriority As String, ByVal strAttachment As String, ByVal strServerAddress As String, ByVal strServerPassword As String, ByVal strServerUserName As String) As String
            ' Fifteen values. The attachment is entry 12 (index 11), and the three server settings
            ' follow it in the order address, password, user name, which is not the order a reader
            ' might expect.
            Dim results() As Object = Me.Invoke("MethodAPIActionSendEmail", New Object() {strCompanyAccount, strLogin, strPassword, strToEmail, strFromEmail, strFromName, strCCEmail, strBCCEmail, strSubject, strBody, strPriority, strAttachment, strServerAddress, strServerPassword, strServerUserName})
            ' Returns the server's reply string; Nothing if the response had no value.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Async email without a user state; forwards with Nothing appended.
        ''' </summary>
        Public Overloads Sub MethodAPIActionSendEmailAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strToEmail As String, ByVal strFromEmail As String, ByVal strFromName As String, ByVal strCCEmail As String, ByVal strBCCEmail As String, ByVal strSubject As String, ByVal strBody As String, ByVal strPriority As String, ByVal strAttachment As String, ByVal strServerAddress As String, ByVal strServerPassword As String, ByVal strServerUserName As String)
            Me.MethodAPIActionSendEmailAsync(strCompanyAccount, strLogin, strPassword, strToEmail, strFromEmail, strFromName, strCCEmail, strBCCEmail, strSubject, strBody, strPriority, strAttachment, strServerAddress, strServerPassword, strServerUserName, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the email request and returns immediately. The outcome, including SOAP faults,
        ''' reaches the caller only through the completion event.
        ''' </summary>
        Public Overloads Sub MethodAPIActionSendEmailAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strToEmail As String, ByVal strFromEmail As String, ByVal strFromName As String, ByVal strCCEmail As String, ByVal strBCCEmail As String, ByVal strSubject As String, ByVal strBody As String, ByVal strPriority As String, ByVal strAttachment As String, ByVal strServerAddress As String, ByVal strServerPassword As String, ByVal strServerUserName As String, ByVal userState As Object)
            ' One delegate is created lazily and shared by all async email calls on this proxy.
            If (Me.MethodAPIActionSendEmailOperationCompleted Is Nothing) Then
                Me.MethodAPIActionSendEmailOperationCompleted = AddressOf Me.OnMethodAPIActionSendEmailOperationCompleted
            End If
            ' The array order here mirrors the blocking method exactly, so the same fifteen
            ' elements are produced.
            Me.InvokeAsync("MethodAPIActionSendEmail", New Object() {strCompanyAccount, strLogin, strPassword, strToEmail, strFromEmail, strFromName, strCCEmail, strBCCEmail, strSubject, strBody, strPriority, strAttachment, strServerAddress, strServerPassword, strServerUserName}, Me.MethodAPIActionSendEmailOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the library's generic completion args into the email operation's own event.
        ''' </summary>
        Private Sub OnMethodAPIActionSendEmailOperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPIActionSendEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIActionSendEmailCompleted(Me, New MethodAPIActionSendEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Second email operation: the same fields as the first, with a session ID inserted as the
        ''' fourth parameter. Every later field shifts one position.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIActionSendEmailV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIActionSendEmailV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strToEmail As String, ByVal strFromEmail As String, ByVal strFromName As String, ByVal strCCEmail As String, ByVal strBCCEmail As String, ByVal strSubject As String, ByVal strBody As String, ByVal strPriority As String, ByVal strAttachment As String, ByVal strServerAddress As String, ByVal strServerPassword As String, ByVal strServerUserName As String) As String
            ' Sixteen values. Because the session ID sits at index 3, the recipient moves from
            ' index 3 in the first version to index 4 here, and the attachment moves from index 11
            ' to index 12.
            Dim results() As Object = Me.Invoke("MethodAPIActionSendEmailV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strToEmail, strFromEmail, strFromName, strCCEmail, strBCCEmail, strSubject, strBody, strPriority, strAttachment, strServerAddress, strServerPassword, strServerUserName})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Async form of the second email operation, with no state; passes Nothing as the
        ''' seventeenth argument.
        ''' </summary>
        Public Overloads Sub MethodAPIActionSendEmailV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strToEmail As String, ByVal strFromEmail As String, ByVal strFromName As String, ByVal strCCEmail As String, ByVal strBCCEmail As String, ByVal strSubject As String, ByVal strBody As String, ByVal strPriority As String, ByVal strAttachment As String, ByVal strServerAddress As String, ByVal strServerPassword As String, ByVal strServerUserName As String)
            Me.MethodAPIActionSendEmailV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strToEmail, strFromEmail, strFromName, strCCEmail, strBCCEmail, strSubject, strBody, strPriority, strAttachment, strServerAddress, strServerPassword, strServerUserName, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState overload; the state object is returned unchanged in the completion args so
        ''' callers can match replies to requests.
        ''' </summary>
        Public Overloads Sub MethodAPIActionSendEmailV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strToEmail As String, ByVal strFromEmail As String, ByVal strFromName As String, ByVal strCCEmail As String, ByVal strBCCEmail As String, ByVal strSubject As String, ByVal strBody As String, ByVal strPriority As String, ByVal strAttachment As String, ByVal strServerAddress As String, ByVal strServerPassword As String, ByVal strServerUserName As String, ByVal userState As Object)
            If (Me.MethodAPIActionSendEmailV2OperationCompleted Is Nothing) Then
                Me.MethodAPIActionSendEmailV2OperationCompleted = AddressOf Me.OnMethodAPIActionSendEmailV2OperationCompleted
            End If
            ' Operation name and sixteen-entry array match the blocking version, so both paths
            ' produce identical requests.
            Me.InvokeAsync("MethodAPIActionSendEmailV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strToEmail, strFromEmail, strFromName, strCCEmail, strBCCEmail, strSubject, strBody, strPriority, strAttachment, strServerAddress, strServerPassword, strServerUserName}, Me.MethodAPIActionSendEmailV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for the second email operation; it does nothing if no handler is
        ''' attached.
        ''' </summary>
        Private Sub OnMethodAPIActionSendEmailV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPIActionSendEmailV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIActionSendEmailV2Completed(Me, New MethodAPIActionSendEmailV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Third email operation: identical to the second except that attachments arrive as a
        ''' string array, allowing several per message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIActionSendEmailV3", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIActionSendEmailV3(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strToEmail As String, ByVal strFromEmail As String, ByVal strFromName As String, ByVal strCCEmail As String, ByVal strBCCEmail As String, ByVal strSubject As String, ByVal strBody As String, ByVal strPriority As String, ByVal arrAttachment() As String, ByVal strServerAddress As String, ByVal strServerPassword As String, ByVal strServerUserName As String) As String
            ' The array is placed as one element, not spread out. For example, with three
            ' attachments the Object array still has 16 entries, and index 12 holds the
            ' three-element array, serialized as a repeated element.
            Dim results() As Object = Me.Invoke("MethodAPIActionSendEmailV3", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strToEmail, strFromEmail, strFromName, strCCEmail, strBCCEmail, strSubject, strBody, strPriority, arrAttachment, strServerAddress, strServerPassword, strServerUserName})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Async form of the third email operation without a state; the attachment array is
        ''' forwarded as is.
        ''' </summary>
        Public Overloads Sub MethodAPIActionSendEmailV3Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strToEmail As String, ByVal strFromEmail As String, ByVal strFromName As String, ByVal strCCEmail As String, ByVal strBCCEmail As String, ByVal strSubject As String, ByVal strBody As String, ByVal strPriority As String, ByVal arrAttachment() As String, ByVal strServerAddress As String, ByVal strServerPassword As String, ByVal strServerUserName As String)
            Me.MethodAPIActionSendEmailV3Async(strCompanyAccount, strLogin, strPassword, strSessionID, strToEmail, strFromEmail, strFromName, strCCEmail, strBCCEmail, strSubject, strBody, strPriority, arrAttachment, strServerAddress, strServerPassword, strServerUserName, Nothing)
        End Sub
        
        ''' <summary>
        ''' The non-blocking variant. Because the attachment array is passed by reference, changing
        ''' it after this call but before serialization could affect what is sent.
        ''' </summary>
        Public Overloads Sub MethodAPIActionSendEmailV3Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strToEmail As String, ByVal strFromEmail As String, ByVal strFromName As String, ByVal strCCEmail As String, ByVal strBCCEmail As String, ByVal strSubject As String, ByVal strBody As String, ByVal strPriority As String, ByVal arrAttachment() As String, ByVal strServerAddress As String, ByVal strServerPassword As String, ByVal strServerUserName As String, ByVal userState As Object)
            ' The completion delegate is created once per instance.
            If (Me.MethodAPIActionSendEmailV3OperationCompleted Is Nothing) Then
                Me.MethodAPIActionSendEmailV3OperationCompleted = AddressOf Me.OnMethodAPIActionSendEmailV3OperationCompleted
            End If
            ' The array layout matches the blocking version, with the attachment array as a single
            ' entry at index 12.
            Me.InvokeAsync("MethodAPIActionSendEmailV3", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strToEmail, strFromEmail, strFromName, strCCEmail, strBCCEmail, strSubject, strBody, strPriority, arrAttachment, strServerAddress, strServerPassword, strServerUserName}, Me.MethodAPIActionSendEmailV3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the third email operation's completion event when a handler is present.
        ''' </summary>
        Private Sub OnMethodAPIActionSendEmailV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPIActionSendEmailV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIActionSendEmailV3Completed(Me, New MethodAPIActionSendEmailV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a table name and a record identifier. The identifier is typed String despite its
        ''' prefix, so the caller formats the number and the server interprets it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIActionSendToDesktop", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIActionSendToDesktop(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal intRecordID As String) As String
            ' Five values, with no session ID; the table precedes the record identifier.
            Dim results() As Object = Me.Invoke("MethodAPIActionSendToDesktop", New Object() {strCompanyAccount, strLogin, strPassword, strTable, intRecordID})
            ' The reply is the first result element cast to String.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Async overload without a state; appends Nothing.
        ''' </summary>
        Public Overloads Sub MethodAPIActionSendToDesktopAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal intRecordID As String)
            Me.MethodAPIActionSendToDesktopAsync(strCompanyAccount, strLogin, strPassword, strTable, intRecordID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the send-to-desktop call without blocking.
        ''' </summary>
        Public Overloads Sub MethodAPIActionSendToDesktopAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal intRecordID As String, ByVal userState As Object)
            ' Lazily creates and caches the completion delegate.
            If (Me.MethodAPIActionSendToDesktopOperationCompleted Is Nothing) Then
                Me.MethodAPIActionSendToDesktopOperationCompleted = AddressOf Me.OnMethodAPIActionSendToDesktopOperationCompleted
            End If
            ' Five-entry array in the same order as the blocking method.
            Me.InvokeAsync("MethodAPIActionSendToDesktop", New Object() {strCompanyAccount, strLogin, strPassword, strTable, intRecordID}, Me.MethodAPIActionSendToDesktopOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers the send-to-desktop outcome to subscribers if there are any.
        ''' </summary>
        Private Sub OnMethodAPIActionSendToDesktopOperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPIActionSendToDesktopCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIActionSendToDesktopCompleted(Me, New MethodAPIActionSendToDesktopCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Second send-to-desktop operation: it adds a session ID after the password, shifting the
        ''' table to index 4 and the record identifier to index 5.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIActionSendToDesktopV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIActionSendToDesktopV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal intRecordID As String) As String
            ' Six values, with the session ID at index 3.
            Dim results() As Object = Me.Invoke("MethodAPIActionSendToDesktopV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable, intRecordID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards all six arguments plus Nothing as the state.
        ''' </summary>
        Public Overloads Sub MethodAPIActionSendToDesktopV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal intRecordID As String)
            Me.MethodAPIActionSendToDesktopV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strTable, intRecordID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form; the result arrives through the completion event.
        ''' </summary>
        Public Overloads Sub MethodAPIActionSendToDesktopV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal intRecordID As String, ByVal userState As Object)
            ' One shared delegate per proxy instance.
            If (Me.MethodAPIActionSendToDesktopV2OperationCompleted Is Nothing) Then
                Me.MethodAPIActionSendToDesktopV2OperationCompleted = AddressOf Me.OnMethodAPIActionSendToDesktopV2OperationCompleted
            End If
            ' Same six-entry order as the blocking method.
            Me.InvokeAsync("MethodAPIActionSendToDesktopV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable, intRecordID}, Me.MethodAPIActionSendToDesktopV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the second send-to-desktop operation.
        ''' </summary>
        Private Sub OnMethodAPIActionSendToDesktopV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPIActionSendToDesktopV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIActionSendToDesktopV2Completed(Me, New MethodAPIActionSendToDesktopV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the four identity and session values; what the server pushes is decided
        ''' entirely on its side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIQBOPushAll", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIQBOPushAll(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String) As String
            ' A four-entry array: account, login, password, session ID.
            Dim results() As Object = Me.Invoke("MethodAPIQBOPushAll", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Async form without a state, forwarding Nothing.
        ''' </summary>
        Public Overloads Sub MethodAPIQBOPushAllAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String)
            Me.MethodAPIQBOPushAllAsync(strCompanyAccount, strLogin, strPassword, strSessionID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the push without blocking. Any server-side failure surfaces as the Error in the
        ''' completion args, not as an exception here.
        ''' </summary>
        Public Overloads Sub MethodAPIQBOPushAllAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal userState As Object)
            ' The delegate is created on first use and reused afterwards.
            If (Me.MethodAPIQBOPushAllOperationCompleted Is Nothing) Then
                Me.MethodAPIQBOPushAllOperationCompleted = AddressOf Me.OnMethodAPIQBOPushAllOperationCompleted
            End If
            ' Uses the same four values as the blocking call.
            Me.InvokeAsync("MethodAPIQBOPushAll", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID}, Me.MethodAPIQBOPushAllOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the push completion event only when handlers are attached.
        ''' </summary>
        Private Sub OnMethodAPIQBOPushAllOperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPIQBOPushAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIQBOPushAllCompleted(Me, New MethodAPIQBOPushAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns stylesheet text as a single string, chosen by the account and session identity
        ''' only.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIGetCSS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIGetCSS(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String) As String
            ' Same four identity values as the push operation, in the same order.
            Dim results() As Object = Me.Invoke("MethodAPIGetCSS", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' State-less async overload; forwards with Nothing.
        ''' </summary>
        Public Overloads Sub MethodAPIGetCSSAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String)
            Me.MethodAPIGetCSSAsync(strCompanyAccount, strLogin, strPassword, strSessionID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking stylesheet fetch. The returned text arrives in the completion args, not as
        ''' a return value.
        ''' </summary>
        Public Overloads Sub MethodAPIGetCSSAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal userState As Object)
            ' Lazily sets the cached completion delegate.
            If (Me.MethodAPIGetCSSOperationCompleted Is Nothing) Then
                Me.MethodAPIGetCSSOperationCompleted = AddressOf Me.OnMethodAPIGetCSSOperationCompleted
            End If
            ' The four-entry request matches the blocking version.
            Me.InvokeAsync("MethodAPIGetCSS", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID}, Me.MethodAPIGetCSSOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the generic completion args into the stylesheet event's args.
        ''' </summary>
        Private Sub OnMethodAPIGetCSSOperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPIGetCSSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIGetCSSCompleted(Me, New MethodAPIGetCSSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Builds a screen address from a tab link name, a tab name and a record identifier passed
        ''' as a string, after the usual identity and session values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIGetScreenURLV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIGetScreenURLV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTabLinkName As String, ByVal strTabName As String, ByVal intRecordID As String) As String
            ' Seven values. The tab link name comes before the tab name, at indexes 4 and 5, and
            ' the record identifier is last at index 6.
            Dim results() As Object = Me.Invoke("MethodAPIGetScreenURLV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTabLinkName, strTabName, intRecordID})
            ' The first result element is the URL string, or Nothing if the response carried none.
            Return CType(results(0),String)
        End Function
        
    End Class
    
End Namespace
