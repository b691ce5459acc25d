' Configures a SOAP HTTP client proxy whose endpoint comes from application settings and whose
' default-credential use follows the kind of endpoint. The constructor, the shadowing Url property
' and the shadowing UseDefaultCredentials property share one flag that records whether a caller
' chose the credential setting. Default credentials are switched on automatically only for a local
' file system endpoint. They are switched off again on a move to a non-local endpoint unless a
' caller set them. Completion events are declared for the service's operations.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DalreVexService
    
    Partial Public Class FormServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' False means the current UseDefaultCredentials value was set automatically for a local
        ''' endpoint, so a later Url change may undo it; true means it is left alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.dalreVex_Sync_Shared_DalreVexService_FormServiceService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the line above: assigning through the shadowing property sets the
                ' flag to true, so it is reset here to mark the value as automatic.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting endpoint counts as explicit, so later Url changes never
                ' alter the credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: built with a local endpoint (credentials on, flag false), then given a
                ' non-local address, the proxy turns credentials off; a caller assignment to
                ' UseDefaultCredentials beforehand keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays false.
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
                ' Any caller assignment, even of the current value, protects the setting from the
                ' automatic switch in the Url setter.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event is typed by the delegate named after it plus EventHandler, so adding an
        ''' operation needs both declarations.
        ''' </summary>
        Public Event getDataByRecordKey2Completed As getDataByRecordKey2CompletedEventHandler
        
        Public Event getDeletedRecordKeyByDateRangeCompleted As getDeletedRecordKeyByDateRangeCompletedEventHandler
        
        Public Event getFormList2Completed As getFormList2CompletedEventHandler
        
        Public Event getWebUserListCompleted As getWebUserListCompletedEventHandler
        
        Public Event getFormTemplateCompleted As getFormTemplateCompletedEventHandler
        
        Public Event getDataByRecordKey6Completed As getDataByRecordKey6CompletedEventHandler
        
        Public Event getDataByRecordKey5Completed As getDataByRecordKey5CompletedEventHandler
        
        Public Event submissionDispatch4Completed As submissionDispatch4CompletedEventHandler
        
        Public Event getDataByRecordKey4Completed As getDataByRecordKey4CompletedEventHandler
        
        Public Event submissionDispatch3Completed As submissionDispatch3CompletedEventHandler
        
        Public Event processAutoSynFormDataCompleted As processAutoSynFormDataCompletedEventHandler
        
        Public Event getDataByRecordKey3Completed As getDataByRecordKey3CompletedEventHandler
        
        Public Event getFormCSVDataNewCompleted As getFormCSVDataNewCompletedEventHandler
        
        Public Event submissionDispatch2Completed As submissionDispatch2CompletedEventHandler
        
        Public Event appendLookupTableData2Completed As appendLookupTableData2CompletedEventHandler
        
        Public Event getExcelReportCompleted As getExcelReportCompletedEventHandler
        
        Public Event submissionDispatchCompleted As submissionDispatchCompletedEventHandler
        
        Public Event appendLookupTableData3Completed As appendLookupTableData3CompletedEventHandler
        
        Public Event updateDataSource4ServicesCompleted As updateDataSource4ServicesCompletedEventHandler
        
        Public Event deleteLookupTableData2Completed As deleteLookupTableData2CompletedEventHandler
        
        Public Event registerPushNotificationCompleted As registerPushNotificationCompletedEventHandler
        
        Public Event getGPSTrackingPointsCompleted As getGPSTrackingPointsCompletedEventHandler
        
    End Class
    
End Namespace
