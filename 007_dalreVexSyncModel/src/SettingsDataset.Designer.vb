Partial Public Class SettingsDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SettingsDataTable
        Inherits Global.System.Data.TypedTableBase(Of SettingsRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property QBORefreshTokenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQBORefreshToken
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property SqlCmdTimeoutSecondsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSqlCmdTimeoutSeconds
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property LanraZoUsernameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLanraZoUsername
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property LanraZoPasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLanraZoPassword
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property LanraZoSiteUrlColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLanraZoSiteUrl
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SettingsRow
            Get
                Return CType(Me.Rows(index),SettingsRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event SettingsRowChanging As SettingsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event SettingsRowChanged As SettingsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event SettingsRowDeleting As SettingsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event SettingsRowDeleted As SettingsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddSettingsRow(ByVal row As SettingsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddSettingsRow( _
                    ByVal UseTaskScheduler As Boolean,  _
                    ByVal TaskSchedulerUser As String,  _
                    ByVal TaskSchedulerPassword As String,  _
                    ByVal RunTimer As Boolean,  _
                    ByVal Debug As Boolean,  _
                    ByVal SerialNumber As String,  _
                    ByVal UnicodeMode As Boolean,  _
                    ByVal Language As String,  _
                    ByVal QBOToken As String,  _
                    ByVal QBOTokenSecret As String,  _
                    ByVal QBOCompany As String,  _
                    ByVal DropBoxToken As String,  _
                    ByVal DropBoxSecret As String,  _
                    ByVal BoxToken As String,  _
                    ByVal BoxTokenExpires As Date,  _
                    ByVal BoxRefreshToken As String,  _
                    ByVal GoogleToken As String,  _
                    ByVal GoogleRefreshToken As String,  _
                    ByVal GoogleTokenIssued As Date,  _
                    ByVal GoogleTokenExpiresInSeconds As Long,  _
                    ByVal EvernoteConnected As Boolean,  _
                    ByVal QBOExpire As Date,  _
                    ByVal ArchiveFolder As String,  _
                    ByVal AccountCode As String,  _
                    ByVal AccountEmail As String,  _
                    ByVal AccountPassword As String,  _
                    ByVal SqlBit As String,  _
                    ByVal SqlInt As String,  _
                    ByVal SqlFloat As String,  _
                    ByVal SqlDate As String,  _
                    ByVal SqlText As String,  _
                    ByVal SqlLongText As String,  _
                    ByVal Sql2000LongText As String,  _
                    ByVal SqlBin As String,  _
                    ByVal Sql2000Bin As String,  _
                    ByVal AccessBit As String,  _
                    ByVal AccessInt As String,  _
                    ByVal AccessFloat As String,  _
                    ByVal AccessDate As String,  _
                    ByVal AccessText As String,  _
                    ByVal AccessLongText As String,  _
                    ByVal AccessBin As String,  _
                    ByVal OracleBit As String,  _
                    ByVal OracleInt As String,  _
                    ByVal OracleFloat As String,  _
                    ByVal OracleDate As String,  _
                    ByVal OracleText As String,  _
                    ByVal OracleLongText As String,  _
                    ByVal OracleBin As String,  _
                    ByVal MySqlBit As String,  _
                    ByVal MySqlInt As String,  _
                    ByVal MySqlFloat As String,  _
                    ByVal MySqlDate As String,  _
                    ByVal MySqlText As String,  _
                    ByVal MySqlLongText As String,  _
                    ByVal MySqlBin As String,  _
                    ByVal AseBit As String,  _
                    ByVal AseInt As String,  _
                    ByVal AseFloat As String,  _
                    ByVal AseDate As String,  _
                    ByVal AseText As String,  _
                    ByVal AseLongText As String,  _
                    ByVal ProxyExpect100Continue As Boolean,  _
                    ByVal ProxyAddress As String,  _
                    ByVal ProxyPort As Integer,  _
                    ByVal ProxyUser As String,  _
                    ByVal ProxyPassword As String,  _
                    ByVal TimeServer As String,  _
                    ByVal BackEndTimeOutMinutes As Integer,  _
                    ByVal FrontEndTimeOutMinutes As Integer,  _
                    ByVal ClearUnsetValues As Boolean,  _
                    ByVal ParseLogFiles As Integer,  _
                    ByVal FrontEndUrl As String,  _
                    ByVal BackEndUrl As String,  _
                    ByVal AttachSingleUnique As Boolean,  _
                    ByVal ArchiveDefault As Boolean,  _
                    ByVal ClickatellUser As String,  _
                    ByVal ClickatellPassword As String,  _
                    ByVal ClickatellApiId As String,  _
                    ByVal ClickatellFrom As String,  _
                    ByVal ClickatellConcat As Short,  _
                    ByVal EmailNotification As Boolean,  _
                    ByVal EmailFrom As String,  _
                    ByVal EmailTo As String,  _
                    ByVal EmailServer As String,  _
                    ByVal EmailPort As String,  _
                    ByVal EmailPassword As String,  _
                    ByVal EmailUsername As String,  _
                    ByVal EmailSSL As Boolean,  _
                    ByVal EmailAttachFile As Boolean,  _
                    ByVal EmailOnlyOnFailure As Boolean,  _
                    ByVal SalesforceUser As String,  _
                    ByVal SalesforcePassword As String,  _
                    ByVal SalesforceSandbox As Boolean,  _
                    ByVal EncryptionKey As String,  _
                    ByVal MaxNodesHighlight As Integer,  _
                    ByVal DispatchUseLocalTime As Boolean,  _
                    ByVal SubmissionUseLocalTime As Boolean,  _
                    ByVal DateFormat As String,  _
                    ByVal TimeFormat As String,  _
                    ByVal DateTimeFormat As String,  _
                    ByVal UpdateDate As Date,  _
                    ByVal LogDaysToKeep As Integer,  _
                    ByVal ArchiveDaysToKeep As Integer,  _
                    ByVal UseExcelStyleCalcs As Boolean,  _
                    ByVal NetworkfleetToken As String,  _
                    ByVal NetworkfleetRefreshToken As String,  _
                    ByVal NetworkfleetTokenExpiresUtc As Date,  _
                    ByVal NetworkfleetUsername As String,  _
                    ByVal NetworkfleetPassword As String,  _
                    ByVal SftpHost As String,  _
                    ByVal SftpPort As Integer,  _
                    ByVal SftpUsername As String,  _
                    ByVal SftpPassword As String,  _
                    ByVal OffsetSeconds As Integer,  _
                    ByVal FleetmaticsUsername As String,  _
                    ByVal FleetmaticsPassword As String,  _
                    ByVal OLEDBVersion As Short,  _
                    ByVal SharepointUploadType As String,  _
                    ByVal SharepointUsername As String,  _
                    ByVal SharepointPassword As String,  _
                    ByVal SharepointAuthorizationType As Short,  _
                    ByVal SharepointSiteUrl As String,  _
                    ByVal BackgroundProcessType As Integer,  _
                    ByVal UIScheduleAccount As String,  _
                    ByVal BackgroundDownload As Boolean,  _
                    ByVal JobMonitorFolder As String,  _
                    ByVal UniqueFileNameTries As Short,  _
                    ByVal CalculatedDateFormat As String,  _
                    ByVal MaxLookupDeleteAttempts As Integer,  _
                    ByVal HL7Monitor As String,  _
                    ByVal HL7MoveTo As String,  _
                    ByVal HL7FileSystemType As Integer,  _
                    ByVal QBORefreshToken As String,  _
                    ByVal SqlCmdTimeoutSeconds As Integer,  _
                    ByVal LanraZoUsername As String,  _
                    ByVal LanraZoPassword As String,  _
                    ByVal LanraZoSiteUrl As String) As SettingsRow
            Dim rowSettingsRow As SettingsRow = CType(Me.NewRow,SettingsRow)
            Dim columnValuesArray() As Object = New Object() {UseTaskScheduler, TaskSchedulerUser, TaskSchedulerPassword, RunTimer, Debug, SerialNumber, UnicodeMode, Language, QBOToken, QBOTokenSecret, QBOCompany, DropBoxToken, DropBoxSecret, BoxToken, BoxTokenExpires, BoxRefreshToken, GoogleToken, GoogleRefreshToken, GoogleTokenIssued, GoogleTokenExpiresInSeconds, EvernoteConnected, QBOExpire, ArchiveFolder, AccountCode, AccountEmail, AccountPassword, SqlBit, SqlInt, SqlFloat, SqlDate, SqlText, SqlLongText, Sql2000LongText, SqlBin, Sql2000Bin, AccessBit, AccessInt, AccessFloat, AccessDate, AccessText, AccessLongText, AccessBin, OracleBit, OracleInt, OracleFloat, OracleDate, OracleText, OracleLongText, OracleBin, MySqlBit, MySqlInt, MySqlFloat, MySqlDate, MySqlText, MySqlLongText, MySqlBin, AseBit, AseInt, AseFloat, AseDate, AseText, AseLongText, ProxyExpect100Continue, ProxyAddress, ProxyPort, ProxyUser, ProxyPassword, TimeServer, BackEndTimeOutMinutes, FrontEndTimeOutMinutes, ClearUnsetValues, ParseLogFiles, FrontEndUrl, BackEndUrl, AttachSingleUnique, ArchiveDefault, ClickatellUser, ClickatellPassword, ClickatellApiId, ClickatellFrom, ClickatellConcat, EmailNotification, EmailFrom, EmailTo, EmailServer, EmailPort, EmailPassword, EmailUsername, EmailSSL, EmailAttachFile, EmailOnlyOnFailure, SalesforceUser, SalesforcePassword, SalesforceSandbox, EncryptionKey, MaxNodesHighlight, DispatchUseLocalTime, SubmissionUseLocalTime, DateFormat, TimeFormat, DateTimeFormat, UpdateDate, LogDaysToKeep, ArchiveDaysToKeep, UseExcelStyleCalcs, NetworkfleetToken, NetworkfleetRefreshToken, NetworkfleetTokenExpiresUtc, NetworkfleetUsername, NetworkfleetPassword, SftpHost, SftpPort, SftpUsername, SftpPassword, OffsetSeconds, FleetmaticsUsername, FleetmaticsPassword, OLEDBVersion, SharepointUploadType, SharepointUsername, SharepointPassword, SharepointAuthorizationType, SharepointSiteUrl, BackgroundProcessType, UIScheduleAccount, BackgroundDownload, JobMonitorFolder, UniqueFileNameTries, CalculatedDateFormat, MaxLookupDeleteAttempts, HL7Monitor, HL7MoveTo, HL7FileSystemType, QBORefreshToken, SqlCmdTimeoutSeconds, LanraZoUsername, LanraZoPassword, LanraZoSiteUrl}
            rowSettingsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSettingsRow)
            Return rowSettingsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SettingsDataTable = CType(MyBase.Clone,SettingsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SettingsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnUseTaskScheduler = MyBase.Columns("UseTaskScheduler")
            Me.columnTaskSchedulerUser = MyBase.Columns("TaskSchedulerUser")
            Me.columnTaskSchedulerPassword = MyBase.Columns("TaskSchedulerPassword")
            Me.columnRunTimer = MyBase.Columns("RunTimer")
            Me.columnDebug = MyBase.Columns("Debug")
            Me.columnSerialNumber = MyBase.Columns("SerialNumber")
            Me.columnUnicodeMode = MyBase.Columns("UnicodeMode")
            Me.columnLanguage = MyBase.Columns("Language")
            Me.columnQBOToken = MyBase.Columns("QBOToken")
            Me.columnQBOTokenSecret = MyBase.Columns("QBOTokenSecret")
            Me.columnQBOCompany = MyBase.Columns("QBOCompany")
            Me.columnDropBoxToken = MyBase.Columns("DropBoxToken")
            Me.columnDropBoxSecret = MyBase.Columns("DropBoxSecret")
            Me.columnBoxToken = MyBase.Columns("BoxToken")
            Me.columnBoxTokenExpires = MyBase.Columns("BoxTokenExpires")
            Me.columnBoxRefreshToken = MyBase.Columns("BoxRefreshToken")
            Me.columnGoogleToken = MyBase.Columns("GoogleToken")
            Me.columnGoogleRefreshToken = MyBase.Columns("GoogleRefreshToken")
            Me.columnGoogleTokenIssued = MyBase.Columns("GoogleTokenIssued")
            Me.columnGoogleTokenExpiresInSeconds = MyBase.Columns("GoogleTokenExpiresInSeconds")
            Me.columnEvernoteConnected = MyBase.Columns("EvernoteConnected")
            Me.columnQBOExpire = MyBase.Columns("QBOExpire")
            Me.columnArchiveFolder = MyBase.Columns("ArchiveFolder")
            Me.columnAccountCode = MyBase.Columns("AccountCode")
            Me.columnAccountEmail = MyBase.Columns("AccountEmail")
            Me.columnAccountPassword = MyBase.Columns("AccountPassword")
            Me.columnSqlBit = MyBase.Columns("SqlBit")
            Me.columnSqlInt = MyBase.Columns("SqlInt")
            Me.columnSqlFloat = MyBase.Columns("SqlFloat")
            Me.columnSqlDate = MyBase.Columns("SqlDate")
            Me.columnSqlText = MyBase.Columns("SqlText")
            Me.columnSqlLongText = MyBase.Columns("SqlLongText")
            Me.columnSql2000LongText = MyBase.Columns("Sql2000LongText")
            Me.columnSqlBin = MyBase.Columns("SqlBin")
            Me.columnSql2000Bin = MyBase.Columns("Sql2000Bin")
            Me.columnAccessBit = MyBase.Columns("AccessBit")
            Me.columnAccessInt = MyBase.Columns("AccessInt")
            Me.columnAccessFloat = MyBase.Columns("AccessFloat")
            Me.columnAccessDate = MyBase.Columns("AccessDate")
            Me.columnAccessText = MyBase.Columns("AccessText")
            Me.columnAccessLongText = MyBase.Columns("AccessLongText")
            Me.columnAccessBin = MyBase.Columns("AccessBin")
            Me.columnOracleBit = MyBase.Columns("OracleBit")
            Me.columnOracleInt = MyBase.Columns("OracleInt")
            Me.columnOracleFloat = MyBase.Columns("OracleFloat")
            Me.columnOracleDate = MyBase.Columns("OracleDate")
            Me.columnOracleText = MyBase.Columns("OracleText")
            Me.columnOracleLongText = MyBase.Columns("OracleLongText")
            Me.columnOracleBin = MyBase.Columns("OracleBin")
            Me.columnMySqlBit = MyBase.Columns("MySqlBit")
            Me.columnMySqlInt = MyBase.Columns("MySqlInt")
            Me.columnMySqlFloat = MyBase.Columns("MySqlFloat")
            Me.columnMySqlDate = MyBase.Columns("MySqlDate")
            Me.columnMySqlText = MyBase.Columns("MySqlText")
            Me.columnMySqlLongText = MyBase.Columns("MySqlLongText")
            Me.columnMySqlBin = MyBase.Columns("MySqlBin")
            Me.columnAseBit = MyBase.Columns("AseBit")
            Me.columnAseInt = MyBase.Columns("AseInt")
            Me.columnAseFloat = MyBase.Columns("AseFloat")
            Me.columnAseDate = MyBase.Columns("AseDate")
            Me.columnAseText = MyBase.Columns("AseText")
            Me.columnAseLongText = MyBase.Columns("AseLongText")
            Me.columnProxyExpect100Continue = MyBase.Columns("ProxyExpect100Continue")
            Me.columnProxyAddress = MyBase.Columns("ProxyAddress")
            Me.columnProxyPort = MyBase.Columns("ProxyPort")
            Me.columnProxyUser = MyBase.Columns("ProxyUser")
            Me.columnProxyPassword = MyBase.Columns("ProxyPassword")
            Me.columnTimeServer = MyBase.Columns("TimeServer")
            Me.columnBackEndTimeOutMinutes = MyBase.Columns("BackEndTimeOutMinutes")
            Me.columnFrontEndTimeOutMinutes = MyBase.Columns("FrontEndTimeOutMinutes")
            Me.columnClearUnsetValues = MyBase.Columns("ClearUnsetValues")
            Me.columnParseLogFiles = MyBase.Columns("ParseLogFiles")
            Me.columnFrontEndUrl = MyBase.Columns("FrontEndUrl")
            Me.columnBackEndUrl = MyBase.Columns("BackEndUrl")
            Me.columnAttachSingleUnique = MyBase.Columns("AttachSingleUnique")
            Me.columnArchiveDefault = MyBase.Columns("ArchiveDefault")
            Me.columnClickatellUser = MyBase.Columns("ClickatellUser")
            Me.columnClickatellPassword = MyBase.Columns("ClickatellPassword")
            Me.columnClickatellApiId = MyBase.Columns("ClickatellApiId")
            Me.columnClickatellFrom = MyBase.Columns("ClickatellFrom")
            Me.columnClickatellConcat = MyBase.Columns("ClickatellConcat")
            Me.columnEmailNotification = MyBase.Columns("EmailNotification")
            Me.columnEmailFrom = MyBase.Columns("EmailFrom")
            Me.columnEmailTo = MyBase.Columns("EmailTo")
            Me.columnEmailServer = MyBase.Columns("EmailServer")
            Me.columnEmailPort = MyBase.Columns("EmailPort")
            Me.columnEmailPassword = MyBase.Columns("EmailPassword")
            Me.columnEmailUsername = MyBase.Columns("EmailUsername")
            Me.columnEmailSSL = MyBase.Columns("EmailSSL")
            Me.columnEmailAttachFile = MyBase.Columns("EmailAttachFile")
            Me.columnEmailOnlyOnFailure = MyBase.Columns("EmailOnlyOnFailure")
            Me.columnSalesforceUser = MyBase.Columns("SalesforceUser")
            Me.columnSalesforcePassword = MyBase.Columns("SalesforcePassword")
            Me.columnSalesforceSandbox = MyBase.Columns("SalesforceSandbox")
            Me.columnEncryptionKey = MyBase.Columns("EncryptionKey")
            Me.columnMaxNodesHighlight = MyBase.Columns("MaxNodesHighlight")
            Me.columnDispatchUseLocalTime = MyBase.Columns("DispatchUseLocalTime")
            Me.columnSubmissionUseLocalTime = MyBase.Columns("SubmissionUseLocalTime")
            Me.columnDateFormat = MyBase.Columns("DateFormat")
            Me.columnTimeFormat = MyBase.Columns("TimeFormat")
            Me.columnDateTimeFormat = MyBase.Columns("DateTimeFormat")
            Me.columnUpdateDate = MyBase.Columns("UpdateDate")
            Me.columnLogDaysToKeep = MyBase.Columns("LogDaysToKeep")
            Me.columnArchiveDaysToKeep = MyBase.Columns("ArchiveDaysToKeep")
            Me.columnUseExcelStyleCalcs = MyBase.Columns("UseExcelStyleCalcs")
            Me.columnNetworkfleetToken = MyBase.Columns("NetworkfleetToken")
            Me.columnNetworkfleetRefreshToken = MyBase.Columns("NetworkfleetRefreshToken")
            Me.columnNetworkfleetTokenExpiresUtc = MyBase.Columns("NetworkfleetTokenExpiresUtc")
            Me.columnNetworkfleetUsername = MyBase.Columns("NetworkfleetUsername")
            Me.columnNetworkfleetPassword = MyBase.Columns("NetworkfleetPassword")
            Me.columnSftpHost = MyBase.Columns("SftpHost")
            Me.columnSftpPort = MyBase.Columns("SftpPort")
            Me.columnSftpUsername = MyBase.Columns("SftpUsername")
            Me.columnSftpPassword = MyBase.Columns("SftpPassword")
            Me.columnOffsetSeconds = MyBase.Columns("OffsetSeconds")
            Me.columnFleetmaticsUsername = MyBase.Columns("FleetmaticsUsername")
            Me.columnFleetmaticsPassword = MyBase.Columns("FleetmaticsPassword")
            Me.columnOLEDBVersion = MyBase.Columns("OLEDBVersion")
            Me.columnSharepointUploadType = MyBase.Columns("SharepointUploadType")
            Me.columnSharepointUsername = MyBase.Columns("SharepointUsername")
            Me.columnSharepointPassword = MyBase.Columns("SharepointPassword")
            Me.columnSharepointAuthorizationType = MyBase.Columns("SharepointAuthorizationType")
            Me.columnSharepointSiteUrl = MyBase.Columns("SharepointSiteUrl")
            Me.columnBackgroundProcessType = MyBase.Columns("BackgroundProcessType")
            Me.columnUIScheduleAccount = MyBase.Columns("UIScheduleAccount")
            Me.columnBackgroundDownload = MyBase.Columns("BackgroundDownload")
            Me.columnJobMonitorFolder = MyBase.Columns("JobMonitorFolder")
            Me.columnUniqueFileNameTries = MyBase.Columns("UniqueFileNameTries")
            Me.columnCalculatedDateFormat = MyBase.Columns("CalculatedDateFormat")
            Me.columnMaxLookupDeleteAttempts = MyBase.Columns("MaxLookupDeleteAttempts")
            Me.columnHL7Monitor = MyBase.Columns("HL7Monitor")
            Me.columnHL7MoveTo = MyBase.Columns("HL7MoveTo")
            Me.columnHL7FileSystemType = MyBase.Columns("HL7FileSystemType")
            Me.columnQBORefreshToken = MyBase.Columns("QBORefreshToken")
            Me.columnSqlCmdTimeoutSeconds = MyBase.Columns("SqlCmdTimeoutSeconds")
            Me.columnLanraZoUsername = MyBase.Columns("LanraZoUsername")
            Me.columnLanraZoPassword = MyBase.Columns("LanraZoPassword")
            Me.columnLanraZoSiteUrl = MyBase.Columns("LanraZoSiteUrl")
        End Sub
        
    End Class
    
End Class
