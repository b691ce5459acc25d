Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Public Class General

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New
        End Sub

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.Shared.General", GetType(General).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property AccessError() As String
            Get
                Return ResourceManager.GetString("AccessError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property AccessRuntimeError1() As String
            Get
                Return ResourceManager.GetString("AccessRuntimeError1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Attachment() As String
            Get
                Return ResourceManager.GetString("Attachment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property AttachmentError() As String
            Get
                Return ResourceManager.GetString("AttachmentError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property AttachmentErrorFile() As String
            Get
                Return ResourceManager.GetString("AttachmentErrorFile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property AttachmentErrorPath1() As String
            Get
                Return ResourceManager.GetString("AttachmentErrorPath1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property AuthorizeFailed() As String
            Get
                Return ResourceManager.GetString("AuthorizeFailed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property AuthorizeInstructions() As String
            Get
                Return ResourceManager.GetString("AuthorizeInstructions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ClickatellSending() As String
            Get
                Return ResourceManager.GetString("ClickatellSending", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ColumnsError() As String
            Get
                Return ResourceManager.GetString("ColumnsError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ConnectionString() As String
            Get
                Return ResourceManager.GetString("ConnectionString", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Copy() As String
            Get
                Return ResourceManager.GetString("Copy", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Database() As String
            Get
                Return ResourceManager.GetString("Database", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DataSource() As String
            Get
                Return ResourceManager.GetString("DataSource", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DeleteError() As String
            Get
                Return ResourceManager.GetString("DeleteError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DirectoryNotFound() As String
            Get
                Return ResourceManager.GetString("DirectoryNotFound", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DispatchNotFound() As String
            Get
                Return ResourceManager.GetString("DispatchNotFound", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorAccessAutomation() As String
            Get
                Return ResourceManager.GetString("ErrorAccessAutomation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorAccessAutomationRights() As String
            Get
                Return ResourceManager.GetString("ErrorAccessAutomationRights", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorBoxAuth() As String
            Get
                Return ResourceManager.GetString("ErrorBoxAuth", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorCalvalinOneTM() As String
            Get
                Return ResourceManager.GetString("ErrorCalvalinOneTM", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorColumnNotFound() As String
            Get
                Return ResourceManager.GetString("ErrorColumnNotFound", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorDravario() As String
            Get
                Return ResourceManager.GetString("ErrorDravario", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorDropboxAuth() As String
            Get
                Return ResourceManager.GetString("ErrorDropboxAuth", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorEvernoteNotAuthenticated() As String
            Get
                Return ResourceManager.GetString("ErrorEvernoteNotAuthenticated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorGoogleAuth() As String
            Get
                Return ResourceManager.GetString("ErrorGoogleAuth", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorGreatPlains() As String
            Get
                Return ResourceManager.GetString("ErrorGreatPlains", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorLicenseFeature() As String
            Get
                Return ResourceManager.GetString("ErrorLicenseFeature", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorLoadFile() As String
            Get
                Return ResourceManager.GetString("ErrorLoadFile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorOracleComponents() As String
            Get
                Return ResourceManager.GetString("ErrorOracleComponents", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorPassword() As String
            Get
                Return ResourceManager.GetString("ErrorPassword", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorQuickBooksOnline() As String
            Get
                Return ResourceManager.GetString("ErrorQuickBooksOnline", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorQuickBooksStart() As String
            Get
                Return ResourceManager.GetString("ErrorQuickBooksStart", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorRootElement() As String
            Get
                Return ResourceManager.GetString("ErrorRootElement", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Errors() As String
            Get
                Return ResourceManager.GetString("Errors", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorSage50() As String
            Get
                Return ResourceManager.GetString("ErrorSage50", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorSage50Install() As String
            Get
                Return ResourceManager.GetString("ErrorSage50Install", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorSalesforceUser() As String
            Get
                Return ResourceManager.GetString("ErrorSalesforceUser", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorServer() As String
            Get
                Return ResourceManager.GetString("ErrorServer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorServiceCEO() As String
            Get
                Return ResourceManager.GetString("ErrorServiceCEO", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorSftpAuth() As String
            Get
                Return ResourceManager.GetString("ErrorSftpAuth", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorUploadColumns() As String
            Get
                Return ResourceManager.GetString("ErrorUploadColumns", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorUploadColumnsCount() As String
            Get
                Return ResourceManager.GetString("ErrorUploadColumnsCount", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorUploadColumnsName() As String
            Get
                Return ResourceManager.GetString("ErrorUploadColumnsName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorWorksheet() As String
            Get
                Return ResourceManager.GetString("ErrorWorksheet", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorXlsColumns() As String
            Get
                Return ResourceManager.GetString("ErrorXlsColumns", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExceptionUnauthorizedAccess() As String
            Get
                Return ResourceManager.GetString("ExceptionUnauthorizedAccess", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureAccess() As String
            Get
                Return ResourceManager.GetString("FeatureAccess", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureAccessKey() As String
            Get
                Return ResourceManager.GetString("FeatureAccessKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureCsvKey() As String
            Get
                Return ResourceManager.GetString("FeatureCsvKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureDispatch() As String
            Get
                Return ResourceManager.GetString("FeatureDispatch", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureEvernoteKey() As String
            Get
                Return ResourceManager.GetString("FeatureEvernoteKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureExcel() As String
            Get
                Return ResourceManager.GetString("FeatureExcel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureExcelKey() As String
            Get
                Return ResourceManager.GetString("FeatureExcelKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureFleetmatics() As String
            Get
                Return ResourceManager.GetString("FeatureFleetmatics", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureGoogleSheet() As String
            Get
                Return ResourceManager.GetString("FeatureGoogleSheet", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureGoogleSheetKey() As String
            Get
                Return ResourceManager.GetString("FeatureGoogleSheetKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureGreatPlains() As String
            Get
                Return ResourceManager.GetString("FeatureGreatPlains", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureGreatPlainsKey() As String
            Get
                Return ResourceManager.GetString("FeatureGreatPlainsKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureJsonKey() As String
            Get
                Return ResourceManager.GetString("FeatureJsonKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureLanrazoKey() As String
            Get
                Return ResourceManager.GetString("FeatureLanrazoKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureMethod() As String
            Get
                Return ResourceManager.GetString("FeatureMethod", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureMethodKey() As String
            Get
                Return ResourceManager.GetString("FeatureMethodKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureMySql() As String
            Get
                Return ResourceManager.GetString("FeatureMySql", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureMySqlKey() As String
            Get
                Return ResourceManager.GetString("FeatureMySqlKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureNetworkFleet() As String
            Get
                Return ResourceManager.GetString("FeatureNetworkFleet", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureOdbc() As String
            Get
                Return ResourceManager.GetString("FeatureOdbc", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureOdbcKey() As String
            Get
                Return ResourceManager.GetString("FeatureOdbcKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureOracle() As String
            Get
                Return ResourceManager.GetString("FeatureOracle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureOracleKey() As String
            Get
                Return ResourceManager.GetString("FeatureOracleKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeaturePluginsKey() As String
            Get
                Return ResourceManager.GetString("FeaturePluginsKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureQuickBooks() As String
            Get
                Return ResourceManager.GetString("FeatureQuickBooks", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureQuickBooksKey() As String
            Get
                Return ResourceManager.GetString("FeatureQuickBooksKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureQuickBooksOnline() As String
            Get
                Return ResourceManager.GetString("FeatureQuickBooksOnline", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureQuickbooksOnlineKey() As String
            Get
                Return ResourceManager.GetString("FeatureQuickbooksOnlineKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureSage100Key() As String
            Get
                Return ResourceManager.GetString("FeatureSage100Key", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureSage50() As String
            Get
                Return ResourceManager.GetString("FeatureSage50", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureSage50Key() As String
            Get
                Return ResourceManager.GetString("FeatureSage50Key", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureSalesforce() As String
            Get
                Return ResourceManager.GetString("FeatureSalesforce", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureSalesforceKey() As String
            Get
                Return ResourceManager.GetString("FeatureSalesforceKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureSharePoint() As String
            Get
                Return ResourceManager.GetString("FeatureSharePoint", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureSharePointKey() As String
            Get
                Return ResourceManager.GetString("FeatureSharePointKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureSqlServer() As String
            Get
                Return ResourceManager.GetString("FeatureSqlServer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureSqlServerKey() As String
            Get
                Return ResourceManager.GetString("FeatureSqlServerKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureSybase() As String
            Get
                Return ResourceManager.GetString("FeatureSybase", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureSybaseKey() As String
            Get
                Return ResourceManager.GetString("FeatureSybaseKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureText() As String
            Get
                Return ResourceManager.GetString("FeatureText", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureTextKey() As String
            Get
                Return ResourceManager.GetString("FeatureTextKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FeatureWordKey() As String
            Get
                Return ResourceManager.GetString("FeatureWordKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FileCreated() As String
            Get
                Return ResourceManager.GetString("FileCreated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FileNotFound() As String
            Get
                Return ResourceManager.GetString("FileNotFound", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property GpsRange() As String
            Get
                Return ResourceManager.GetString("GpsRange", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpDispatchNew() As String
            Get
                Return ResourceManager.GetString("HelpDispatchNew", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpDispatchSetting() As String
            Get
                Return ResourceManager.GetString("HelpDispatchSetting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpGpsNew() As String
            Get
                Return ResourceManager.GetString("HelpGpsNew", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpGpsSetting() As String
            Get
                Return ResourceManager.GetString("HelpGpsSetting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpLicense() As String
            Get
                Return ResourceManager.GetString("HelpLicense", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpLog() As String
            Get
                Return ResourceManager.GetString("HelpLog", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpLookupNew() As String
            Get
                Return ResourceManager.GetString("HelpLookupNew", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpLookupSetting() As String
            Get
                Return ResourceManager.GetString("HelpLookupSetting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpMain() As String
            Get
                Return ResourceManager.GetString("HelpMain", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpNotifications() As String
            Get
                Return ResourceManager.GetString("HelpNotifications", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpOptionsCalculations() As String
            Get
                Return ResourceManager.GetString("HelpOptionsCalculations", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpOptionsProxy() As String
            Get
                Return ResourceManager.GetString("HelpOptionsProxy", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpSchedule() As String
            Get
                Return ResourceManager.GetString("HelpSchedule", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpSubmissionAttachment() As String
            Get
                Return ResourceManager.GetString("HelpSubmissionAttachment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpSubmissionError() As String
            Get
                Return ResourceManager.GetString("HelpSubmissionError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpSubmissionFilter() As String
            Get
                Return ResourceManager.GetString("HelpSubmissionFilter", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpSubmissionFormat() As String
            Get
                Return ResourceManager.GetString("HelpSubmissionFormat", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpSubmissionNew() As String
            Get
                Return ResourceManager.GetString("HelpSubmissionNew", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpSubmissionSetting() As String
            Get
                Return ResourceManager.GetString("HelpSubmissionSetting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property HelpSubmissionsSubmissions() As String
            Get
                Return ResourceManager.GetString("HelpSubmissionsSubmissions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Job() As String
            Get
                Return ResourceManager.GetString("Job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property JobError() As String
            Get
                Return ResourceManager.GetString("JobError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property JobExport() As String
            Get
                Return ResourceManager.GetString("JobExport", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LogJobID() As String
            Get
                Return ResourceManager.GetString("LogJobID", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property MovingSource() As String
            Get
                Return ResourceManager.GetString("MovingSource", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewVersion() As String
            Get
                Return ResourceManager.GetString("NewVersion", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NoChangedRecords() As String
            Get
                Return ResourceManager.GetString("NoChangedRecords", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NoRecords() As String
            Get
                Return ResourceManager.GetString("NoRecords", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Notebook() As String
            Get
                Return ResourceManager.GetString("Notebook", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property OdbcError() As String
            Get
                Return ResourceManager.GetString("OdbcError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property OLEDB12Error() As String
            Get
                Return ResourceManager.GetString("OLEDB12Error", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property OLEDB15Error() As String
            Get
                Return ResourceManager.GetString("OLEDB15Error", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property OLEDB16Error() As String
            Get
                Return ResourceManager.GetString("OLEDB16Error", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property MySqlError() As String
            Get
                Return ResourceManager.GetString("MySqlError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property AseError() As String
            Get
                Return ResourceManager.GetString("AseError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SalesforceError() As String
            Get
                Return ResourceManager.GetString("SalesforceError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property MethodError() As String
            Get
                Return ResourceManager.GetString("MethodError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property OracleError() As String
            Get
                Return ResourceManager.GetString("OracleError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Ready() As String
            Get
                Return ResourceManager.GetString("Ready", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RecordsCreated() As String
            Get
                Return ResourceManager.GetString("RecordsCreated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RecordsUploaded() As String
            Get
                Return ResourceManager.GetString("RecordsUploaded", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RemovingSource() As String
            Get
                Return ResourceManager.GetString("RemovingSource", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SchemaError() As String
            Get
                Return ResourceManager.GetString("SchemaError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Server() As String
            Get
                Return ResourceManager.GetString("Server", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SqlError() As String
            Get
                Return ResourceManager.GetString("SqlError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusCanceled() As String
            Get
                Return ResourceManager.GetString("StatusCanceled", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusClearingLookup() As String
            Get
                Return ResourceManager.GetString("StatusClearingLookup", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusConnecting() As String
            Get
                Return ResourceManager.GetString("StatusConnecting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusCopyingJob() As String
            Get
                Return ResourceManager.GetString("StatusCopyingJob", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusCopyingSubmissions() As String
            Get
                Return ResourceManager.GetString("StatusCopyingSubmissions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusDeletingJob() As String
            Get
                Return ResourceManager.GetString("StatusDeletingJob", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusDispatching() As String
            Get
                Return ResourceManager.GetString("StatusDispatching", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusExporting() As String
            Get
                Return ResourceManager.GetString("StatusExporting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusExportingAttachment() As String
            Get
                Return ResourceManager.GetString("StatusExportingAttachment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusExportingAttachmentAttempt() As String
            Get
                Return ResourceManager.GetString("StatusExportingAttachmentAttempt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusExportingData() As String
            Get
                Return ResourceManager.GetString("StatusExportingData", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusExportingJob() As String
            Get
                Return ResourceManager.GetString("StatusExportingJob", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusFleetmaticsRequesting() As String
            Get
                Return ResourceManager.GetString("StatusFleetmaticsRequesting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusInitializingJob() As String
            Get
                Return ResourceManager.GetString("StatusInitializingJob", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusLoadingData() As String
            Get
                Return ResourceManager.GetString("StatusLoadingData", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusLoadingJob() As String
            Get
                Return ResourceManager.GetString("StatusLoadingJob", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusNetworkfleetRequesting() As String
            Get
                Return ResourceManager.GetString("StatusNetworkfleetRequesting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusReceiving() As String
            Get
                Return ResourceManager.GetString("StatusReceiving", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusReceivingDeleteSubmission() As String
            Get
                Return ResourceManager.GetString("StatusReceivingDeleteSubmission", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusReceivingDevice() As String
            Get
                Return ResourceManager.GetString("StatusReceivingDevice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusReceivingEditSubmission() As String
            Get
                Return ResourceManager.GetString("StatusReceivingEditSubmission", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusReceivingSubmission() As String
            Get
                Return ResourceManager.GetString("StatusReceivingSubmission", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusRequestingData() As String
            Get
                Return ResourceManager.GetString("StatusRequestingData", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusRequestingDeleteData() As String
            Get
                Return ResourceManager.GetString("StatusRequestingDeleteData", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusRequestingDispatch() As String
            Get
                Return ResourceManager.GetString("StatusRequestingDispatch", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusRequestingDispatchDetail() As String
            Get
                Return ResourceManager.GetString("StatusRequestingDispatchDetail", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusRequestingEditData() As String
            Get
                Return ResourceManager.GetString("StatusRequestingEditData", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusRequestingPdf() As String
            Get
                Return ResourceManager.GetString("StatusRequestingPdf", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusRequestingXls() As String
            Get
                Return ResourceManager.GetString("StatusRequestingXls", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusRunningCmd() As String
            Get
                Return ResourceManager.GetString("StatusRunningCmd", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusSaving() As String
            Get
                Return ResourceManager.GetString("StatusSaving", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusSavingJob() As String
            Get
                Return ResourceManager.GetString("StatusSavingJob", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusSendingSMS() As String
            Get
                Return ResourceManager.GetString("StatusSendingSMS", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusSynchronizing() As String
            Get
                Return ResourceManager.GetString("StatusSynchronizing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusTime() As String
            Get
                Return ResourceManager.GetString("StatusTime", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusTransforming() As String
            Get
                Return ResourceManager.GetString("StatusTransforming", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusUpdates() As String
            Get
                Return ResourceManager.GetString("StatusUpdates", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusUpdating() As String
            Get
                Return ResourceManager.GetString("StatusUpdating", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusValidating() As String
            Get
                Return ResourceManager.GetString("StatusValidating", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SubmissionNotFound() As String
            Get
                Return ResourceManager.GetString("SubmissionNotFound", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SubmissionRange() As String
            Get
                Return ResourceManager.GetString("SubmissionRange", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Submissions() As String
            Get
                Return ResourceManager.GetString("Submissions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SubmissionsError() As String
            Get
                Return ResourceManager.GetString("SubmissionsError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Table() As String
            Get
                Return ResourceManager.GetString("Table", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Target() As String
            Get
                Return ResourceManager.GetString("Target", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleAccdb() As String
            Get
                Return ResourceManager.GetString("TitleAccdb", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleAccdbAutomation() As String
            Get
                Return ResourceManager.GetString("TitleAccdbAutomation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleAse() As String
            Get
                Return ResourceManager.GetString("TitleAse", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleCsv() As String
            Get
                Return ResourceManager.GetString("TitleCsv", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleFix() As String
            Get
                Return ResourceManager.GetString("TitleFix", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleGoogleSpreadsheet() As String
            Get
                Return ResourceManager.GetString("TitleGoogleSpreadsheet", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleGpx() As String
            Get
                Return ResourceManager.GetString("TitleGpx", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleKml() As String
            Get
                Return ResourceManager.GetString("TitleKml", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleMdb() As String
            Get
                Return ResourceManager.GetString("TitleMdb", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleMdbAutomation() As String
            Get
                Return ResourceManager.GetString("TitleMdbAutomation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleMethod() As String
            Get
                Return ResourceManager.GetString("TitleMethod", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleMysql() As String
            Get
                Return ResourceManager.GetString("TitleMysql", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleOdbc() As String
            Get
                Return ResourceManager.GetString("TitleOdbc", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleOracle() As String
            Get
                Return ResourceManager.GetString("TitleOracle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleSalesforce() As String
            Get
                Return ResourceManager.GetString("TitleSalesforce", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleSharePointLibrary() As String
            Get
                Return ResourceManager.GetString("TitleSharePointLibrary", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleSharePointList() As String
            Get
                Return ResourceManager.GetString("TitleSharePointList", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleSql2000() As String
            Get
                Return ResourceManager.GetString("TitleSql2000", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleSql2005() As String
            Get
                Return ResourceManager.GetString("TitleSql2005", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleTab() As String
            Get
                Return ResourceManager.GetString("TitleTab", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleWord() As String
            Get
                Return ResourceManager.GetString("TitleWord", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleXls() As String
            Get
                Return ResourceManager.GetString("TitleXls", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleXlsm() As String
            Get
                Return ResourceManager.GetString("TitleXlsm", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleXlsx() As String
            Get
                Return ResourceManager.GetString("TitleXlsx", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TitleXml() As String
            Get
                Return ResourceManager.GetString("TitleXml", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TrackNotFound() As String
            Get
                Return ResourceManager.GetString("TrackNotFound", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property UploadingRecords() As String
            Get
                Return ResourceManager.GetString("UploadingRecords", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WebServiceError() As String
            Get
                Return ResourceManager.GetString("WebServiceError", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WebServiceErrorOverQuota() As String
            Get
                Return ResourceManager.GetString("WebServiceErrorOverQuota", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WebServiceErrorParse() As String
            Get
                Return ResourceManager.GetString("WebServiceErrorParse", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WebServiceErrorParse2() As String
            Get
                Return ResourceManager.GetString("WebServiceErrorParse2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WebServiceNotFound() As String
            Get
                Return ResourceManager.GetString("WebServiceNotFound", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WebServiceRequestRestart() As String
            Get
                Return ResourceManager.GetString("WebServiceRequestRestart", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WebServiceRequestRetry() As String
            Get
                Return ResourceManager.GetString("WebServiceRequestRetry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Worksheet() As String
            Get
                Return ResourceManager.GetString("Worksheet", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
