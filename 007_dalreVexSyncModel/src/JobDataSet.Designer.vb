Option Strict Off
Option Explicit On

Partial Public Class JobDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class JobDataTable
        Inherits Global.System.Data.TypedTableBase(Of JobRow)
        
        Private columnJobName As Global.System.Data.DataColumn
        
        Private columnExportType As Global.System.Data.DataColumn
        
        Private columnExportPath As Global.System.Data.DataColumn
        
        Private columnFormID As Global.System.Data.DataColumn
        
        Private columnActive As Global.System.Data.DataColumn
        
        Private columnIncludeDateInFileName As Global.System.Data.DataColumn
        
        Private columnLastBeginDate As Global.System.Data.DataColumn
        
        Private columnLastEndDate As Global.System.Data.DataColumn
        
        Private columnLastRunDate As Global.System.Data.DataColumn
        
        Private columnBeginDate As Global.System.Data.DataColumn
        
        Private columnEndDate As Global.System.Data.DataColumn
        
        Private columnJobID As Global.System.Data.DataColumn
        
        Private columnExportFile As Global.System.Data.DataColumn
        
        Private columnAccounts As Global.System.Data.DataColumn
        
        Private columnIncludeTimeInFileName As Global.System.Data.DataColumn
        
        Private columnServiceType As Global.System.Data.DataColumn
        
        Private columnLastBeginID As Global.System.Data.DataColumn
        
        Private columnLastEndID As Global.System.Data.DataColumn
        
        Private columnBeginID As Global.System.Data.DataColumn
        
        Private columnEndID As Global.System.Data.DataColumn
        
        Private columnUserName As Global.System.Data.DataColumn
        
        Private columnPassword As Global.System.Data.DataColumn
        
        Private columnPurgeRecords As Global.System.Data.DataColumn
        
        Private columnBackUpPreviousFiles As Global.System.Data.DataColumn
        
        Private columnTableName As Global.System.Data.DataColumn
        
        Private columnClearUnsetValues As Global.System.Data.DataColumn
        
        Private columnIncludeColumnHeaders As Global.System.Data.DataColumn
        
        Private columnExportImages As Global.System.Data.DataColumn
        
        Private columnDatabaseIntegratedAuth As Global.System.Data.DataColumn
        
        Private columnDatabaseUsername As Global.System.Data.DataColumn
        
        Private columnDatabasePassword As Global.System.Data.DataColumn
        
        Private columnDatabaseServer As Global.System.Data.DataColumn
        
        Private columnDeletePreviousTable As Global.System.Data.DataColumn
        
        Private columnFormVersion As Global.System.Data.DataColumn
        
        Private columnEmailNotification As Global.System.Data.DataColumn
        
        Private columnEmailFrom As Global.System.Data.DataColumn
        
        Private columnEmailTo As Global.System.Data.DataColumn
        
        Private columnEmailServer As Global.System.Data.DataColumn
        
        Private columnEmailPort As Global.System.Data.DataColumn
        
        Private columnEmailPassword As Global.System.Data.DataColumn
        
        Private columnEmailUserName As Global.System.Data.DataColumn
        
        Private columnSchedule As Global.System.Data.DataColumn
        
        Private columnScheduleStart As Global.System.Data.DataColumn
        
        Private columnScheduleStop As Global.System.Data.DataColumn
        
        Private columnScheduleInterval As Global.System.Data.DataColumn
        
        Private columnScheduleIntervalType As Global.System.Data.DataColumn
        
        Private columnScheduleDays As Global.System.Data.DataColumn
        
        Private columnNextRunDate As Global.System.Data.DataColumn
        
        Private columnJobType As Global.System.Data.DataColumn
        
        Private columnSQLStatement As Global.System.Data.DataColumn
        
        Private columnUploadTarget As Global.System.Data.DataColumn
        
        Private columnUploadTargetSource As Global.System.Data.DataColumn
        
        Private columnSnapshot As Global.System.Data.DataColumn
        
        Private columnSnapshotDate As Global.System.Data.DataColumn
        
        Private columnFilter As Global.System.Data.DataColumn
        
        Private columnTempBeginDate As Global.System.Data.DataColumn
        
        Private columnTempEndDate As Global.System.Data.DataColumn
        
        Private columnEmailOnlyOnFailure As Global.System.Data.DataColumn
        
        Private columnRemoveFromServer As Global.System.Data.DataColumn
        
        Private columnDatabasePort As Global.System.Data.DataColumn
        
        Private columnSubmissionExportFolder As Global.System.Data.DataColumn
        
        Private columnRunCount As Global.System.Data.DataColumn
        
        Private columnAccountName As Global.System.Data.DataColumn
        
        Private columnUploadDescription As Global.System.Data.DataColumn
        
        Private columnExportNulls As Global.System.Data.DataColumn
        
        Private columnAuthorizationType As Global.System.Data.DataColumn
        
        Private columnPostSQLStatement As Global.System.Data.DataColumn
        
        Private columnStatusSQLStatement As Global.System.Data.DataColumn
        
        Private columnSubmissionCount As Global.System.Data.DataColumn
        
        Private columnJobStatus As Global.System.Data.DataColumn
        
        Private columnSQLStatementEdit As Global.System.Data.DataColumn
        
        Private columnCreateSQLStatement As Global.System.Data.DataColumn
        
        Private columnJobStatusMessage As Global.System.Data.DataColumn
        
        Private columnCreateDate As Global.System.Data.DataColumn
        
        Private columnIsFirstUnreadRun As Global.System.Data.DataColumn
        
        Private columnUseUnReadData As Global.System.Data.DataColumn
        
        Private columnEditSQLStatement As Global.System.Data.DataColumn
        
        Private columnDelimiter As Global.System.Data.DataColumn
        
        Private columnLineEnding As Global.System.Data.DataColumn
        
        Private columnDelimiterUseUnicode As Global.System.Data.DataColumn
        
        Private columnMakeDataFlat As Global.System.Data.DataColumn
        
        Private columnChainToJobID As Global.System.Data.DataColumn
        
        Private columnChainFromJobName As Global.System.Data.DataColumn
        
        Private columnBlankDateValue As Global.System.Data.DataColumn
        
        Private columnGpsFormat As Global.System.Data.DataColumn
        
        Private columnChainGroup As Global.System.Data.DataColumn
        
        Private columnAuthExpireDate As Global.System.Data.DataColumn
        
        Private columnFileSystemType As Global.System.Data.DataColumn
        
        Private columnAttachmentBasePath As Global.System.Data.DataColumn
        
        Private columnAttachmentFileSystemType As Global.System.Data.DataColumn
        
        Private columnEmailSSL As Global.System.Data.DataColumn
        
        Private columnEmailAttachFile As Global.System.Data.DataColumn
        
        Private columnTemplatePath As Global.System.Data.DataColumn
        
        Private columnTemplateFileSystemType As Global.System.Data.DataColumn
        
        Private columnKeyField As Global.System.Data.DataColumn
        
        Private columnGetEditedSubmissions As Global.System.Data.DataColumn
        
        Private columnArchiveSubmissions As Global.System.Data.DataColumn
        
        Private columnExportOnce As Global.System.Data.DataColumn
        
        Private columnMoveDispatchPath As Global.System.Data.DataColumn
        
        Private columnMoveDispatchFileType As Global.System.Data.DataColumn
        
        Private columnDetailProcessType As Global.System.Data.DataColumn
        
        Private columnSalesforceSandbox As Global.System.Data.DataColumn
        
        Private columnSyncDispatchStatus As Global.System.Data.DataColumn
        
        Private columnSyncDispatchDays As Global.System.Data.DataColumn
        
        Private columnSMSProviderID As Global.System.Data.DataColumn
        
        Private columnSMSNumber As Global.System.Data.DataColumn
        
        Private columnSMSMessage As Global.System.Data.DataColumn
        
        Private columnCustomCommand As Global.System.Data.DataColumn
        
        Private columnUseEncryption As Global.System.Data.DataColumn
        
        Private columnChainToJobType As Global.System.Data.DataColumn
        
        Private columnErrorCount As Global.System.Data.DataColumn
        
        Private columnConvertGridToTable As Global.System.Data.DataColumn
        
        Private columnIncludeInactive As Global.System.Data.DataColumn
        
        Private columnExpandSingleRepeats As Global.System.Data.DataColumn
        
        Private columnEmailMergeTo As Global.System.Data.DataColumn
        
        Private columnEmailMergeSubject As Global.System.Data.DataColumn
        
        Private columnEmailMergeMessage As Global.System.Data.DataColumn
        
        Private columnEmailMerge As Global.System.Data.DataColumn
        
        Private columnEmailMergeAttach As Global.System.Data.DataColumn
        
        Private columnNetworkfleet As Global.System.Data.DataColumn
        
        Private columnTextBytes As Global.System.Data.DataColumn
        
        Private columnAttachmentBytes As Global.System.Data.DataColumn
        
        Private columnFleetmatics As Global.System.Data.DataColumn
        
        Private columnOverwriteAttachments As Global.System.Data.DataColumn
        
        Private columnSMS As Global.System.Data.DataColumn
        
        Private columnBeginDateBackground As Global.System.Data.DataColumn
        
        Private columnDownloadBackground As Global.System.Data.DataColumn
        
        Private columnCommandLineJob As Global.System.Data.DataColumn
        
        Private columnCommandLineSubmission As Global.System.Data.DataColumn
        
        Private columnSyncDispatchAllItems As Global.System.Data.DataColumn
        
        Private columnSyncDispatchIncludeFormParams As Global.System.Data.DataColumn
        
        Private columnSyncDispatchDetectActionChanges As Global.System.Data.DataColumn
        
        Private columnSyncEdits As Global.System.Data.DataColumn
        
        Private columnSyncDeletes As Global.System.Data.DataColumn
        
        Private columnGetDeletes As Global.System.Data.DataColumn
        
        Private columnRemoveFromServerOnExport As Global.System.Data.DataColumn
        
        Private columnReportTemplateKey As Global.System.Data.DataColumn
        
        Private columnMaxReadFiles As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property GetDeletesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGetDeletes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property RemoveFromServerOnExportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRemoveFromServerOnExport
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property ReportTemplateKeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReportTemplateKey
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property MaxReadFilesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaxReadFiles
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As JobRow
            Get
                Return CType(Me.Rows(index),JobRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event JobRowChanging As JobRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event JobRowChanged As JobRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event JobRowDeleting As JobRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event JobRowDeleted As JobRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddJobRow(ByVal row As JobRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddJobRow(ByVal JobName As String, ByVal ExportType As Integer, ByVal ExportPath As String, ByVal FormID As Integer, ByVal Active As Boolean, ByVal IncludeDateInFileName As Boolean, ByVal LastBeginDate As Date, ByVal LastEndDate As Date, ByVal LastRunDate As Date, ByVal BeginDate As Date, ByVal EndDate As Date, ByVal JobID As System.Guid, ByVal ExportFile As String, ByVal Accounts As Integer, ByVal IncludeTimeInFileName As Boolean, ByVal ServiceType As Integer, ByVal LastBeginID As Integer, ByVal LastEndID As Integer, ByVal BeginID As Integer, ByVal EndID As Integer, ByVal UserName As String, ByVal Password As String, ByVal PurgeRecords As Boolean, ByVal BackUpPreviousFiles As Boolean, ByVal TableName As String, ByVal ClearUnsetValues As Boolean, ByVal IncludeColumnHeaders As Boolean, ByVal ExportImages As Boolean, ByVal DatabaseIntegratedAuth As Boolean, ByVal DatabaseUsername As String, ByVal DatabasePassword As String, ByVal DatabaseServer As String, ByVal DeletePreviousTable As Boolean, ByVal FormVersion As Integer, ByVal EmailNotification As Boolean, ByVal EmailFrom As String, ByVal EmailTo As String, ByVal EmailServer As String, ByVal EmailPort As String, ByVal EmailPassword As String, ByVal EmailUserName As String, ByVal Schedule As Boolean, ByVal ScheduleStart As Date, ByVal ScheduleStop As Date, ByVal ScheduleInterval As Integer, ByVal ScheduleIntervalType As Integer, ByVal ScheduleDays As String, ByVal NextRunDate As Date, ByVal JobType As Integer, ByVal SQLStatement As String, ByVal UploadTarget As String, ByVal UploadTargetSource As String, ByVal Snapshot As Boolean, ByVal SnapshotDate As Date, ByVal Filter As String, ByVal TempBeginDate As Date, ByVal TempEndDate As Date, ByVal EmailOnlyOnFailure As Boolean, ByVal RemoveFromServer As Boolean, ByVal DatabasePort As String, ByVal SubmissionExportFolder As String, ByVal RunCount As Integer, ByVal AccountName As String, ByVal UploadDescription As String, ByVal ExportNulls As Boolean, ByVal AuthorizationType As Short, ByVal PostSQLStatement As String, ByVal StatusSQLStatement As String, ByVal SubmissionCount As Integer, ByVal JobStatus As Integer, ByVal SQLStatementEdit As Boolean, ByVal CreateSQLStatement As String, ByVal JobStatusMessage As String, ByVal CreateDate As Date, ByVal IsFirstUnreadRun As Boolean, ByVal UseUnReadData As Boolean, ByVal EditSQLStatement As String, ByVal Delimiter As String, ByVal LineEnding As Short, ByVal DelimiterUseUnicode As Boolean, ByVal MakeDataFlat As Boolean, ByVal ChainToJobID As System.Guid, ByVal ChainFromJobName As String, ByVal BlankDateValue As String, ByVal GpsFormat As Short, ByVal ChainGroup As Integer, ByVal AuthExpireDate As Date, ByVal FileSystemType As Integer, ByVal AttachmentBasePath As String, ByVal AttachmentFileSystemType As Integer, ByVal EmailSSL As Boolean, ByVal EmailAttachFile As Boolean, ByVal TemplatePath As String, ByVal TemplateFileSystemType As Integer, ByVal KeyField As String, ByVal GetEditedSubmissions As Boolean, ByVal ArchiveSubmissions As Boolean, ByVal ExportOnce As Boolean, ByVal MoveDispatchPath As String, ByVal MoveDispatchFileType As Integer, ByVal DetailProcessType As Short, ByVal SalesforceSandbox As Boolean, ByVal SyncDispatchStatus As String, ByVal SyncDispatchDays As Integer, ByVal SMSProviderID As Integer, ByVal SMSNumber As String, ByVal SMSMessage As String, ByVal CustomCommand As String, ByVal UseEncryption As Boolean, ByVal ChainToJobType As Integer, ByVal ErrorCount As Integer, ByVal ConvertGridToTable As Boolean, ByVal IncludeInactive As Boolean, ByVal ExpandSingleRepeats As Boolean, ByVal EmailMergeTo As String, ByVal EmailMergeSubject As String, ByVal EmailMergeMessage As String, ByVal EmailMerge As Boolean, ByVal EmailMergeAttach As Boolean, ByVal Networkfleet As Boolean, ByVal TextBytes As Double, ByVal AttachmentBytes As Double, ByVal Fleetmatics As Boolean, ByVal OverwriteAttachments As Boolean, ByVal SMS As Boolean, ByVal BeginDateBackground As Date, ByVal DownloadBackground As Boolean, ByVal CommandLineJob As String, ByVal CommandLineSubmission As String, ByVal SyncDispatchAllItems As Boolean, ByVal SyncDispatchIncludeFormParams As Boolean, ByVal SyncDispatchDetectActionChanges As Boolean, ByVal SyncEdits As Boolean, ByVal SyncDeletes As Boolean, ByVal GetDeletes As Boolean, ByVal RemoveFromServerOnExport As Boolean, ByVal ReportTemplateKey As String, ByVal MaxReadFiles As Integer) As JobRow
            Dim rowJobRow As JobRow = CType(Me.NewRow,JobRow)
            Dim columnValuesArray() As Object = New Object() {JobName, ExportType, ExportPath, FormID, Active, IncludeDateInFileName, LastBeginDate, LastEndDate, LastRunDate, BeginDate, EndDate, JobID, ExportFile, Accounts, IncludeTimeInFileName, ServiceType, LastBeginID, LastEndID, BeginID, EndID, UserName, Password, PurgeRecords, BackUpPreviousFiles, TableName, ClearUnsetValues, IncludeColumnHeaders, ExportImages, DatabaseIntegratedAuth, DatabaseUsername, DatabasePassword, DatabaseServer, DeletePreviousTable, FormVersion, EmailNotification, EmailFrom, EmailTo, EmailServer, EmailPort, EmailPassword, EmailUserName, Schedule, ScheduleStart, ScheduleStop, ScheduleInterval, ScheduleIntervalType, ScheduleDays, NextRunDate, JobType, SQLStatement, UploadTarget, UploadTargetSource, Snapshot, SnapshotDate, Filter, TempBeginDate, TempEndDate, EmailOnlyOnFailure, RemoveFromServer, DatabasePort, SubmissionExportFolder, RunCount, AccountName, UploadDescription, ExportNulls, AuthorizationType, PostSQLStatement, StatusSQLStatement, SubmissionCount, JobStatus, SQLStatementEdit, CreateSQLStatement, JobStatusMessage, CreateDate, IsFirstUnreadRun, UseUnReadData, EditSQLStatement, Delimiter, LineEnding, DelimiterUseUnicode, MakeDataFlat, ChainToJobID, ChainFromJobName, BlankDateValue, GpsFormat, ChainGroup, AuthExpireDate, FileSystemType, AttachmentBasePath, AttachmentFileSystemType, EmailSSL, EmailAttachFile, TemplatePath, TemplateFileSystemType, KeyField, GetEditedSubmissions, ArchiveSubmissions, ExportOnce, MoveDispatchPath, MoveDispatchFileType, DetailProcessType, SalesforceSandbox, SyncDispatchStatus, SyncDispatchDays, SMSProviderID, SMSNumber, SMSMessage, CustomCommand, UseEncryption, ChainToJobType, ErrorCount, ConvertGridToTable, IncludeInactive, ExpandSingleRepeats, EmailMergeTo, EmailMergeSubject, EmailMergeMessage, EmailMerge, EmailMergeAttach, Networkfleet, TextBytes, AttachmentBytes, Fleetmatics, OverwriteAttachments, SMS, BeginDateBackground, DownloadBackground, CommandLineJob, CommandLineSubmission, SyncDispatchAllItems, SyncDispatchIncludeFormParams, SyncDispatchDetectActionChanges, SyncEdits, SyncDeletes, GetDeletes, RemoveFromServerOnExport, ReportTemplateKey, MaxReadFiles}
            rowJobRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowJobRow)
            Return rowJobRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function FindByJobID(ByVal JobID As System.Guid) As JobRow
            Return CType(Me.Rows.Find(New Object() {JobID}),JobRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As JobDataTable = CType(MyBase.Clone,JobDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New JobDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnJobName = MyBase.Columns("JobName")
            Me.columnExportType = MyBase.Columns("ExportType")
            Me.columnExportPath = MyBase.Columns("ExportPath")
            Me.columnFormID = MyBase.Columns("FormID")
            Me.columnActive = MyBase.Columns("Active")
            Me.columnIncludeDateInFileName = MyBase.Columns("IncludeDateInFileName")
            Me.columnLastBeginDate = MyBase.Columns("LastBeginDate")
            Me.columnLastEndDate = MyBase.Columns("LastEndDate")
            Me.columnLastRunDate = MyBase.Columns("LastRunDate")
            Me.columnBeginDate = MyBase.Columns("BeginDate")
            Me.columnEndDate = MyBase.Columns("EndDate")
            Me.columnJobID = MyBase.Columns("JobID")
            Me.columnExportFile = MyBase.Columns("ExportFile")
            Me.columnAccounts = MyBase.Columns("Accounts")
            Me.columnIncludeTimeInFileName = MyBase.Columns("IncludeTimeInFileName")
            Me.columnServiceType = MyBase.Columns("ServiceType")
            Me.columnLastBeginID = MyBase.Columns("LastBeginID")
            Me.columnLastEndID = MyBase.Columns("LastEndID")
            Me.columnBeginID = MyBase.Columns("BeginID")
            Me.columnEndID = MyBase.Columns("EndID")
            Me.columnUserName = MyBase.Columns("UserName")
            Me.columnPassword = MyBase.Columns("Password")
            Me.columnPurgeRecords = MyBase.Columns("PurgeRecords")
            Me.columnBackUpPreviousFiles = MyBase.Columns("BackUpPreviousFiles")
            Me.columnTableName = MyBase.Columns("TableName")
            Me.columnClearUnsetValues = MyBase.Columns("ClearUnsetValues")
            Me.columnIncludeColumnHeaders = MyBase.Columns("IncludeColumnHeaders")
            Me.columnExportImages = MyBase.Columns("ExportImages")
            Me.columnDatabaseIntegratedAuth = MyBase.Columns("DatabaseIntegratedAuth")
            Me.columnDatabaseUsername = MyBase.Columns("DatabaseUsername")
            Me.columnDatabasePassword = MyBase.Columns("DatabasePassword")
            Me.columnDatabaseServer = MyBase.Columns("DatabaseServer")
            Me.columnDeletePreviousTable = MyBase.Columns("DeletePreviousTable")
            Me.columnFormVersion = MyBase.Columns("FormVersion")
            Me.columnEmailNotification = MyBase.Columns("EmailNotification")
            Me.columnEmailFrom = MyBase.Columns("EmailFrom")
            Me.columnEmailTo = MyBase.Columns("EmailTo")
            Me.columnEmailServer = MyBase.Columns("EmailServer")
            Me.columnEmailPort = MyBase.Columns("EmailPort")
            Me.columnEmailPassword = MyBase.Columns("EmailPassword")
            Me.columnEmailUserName = MyBase.Columns("EmailUserName")
            Me.columnSchedule = MyBase.Columns("Schedule")
            Me.columnScheduleStart = MyBase.Columns("ScheduleStart")
            Me.columnScheduleStop = MyBase.Columns("ScheduleStop")
            Me.columnScheduleInterval = MyBase.Columns("ScheduleInterval")
            Me.columnScheduleIntervalType = MyBase.Columns("ScheduleIntervalType")
            Me.columnScheduleDays = MyBase.Columns("ScheduleDays")
            Me.columnNextRunDate = MyBase.Columns("NextRunDate")
            Me.columnJobType = MyBase.Columns("JobType")
            Me.columnSQLStatement = MyBase.Columns("SQLStatement")
            Me.columnUploadTarget = MyBase.Columns("UploadTarget")
            Me.columnUploadTargetSource = MyBase.Columns("UploadTargetSource")
            Me.columnSnapshot = MyBase.Columns("Snapshot")
            Me.columnSnapshotDate = MyBase.Columns("SnapshotDate")
            Me.columnFilter = MyBase.Columns("Filter")
            Me.columnTempBeginDate = MyBase.Columns("TempBeginDate")
            Me.columnTempEndDate = MyBase.Columns("TempEndDate")
            Me.columnEmailOnlyOnFailure = MyBase.Columns("EmailOnlyOnFailure")
            Me.columnRemoveFromServer = MyBase.Columns("RemoveFromServer")
            Me.columnDatabasePort = MyBase.Columns("DatabasePort")
            Me.columnSubmissionExportFolder = MyBase.Columns("SubmissionExportFolder")
            Me.columnRunCount = MyBase.Columns("RunCount")
            Me.columnAccountName = MyBase.Columns("AccountName")
            Me.columnUploadDescription = MyBase.Columns("UploadDescription")
            Me.columnExportNulls = MyBase.Columns("ExportNulls")
            Me.columnAuthorizationType = MyBase.Columns("AuthorizationType")
            Me.columnPostSQLStatement = MyBase.Columns("PostSQLStatement")
            Me.columnStatusSQLStatement = MyBase.Columns("StatusSQLStatement")
            Me.columnSubmissionCount = MyBase.Columns("SubmissionCount")
            Me.columnJobStatus = MyBase.Columns("JobStatus")
            Me.columnSQLStatementEdit = MyBase.Columns("SQLStatementEdit")
            Me.columnCreateSQLStatement = MyBase.Columns("CreateSQLStatement")
            Me.columnJobStatusMessage = MyBase.Columns("JobStatusMessage")
            Me.columnCreateDate = MyBase.Columns("CreateDate")
            Me.columnIsFirstUnreadRun = MyBase.Columns("IsFirstUnreadRun")
            Me.columnUseUnReadData = MyBase.Columns("UseUnReadData")
            Me.columnEditSQLStatement = MyBase.Columns("EditSQLStatement")
            Me.columnDelimiter = MyBase.Columns("Delimiter")
            Me.columnLineEnding = MyBase.Columns("LineEnding")
            Me.columnDelimiterUseUnicode = MyBase.Columns("DelimiterUseUnicode")
            Me.columnMakeDataFlat = MyBase.Columns("MakeDataFlat")
            Me.columnChainToJobID = MyBase.Columns("ChainToJobID")
            Me.columnChainFromJobName = MyBase.Columns("ChainFromJobName")
            Me.columnBlankDateValue = MyBase.Columns("BlankDateValue")
            Me.columnGpsFormat = MyBase.Columns("GpsFormat")
            Me.columnChainGroup = MyBase.Columns("ChainGroup")
            Me.columnAuthExpireDate = MyBase.Columns("AuthExpireDate")
            Me.columnFileSystemType = MyBase.Columns("FileSystemType")
            Me.columnAttachmentBasePath = MyBase.Columns("AttachmentBasePath")
            Me.columnAttachmentFileSystemType = MyBase.Columns("AttachmentFileSystemType")
            Me.columnEmailSSL = MyBase.Columns("EmailSSL")
            Me.columnEmailAttachFile = MyBase.Columns("EmailAttachFile")
            Me.columnTemplatePath = MyBase.Columns("TemplatePath")
            Me.columnTemplateFileSystemType = MyBase.Columns("TemplateFileSystemType")
            Me.columnKeyField = MyBase.Columns("KeyField")
            Me.columnGetEditedSubmissions = MyBase.Columns("GetEditedSubmissions")
            Me.columnArchiveSubmissions = MyBase.Columns("ArchiveSubmissions")
            Me.columnExportOnce = MyBase.Columns("ExportOnce")
            Me.columnMoveDispatchPath = MyBase.Columns("MoveDispatchPath")
            Me.columnMoveDispatchFileType = MyBase.Columns("MoveDispatchFileType")
            Me.columnDetailProcessType = MyBase.Columns("DetailProcessType")
            Me.columnSalesforceSandbox = MyBase.Columns("SalesforceSandbox")
            Me.columnSyncDispatchStatus = MyBase.Columns("SyncDispatchStatus")
            Me.columnSyncDispatchDays = MyBase.Columns("SyncDispatchDays")
            Me.columnSMSProviderID = MyBase.Columns("SMSProviderID")
            Me.columnSMSNumber = MyBase.Columns("SMSNumber")
            Me.columnSMSMessage = MyBase.Columns("SMSMessage")
            Me.columnCustomCommand = MyBase.Columns("CustomCommand")
            Me.columnUseEncryption = MyBase.Columns("UseEncryption")
            Me.columnChainToJobType = MyBase.Columns("ChainToJobType")
            Me.columnErrorCount = MyBase.Columns("ErrorCount")
            Me.columnConvertGridToTable = MyBase.Columns("ConvertGridToTable")
            Me.columnIncludeInactive = MyBase.Columns("IncludeInactive")
            Me.columnExpandSingleRepeats = MyBase.Columns("ExpandSingleRepeats")
            Me.columnEmailMergeTo = MyBase.Columns("EmailMergeTo")
            Me.columnEmailMergeSubject = MyBase.Columns("EmailMergeSubject")
            Me.columnEmailMergeMessage = MyBase.Columns("EmailMergeMessage")
            Me.columnEmailMerge = MyBase.Columns("EmailMerge")
            Me.columnEmailMergeAttach = MyBase.Columns("EmailMergeAttach")
            Me.columnNetworkfleet = MyBase.Columns("Networkfleet")
            Me.columnTextBytes = MyBase.Columns("TextBytes")
            Me.columnAttachmentBytes = MyBase.Columns("AttachmentBytes")
            Me.columnFleetmatics = MyBase.Columns("Fleetmatics")
            Me.columnOverwriteAttachments = MyBase.Columns("OverwriteAttachments")
            Me.columnSMS = MyBase.Columns("SMS")
            Me.columnBeginDateBackground = MyBase.Columns("BeginDateBackground")
            Me.columnDownloadBackground = MyBase.Columns("DownloadBackground")
            Me.columnCommandLineJob = MyBase.Columns("CommandLineJob")
            Me.columnCommandLineSubmission = MyBase.Columns("CommandLineSubmission")
            Me.columnSyncDispatchAllItems = MyBase.Columns("SyncDispatchAllItems")
            Me.columnSyncDispatchIncludeFormParams = MyBase.Columns("SyncDispatchIncludeFormParams")
            Me.columnSyncDispatchDetectActionChanges = MyBase.Columns("SyncDispatchDetectActionChanges")
            Me.columnSyncEdits = MyBase.Columns("SyncEdits")
            Me.columnSyncDeletes = MyBase.Columns("SyncDeletes")
            Me.columnGetDeletes = MyBase.Columns("GetDeletes")
            Me.columnRemoveFromServerOnExport = MyBase.Columns("RemoveFromServerOnExport")
            Me.columnReportTemplateKey = MyBase.Columns("ReportTemplateKey")
            Me.columnMaxReadFiles = MyBase.Columns("MaxReadFiles")
        End Sub
        
    End Class
    
End Class
