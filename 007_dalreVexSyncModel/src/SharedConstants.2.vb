' Holds the fixed values that the sync program's UI, service and scheduled task share: short codes
' for column metadata and tree paths, service credential and endpoint strings, per-database
' parameter prefixes and column type names, the named mutexes, executables and log names, date and
' time format strings, timeouts, and a flags enum of template options. Nothing here runs code.
' Apart from NoGuid, the one Shared field, every value is a compile-time constant, so a
' referencing assembly gets a copy of the value when it is compiled. Changing a value here only
' reaches code that is rebuilt against it.
Imports System

Partial Public Class SharedConstants
    '---These constants must be identical to those in ConstantsRes in dalreVex---'
    Public Const Header As String = "H"
    Public Const LeftJustified As String = "L"
    Public Const Calculated As String = "C"
    Public Const Length As String = "N"
    Public Const ColumnName As String = "CN"
    Public Const ColumnType As String = "T"
    Public Const ColumnNumber As String = "NU"
    Public Const ErrorColumn As String = "__E"
    Public Const ResendColumn As String = "__R"
    Public Const DateColumn As String = "__D"
    Public Const SubmissionColumn As String = "__S"

    ''' <summary>
    ''' The delimiter is a colon with one space on each side, three characters in all, so a bare
    ''' colon inside a name does not match it; text split on this value must use the whole string.
    ''' </summary>
    Public Const TreeDelim As String = " : "
    ''' <summary>
    ''' The image markers are the strings "0" and "1", not numbers, so they are compared as text.
    ''' </summary>
    Public Const TreeNotImage As String = "0"
    Public Const TreeIsImage As String = "1"


    '---These constants must be different from those in ConstantsRes in dalreVex---'
    '---so that one cannot get the API key and secret for free on another site---'
    Public Const DropboxLogToken As String = "YOUR_DROPBOX_TOKEN"
    Public Const BoxApiKey As String = "YOUR_BOX_API_KEY"
    Public Const BoxApiSecret As String = "YOUR_BOX_API_SECRET"
    Public Const GoogleDriveApiKey As String = "YOUR_GOOGLE_DRIVE_CLIENT_ID"
    Public Const GoogleDriveApiSecret As String = "YOUR_GOOGLE_DRIVE_CLIENT_SECRET"
    Public Const EvernoteConsumerKey As String = "YOUR_EVERNOTE_CONSUMER_KEY"
    Public Const EvernoteConsumerSecret As String = "YOUR_EVERNOTE_CONSUMER_SECRET"
    Public Const QBOEnvironment As String = "production"
    ''' <summary>
    ''' QBODiscoveryUri ends with a slash and QBODiscoveryPath starts without one, so joining them
    ''' by plain concatenation gives exactly one separator.
    ''' </summary>
    Public Const QBODiscoveryPath As String = "openid_configuration"
    Public Const QBOBaseUri As String = "https://quickbooks.api.intuit.com/"
    Public Const QBORedirectUri As String = "https://app.example/quickbooks/oauth2"
    Public Const QBOCodeUri As String = "https://app.example/api/v2/integrations/50/quickbooks/oauth2/"
    Public Const QBODiscoveryUri As String = "https://developer.api.intuit.com/.well-known/"
    Public Const QBOClientId As String = "YOUR_QBO_CLIENT_ID"
    Public Const QBOClientSecret As String = "YOUR_QBO_CLIENT_SECRET"
    Public Const QBOScope As String = "com.intuit.quickbooks.accounting"
    Public Const QBOCodeAuthorization As String = "YOUR_QBO_CODE_AUTHORIZATION"

    'Param Characters per databases
    Public Const ParamSF = "@"
    Public Const ParamSql As String = "@"
    Public Const ParamAccess As String = "@"
    Public Const ParamMySql As String = "@"
    ''' <summary>
    ''' Oracle named parameters take a colon, while every other prefix listed here, including
    ''' ParamSF and ParamMethod, is @, so the prefix has to be chosen per target whenever parameter
    ''' names are written into SQL text.
    ''' </summary>
    Public Const ParamOracle As String = ":"
    Public Const ParamAse As String = "@"
    Public Const ParamOdbc As String = "@"
    Public Const ParamMethod As String = "@"

    'Windows Messages
    Public Const WMShowUI As String = "WM_SHOWSYNCANDSAVE"
    Public Const LocalMutexWait As Integer = 1000 'in milliseconds
    ''' <summary>
    ''' Names with the Local\ prefix exist only in the current Windows session, while Global\ names
    ''' are shared across all sessions; so only the UI lock is per session, and the master, job,
    ''' log, settings, id and storage locks are seen alike by processes in different sessions, such
    ''' as a service and a desktop UI.
    ''' </summary>
    Public Const UIMutexName As String = "Local\SyncAndSave_UI"
    Public Const RequestMasterMutexName As String = "Global\SyncAndSave_RequestMaster"
    Public Const MasterMutexName As String = "Global\SyncAndSave_Master"
    Public Const JobMutexName As String = "Global\SyncAndSave_Job"
    Public Const LogMutexName As String = "Global\SyncAndSave_Log"
    Public Const SettingsMutexName As String = "Global\SyncAndSave_Settings"
    Public Const IdMutexName As String = "Global\SyncAndSave_Id"
    Public Const LocalDriveMutexName As String = "Global\SyncAndSave_LocalDrive"
    Public Const GoogleDriveMutexName As String = "Global\SyncAndSave_GoogleDrive"
    Public Const DropboxMutexName As String = "Global\SyncAndSave_Dropbox"
    Public Const BoxMutexName As String = "Global\SyncAndSave_Box"
    Public Const SftpMutexName As String = "Global\SyncAndSave_Sftp"

    'UI / Service / Time
    Public Const UIExe As String = "SyncAndSave.exe"
    Public Const DefaultUiName As String = "Sync And Save"
    Public Const DefaultServiceName As String = "Sync And Save Service"
    Public Const ServiceStart = "dalreVex.Sync.ServiceStart.exe"
    Public Const ServiceLogFile = "Service"
    Public Const UiLogFile = "UI"
    Public Const TaskLogFile = "Task"
    Public Const DefaultMonitorFolder As String = "JobMonitor"
    Public Const UseService As Boolean = True

    'DLLs
    Public Const IconFile As String = "SyncAndSaveIcon.ico"
    Public Const DravarioDll As String = "dalreVex.Sync.Dravario.dll"
    Public Const CalvalinDll As String = "CalvalinOneTM.dll"
    Public Const HL7Dll As String = "dalreVex.Sync.HL7.dll"
    Public Const LogDirectory As String = "Log"
    Public Const TaskName As String = "SyncAndSaveTimer"
    Public Const TaskAuthor As String = "dalreVex"
    Public Const TaskSource As String = "Sync & Save"
    Public Const TaskArgument As String = "_RunTimer_"

    'Connection
    Public Const WcfConnectWait As Integer = 1000

    'Date formats
    Public Const CalculatedDateFormat As String = "MM/dd/yyyy"
    ''' <summary>
    ''' T is not a format specifier, so it is copied to the output as is; this format gives 23
    ''' characters ending in three-digit milliseconds, and the seconds-only variant below gives 19.
    ''' </summary>
    Public Const DateTimeMillisTFormat As String = "yyyy-MM-ddTHH:mm:ss.fff"
    Public Const DateTimeSecsTFormat As String = "yyyy-MM-ddTHH:mm:ss"
    Public Const DateTimeSecsFormat As String = "yyyy-MM-dd HH:mm:ss"
    Public Const DateTimeSlashFormat As String = "MM/dd/yyyy HH:mm:ss"
    Public Const DateFormat As String = "yyyy-MM-dd"
    Public Const TimeFormat As String = "HH:mm:ss"

    'Access Data Types
    Public Const AccessBit As String = "bit"
    Public Const AccessInt As String = "int"
    Public Const AccessFloat As String = "float"
    Public Const AccessDate As String = "datetime"
    Public Const AccessText As String = "varchar(255)"
    Public Const AccessLongText As String = "text"
    Public Const AccessBin As String = "image"

    'SQL Server Data Types
    Public Const SqlBit As String = "bit"
    Public Const SqlInt As String = "int"
    Public Const SqlFloat As String = "float"
    Public Const SqlDate As String = "datetime"
    Public Const SqlText As String = "nvarchar(1000)"
    Public Const SqlLongText As String = "nvarchar(max)"
    Public Const Sql2000LongText As String = "ntext"
    Public Const SqlBin As String = "varbinary(max)"
    Public Const Sql2000Bin As String = "image"

    'Oracle Data Types
    Public Const OracleBit As String = "VARCHAR2(10)"
    Public Const OracleInt As String = "INT"
    Public Const OracleFloat As String = "FLOAT"
    Public Const OracleDate As String = "DATE"
    Public Const OracleText As String = "NVARCHAR2(1000)"
    Public Const OracleLongText As String = "NCLOB"
    Public Const OracleBin As String = "BLOB"

    'MySql Data Types
    Public Const MySqlBit As String = "BIT"
    Public Const MySqlInt As String = "INT"
    Public Const MySqlFloat As String = "FLOAT"
    Public Const MySqlDate As String = "DATETIME"
    Public Const MySqlText As String = "VARCHAR(1000)"
    Public Const MySqlLongText As String = "TEXT"
    Public Const MySqlBin As String = "MEDIUMBLOB"

    'Sybase ASE Data Types
    Public Const AseBit As String = "bit"
    Public Const AseInt As String = "int"
    Public Const AseFloat As String = "float"
    Public Const AseDate As String = "datetime"
    ''' <summary>
    ''' AseLongText is the same type as AseText, so long text on this target is also limited to 1000
    ''' Unicode characters.
    ''' </summary>
    Public Const AseText As String = "univarchar(1000)"
    Public Const AseLongText As String = "univarchar(1000)"

    'Time
    Public Const TimeServer As String = "time.nist.gov"

    'Web services and Urls
    Public Const BackEndTimeOutMinutes As Integer = 10
    Public Const FrontEndTimeOutMinutes As Integer = 2
    Public Const FrontEndUrl As String = "https://wss.app.example/wss"
    Public Const BackEndUrl As String = "https://wssbe.app.example/wss"

    'Log
    Public Const ParseLogFiles As Integer = 5

    'Sharepoint
    Public Const SharepointUploadTypeExecuteQuery As String = "ExecuteQuery"
    Public Const SharepointUploadTypeSaveBinaryDirect As String = "SaveBinaryDirect"

    'Duplicate
    Public Shared NoGuid As Guid = New Guid("00000000-0000-0000-0000-000000000000")

    'SPG-2632 NetworkFleet (Googlesheet addon )
    Public Const NetworkfleetPrefix As String = "Nf"

    'SPG-2532 Fleetmatics new addon
    Public Const FleetmaticPrefix As String = "Fm"

    ''' <summary>
    ''' The values are distinct powers of two, so options combine with Or: ConvertGridToTable Or
    ''' ExplodeGroups is 1 + 4 = 5, and (options And TemplateOptions.ExplodeGroups) &lt;&gt; 0 tests
    ''' for one option; None is 0 and can only be tested by equality.
    ''' </summary>
    <Flags()> Public Enum TemplateOptions
        None = 0
        ConvertGridToTable = 1
        ExpandSingleRepeats = 2
        ExplodeGroups = 4
        'SPG-2942
        MakeDateFlat = 8
        'SPG-2632
        Networkfleet = 16

    End Enum
End Class
