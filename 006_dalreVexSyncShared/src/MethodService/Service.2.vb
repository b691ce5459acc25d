Option Strict On
Option Explicit On


Namespace MethodService
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event MethodAPIAppointment_CopySeriesCompleted As MethodAPIAppointment_CopySeriesCompletedEventHandler

        '''<remarks/>
        Public Event MethodAPIAppointment_InsertDateCompleted As MethodAPIAppointment_InsertDateCompletedEventHandler

        '''<remarks/>
        Public Event MethodAPICreateMethodTabGroupRoleV2Completed As MethodAPICreateMethodTabGroupRoleV2CompletedEventHandler

        '''<remarks/>
        Public Event MethodAPICreateMethodTabV2Completed As MethodAPICreateMethodTabV2CompletedEventHandler

        '''<remarks/>
        Public Event MethodAPICreateMethodUserV2Completed As MethodAPICreateMethodUserV2CompletedEventHandler

        '''<remarks/>
        Public Event MethodAPIDeleteCompleted As MethodAPIDeleteCompletedEventHandler

        '''<remarks/>
        Public Event MethodAPIDeleteV2Completed As MethodAPIDeleteV2CompletedEventHandler

        '''<remarks/>
        Public Event MethodAPIDeleteMethodTabLinkV2Completed As MethodAPIDeleteMethodTabLinkV2CompletedEventHandler

        '''<remarks/>
        Public Event MethodAPIFieldServiceTimeEntryV2Completed As MethodAPIFieldServiceTimeEntryV2CompletedEventHandler

        '''<remarks/>
        Public Event MethodAPIInsertCompleted As MethodAPIInsertCompletedEventHandler

        '''<remarks/>
        Public Event MethodAPIInsertV2Completed As MethodAPIInsertV2CompletedEventHandler

        '''<remarks/>
        Public Event MethodAPIInsertFileCompleted As MethodAPIInsertFileCompletedEventHandler

        '''<remarks/>
        Public Event MethodAPISelect_DataSetCompleted As MethodAPISelect_DataSetCompletedEventHandler

        '''<remarks/>
        Public Event MethodAPISelect_DataSetV2Completed As MethodAPISelect_DataSetV2CompletedEventHandler

        '''<remarks/>
        Public Event MethodAPISelect_XMLCompleted As MethodAPISelect_XMLCompletedEventHandler

        '''<remarks/>
        Public Event MethodAPISelect_XMLV2Completed As MethodAPISelect_XMLV2CompletedEventHandler

    End Class
    
End Namespace
