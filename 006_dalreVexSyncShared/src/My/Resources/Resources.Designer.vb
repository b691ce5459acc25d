Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class Job

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.Shared.Job", GetType(Job).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property BackUpFile() As String
            Get
                Return ResourceManager.GetString("BackUpFile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property BackUpTable() As String
            Get
                Return ResourceManager.GetString("BackUpTable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ClearSubmissionKey() As String
            Get
                Return ResourceManager.GetString("ClearSubmissionKey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CommandLine() As String
            Get
                Return ResourceManager.GetString("CommandLine", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CompanyCode() As String
            Get
                Return ResourceManager.GetString("CompanyCode", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ConnectionString() As String
            Get
                Return ResourceManager.GetString("ConnectionString", resourceCulture)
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

        Public Shared ReadOnly Property Delete() As String
            Get
                Return ResourceManager.GetString("Delete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DeleteDocument() As String
            Get
                Return ResourceManager.GetString("DeleteDocument", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DeleteErrors() As String
            Get
                Return ResourceManager.GetString("DeleteErrors", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DeleteErrorsAll() As String
            Get
                Return ResourceManager.GetString("DeleteErrorsAll", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DeleteRows() As String
            Get
                Return ResourceManager.GetString("DeleteRows", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DeleteSubmissions() As String
            Get
                Return ResourceManager.GetString("DeleteSubmissions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DeleteSubmissionsAll() As String
            Get
                Return ResourceManager.GetString("DeleteSubmissionsAll", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DeleteSubmissionsHistory() As String
            Get
                Return ResourceManager.GetString("DeleteSubmissionsHistory", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DeleteTable() As String
            Get
                Return ResourceManager.GetString("DeleteTable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DetailProcessCollate() As String
            Get
                Return ResourceManager.GetString("DetailProcessCollate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DetailProcessFlatten() As String
            Get
                Return ResourceManager.GetString("DetailProcessFlatten", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DetailProcessMultiply() As String
            Get
                Return ResourceManager.GetString("DetailProcessMultiply", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DetailProcessStandard() As String
            Get
                Return ResourceManager.GetString("DetailProcessStandard", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Devices() As String
            Get
                Return ResourceManager.GetString("Devices", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DispatchJob() As String
            Get
                Return ResourceManager.GetString("DispatchJob", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Errors() As String
            Get
                Return ResourceManager.GetString("Errors", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property EvernoteNotebook() As String
            Get
                Return ResourceManager.GetString("EvernoteNotebook", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExportLibrary() As String
            Get
                Return ResourceManager.GetString("ExportLibrary", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExportList() As String
            Get
                Return ResourceManager.GetString("ExportList", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExportPath() As String
            Get
                Return ResourceManager.GetString("ExportPath", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ExportUrl() As String
            Get
                Return ResourceManager.GetString("ExportUrl", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FileName() As String
            Get
                Return ResourceManager.GetString("FileName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FleetmaticsQueryClientId() As String
            Get
                Return ResourceManager.GetString("FleetmaticsQueryClientId", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FleetmaticsQueryId() As String
            Get
                Return ResourceManager.GetString("FleetmaticsQueryId", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Hour() As String
            Get
                Return ResourceManager.GetString("Hour", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LastRun() As String
            Get
                Return ResourceManager.GetString("LastRun", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LineEndingCr() As String
            Get
                Return ResourceManager.GetString("LineEndingCr", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LineEndingCrLf() As String
            Get
                Return ResourceManager.GetString("LineEndingCrLf", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LineEndingNone() As String
            Get
                Return ResourceManager.GetString("LineEndingNone", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Minute() As String
            Get
                Return ResourceManager.GetString("Minute", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NetworkfleetQueryAlias() As String
            Get
                Return ResourceManager.GetString("NetworkfleetQueryAlias", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NetworkfleetQueryAll() As String
            Get
                Return ResourceManager.GetString("NetworkfleetQueryAll", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NetworkfleetQueryLabel() As String
            Get
                Return ResourceManager.GetString("NetworkfleetQueryLabel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NetworkfleetQuerySerialNumber() As String
            Get
                Return ResourceManager.GetString("NetworkfleetQuerySerialNumber", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NotificationClickatell() As String
            Get
                Return ResourceManager.GetString("NotificationClickatell", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NotificationEmail() As String
            Get
                Return ResourceManager.GetString("NotificationEmail", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ObjectName() As String
            Get
                Return ResourceManager.GetString("ObjectName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Overwrite() As String
            Get
                Return ResourceManager.GetString("Overwrite", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property OverwriteSqlStatement() As String
            Get
                Return ResourceManager.GetString("OverwriteSqlStatement", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PleaseSelectOne() As String
            Get
                Return ResourceManager.GetString("PleaseSelectOne", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Preview() As String
            Get
                Return ResourceManager.GetString("Preview", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property PreviewAttachments() As String
            Get
                Return ResourceManager.GetString("PreviewAttachments", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RecordLabel() As String
            Get
                Return ResourceManager.GetString("RecordLabel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RootName() As String
            Get
                Return ResourceManager.GetString("RootName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SampleFailed() As String
            Get
                Return ResourceManager.GetString("SampleFailed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SampleSql() As String
            Get
                Return ResourceManager.GetString("SampleSql", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Save() As String
            Get
                Return ResourceManager.GetString("Save", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SelectAll() As String
            Get
                Return ResourceManager.GetString("SelectAll", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SelectAllOff() As String
            Get
                Return ResourceManager.GetString("SelectAllOff", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Server() As String
            Get
                Return ResourceManager.GetString("Server", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatementEdit() As String
            Get
                Return ResourceManager.GetString("StatementEdit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatementEditExecute() As String
            Get
                Return ResourceManager.GetString("StatementEditExecute", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatementNew() As String
            Get
                Return ResourceManager.GetString("StatementNew", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatementNewExecute() As String
            Get
                Return ResourceManager.GetString("StatementNewExecute", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Submissions() As String
            Get
                Return ResourceManager.GetString("Submissions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TableName() As String
            Get
                Return ResourceManager.GetString("TableName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TargetFolder() As String
            Get
                Return ResourceManager.GetString("TargetFolder", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipAppendFile() As String
            Get
                Return ResourceManager.GetString("TipAppendFile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipAppendList() As String
            Get
                Return ResourceManager.GetString("TipAppendList", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipAppendTable() As String
            Get
                Return ResourceManager.GetString("TipAppendTable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipAppendWorksheet() As String
            Get
                Return ResourceManager.GetString("TipAppendWorksheet", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipBackUpFile() As String
            Get
                Return ResourceManager.GetString("TipBackUpFile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipBackUpTable() As String
            Get
                Return ResourceManager.GetString("TipBackUpTable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipColumns() As String
            Get
                Return ResourceManager.GetString("TipColumns", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipCompanyCode() As String
            Get
                Return ResourceManager.GetString("TipCompanyCode", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipConnectionString() As String
            Get
                Return ResourceManager.GetString("TipConnectionString", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipDatabase() As String
            Get
                Return ResourceManager.GetString("TipDatabase", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipDataSource() As String
            Get
                Return ResourceManager.GetString("TipDataSource", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipEvernoteNotebook() As String
            Get
                Return ResourceManager.GetString("TipEvernoteNotebook", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipFields() As String
            Get
                Return ResourceManager.GetString("TipFields", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipFileName() As String
            Get
                Return ResourceManager.GetString("TipFileName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipList() As String
            Get
                Return ResourceManager.GetString("TipList", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipMethodLogin() As String
            Get
                Return ResourceManager.GetString("TipMethodLogin", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipMySqlLogin() As String
            Get
                Return ResourceManager.GetString("TipMySqlLogin", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipOracleLogin() As String
            Get
                Return ResourceManager.GetString("TipOracleLogin", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipRootName() As String
            Get
                Return ResourceManager.GetString("TipRootName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipRows() As String
            Get
                Return ResourceManager.GetString("TipRows", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipSalesforceLogin() As String
            Get
                Return ResourceManager.GetString("TipSalesforceLogin", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipSpLogin() As String
            Get
                Return ResourceManager.GetString("TipSpLogin", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipSqlLogin() As String
            Get
                Return ResourceManager.GetString("TipSqlLogin", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipStatementEdit() As String
            Get
                Return ResourceManager.GetString("TipStatementEdit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipStatementEditExecute() As String
            Get
                Return ResourceManager.GetString("TipStatementEditExecute", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipStatementNew() As String
            Get
                Return ResourceManager.GetString("TipStatementNew", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipStatementNewExecute() As String
            Get
                Return ResourceManager.GetString("TipStatementNewExecute", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipTable() As String
            Get
                Return ResourceManager.GetString("TipTable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipUrl() As String
            Get
                Return ResourceManager.GetString("TipUrl", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipWorksheet() As String
            Get
                Return ResourceManager.GetString("TipWorksheet", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeAccdb() As String
            Get
                Return ResourceManager.GetString("TypeAccdb", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeAccdbAutomation() As String
            Get
                Return ResourceManager.GetString("TypeAccdbAutomation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeAse() As String
            Get
                Return ResourceManager.GetString("TypeAse", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeAttachment() As String
            Get
                Return ResourceManager.GetString("TypeAttachment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeAttachmentOnly() As String
            Get
                Return ResourceManager.GetString("TypeAttachmentOnly", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeBool() As String
            Get
                Return ResourceManager.GetString("TypeBool", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeCsv() As String
            Get
                Return ResourceManager.GetString("TypeCsv", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeDate() As String
            Get
                Return ResourceManager.GetString("TypeDate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeDateLocal() As String
            Get
                Return ResourceManager.GetString("TypeDateLocal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeDateTime() As String
            Get
                Return ResourceManager.GetString("TypeDateTime", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeDecimal() As String
            Get
                Return ResourceManager.GetString("TypeDecimal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeCalvalinOneTM() As String
            Get
                Return ResourceManager.GetString("TypeCalvalinOneTM", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeEvernote() As String
            Get
                Return ResourceManager.GetString("TypeEvernote", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeFix() As String
            Get
                Return ResourceManager.GetString("TypeFix", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeGPInvoice() As String
            Get
                Return ResourceManager.GetString("TypeGPInvoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeGpx() As String
            Get
                Return ResourceManager.GetString("TypeGpx", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeGSheet() As String
            Get
                Return ResourceManager.GetString("TypeGSheet", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeHL7Allergy() As String
            Get
                Return ResourceManager.GetString("TypeHL7Allergy", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeHL7Diagnosis() As String
            Get
                Return ResourceManager.GetString("TypeHL7Diagnosis", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeHL7Insurance() As String
            Get
                Return ResourceManager.GetString("TypeHL7Insurance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeHL7Kin() As String
            Get
                Return ResourceManager.GetString("TypeHL7Kin", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeHL7Patient() As String
            Get
                Return ResourceManager.GetString("TypeHL7Patient", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeInteger() As String
            Get
                Return ResourceManager.GetString("TypeInteger", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeJson() As String
            Get
                Return ResourceManager.GetString("TypeJson", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeKml() As String
            Get
                Return ResourceManager.GetString("TypeKml", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeLongText() As String
            Get
                Return ResourceManager.GetString("TypeLongText", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeMdb() As String
            Get
                Return ResourceManager.GetString("TypeMdb", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeMdbAutomation() As String
            Get
                Return ResourceManager.GetString("TypeMdbAutomation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeMethod() As String
            Get
                Return ResourceManager.GetString("TypeMethod", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeMysql() As String
            Get
                Return ResourceManager.GetString("TypeMysql", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeOdbc() As String
            Get
                Return ResourceManager.GetString("TypeOdbc", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeOracle() As String
            Get
                Return ResourceManager.GetString("TypeOracle", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeQBOBill() As String
            Get
                Return ResourceManager.GetString("TypeQBOBill", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeQBOCustomer() As String
            Get
                Return ResourceManager.GetString("TypeQBOCustomer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeQBOEstimate() As String
            Get
                Return ResourceManager.GetString("TypeQBOEstimate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeQBOInvoice() As String
            Get
                Return ResourceManager.GetString("TypeQBOInvoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeQBOPurchaseOrder() As String
            Get
                Return ResourceManager.GetString("TypeQBOPurchaseOrder", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeQBOSalesReceipt() As String
            Get
                Return ResourceManager.GetString("TypeQBOSalesReceipt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeQBOTimeActivity() As String
            Get
                Return ResourceManager.GetString("TypeQBOTimeActivity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeQBOVendor() As String
            Get
                Return ResourceManager.GetString("TypeQBOVendor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeLanrazoPerformance() As String
            Get
                Return ResourceManager.GetString("TypeLanrazoPerformance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeLanrazoTracking() As String
            Get
                Return ResourceManager.GetString("TypeLanrazoTracking", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeSalesForce() As String
            Get
                Return ResourceManager.GetString("TypeSalesForce", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeServiceCEO() As String
            Get
                Return ResourceManager.GetString("TypeServiceCEO", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeSG50Customer() As String
            Get
                Return ResourceManager.GetString("TypeSG50Customer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeSG50Invoice() As String
            Get
                Return ResourceManager.GetString("TypeSG50Invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeSG50Quote() As String
            Get
                Return ResourceManager.GetString("TypeSG50Quote", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeSG50SalesOrder() As String
            Get
                Return ResourceManager.GetString("TypeSG50SalesOrder", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeSpLibrary() As String
            Get
                Return ResourceManager.GetString("TypeSpLibrary", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeSpList() As String
            Get
                Return ResourceManager.GetString("TypeSpList", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeSql2000() As String
            Get
                Return ResourceManager.GetString("TypeSql2000", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeSql2005() As String
            Get
                Return ResourceManager.GetString("TypeSql2005", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeTab() As String
            Get
                Return ResourceManager.GetString("TypeTab", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeText() As String
            Get
                Return ResourceManager.GetString("TypeText", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeTextNoUnderscore() As String
            Get
                Return ResourceManager.GetString("TypeTextNoUnderscore", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeTime() As String
            Get
                Return ResourceManager.GetString("TypeTime", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeUrl() As String
            Get
                Return ResourceManager.GetString("TypeUrl", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeUser() As String
            Get
                Return ResourceManager.GetString("TypeUser", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeWord() As String
            Get
                Return ResourceManager.GetString("TypeWord", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeXls() As String
            Get
                Return ResourceManager.GetString("TypeXls", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeXlsm() As String
            Get
                Return ResourceManager.GetString("TypeXlsm", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeXlsx() As String
            Get
                Return ResourceManager.GetString("TypeXlsx", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TypeXml() As String
            Get
                Return ResourceManager.GetString("TypeXml", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidAttachment() As String
            Get
                Return ResourceManager.GetString("ValidAttachment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidConnectionString() As String
            Get
                Return ResourceManager.GetString("ValidConnectionString", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidDatabase() As String
            Get
                Return ResourceManager.GetString("ValidDatabase", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidDelimiterUnicode() As String
            Get
                Return ResourceManager.GetString("ValidDelimiterUnicode", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidDocxTemplate() As String
            Get
                Return ResourceManager.GetString("ValidDocxTemplate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidEmailMergeAttach() As String
            Get
                Return ResourceManager.GetString("ValidEmailMergeAttach", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidEvernoteNotebook() As String
            Get
                Return ResourceManager.GetString("ValidEvernoteNotebook", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidExtension() As String
            Get
                Return ResourceManager.GetString("ValidExtension", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidFileName() As String
            Get
                Return ResourceManager.GetString("ValidFileName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidJobName() As String
            Get
                Return ResourceManager.GetString("ValidJobName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidPath() As String
            Get
                Return ResourceManager.GetString("ValidPath", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidSchedule() As String
            Get
                Return ResourceManager.GetString("ValidSchedule", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidServer() As String
            Get
                Return ResourceManager.GetString("ValidServer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidSpList() As String
            Get
                Return ResourceManager.GetString("ValidSpList", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidSpUrl() As String
            Get
                Return ResourceManager.GetString("ValidSpUrl", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidTable() As String
            Get
                Return ResourceManager.GetString("ValidTable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidWorksheet() As String
            Get
                Return ResourceManager.GetString("ValidWorksheet", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Warning() As String
            Get
                Return ResourceManager.GetString("Warning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WebServiceUrl() As String
            Get
                Return ResourceManager.GetString("WebServiceUrl", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Worksheet() As String
            Get
                Return ResourceManager.GetString("Worksheet", resourceCulture)
            End Get
        End Property
    End Class

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class JobDispatch

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.Shared.JobDispatch", GetType(JobDispatch).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property CommandLine() As String
            Get
                Return ResourceManager.GetString("CommandLine", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CompanyCode() As String
            Get
                Return ResourceManager.GetString("CompanyCode", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ConnectionString() As String
            Get
                Return ResourceManager.GetString("ConnectionString", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Database() As String
            Get
                Return ResourceManager.GetString("Database", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Datasource() As String
            Get
                Return ResourceManager.GetString("Datasource", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ErrorFiler() As String
            Get
                Return ResourceManager.GetString("ErrorFiler", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FileAccdb() As String
            Get
                Return ResourceManager.GetString("FileAccdb", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FileMdb() As String
            Get
                Return ResourceManager.GetString("FileMdb", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Filter() As String
            Get
                Return ResourceManager.GetString("Filter", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NoSourceRows() As String
            Get
                Return ResourceManager.GetString("NoSourceRows", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Preview() As String
            Get
                Return ResourceManager.GetString("Preview", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RecordLabel() As String
            Get
                Return ResourceManager.GetString("RecordLabel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property RootTable() As String
            Get
                Return ResourceManager.GetString("RootTable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SampleFailed() As String
            Get
                Return ResourceManager.GetString("SampleFailed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SamplePostSql() As String
            Get
                Return ResourceManager.GetString("SamplePostSql", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SampleSyncSql() As String
            Get
                Return ResourceManager.GetString("SampleSyncSql", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Save() As String
            Get
                Return ResourceManager.GetString("Save", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SMSClickatell() As String
            Get
                Return ResourceManager.GetString("SMSClickatell", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SMSClickatellId() As String
            Get
                Return ResourceManager.GetString("SMSClickatellId", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SMSClickatellPassword() As String
            Get
                Return ResourceManager.GetString("SMSClickatellPassword", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SMSClickatelUser() As String
            Get
                Return ResourceManager.GetString("SMSClickatelUser", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Snapshot() As String
            Get
                Return ResourceManager.GetString("Snapshot", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SourceFile() As String
            Get
                Return ResourceManager.GetString("SourceFile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SourceFolder() As String
            Get
                Return ResourceManager.GetString("SourceFolder", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SqlLabel1() As String
            Get
                Return ResourceManager.GetString("SqlLabel1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SqlLabel1SF() As String
            Get
                Return ResourceManager.GetString("SqlLabel1SF", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SqlLabel2() As String
            Get
                Return ResourceManager.GetString("SqlLabel2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SqlLabel2SF() As String
            Get
                Return ResourceManager.GetString("SqlLabel2SF", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SqlLabel3() As String
            Get
                Return ResourceManager.GetString("SqlLabel3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SqlLabel3SF() As String
            Get
                Return ResourceManager.GetString("SqlLabel3SF", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SubmissionJob() As String
            Get
                Return ResourceManager.GetString("SubmissionJob", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Table() As String
            Get
                Return ResourceManager.GetString("Table", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipDatabase() As String
            Get
                Return ResourceManager.GetString("TipDatabase", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipDatasource() As String
            Get
                Return ResourceManager.GetString("TipDatasource", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipKeyFields() As String
            Get
                Return ResourceManager.GetString("TipKeyFields", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipMoveFiles() As String
            Get
                Return ResourceManager.GetString("TipMoveFiles", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipRootTable() As String
            Get
                Return ResourceManager.GetString("TipRootTable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipSourceFile() As String
            Get
                Return ResourceManager.GetString("TipSourceFile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipSourceFolder() As String
            Get
                Return ResourceManager.GetString("TipSourceFolder", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipTable() As String
            Get
                Return ResourceManager.GetString("TipTable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TipWorksheet() As String
            Get
                Return ResourceManager.GetString("TipWorksheet", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidateConnectionString() As String
            Get
                Return ResourceManager.GetString("ValidateConnectionString", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidateDatabase() As String
            Get
                Return ResourceManager.GetString("ValidateDatabase", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidateFilter() As String
            Get
                Return ResourceManager.GetString("ValidateFilter", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidateJob() As String
            Get
                Return ResourceManager.GetString("ValidateJob", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidateSchedule() As String
            Get
                Return ResourceManager.GetString("ValidateSchedule", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidateServer() As String
            Get
                Return ResourceManager.GetString("ValidateServer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidateSourceFile() As String
            Get
                Return ResourceManager.GetString("ValidateSourceFile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidateSourceFolder() As String
            Get
                Return ResourceManager.GetString("ValidateSourceFolder", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidateSql() As String
            Get
                Return ResourceManager.GetString("ValidateSql", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidateWorksheet() As String
            Get
                Return ResourceManager.GetString("ValidateWorksheet", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ValidSchedule() As String
            Get
                Return ResourceManager.GetString("ValidSchedule", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Worksheet() As String
            Get
                Return ResourceManager.GetString("Worksheet", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
