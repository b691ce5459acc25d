' Declares a SOAP-over-HTTP client for a form service. The class inherits SoapHttpClientProtocol,
' which supplies the Url, Timeout, Credentials, Invoke, BeginInvoke and InvokeAsync machinery that
' turns calls into SOAP messages. The WebServiceBinding attribute names the binding
' FormServicePortBinding and its XML namespace, which SOAP method attributes refer to by name.
' Every private field holds a SendOrPostCallback, the completion-delegate type that InvokeAsync
' accepts, and every public event is named for an operation plus Completed. Option Strict Off lets
' all code in this file use implicit narrowing conversions and late binding, while Option Explicit
' On still requires each variable to be declared.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DalreVexService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="FormServicePortBinding", [Namespace]:="services.wss.portal.dalrevex.melvaria.com")>  _
    Partial Public Class FormServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' A SendOrPostCallback takes one Object argument and returns nothing. The base class's
        ''' InvokeAsync accepts one as the routine to run when an asynchronous call finishes, and
        ''' hands it an InvokeCompletedEventArgs typed as Object. Like every field of this type
        ''' here, it holds Nothing until something assigns it.
        ''' </summary>
        Private getDataByRecordKey2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Each operation name has a field of its own, so no two operations share a completion
        ''' routine. getDeletedRecordKeyByDateRange and getRecordKeyByDateRange share a stem but
        ''' remain separate fields.
        ''' </summary>
        Private getDeletedRecordKeyByDateRangeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Numeric suffixes are part of the identifier, not an index. getFormList2 here and
        ''' getFormList further down are separate slots, and there is no array or collection to loop
        ''' over them.
        ''' </summary>
        Private getFormList2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWebUserListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormTemplateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Declaration order carries no meaning. getDataByRecordKey6 comes before 5, 4 and 3, and
        ''' the plain getDataByRecordKey sits much further down, so find a slot by its full name,
        ''' not by its position.
        ''' </summary>
        Private getDataByRecordKey6OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDataByRecordKey5OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The submissionDispatch names run 4, 3, 2 and then the unsuffixed one, with other fields
        ''' in between. A new variant needs only a new, uniquely named field, since nothing in this
        ''' declaration counts or indexes them.
        ''' </summary>
        Private submissionDispatch4OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDataByRecordKey4OperationCompleted As System.Threading.SendOrPostCallback
        
        Private submissionDispatch3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private processAutoSynFormDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDataByRecordKey3OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' New is also only part of the identifier. getFormCSVDataNew and getIncompleteFormCSVData
        ''' below keep separate callbacks, as do getFormDataNew and validateFormDataInfoNew and
        ''' their unsuffixed counterparts.
        ''' </summary>
        Private getFormCSVDataNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private submissionDispatch2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private appendLookupTableData2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getExcelReportOperationCompleted As System.Threading.SendOrPostCallback
        
        Private submissionDispatchOperationCompleted As System.Threading.SendOrPostCallback
        
        Private appendLookupTableData3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private updateDataSource4ServicesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteLookupTableData2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private registerPushNotificationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getGPSTrackingPointsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' From this field to the last, the fields appear in the same order as the public events
        ''' below. Each field pairs with the event that adds Completed to the same operation name,
        ''' so one can be found from the other by position.
        ''' </summary>
        Private getDispatchCompletedListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getMobileUnitsByWsidOperationCompleted As System.Threading.SendOrPostCallback
        
        Private dropWSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormUnReadCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getRecordKeyByDateRangeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Three related names exist: updateSynRecordStateFinish, updateSynRecordStateFinish1 and
        ''' updateSynRecordStateFinish1Xl. Each has its own field and its own event, so a search on
        ''' the shortest name also matches the other two.
        ''' </summary>
        Private updateSynRecordStateFinish1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAccountUsersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getLookupUseFormInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getExcelReport2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteDataSourceContent4ServicesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private validateFormDataInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteReqIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAccountsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private updateSynRecordStateFinishOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' listDispatch2 and listDispatch3 are declared here, and the unsuffixed listDispatch
        ''' appears much later. Each of the three has its own field and its own event.
        ''' </summary>
        Private listDispatch2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private checkAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private listDispatch3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAccountInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The operation name itself ends in Completed, so this field reads
        ''' downloadViewDataCompleted followed by OperationCompleted. The matching event further
        ''' down ends in CompletedCompleted for the same reason.
        ''' </summary>
        Private downloadViewDataCompletedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProjectKeyByWsIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProjectFormsInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getGMapsInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Together with the earlier fields, getDataByRecordKey has the plain name plus suffixes 2
        ''' through 9. That makes nine slots, each declared once, here in the order 9, 8, 7.
        ''' </summary>
        Private getDataByRecordKey9OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDataByRecordKey8OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDataByRecordKey7OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormDataWithDateRangeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private markFormUnReadDataAsReadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormDataTypesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' getFormDataInfo4Xl and getFormDataInfo4NES are distinct from getFormDataInfo4. The
        ''' getFormDataInfo stem has seven fields in all: the plain name, 1, 2, 3, 4, 4Xl and 4NES.
        ''' </summary>
        Private getFormDataInfo4XlOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteData2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getLookupTableListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDispatchStatusByRecordKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProjectFormByAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getIncompleteFormCSVDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private addWebServiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProjectsInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteDataByRecordKey2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The record-key range fields form three families: by date, by received date and by edited
        ''' date. Each has a plain, a 2 and a 3 name, for nine fields in all, and
        ''' getDeletedRecordKeyByDateRange stands apart with no suffixed variants.
        ''' </summary>
        Private getRecordKeyByReceivedDateRange3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProjectFormNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getRecordKeyByReceivedDateRange2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getPageSettingsInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Xl follows the number when both appear. getFormHeader1Xl and getFormHeader2Xl sit beside
        ''' getFormHeader1, getFormHeader2, the plain getFormHeader and getFormHeader4NES, six
        ''' header fields in all.
        ''' </summary>
        Private getFormHeader1XlOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormHeader4NESOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getMobileUnitsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProjectList4NESOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDataByRecordKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the same doubling as with downloadViewDataCompleted. The part before
        ''' OperationCompleted is downloadDispatchCompleted, so the matching event ends in
        ''' CompletedCompleted.
        ''' </summary>
        Private downloadDispatchCompletedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The lookup-table fields come in add, append, update, delete and get families. Add,
        ''' append and update each have three names (plain, 2, 3), while delete and get each have
        ''' two (plain, 2).
        ''' </summary>
        Private addLookupTableData2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private addLookupTableData3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getUnReadDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private testWSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getLookupDataItem4ServicesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDataSource4ServicesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAccountChangeDateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' dispatchSubmission reverses the word order of submissionDispatch and is its own slot.
        ''' submissionData is a third stem, so all three are separate fields.
        ''' </summary>
        Private dispatchSubmissionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteLookupTableDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private makeFormPublicOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWssURLXlOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteDataByRecordKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getRecordKeyByReceivedDateRangeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The getPdfReport names form two groups: getPdfReport with 2, 3 and 4, and
        ''' getPdfReport4NES with 2 and 3. getPdfReport4NES2 belongs to the second group even though
        ''' it begins with getPdfReport4. getPdfReportByAsyncExec and getExcelPDFReport are further
        ''' separate names.
        ''' </summary>
        Private getPdfReport4OperationCompleted As System.Threading.SendOrPostCallback
        
        Private unRegisterPushNotificationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getIncompleteRecordCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormHeader2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormHeader1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completed sits in the middle of this operation name, so its event is
        ''' getViewDataCompletedListCompleted. A search for CompletedCompleted misses this one,
        ''' unlike the two download names.
        ''' </summary>
        Private getViewDataCompletedListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getPdfReport2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getPdfReport3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAccountMobilesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormHeaderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getLookupTableData2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getGPSTrackingPointsByMobileNumberOperationCompleted As System.Threading.SendOrPostCallback
        
        Private appendLookupTableDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The getUnReadData variants appear as the plain name, then 2, 4 and 3. Nearby names that
        ''' mention UnRead, such as getFormUnReadCount and the two mark-as-read names, have their
        ''' own fields.
        ''' </summary>
        Private getUnReadData2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getUnReadData4OperationCompleted As System.Threading.SendOrPostCallback
        
        Private checkValidWebserviceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getGPSTrackingPoints2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormList4NESOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getUnReadData3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getRecordKeyByEditedDateRangeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteSubmittedDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWssURLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProjectListXlOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormDataInfo4NESOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getExcelPDFReportOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getPdfReport4NES2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getPdfReport4NES3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getMobileUnitInfoByKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getLookupDataInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormHeader2XlOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getReportTemplatesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getUsersInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getLookupVersionsInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getResellerInfoByKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWsIDList2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private makeFormDraftOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The capital A is kept as the name stands. Visual Basic identifiers are case-insensitive,
        ''' so another member spelled authenticateOperationCompleted in this class would be a
        ''' duplicate declaration, not a second field.
        ''' </summary>
        Private AuthenticateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSMSKeyListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormsInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormTemplate2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormDataNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private updateDispatchStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getNoticesInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getRecordKeyByDateRange2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getRecordKeyByDateRange3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private createNewAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' getWsIDList3 sits apart from getWsIDList2 and the plain getWsIDList, with unrelated
        ''' fields between them. All three still follow the same one-field-per-name pattern.
        ''' </summary>
        Private getWsIDList3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getLookupTablesInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormRecordCountWithDateRangeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getRecordKeyByEditedDateRange3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getLogoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getRecordKeyByEditedDateRange2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteAllDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private listDispatchOperationCompleted As System.Threading.SendOrPostCallback
        
        Private autoDeleteFormDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private validateFormDataInfoNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDispatchListByAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getLookupTableDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private updateLookupTableData3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWssByProjectFormOperationCompleted As System.Threading.SendOrPostCallback
        
        Private updateLookupTableData2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormRecordCount2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This name uses Track, not Tracking, so a search for GPSTracking skips it. The
        ''' GPSTracking stem has four fields: the plain name, 2, ByMobileNumber and ByMobileNumber2.
        ''' </summary>
        Private getGPSTrackPointsInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private updateSynRecordStateFinish1XlOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getMobileUnitsInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormDeploysInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormDataWithDateRange2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProjectMobilesInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWssListByAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormKeyByWsIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private updateLookupTableDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWsIDListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getIsUseAutoSynFormDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getAccountInfoByKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private checkAccountNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getPdfReport4NESOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getPdfReportOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getWebServiceInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' getFormDataRange3 and getFormDataRange4 have no plain or 2 variant among these fields.
        ''' getFormDataWithDateRange and getFormDataWithDateRange2 are a separate stem with
        ''' different wording.
        ''' </summary>
        Private getFormDataRange3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getGPSTrackingPointsByMobileNumber2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormDataRange4OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormDataInfo1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private addLookupTableDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private deleteDispatchOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormDataInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private checkWebUserUnPwOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDispatchCompletedList2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getDispatchCompletedList3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private submissionDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormDataInfo2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormDataInfo3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getFormDataInfo4OperationCompleted As System.Threading.SendOrPostCallback
        
        Private getPdfReportByAsyncExecOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getProjectListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private addFormToProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the last field, and it pairs with the last event of the class.
        ''' </summary>
        Private markUnReadDataAsReadOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' In Visual Basic, an Event declared with a delegate type gets a hidden backing field
        ''' named getDispatchCompletedListCompletedEvent, so no other member of this class may take
        ''' that name. The handler type getDispatchCompletedListCompletedEventHandler fixes the
        ''' parameters every subscriber must accept.
        ''' </summary>
        Public Event getDispatchCompletedListCompleted As getDispatchCompletedListCompletedEventHandler
        
        ''' <summary>
        ''' Consumers attach a handler with AddHandler, or with a WithEvents variable of this class
        ''' and a Handles clause. Each attachment adds one entry to the event's delegate list, so
        ''' attaching the same handler twice runs it twice.
        ''' </summary>
        Public Event getMobileUnitsByWsidCompleted As getMobileUnitsByWsidCompletedEventHandler
        
        ''' <summary>
        ''' RaiseEvent on an event with no handlers attached does nothing in Visual Basic.
        ''' Subscribing to dropWSCompleted is therefore optional for code that does not need to
        ''' react to it.
        ''' </summary>
        Public Event dropWSCompleted As dropWSCompletedEventHandler
        
        Public Event getFormUnReadCountCompleted As getFormUnReadCountCompletedEventHandler
        
        ''' <summary>
        ''' Attached handlers run one after another, in the order they were attached, on the thread
        ''' that raises the event. An exception thrown by one handler propagates to the raiser, and
        ''' the handlers after it are not called.
        ''' </summary>
        Public Event getRecordKeyByDateRangeCompleted As getRecordKeyByDateRangeCompletedEventHandler
        
        Public Event updateSynRecordStateFinish1Completed As updateSynRecordStateFinish1CompletedEventHandler
        
        ''' <summary>
        ''' The event's delegate list holds a reference to each handler's target object, so a
        ''' subscriber stays reachable for as long as this client instance does. RemoveHandler
        ''' detaches it.
        ''' </summary>
        Public Event getAccountUsersCompleted As getAccountUsersCompletedEventHandler
        
        Public Event getLookupUseFormInfoCompleted As getLookupUseFormInfoCompletedEventHandler
        
        Public Event getExcelReport2Completed As getExcelReport2CompletedEventHandler
        
        Public Event deleteDataSourceContent4ServicesCompleted As deleteDataSourceContent4ServicesCompletedEventHandler
        
        Public Event validateFormDataInfoCompleted As validateFormDataInfoCompletedEventHandler
        
        Public Event deleteReqIDCompleted As deleteReqIDCompletedEventHandler
        
        Public Event getAccountsCompleted As getAccountsCompletedEventHandler
        
        Public Event updateSynRecordStateFinishCompleted As updateSynRecordStateFinishCompletedEventHandler
        
        Public Event listDispatch2Completed As listDispatch2CompletedEventHandler
        
        Public Event checkAccountCompleted As checkAccountCompletedEventHandler
        
        Public Event listDispatch3Completed As listDispatch3CompletedEventHandler
        
        Public Event getAccountInfoCompleted As getAccountInfoCompletedEventHandler
        
        ''' <summary>
        ''' A Handles clause must name this full doubled identifier. Naming
        ''' downloadViewDataCompleted alone matches no event of this class and fails to compile.
        ''' </summary>
        Public Event downloadViewDataCompletedCompleted As downloadViewDataCompletedCompletedEventHandler
        
        Public Event getProjectKeyByWsIDCompleted As getProjectKeyByWsIDCompletedEventHandler
        
        Public Event getProjectFormsInfoCompleted As getProjectFormsInfoCompletedEventHandler
        
        Public Event getGMapsInfoCompleted As getGMapsInfoCompletedEventHandler
        
        ''' <summary>
        ''' The events keep the field order, so getDataByRecordKey9Completed, 8 and 7 appear here in
        ''' that descending sequence. Each matches the field of the same stem.
        ''' </summary>
        Public Event getDataByRecordKey9Completed As getDataByRecordKey9CompletedEventHandler
        
        Public Event getDataByRecordKey8Completed As getDataByRecordKey8CompletedEventHandler
        
        Public Event getDataByRecordKey7Completed As getDataByRecordKey7CompletedEventHandler
        
        Public Event getFormDataWithDateRangeCompleted As getFormDataWithDateRangeCompletedEventHandler
        
        Public Event markFormUnReadDataAsReadCompleted As markFormUnReadDataAsReadCompletedEventHandler
        
        Public Event getFormDataTypesCompleted As getFormDataTypesCompletedEventHandler
        
        Public Event getFormDataInfo4XlCompleted As getFormDataInfo4XlCompletedEventHandler
        
        Public Event deleteData2Completed As deleteData2CompletedEventHandler
        
        Public Event getLookupTableListCompleted As getLookupTableListCompletedEventHandler
        
        Public Event getDispatchStatusByRecordKeyCompleted As getDispatchStatusByRecordKeyCompletedEventHandler
        
        Public Event getProjectFormByAccountCompleted As getProjectFormByAccountCompletedEventHandler
        
        Public Event getIncompleteFormCSVDataCompleted As getIncompleteFormCSVDataCompletedEventHandler
        
        Public Event addWebServiceCompleted As addWebServiceCompletedEventHandler
        
        Public Event getProjectsInfoCompleted As getProjectsInfoCompletedEventHandler
        
        Public Event deleteDataByRecordKey2Completed As deleteDataByRecordKey2CompletedEventHandler
        
        Public Event getRecordKeyByReceivedDateRange3Completed As getRecordKeyByReceivedDateRange3CompletedEventHandler
        
        Public Event getProjectFormNameCompleted As getProjectFormNameCompletedEventHandler
        
        Public Event getRecordKeyByReceivedDateRange2Completed As getRecordKeyByReceivedDateRange2CompletedEventHandler
        
        Public Event getPageSettingsInfoCompleted As getPageSettingsInfoCompletedEventHandler
        
        Public Event getFormHeader1XlCompleted As getFormHeader1XlCompletedEventHandler
        
        Public Event getFormHeader4NESCompleted As getFormHeader4NESCompletedEventHandler
        
        Public Event getMobileUnitsCompleted As getMobileUnitsCompletedEventHandler
        
        Public Event getProjectList4NESCompleted As getProjectList4NESCompletedEventHandler
        
        Public Event getDataByRecordKeyCompleted As getDataByRecordKeyCompletedEventHandler
        
        ''' <summary>
        ''' Like downloadViewDataCompletedCompleted, this event name is an operation name ending in
        ''' Completed with the event suffix added once more.
        ''' </summary>
        Public Event downloadDispatchCompletedCompleted As downloadDispatchCompletedCompletedEventHandler
        
        Public Event addLookupTableData2Completed As addLookupTableData2CompletedEventHandler
        
        Public Event addLookupTableData3Completed As addLookupTableData3CompletedEventHandler
        
        Public Event getUnReadDataCompleted As getUnReadDataCompletedEventHandler
        
        Public Event testWSCompleted As testWSCompletedEventHandler
        
        Public Event getLookupDataItem4ServicesCompleted As getLookupDataItem4ServicesCompletedEventHandler
        
        Public Event getDataSource4ServicesCompleted As getDataSource4ServicesCompletedEventHandler
        
        Public Event getAccountChangeDateCompleted As getAccountChangeDateCompletedEventHandler
        
        Public Event dispatchSubmissionCompleted As dispatchSubmissionCompletedEventHandler
        
        Public Event deleteLookupTableDataCompleted As deleteLookupTableDataCompletedEventHandler
        
        Public Event makeFormPublicCompleted As makeFormPublicCompletedEventHandler
        
        Public Event getWssURLXlCompleted As getWssURLXlCompletedEventHandler
        
        Public Event deleteDataByRecordKeyCompleted As deleteDataByRecordKeyCompletedEventHandler
        
        Public Event getRecordKeyByReceivedDateRangeCompleted As getRecordKeyByReceivedDateRangeCompletedEventHandler
        
        Public Event getPdfReport4Completed As getPdfReport4CompletedEventHandler
        
        Public Event unRegisterPushNotificationCompleted As unRegisterPushNotificationCompletedEventHandler
        
        Public Event getIncompleteRecordCountCompleted As getIncompleteRecordCountCompletedEventHandler
        
        Public Event getFormHeader2Completed As getFormHeader2CompletedEventHandler
        
        Public Event getFormHeader1Completed As getFormHeader1CompletedEventHandler
        
        Public Event getViewDataCompletedListCompleted As getViewDataCompletedListCompletedEventHandler
        
        Public Event getPdfReport2Completed As getPdfReport2CompletedEventHandler
        
        Public Event getPdfReport3Completed As getPdfReport3CompletedEventHandler
        
        Public Event getAccountMobilesCompleted As getAccountMobilesCompletedEventHandler
        
        Public Event getFormHeaderCompleted As getFormHeaderCompletedEventHandler
        
        Public Event getLookupTableData2Completed As getLookupTableData2CompletedEventHandler
        
        Public Event getGPSTrackingPointsByMobileNumberCompleted As getGPSTrackingPointsByMobileNumberCompletedEventHandler
        
        Public Event appendLookupTableDataCompleted As appendLookupTableDataCompletedEventHandler
        
        Public Event getUnReadData2Completed As getUnReadData2CompletedEventHandler
        
        Public Event getUnReadData4Completed As getUnReadData4CompletedEventHandler
        
        Public Event checkValidWebserviceCompleted As checkValidWebserviceCompletedEventHandler
        
        Public Event getGPSTrackingPoints2Completed As getGPSTrackingPoints2CompletedEventHandler
        
        Public Event getFormList4NESCompleted As getFormList4NESCompletedEventHandler
        
        Public Event getUnReadData3Completed As getUnReadData3CompletedEventHandler
        
        Public Event getRecordKeyByEditedDateRangeCompleted As getRecordKeyByEditedDateRangeCompletedEventHandler
        
        Public Event deleteSubmittedDataCompleted As deleteSubmittedDataCompletedEventHandler
        
        Public Event getWssURLCompleted As getWssURLCompletedEventHandler
        
        Public Event getProjectListXlCompleted As getProjectListXlCompletedEventHandler
        
        Public Event getFormDataInfo4NESCompleted As getFormDataInfo4NESCompletedEventHandler
        
        Public Event getExcelPDFReportCompleted As getExcelPDFReportCompletedEventHandler
        
        Public Event getPdfReport4NES2Completed As getPdfReport4NES2CompletedEventHandler
        
        Public Event getPdfReport4NES3Completed As getPdfReport4NES3CompletedEventHandler
        
        Public Event getMobileUnitInfoByKeyCompleted As getMobileUnitInfoByKeyCompletedEventHandler
        
        Public Event getLookupDataInfoCompleted As getLookupDataInfoCompletedEventHandler
        
        Public Event getFormHeader2XlCompleted As getFormHeader2XlCompletedEventHandler
        
        Public Event getReportTemplatesCompleted As getReportTemplatesCompletedEventHandler
        
        Public Event getUsersInfoCompleted As getUsersInfoCompletedEventHandler
        
        Public Event getLookupVersionsInfoCompleted As getLookupVersionsInfoCompletedEventHandler
        
        Public Event getResellerInfoByKeyCompleted As getResellerInfoByKeyCompletedEventHandler
        
        Public Event getWsIDList2Completed As getWsIDList2CompletedEventHandler
        
        Public Event makeFormDraftCompleted As makeFormDraftCompletedEventHandler
        
        ''' <summary>
        ''' A Handles clause or AddHandler statement may spell this authenticateCompleted and still
        ''' bind, because Visual Basic resolves names without regard to case. The declared casing is
        ''' only what appears in listings and IntelliSense.
        ''' </summary>
        Public Event AuthenticateCompleted As AuthenticateCompletedEventHandler
        
        Public Event getSMSKeyListCompleted As getSMSKeyListCompletedEventHandler
        
        Public Event getFormsInfoCompleted As getFormsInfoCompletedEventHandler
        
        Public Event getFormTemplate2Completed As getFormTemplate2CompletedEventHandler
        
        Public Event getFormDataNewCompleted As getFormDataNewCompletedEventHandler
        
        Public Event updateDispatchStatusCompleted As updateDispatchStatusCompletedEventHandler
        
        Public Event getNoticesInfoCompleted As getNoticesInfoCompletedEventHandler
        
        Public Event getRecordKeyByDateRange2Completed As getRecordKeyByDateRange2CompletedEventHandler
        
        Public Event getRecordKeyByDateRange3Completed As getRecordKeyByDateRange3CompletedEventHandler
        
        Public Event createNewAccountCompleted As createNewAccountCompletedEventHandler
        
        Public Event getWsIDList3Completed As getWsIDList3CompletedEventHandler
        
        Public Event getLookupTablesInfoCompleted As getLookupTablesInfoCompletedEventHandler
        
        Public Event getFormRecordCountWithDateRangeCompleted As getFormRecordCountWithDateRangeCompletedEventHandler
        
        ''' <summary>
        ''' The edited-date events appear as the plain name, then 3, then 2, following the field
        ''' order rather than the suffix order.
        ''' </summary>
        Public Event getRecordKeyByEditedDateRange3Completed As getRecordKeyByEditedDateRange3CompletedEventHandler
        
        Public Event getLogoCompleted As getLogoCompletedEventHandler
        
        Public Event getRecordKeyByEditedDateRange2Completed As getRecordKeyByEditedDateRange2CompletedEventHandler
        
        Public Event deleteAllDataCompleted As deleteAllDataCompletedEventHandler
        
        ''' <summary>
        ''' listDispatchCompleted, listDispatch2Completed and listDispatch3Completed are three
        ''' separate events. A handler attached to one is not attached to the others.
        ''' </summary>
        Public Event listDispatchCompleted As listDispatchCompletedEventHandler
        
        Public Event autoDeleteFormDataCompleted As autoDeleteFormDataCompletedEventHandler
        
        Public Event validateFormDataInfoNewCompleted As validateFormDataInfoNewCompletedEventHandler
        
        Public Event getDispatchListByAccountCompleted As getDispatchListByAccountCompletedEventHandler
        
        Public Event getLookupTableDataCompleted As getLookupTableDataCompletedEventHandler
        
        Public Event updateLookupTableData3Completed As updateLookupTableData3CompletedEventHandler
        
        Public Event getWssByProjectFormCompleted As getWssByProjectFormCompletedEventHandler
        
        Public Event updateLookupTableData2Completed As updateLookupTableData2CompletedEventHandler
        
        Public Event getFormRecordCount2Completed As getFormRecordCount2CompletedEventHandler
        
        Public Event getGPSTrackPointsInfoCompleted As getGPSTrackPointsInfoCompletedEventHandler
        
        ''' <summary>
        ''' This event pairs with updateSynRecordStateFinish1XlOperationCompleted. Its handler type
        ''' name follows the same rule as every event here: the event name plus EventHandler.
        ''' </summary>
        Public Event updateSynRecordStateFinish1XlCompleted As updateSynRecordStateFinish1XlCompletedEventHandler
        
        Public Event getMobileUnitsInfoCompleted As getMobileUnitsInfoCompletedEventHandler
        
        Public Event getFormDeploysInfoCompleted As getFormDeploysInfoCompletedEventHandler
        
        Public Event getFormDataWithDateRange2Completed As getFormDataWithDateRange2CompletedEventHandler
        
        Public Event getProjectMobilesInfoCompleted As getProjectMobilesInfoCompletedEventHandler
        
        Public Event getWssListByAccountCompleted As getWssListByAccountCompletedEventHandler
        
        Public Event getFormKeyByWsIDCompleted As getFormKeyByWsIDCompletedEventHandler
        
        Public Event updateLookupTableDataCompleted As updateLookupTableDataCompletedEventHandler
        
        Public Event getWsIDListCompleted As getWsIDListCompletedEventHandler
        
        Public Event getIsUseAutoSynFormDataCompleted As getIsUseAutoSynFormDataCompletedEventHandler
        
        Public Event getAccountInfoByKeyCompleted As getAccountInfoByKeyCompletedEventHandler
        
        Public Event checkAccountNameCompleted As checkAccountNameCompletedEventHandler
        
        Public Event getPdfReport4NESCompleted As getPdfReport4NESCompletedEventHandler
        
        Public Event getPdfReportCompleted As getPdfReportCompletedEventHandler
        
        Public Event getWebServiceInfoCompleted As getWebServiceInfoCompletedEventHandler
        
        Public Event deleteDataCompleted As deleteDataCompletedEventHandler
        
        Public Event getFormDataRange3Completed As getFormDataRange3CompletedEventHandler
        
        Public Event getGPSTrackingPointsByMobileNumber2Completed As getGPSTrackingPointsByMobileNumber2CompletedEventHandler
        
        Public Event getFormDataRange4Completed As getFormDataRange4CompletedEventHandler
        
        Public Event getFormDataInfo1Completed As getFormDataInfo1CompletedEventHandler
        
        Public Event addLookupTableDataCompleted As addLookupTableDataCompletedEventHandler
        
        Public Event deleteDispatchCompleted As deleteDispatchCompletedEventHandler
        
        Public Event getFormDataInfoCompleted As getFormDataInfoCompletedEventHandler
        
        Public Event checkWebUserUnPwCompleted As checkWebUserUnPwCompletedEventHandler
        
        Public Event getDispatchCompletedList2Completed As getDispatchCompletedList2CompletedEventHandler
        
        Public Event getDispatchCompletedList3Completed As getDispatchCompletedList3CompletedEventHandler
        
        Public Event submissionDataCompleted As submissionDataCompletedEventHandler
        
        Public Event getFormDataInfo2Completed As getFormDataInfo2CompletedEventHandler
        
        Public Event getFormDataInfo3Completed As getFormDataInfo3CompletedEventHandler
        
        Public Event getFormListCompleted As getFormListCompletedEventHandler
        
        Public Event getFormDataInfo4Completed As getFormDataInfo4CompletedEventHandler
        
        ''' <summary>
        ''' Despite its name, this event is declared exactly like the others. A handler runs on
        ''' whichever thread raises it, just as for any other event in this class.
        ''' </summary>
        Public Event getPdfReportByAsyncExecCompleted As getPdfReportByAsyncExecCompletedEventHandler
        
        Public Event getProjectListCompleted As getProjectListCompletedEventHandler
        
        Public Event addFormToProjectCompleted As addFormToProjectCompletedEventHandler
        
        ''' <summary>
        ''' This is the last member of the class. An operation added in the same style would get a
        ''' Private SendOrPostCallback field named operation plus OperationCompleted, and a Public
        ''' event named operation plus Completed whose handler type is that event name plus
        ''' EventHandler.
        ''' </summary>
        Public Event markUnReadDataAsReadCompleted As markUnReadDataAsReadCompletedEventHandler
        
    End Class

End Namespace
