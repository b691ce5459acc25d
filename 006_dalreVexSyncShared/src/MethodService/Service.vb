Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MethodService
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event MethodAPIActionSendEmailV2Completed As MethodAPIActionSendEmailV2CompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIActionSendEmailV3Completed As MethodAPIActionSendEmailV3CompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIActionSendToDesktopCompleted As MethodAPIActionSendToDesktopCompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIActionSendToDesktopV2Completed As MethodAPIActionSendToDesktopV2CompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIQBOPushAllCompleted As MethodAPIQBOPushAllCompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIGetCSSCompleted As MethodAPIGetCSSCompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIGetScreenURLV2Completed As MethodAPIGetScreenURLV2CompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIGetScreenURLV3Completed As MethodAPIGetScreenURLV3CompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIGetScreenURLV4Completed As MethodAPIGetScreenURLV4CompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPISmartVaultEnumerateDocumentsCompleted As MethodAPISmartVaultEnumerateDocumentsCompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPICreateFieldCompleted As MethodAPICreateFieldCompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPICreateFieldV2Completed As MethodAPICreateFieldV2CompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPICreateMethodAccountV2Completed As MethodAPICreateMethodAccountV2CompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPICreateMethodAccountV3Completed As MethodAPICreateMethodAccountV3CompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPICreateTableCompleted As MethodAPICreateTableCompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPICreateTableV2Completed As MethodAPICreateTableV2CompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIFieldListCompleted As MethodAPIFieldListCompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPIFieldListV2Completed As MethodAPIFieldListV2CompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPITableListCompleted As MethodAPITableListCompletedEventHandler
        
        '''<remarks/>
        Public Event MethodAPITableListV2Completed As MethodAPITableListV2CompletedEventHandler
        
    End Class
    
End Namespace
