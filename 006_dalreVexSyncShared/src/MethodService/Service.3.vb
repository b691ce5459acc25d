' Client-side SOAP calls to a remote payment service. Each operation puts its arguments, in
' signature order, into an object array and passes it to the SoapHttpClientProtocol base class,
' which sends a document/literal wrapped request named by the operation string and returns the
' reply parts as an array. The synchronous functions read element 0 as the string result, and
' where parameters are ByRef they copy elements 1 and 2 back into them. For async use, a short
' overload forwards with a Nothing userState to a full overload; that overload creates the
' completion callback on first use and starts InvokeAsync, and later a private handler turns the
' raw InvokeCompletedEventArgs into the operation's typed completed event. The operation string,
' the attribute's action and the array order must stay in step with each signature, because the
' base class maps array positions onto the method's parameters.
Option Strict On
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
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIActionChargeCreditCard_ElectraCash", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIActionChargeCreditCard_ElectraCash(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByRef strGatewayResponse As String, ByRef strGatewayApproved As String, ByVal strGateway As String, ByVal strGatewayMerchantID As String, ByVal strGatewayAuthKey As String, ByVal strGatewayCustomerName As String, ByVal strGatewayCustomerAddress As String, ByVal strGatewayCustomerCity As String, ByVal strGatewayCustomerState As String, ByVal strGatewayCustomerZipCode As String, ByVal strGatewayCustomerEmail As String, ByVal strGatewayCustomerCountry As String, ByVal strGatewayCustomerSubTotal As String, ByVal strGatewayCustomerTax As String, ByVal strGatewayECAccountNumber As String, ByVal strGatewayECRoutingNumber As String, ByVal strGatewayECBankType As String, ByVal strGatewayCustomerTotal As String, ByVal strGatewayProductID As String) As String
            ' Invoke blocks until a reply or a fault arrives. The base class looks up the method
            ' named by the string and maps array slot i to its i-th parameter, so swapping two
            ' entries, such as city and state, would send each value under the wrong element with
            ' no error, since every slot is a String. The two ByRef values are in the array too,
            ' so whatever the caller holds in them before the call is sent as well.
            Dim results() As Object = Me.Invoke("MethodAPIActionChargeCreditCard_ElectraCash", New Object() {strCompanyAccount, strLogin, strPassword, strGatewayResponse, strGatewayApproved, strGateway, strGatewayMerchantID, strGatewayAuthKey, strGatewayCustomerName, strGatewayCustomerAddress, strGatewayCustomerCity, strGatewayCustomerState, strGatewayCustomerZipCode, strGatewayCustomerEmail, strGatewayCustomerCountry, strGatewayCustomerSubTotal, strGatewayCustomerTax, strGatewayECAccountNumber, strGatewayECRoutingNumber, strGatewayECBankType, strGatewayCustomerTotal, strGatewayProductID})
            ' The reply array holds the return value at index 0 and then only the ByRef parameters
            ' in signature order, so index 1 is strGatewayResponse. A null element hands Nothing
            ' back to the caller, not an empty string. If Invoke throws, these copies never run
            ' and the caller's variables keep their old values.
            strGatewayResponse = CType(results(1), String)
            ' Index 2 maps to the second ByRef parameter. Adding ByVal parameters to the signature
            ' leaves this index unchanged, but adding another ByRef parameter before it would move
            ' this value to index 3.
            strGatewayApproved = CType(results(2), String)
            ' The return string is read after both ByRef copies, so a caller that only checks the
            ' return value still has its response and approval variables updated.
            Return CType(results(0), String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MethodAPIActionChargeCreditCard_ElectraCashAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strGatewayResponse As String, ByVal strGatewayApproved As String, ByVal strGateway As String, ByVal strGatewayMerchantID As String, ByVal strGatewayAuthKey As String, ByVal strGatewayCustomerName As String, ByVal strGatewayCustomerAddress As String, ByVal strGatewayCustomerCity As String, ByVal strGatewayCustomerState As String, ByVal strGatewayCustomerZipCode As String, ByVal strGatewayCustomerEmail As String, ByVal strGatewayCustomerCountry As String, ByVal strGatewayCustomerSubTotal As String, ByVal strGatewayCustomerTax As String, ByVal strGatewayECAccountNumber As String, ByVal strGatewayECRoutingNumber As String, ByVal strGatewayECBankType As String, ByVal strGatewayCustomerTotal As String, ByVal strGatewayProductID As String)
            ' Forwards every argument unchanged with a Nothing userState. The response and
            ' approval parameters are ByVal here, so they are only sent. Any values the service
            ' returns for them reach the caller through the Results array given to the completed
            ' event, not through these arguments.
            Me.MethodAPIActionChargeCreditCard_ElectraCashAsync(strCompanyAccount, strLogin, strPassword, strGatewayResponse, strGatewayApproved, strGateway, strGatewayMerchantID, strGatewayAuthKey, strGatewayCustomerName, strGatewayCustomerAddress, strGatewayCustomerCity, strGatewayCustomerState, strGatewayCustomerZipCode, strGatewayCustomerEmail, strGatewayCustomerCountry, strGatewayCustomerSubTotal, strGatewayCustomerTax, strGatewayECAccountNumber, strGatewayECRoutingNumber, strGatewayECBankType, strGatewayCustomerTotal, strGatewayProductID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MethodAPIActionChargeCreditCard_ElectraCashAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strGatewayResponse As String, ByVal strGatewayApproved As String, ByVal strGateway As String, ByVal strGatewayMerchantID As String, ByVal strGatewayAuthKey As String, ByVal strGatewayCustomerName As String, ByVal strGatewayCustomerAddress As String, ByVal strGatewayCustomerCity As String, ByVal strGatewayCustomerState As String, ByVal strGatewayCustomerZipCode As String, ByVal strGatewayCustomerEmail As String, ByVal strGatewayCustomerCountry As String, ByVal strGatewayCustomerSubTotal As String, ByVal strGatewayCustomerTax As String, ByVal strGatewayECAccountNumber As String, ByVal strGatewayECRoutingNumber As String, ByVal strGatewayECBankType As String, ByVal strGatewayCustomerTotal As String, ByVal strGatewayProductID As String, ByVal userState As Object)
            ' The callback delegate is created on the first async call of this operation on this
            ' proxy instance and is then reused, so later calls don't build a new delegate. It
            ' must point at the matching private handler below, which raises the typed event.
            If (Me.MethodAPIActionChargeCreditCard_ElectraCashOperationCompleted Is Nothing) Then
                ' AddressOf binds to this instance, so completions of calls started on this proxy
                ' are reported through this proxy's event.
                Me.MethodAPIActionChargeCreditCard_ElectraCashOperationCompleted = AddressOf Me.OnMethodAPIActionChargeCreditCard_ElectraCashOperationCompleted
            End If
            ' InvokeAsync returns at once and the request runs in the background. The callback is
            ' posted back through the synchronization context captured at this call, so in a UI or
            ' ASP.NET page the handler runs on that context. userState reaches the event unchanged
            ' and is the token CancelAsync uses to cancel this one call.
            Me.InvokeAsync("MethodAPIActionChargeCreditCard_ElectraCash", New Object() {strCompanyAccount, strLogin, strPassword, strGatewayResponse, strGatewayApproved, strGateway, strGatewayMerchantID, strGatewayAuthKey, strGatewayCustomerName, strGatewayCustomerAddress, strGatewayCustomerCity, strGatewayCustomerState, strGatewayCustomerZipCode, strGatewayCustomerEmail, strGatewayCustomerCountry, strGatewayCustomerSubTotal, strGatewayCustomerTax, strGatewayECAccountNumber, strGatewayECRoutingNumber, strGatewayECBankType, strGatewayCustomerTotal, strGatewayProductID}, Me.MethodAPIActionChargeCreditCard_ElectraCashOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Takes Object because InvokeAsync expects a SendOrPostCallback, whose single argument is
        ''' Object. The base class passes an InvokeCompletedEventArgs in it.
        ''' </summary>
        Private Sub OnMethodAPIActionChargeCreditCard_ElectraCashOperationCompleted(ByVal arg As Object)
            ' VB's hidden backing field for the event is Nothing when no handler is attached. In
            ' that case the whole completion, including any Error from the request, is discarded
            ' here and nothing reports it.
            If (Not (Me.MethodAPIActionChargeCreditCard_ElectraCashCompletedEvent) Is Nothing) Then
                ' The explicit cast is needed because Option Strict forbids late-bound access to
                ' Results, Error, Cancelled and UserState on an Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is handed to the typed args together with the error,
                ' cancel flag and caller state. Handlers should check Error and Cancelled before
                ' reading the result, because the array only holds a reply when the call
                ' succeeded.
                RaiseEvent MethodAPIActionChargeCreditCard_ElectraCashCompleted(Me, New MethodAPIActionChargeCreditCard_ElectraCashCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIActionChargeCreditCard_ElectraCashV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIActionChargeCreditCard_ElectraCashV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayMerchantID As String, ByVal strGatewayAuthKey As String, ByVal strGatewayCustomerName As String, ByVal strGatewayCustomerAddress As String, ByVal strGatewayCustomerCity As String, ByVal strGatewayCustomerState As String, ByVal strGatewayCustomerZipCode As String, ByVal strGatewayCustomerEmail As String, ByVal strGatewayCustomerCountry As String, ByVal strGatewayCustomerSubTotal As String, ByVal strGatewayCustomerTax As String, ByVal strGatewayECAccountNumber As String, ByVal strGatewayECRoutingNumber As String, ByVal strGatewayECBankType As String, ByVal strGatewayCustomerTotal As String, ByVal strGatewayProductID As String) As String
            ' This variant sends strSessionID fourth in place of the ByRef response and approval
            ' pair. Nothing comes back through parameters, and everything the service reports
            ' arrives in the single returned string. The array order must still match the
            ' signature exactly.
            Dim results() As Object = Me.Invoke("MethodAPIActionChargeCreditCard_ElectraCashV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayMerchantID, strGatewayAuthKey, strGatewayCustomerName, strGatewayCustomerAddress, strGatewayCustomerCity, strGatewayCustomerState, strGatewayCustomerZipCode, strGatewayCustomerEmail, strGatewayCustomerCountry, strGatewayCustomerSubTotal, strGatewayCustomerTax, strGatewayECAccountNumber, strGatewayECRoutingNumber, strGatewayECBankType, strGatewayCustomerTotal, strGatewayProductID})
            ' With no ByRef parameters, element 0 is the only reply part that is read.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MethodAPIActionChargeCreditCard_ElectraCashV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayMerchantID As String, ByVal strGatewayAuthKey As String, ByVal strGatewayCustomerName As String, ByVal strGatewayCustomerAddress As String, ByVal strGatewayCustomerCity As String, ByVal strGatewayCustomerState As String, ByVal strGatewayCustomerZipCode As String, ByVal strGatewayCustomerEmail As String, ByVal strGatewayCustomerCountry As String, ByVal strGatewayCustomerSubTotal As String, ByVal strGatewayCustomerTax As String, ByVal strGatewayECAccountNumber As String, ByVal strGatewayECRoutingNumber As String, ByVal strGatewayECBankType As String, ByVal strGatewayCustomerTotal As String, ByVal strGatewayProductID As String)
            ' Forwards with a Nothing userState. Since nothing is returned through parameters, the
            ' sync and async forms of this operation take exactly the same arguments.
            Me.MethodAPIActionChargeCreditCard_ElectraCashV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayMerchantID, strGatewayAuthKey, strGatewayCustomerName, strGatewayCustomerAddress, strGatewayCustomerCity, strGatewayCustomerState, strGatewayCustomerZipCode, strGatewayCustomerEmail, strGatewayCustomerCountry, strGatewayCustomerSubTotal, strGatewayCustomerTax, strGatewayECAccountNumber, strGatewayECRoutingNumber, strGatewayECBankType, strGatewayCustomerTotal, strGatewayProductID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MethodAPIActionChargeCreditCard_ElectraCashV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayMerchantID As String, ByVal strGatewayAuthKey As String, ByVal strGatewayCustomerName As String, ByVal strGatewayCustomerAddress As String, ByVal strGatewayCustomerCity As String, ByVal strGatewayCustomerState As String, ByVal strGatewayCustomerZipCode As String, ByVal strGatewayCustomerEmail As String, ByVal strGatewayCustomerCountry As String, ByVal strGatewayCustomerSubTotal As String, ByVal strGatewayCustomerTax As String, ByVal strGatewayECAccountNumber As String, ByVal strGatewayECRoutingNumber As String, ByVal strGatewayECBankType As String, ByVal strGatewayCustomerTotal As String, ByVal strGatewayProductID As String, ByVal userState As Object)
            ' This operation has its own callback field and handler, so its completions raise only
            ' its own event and never another operation's.
            If (Me.MethodAPIActionChargeCreditCard_ElectraCashV2OperationCompleted Is Nothing) Then
                ' Assigned once per proxy instance, the first time this async operation is
                ' started.
                Me.MethodAPIActionChargeCreditCard_ElectraCashV2OperationCompleted = AddressOf Me.OnMethodAPIActionChargeCreditCard_ElectraCashV2OperationCompleted
            End If
            ' Same array order as the synchronous V2 call. The callback and userState go to the
            ' base class, which passes both back when the background request finishes, fails or is
            ' cancelled.
            Me.InvokeAsync("MethodAPIActionChargeCreditCard_ElectraCashV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayMerchantID, strGatewayAuthKey, strGatewayCustomerName, strGatewayCustomerAddress, strGatewayCustomerCity, strGatewayCustomerState, strGatewayCustomerZipCode, strGatewayCustomerEmail, strGatewayCustomerCountry, strGatewayCustomerSubTotal, strGatewayCustomerTax, strGatewayECAccountNumber, strGatewayECRoutingNumber, strGatewayECBankType, strGatewayCustomerTotal, strGatewayProductID}, Me.MethodAPIActionChargeCreditCard_ElectraCashV2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured when the call was started, once the base class reports
        ''' completion.
        ''' </summary>
        Private Sub OnMethodAPIActionChargeCreditCard_ElectraCashV2OperationCompleted(ByVal arg As Object)
            ' When nothing is subscribed, the reply string and any error are lost.
            If (Not (Me.MethodAPIActionChargeCreditCard_ElectraCashV2CompletedEvent) Is Nothing) Then
                ' Option Strict requires this cast before the completion fields can be read.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args wrap the raw Results array, and the returned string sits in its
                ' first element. Error and Cancelled should be checked before that element is
                ' used.
                RaiseEvent MethodAPIActionChargeCreditCard_ElectraCashV2Completed(Me, New MethodAPIActionChargeCreditCard_ElectraCashV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIActionChargeCreditCard_PsiGate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIActionChargeCreditCard_PsiGate(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByRef strGatewayResponse As String, ByRef strGatewayApproved As String, ByVal strGateway As String, ByVal strGatewayUserName As String, ByVal strGatewayPassword As String, ByVal strGatewayCustomerName As String, ByVal strGatewayCustomerAddress As String, ByVal strGatewayCustomerCity As String, ByVal strGatewayCustomerState As String, ByVal strGatewayCustomerZipCode As String, ByVal strGatewayCustomerEmail As String, ByVal strGatewayCustomerCountry As String, ByVal strGatewayCustomerCVV As String, ByVal strGatewayCustomerSubTotal As String, ByVal strGatewayCustomerTax As String, ByVal strGatewayCustomerCreditCardNumber As String, ByVal strGatewayCustomerExpiryMonth As String, ByVal strGatewayCustomerExpiryYear As String, ByVal strGatewayCustomerTotal As String) As String
            ' Card variant. Besides the customer fields, the array carries the CVV after country,
            ' and the card number and expiry month and year between tax and total, exactly as in
            ' the signature. Month and year are both Strings, so swapping them would compile and
            ' be sent without complaint. The ByRef response and approval values are sent too.
            Dim results() As Object = Me.Invoke("MethodAPIActionChargeCreditCard_PsiGate", New Object() {strCompanyAccount, strLogin, strPassword, strGatewayResponse, strGatewayApproved, strGateway, strGatewayUserName, strGatewayPassword, strGatewayCustomerName, strGatewayCustomerAddress, strGatewayCustomerCity, strGatewayCustomerState, strGatewayCustomerZipCode, strGatewayCustomerEmail, strGatewayCustomerCountry, strGatewayCustomerCVV, strGatewayCustomerSubTotal, strGatewayCustomerTax, strGatewayCustomerCreditCardNumber, strGatewayCustomerExpiryMonth, strGatewayCustomerExpiryYear, strGatewayCustomerTotal})
            ' Index 1 is the first ByRef parameter, strGatewayResponse. A null reply part becomes
            ' Nothing in the caller's variable.
            strGatewayResponse = CType(results(1), String)
            ' Index 2 is strGatewayApproved. Only ByRef parameters take slots after the return
            ' value, so the card fields do not shift this index.
            strGatewayApproved = CType(results(2), String)
            ' Read after both ByRef copies, so on success all three values are updated before
            ' control returns. A fault throws from Invoke before any of them is touched.
            Return CType(results(0), String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MethodAPIActionChargeCreditCard_PsiGateAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strGatewayResponse As String, ByVal strGatewayApproved As String, ByVal strGateway As String, ByVal strGatewayUserName As String, ByVal strGatewayPassword As String, ByVal strGatewayCustomerName As String, ByVal strGatewayCustomerAddress As String, ByVal strGatewayCustomerCity As String, ByVal strGatewayCustomerState As String, ByVal strGatewayCustomerZipCode As String, ByVal strGatewayCustomerEmail As String, ByVal strGatewayCustomerCountry As String, ByVal strGatewayCustomerCVV As String, ByVal strGatewayCustomerSubTotal As String, ByVal strGatewayCustomerTax As String, ByVal strGatewayCustomerCreditCardNumber As String, ByVal strGatewayCustomerExpiryMonth As String, ByVal strGatewayCustomerExpiryYear As String, ByVal strGatewayCustomerTotal As String)
            ' Forwards with a Nothing userState. The response and approval arguments are ByVal
            ' here, so their returned values appear only in the event's Results array.
            Me.MethodAPIActionChargeCreditCard_PsiGateAsync(strCompanyAccount, strLogin, strPassword, strGatewayResponse, strGatewayApproved, strGateway, strGatewayUserName, strGatewayPassword, strGatewayCustomerName, strGatewayCustomerAddress, strGatewayCustomerCity, strGatewayCustomerState, strGatewayCustomerZipCode, strGatewayCustomerEmail, strGatewayCustomerCountry, strGatewayCustomerCVV, strGatewayCustomerSubTotal, strGatewayCustomerTax, strGatewayCustomerCreditCardNumber, strGatewayCustomerExpiryMonth, strGatewayCustomerExpiryYear, strGatewayCustomerTotal, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MethodAPIActionChargeCreditCard_PsiGateAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strGatewayResponse As String, ByVal strGatewayApproved As String, ByVal strGateway As String, ByVal strGatewayUserName As String, ByVal strGatewayPassword As String, ByVal strGatewayCustomerName As String, ByVal strGatewayCustomerAddress As String, ByVal strGatewayCustomerCity As String, ByVal strGatewayCustomerState As String, ByVal strGatewayCustomerZipCode As String, ByVal strGatewayCustomerEmail As String, ByVal strGatewayCustomerCountry As String, ByVal strGatewayCustomerCVV As String, ByVal strGatewayCustomerSubTotal As String, ByVal strGatewayCustomerTax As String, ByVal strGatewayCustomerCreditCardNumber As String, ByVal strGatewayCustomerExpiryMonth As String, ByVal strGatewayCustomerExpiryYear As String, ByVal strGatewayCustomerTotal As String, ByVal userState As Object)
            ' Uses this operation's own callback field, created lazily on the first async card
            ' charge made through this instance.
            If (Me.MethodAPIActionChargeCreditCard_PsiGateOperationCompleted Is Nothing) Then
                ' Binds the handler to this proxy instance, so the event is raised on the proxy
                ' that started the call.
                Me.MethodAPIActionChargeCreditCard_PsiGateOperationCompleted = AddressOf Me.OnMethodAPIActionChargeCreditCard_PsiGateOperationCompleted
            End If
            ' Parameters are packed in the same order as the synchronous card charge. The call
            ' runs in the background, and userState comes back on the event and can be passed to
            ' CancelAsync to cancel this call.
            Me.InvokeAsync("MethodAPIActionChargeCreditCard_PsiGate", New Object() {strCompanyAccount, strLogin, strPassword, strGatewayResponse, strGatewayApproved, strGateway, strGatewayUserName, strGatewayPassword, strGatewayCustomerName, strGatewayCustomerAddress, strGatewayCustomerCity, strGatewayCustomerState, strGatewayCustomerZipCode, strGatewayCustomerEmail, strGatewayCustomerCountry, strGatewayCustomerCVV, strGatewayCustomerSubTotal, strGatewayCustomerTax, strGatewayCustomerCreditCardNumber, strGatewayCustomerExpiryMonth, strGatewayCustomerExpiryYear, strGatewayCustomerTotal}, Me.MethodAPIActionChargeCreditCard_PsiGateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the async card charge, called through the SendOrPostCallback
        ''' given to InvokeAsync.
        ''' </summary>
        Private Sub OnMethodAPIActionChargeCreditCard_PsiGateOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the gateway reply, including a failure reported in Error, is
            ' not reported anywhere.
            If (Not (Me.MethodAPIActionChargeCreditCard_PsiGateCompletedEvent) Is Nothing) Then
                ' The argument is cast to read the completion fields, which Option Strict would
                ' not allow on a plain Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results here holds the return string first and then the two in/out values, in
                ' signature order, so handlers read the same three values the synchronous form
                ' returns.
                RaiseEvent MethodAPIActionChargeCreditCard_PsiGateCompleted(Me, New MethodAPIActionChargeCreditCard_PsiGateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIActionChargeCreditCard_PsiGateV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function MethodAPIActionChargeCreditCard_PsiGateV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayUserName As String, ByVal strGatewayPassword As String, ByVal strGatewayCustomerName As String, ByVal strGatewayCustomerAddress As String, ByVal strGatewayCustomerCity As String, ByVal strGatewayCustomerState As String, ByVal strGatewayCustomerZipCode As String, ByVal strGatewayCustomerEmail As String, ByVal strGatewayCustomerCountry As String, ByVal strGatewayCustomerCVV As String, ByVal strGatewayCustomerSubTotal As String, ByVal strGatewayCustomerTax As String, ByVal strGatewayCustomerCreditCardNumber As String, ByVal strGatewayCustomerExpiryMonth As String, ByVal strGatewayCustomerExpiryYear As String, ByVal strGatewayCustomerTotal As String) As String
            ' Card V2 form. strSessionID takes the place of the ByRef pair, so the reply is the
            ' returned string alone. The card number, CVV and expiry fields keep the same relative
            ' positions as in the first card operation.
            Dim results() As Object = Me.Invoke("MethodAPIActionChargeCreditCard_PsiGateV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayUserName, strGatewayPassword, strGatewayCustomerName, strGatewayCustomerAddress, strGatewayCustomerCity, strGatewayCustomerState, strGatewayCustomerZipCode, strGatewayCustomerEmail, strGatewayCustomerCountry, strGatewayCustomerCVV, strGatewayCustomerSubTotal, strGatewayCustomerTax, strGatewayCustomerCreditCardNumber, strGatewayCustomerExpiryMonth, strGatewayCustomerExpiryYear, strGatewayCustomerTotal})
            ' Element 0 is the only reply part, because this signature has no ByRef parameters.
            Return CType(results(0), String)
        End Function

        '''<remarks/>
        Public Overloads Sub MethodAPIActionChargeCreditCard_PsiGateV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayUserName As String, ByVal strGatewayPassword As String, ByVal strGatewayCustomerName As String, ByVal strGatewayCustomerAddress As String, ByVal strGatewayCustomerCity As String, ByVal strGatewayCustomerState As String, ByVal strGatewayCustomerZipCode As String, ByVal strGatewayCustomerEmail As String, ByVal strGatewayCustomerCountry As String, ByVal strGatewayCustomerCVV As String, ByVal strGatewayCustomerSubTotal As String, ByVal strGatewayCustomerTax As String, ByVal strGatewayCustomerCreditCardNumber As String, ByVal strGatewayCustomerExpiryMonth As String, ByVal strGatewayCustomerExpiryYear As String, ByVal strGatewayCustomerTotal As String)
            ' Forwards with a Nothing userState, which is the default for callers that don't need
            ' to tell overlapping calls apart or cancel one of them.
            Me.MethodAPIActionChargeCreditCard_PsiGateV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayUserName, strGatewayPassword, strGatewayCustomerName, strGatewayCustomerAddress, strGatewayCustomerCity, strGatewayCustomerState, strGatewayCustomerZipCode, strGatewayCustomerEmail, strGatewayCustomerCountry, strGatewayCustomerCVV, strGatewayCustomerSubTotal, strGatewayCustomerTax, strGatewayCustomerCreditCardNumber, strGatewayCustomerExpiryMonth, strGatewayCustomerExpiryYear, strGatewayCustomerTotal, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub MethodAPIActionChargeCreditCard_PsiGateV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayUserName As String, ByVal strGatewayPassword As String, ByVal strGatewayCustomerName As String, ByVal strGatewayCustomerAddress As String, ByVal strGatewayCustomerCity As String, ByVal strGatewayCustomerState As String, ByVal strGatewayCustomerZipCode As String, ByVal strGatewayCustomerEmail As String, ByVal strGatewayCustomerCountry As String, ByVal strGatewayCustomerCVV As String, ByVal strGatewayCustomerSubTotal As String, ByVal strGatewayCustomerTax As String, ByVal strGatewayCustomerCreditCardNumber As String, ByVal strGatewayCustomerExpiryMonth As String, ByVal strGatewayCustomerExpiryYear As String, ByVal strGatewayCustomerTotal As String, ByVal userState As Object)
            ' This operation's callback field is separate from every other operation's, and it is
            ' created on first use only.
            If (Me.MethodAPIActionChargeCreditCard_PsiGateV2OperationCompleted Is Nothing) Then
                ' Points the callback at this operation's own completion handler below.
                Me.MethodAPIActionChargeCreditCard_PsiGateV2OperationCompleted = AddressOf Me.OnMethodAPIActionChargeCreditCard_PsiGateV2OperationCompleted
            End If
            ' Starts the background request with arguments in signature order. The base class
            ' later invokes the stored callback with the outcome and this userState.
            Me.InvokeAsync("MethodAPIActionChargeCreditCard_PsiGateV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayUserName, strGatewayPassword, strGatewayCustomerName, strGatewayCustomerAddress, strGatewayCustomerCity, strGatewayCustomerState, strGatewayCustomerZipCode, strGatewayCustomerEmail, strGatewayCustomerCountry, strGatewayCustomerCVV, strGatewayCustomerSubTotal, strGatewayCustomerTax, strGatewayCustomerCreditCardNumber, strGatewayCustomerExpiryMonth, strGatewayCustomerExpiryYear, strGatewayCustomerTotal}, Me.MethodAPIActionChargeCreditCard_PsiGateV2OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Handles completion of the async card V2 charge on the context captured at the start of
        ''' the call.
        ''' </summary>
        Private Sub OnMethodAPIActionChargeCreditCard_PsiGateV2OperationCompleted(ByVal arg As Object)
            ' Returns early when no handler is attached, and the result is then discarded.
            If (Not (Me.MethodAPIActionChargeCreditCard_PsiGateV2CompletedEvent) Is Nothing) Then
                ' The cast exposes Results, Error, Cancelled and UserState for the typed args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args carry the single-element Results array, whose first slot is the
                ' returned string when the call succeeded.
                RaiseEvent MethodAPIActionChargeCreditCard_PsiGateV2Completed(Me, New MethodAPIActionChargeCreditCard_PsiGateV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIActionChargePaymentGateway", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIActionChargePaymentGateway(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayUserNameOrMerchantID As String, ByVal strGatewayPasswordOrKey As String, ByVal strGatewayCustomerName As String, ByVal strGatewayCustomerAddress As String, ByVal strGatewayCustomerCity As String, ByVal strGatewayCustomerState As String, ByVal strGatewayCustomerZipCode As String, ByVal strGatewayCustomerEmail As String, ByVal strGatewayCustomerCountry As String, ByVal strGatewayCustomerCVV As String, ByVal strGatewayCustomerSubTotal As String, ByVal strGatewayCustomerTax As String, ByVal strGatewayCustomerCreditCardNumber As String, ByVal strGatewayCustomerExpiryMonth As String, ByVal strGatewayCustomerExpiryYear As String, ByVal strGatewayACHAccountNumber As String, ByVal strGatewayACHRoutingNumber As String, ByVal strGatewayACHProductID As String, ByVal strGatewayCustomerTotal As String, ByVal OverridePostURL As String) As String
            ' General charge with 25 parameters. It carries both the card fields and the ACH
            ' account, routing and product fields, uses combined credential parameters, and ends
            ' with OverridePostURL. Every value is always placed in the array, so the order must
            ' match all 25 positions in the signature. The ACH fields sit between expiry year and
            ' total.
            Dim results() As Object = Me.Invoke("MethodAPIActionChargePaymentGateway", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayUserNameOrMerchantID, strGatewayPasswordOrKey, strGatewayCustomerName, strGatewayCustomerAddress, strGatewayCustomerCity, strGatewayCustomerState, strGatewayCustomerZipCode, strGatewayCustomerEmail, strGatewayCustomerCountry, strGatewayCustomerCVV, strGatewayCustomerSubTotal, strGatewayCustomerTax, strGatewayCustomerCreditCardNumber, strGatewayCustomerExpiryMonth, strGatewayCustomerExpiryYear, strGatewayACHAccountNumber, strGatewayACHRoutingNumber, strGatewayACHProductID, strGatewayCustomerTotal, OverridePostURL})
            ' No ByRef parameters here, so only element 0, the returned string, is read.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MethodAPIActionChargePaymentGatewayAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayUserNameOrMerchantID As String, ByVal strGatewayPasswordOrKey As String, ByVal strGatewayCustomerName As String, ByVal strGatewayCustomerAddress As String, ByVal strGatewayCustomerCity As String, ByVal strGatewayCustomerState As String, ByVal strGatewayCustomerZipCode As String, ByVal strGatewayCustomerEmail As String, ByVal strGatewayCustomerCountry As String, ByVal strGatewayCustomerCVV As String, ByVal strGatewayCustomerSubTotal As String, ByVal strGatewayCustomerTax As String, ByVal strGatewayCustomerCreditCardNumber As String, ByVal strGatewayCustomerExpiryMonth As String, ByVal strGatewayCustomerExpiryYear As String, ByVal strGatewayACHAccountNumber As String, ByVal strGatewayACHRoutingNumber As String, ByVal strGatewayACHProductID As String, ByVal strGatewayCustomerTotal As String, ByVal OverridePostURL As String)
            ' Forwards all 25 arguments unchanged and adds a Nothing userState as the 26th.
            Me.MethodAPIActionChargePaymentGatewayAsync(strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayUserNameOrMerchantID, strGatewayPasswordOrKey, strGatewayCustomerName, strGatewayCustomerAddress, strGatewayCustomerCity, strGatewayCustomerState, strGatewayCustomerZipCode, strGatewayCustomerEmail, strGatewayCustomerCountry, strGatewayCustomerCVV, strGatewayCustomerSubTotal, strGatewayCustomerTax, strGatewayCustomerCreditCardNumber, strGatewayCustomerExpiryMonth, strGatewayCustomerExpiryYear, strGatewayACHAccountNumber, strGatewayACHRoutingNumber, strGatewayACHProductID, strGatewayCustomerTotal, OverridePostURL, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MethodAPIActionChargePaymentGatewayAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayUserNameOrMerchantID As String, ByVal strGatewayPasswordOrKey As String, ByVal strGatewayCustomerName As String, ByVal strGatewayCustomerAddress As String, ByVal strGatewayCustomerCity As String, ByVal strGatewayCustomerState As String, ByVal strGatewayCustomerZipCode As String, ByVal strGatewayCustomerEmail As String, ByVal strGatewayCustomerCountry As String, ByVal strGatewayCustomerCVV As String, ByVal strGatewayCustomerSubTotal As String, ByVal strGatewayCustomerTax As String, ByVal strGatewayCustomerCreditCardNumber As String, ByVal strGatewayCustomerExpiryMonth As String, ByVal strGatewayCustomerExpiryYear As String, ByVal strGatewayACHAccountNumber As String, ByVal strGatewayACHRoutingNumber As String, ByVal strGatewayACHProductID As String, ByVal strGatewayCustomerTotal As String, ByVal OverridePostURL As String, ByVal userState As Object)
            ' Creates this operation's callback on the first async call made through this instance
            ' and keeps it for later calls.
            If (Me.MethodAPIActionChargePaymentGatewayOperationCompleted Is Nothing) Then
                ' Binds the completion to the private handler that raises the general charge
                ' event.
                Me.MethodAPIActionChargePaymentGatewayOperationCompleted = AddressOf Me.OnMethodAPIActionChargePaymentGatewayOperationCompleted
            End If
            ' The array must match the synchronous version's order exactly, with OverridePostURL
            ' last. The callback and userState follow as separate arguments, not as array slots.
            Me.InvokeAsync("MethodAPIActionChargePaymentGateway", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayUserNameOrMerchantID, strGatewayPasswordOrKey, strGatewayCustomerName, strGatewayCustomerAddress, strGatewayCustomerCity, strGatewayCustomerState, strGatewayCustomerZipCode, strGatewayCustomerEmail, strGatewayCustomerCountry, strGatewayCustomerCVV, strGatewayCustomerSubTotal, strGatewayCustomerTax, strGatewayCustomerCreditCardNumber, strGatewayCustomerExpiryMonth, strGatewayCustomerExpiryYear, strGatewayACHAccountNumber, strGatewayACHRoutingNumber, strGatewayACHProductID, strGatewayCustomerTotal, OverridePostURL}, Me.MethodAPIActionChargePaymentGatewayOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called when the async general charge finishes, fails or is cancelled.
        ''' </summary>
        Private Sub OnMethodAPIActionChargePaymentGatewayOperationCompleted(ByVal arg As Object)
            ' If no handler is subscribed, the outcome of the charge, including any error, is not
            ' surfaced.
            If (Not (Me.MethodAPIActionChargePaymentGatewayCompletedEvent) Is Nothing) Then
                ' The cast is required under Option Strict to read the completion fields.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw Results array on. Its first element is the returned string when
                ' Error is Nothing and the call was not cancelled.
                RaiseEvent MethodAPIActionChargePaymentGatewayCompleted(Me, New MethodAPIActionChargePaymentGatewayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIActionRefundCreditCard_ElectraCashV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MethodAPIActionRefundCreditCard_ElectraCashV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strGateway As String, ByVal strGatewayMerchantID As String, ByVal strGatewayAuthKey As String, ByVal strGatewayCustomerTotal As String, ByVal strGatewayOrderID As String) As String
            ' Refund takes only the service credentials, session ID, gateway credentials, the
            ' amount in strGatewayCustomerTotal and strGatewayOrderID, nine parameters in all. No
            ' customer or payment details are sent. It blocks until the reply arrives, and a fault
            ' is thrown to the caller.
            Dim results() As Object = Me.Invoke("MethodAPIActionRefundCreditCard_ElectraCashV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strGateway, strGatewayMerchantID, strGatewayAuthKey, strGatewayCustomerTotal, strGatewayOrderID})
            ' The reply has no ByRef parts, so element 0 holds the whole result, and a null reply
            ' part returns Nothing.
            Return CType(results(0),String)
        End Function
        
    End Class
    
End Namespace
