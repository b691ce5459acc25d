Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MethodService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private MethodAPIActionChargeCreditCard_ElectraCashOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIActionChargeCreditCard_ElectraCashV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIActionChargeCreditCard_PsiGateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIActionChargeCreditCard_PsiGateV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIActionChargePaymentGatewayOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIActionRefundCreditCard_ElectraCashV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIActionRefundCreditCard_PsiGateV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIActionRefundPaymentGatewayOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIActionSendEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIActionSendEmailV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIActionSendEmailV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIActionSendToDesktopOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIActionSendToDesktopV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIQBOPushAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIGetCSSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIGetScreenURLV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIGetScreenURLV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIGetScreenURLV4OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPISmartVaultEnumerateDocumentsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPICreateFieldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPICreateFieldV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPICreateMethodAccountV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPICreateMethodAccountV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPICreateTableOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPICreateTableV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIFieldListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIFieldListV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPITableListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPITableListV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIAppointment_CopySeriesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIAppointment_InsertDateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPICreateMethodTabGroupRoleV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPICreateMethodTabV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPICreateMethodUserV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIDeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIDeleteV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIDeleteMethodTabLinkV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIFieldServiceTimeEntryV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIInsertOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIInsertV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIInsertFileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPISelect_DataSetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPISelect_DataSetV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPISelect_XMLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPISelect_XMLV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIUpdateV2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MethodAPIUpdateFileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.dalreVex_Sync_Shared_MethodService_Service
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event MethodAPIActionChargeCreditCard_ElectraCashCompleted As MethodAPIActionChargeCreditCard_ElectraCashCompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIActionChargeCreditCard_ElectraCashV2Completed As MethodAPIActionChargeCreditCard_ElectraCashV2CompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIActionChargeCreditCard_PsiGateCompleted As MethodAPIActionChargeCreditCard_PsiGateCompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIActionChargeCreditCard_PsiGateV2Completed As MethodAPIActionChargeCreditCard_PsiGateV2CompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIActionChargePaymentGatewayCompleted As MethodAPIActionChargePaymentGatewayCompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIActionRefundCreditCard_ElectraCashV2Completed As MethodAPIActionRefundCreditCard_ElectraCashV2CompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIActionRefundCreditCard_PsiGateV2Completed As MethodAPIActionRefundCreditCard_PsiGateV2CompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIActionRefundPaymentGatewayCompleted As MethodAPIActionRefundPaymentGatewayCompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIActionSendEmailCompleted As MethodAPIActionSendEmailCompletedEventHandler
        
    End Class
    
End Namespace
