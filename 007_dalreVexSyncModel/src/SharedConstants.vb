Partial Public Class SharedConstants
    Public Enum AuthorizeFormActionType
        DropboxAuth
        BoxAuth
        GoogleDriveAuth
    End Enum

    Public Enum CommandMessageType
        Shutdown
        Updates
        SendLog
        Commandline
        ConnectService
        SettingsChanged
        LicenseChangedInClient
        LicenseChangedInService
        RefreshTimer
        ExecuteJobTimer
        MainThreadReady
        MainFormReady
        RefreshInstanceType
        InstanceTypeChanged
        CancelJob
        UIRequestScheduler
    End Enum

    Public Enum DetailProcessType
        Standard
        Flatten
        Collate
        Multiply
    End Enum

    Public Enum DispatchStatus
        ErrorStatus = -1
        Pending = 1
        Scheduled
        Sent
        Received
        Viewed
        Rejected
        Completed
        Unlocked = 11
        All = 100
    End Enum

    Public Enum ExportType
        Csv
        Delimited
        Fixed
        Mdb
        Accdb
        Sql2000
        Sql
        SqlMy
        Xls
        Xlsx
        QInvoice
        QSalesOrder
        QEstimate
        QTimeCard
        SqlOracle
        QCustomer
        QSalesReceipt
        SharePointList
        SharePointLibrary
        Xml
        Xlsm
        SalesForce
        Odbc
        Sage100SalesOrder
        Sage100SOInvoice
        Sage100ARInvoice
        MdbAutomation
        AccdbAutomation
        Kml
        Gpx
        SqlAse
        QOInvoice
        QOEstimate
        QOSalesReceipt
        QOCustomer
        Sage50Customer
        Sage50Quote
        Sage50SalesOrder
        Sage50Invoice
        Word
        EvNote
        Attachments
        GSheet
        Method
        QVendor
        QPurchaseOrder
        QBill
        QItemReceipt
        QOVendor
        QOPurchaseOrder
        QOBill
        QOPurchase
        DispatchJob
        EOneTM
        ServiceCEO
        Dravario
        QReceivePayment
        QOTimeActivity
        GPInvoice
        Json
        LanrazoPerf
        LanrazoTrack
        UMdb = 100
        UAccdb
        USql
        UMySql
        USqlOracle
        UQBCustomer = 110
        UQBItem
        UCsv
        UXls
        UXlsx
        UXml
        UXlsm
        USalesForce
        UOdbc
        UMdbAutomation
        UAccdbAutomation
        USqlAse
        UQOCustomer
        UQOItem
        USage50Customer
        USage50Item
        UGSheet
        UMethod
        UQBVendor
        UQOVendor
        USharePointList
        UServiceCEO
        USubmissionJob
        UQBEmployee
        UQBShipToAddress
        UQBSalesOrder
        UNFVehicle
        UNFDriver
        UQBInvoice
        UFMVehicle
        UHL7Patient
        UHL7Allergy
        UHL7Diagnosis
        UHL7Insurance
        UHL7Kin
        UGPCustomer
    End Enum

    Public Enum FileBrowseType
        Folders
        Files
        FilesAndFolders
    End Enum

    Public Enum FileSystemType
        Local
        Dropbox
        Box
        GoogleDrive
        [Sfpt]
    End Enum

    Public Enum JobType
        Download
        Upload
        Dispatch
        Gps
    End Enum

    Public Enum InstanceType
        UICommandLineJob
        UICommandLineTask
        UISchedule
        UINoSchedule
        UIScheduleInService
    End Enum

    <Flags()> Public Enum Features As Integer
        None = 0
        Dispatch = 1
        QuickBooks = 2
        SalesForce = 4
        SharePoint = 8
        ODBC = 16
        Sage100 = 32
        GPS = 64
        QuickBooksOnline = 128
        SybaseAse = 256
        Sage50 = 512
        Text = 1024
        Excel = 2048
        Access = 4096
        SQLServer = 8192
        Oracle = 16384
        MySQL = 32768
        Word = 65536
        MultipleAccounts = 131072
        PdfReport = 262144
        Evernote = 524288
        GoogleSheet = 1048576
        RapidSchedule = 2097152
        Method = 4194304
        SMS = 8388608
        Encryption = 16777216
        Plugins = 33554432
        ServiceCEO = 67108864
        NetworkFleet = 134217728
        FleetMatics = 268435456
        GreatPlains = 536870912
        LanraZo = 1073741824
    End Enum

    Public Enum LineEnding
        CrLf
        Cr
        None
    End Enum

    Public Enum JobCommandType
        Run
        Edit
        DONOTUSE_Delete
        DONOTUSE_Export
        DONOTUSE_Copy
        Save
        Tree
        RunErrors
        Preview
        PreviewSource
        PreviewList
        ViewSnapshot
        Fields
        RunOne
        RunDateRange
        LoadDevices
        TreeDateRange
        RunList
        DownloadDateRange
        DownloadList
        DownloadErrorList
        DownloadTemplate
        ClearLookupTable
        TreeTemplate
        DownloadBackground
        DownloadReportTemplate
    End Enum

    Public Enum JobIDCommandType
        Run
        Edit
        Delete
        Export
        Copy
    End Enum

    Public Enum JobSourceType
        MainForm
        JobForm
        JobUploadForm
        WelcomeForm
        WelcomeUploadForm
        CommandLine
        Scheduler
        WelcomeDispatchForm
        JobDispatchForm
        WelcomeGpsForm
        JobGpsForm
        ChainTo
        UI
        ServiceBackground
    End Enum

    Public Enum JobStatus
        NotRun
        Success
        Failed
    End Enum

    Public Enum MessageType
        ErrorMsg
        InformationMsg
        JobIDMsg
        JobListMsg
        JobMsg
        JobNameMsg
        LogListMsg
        StatusMsg
        VersionMsg
        CommandMsg
        SendMAPIEmailMsg
        SendNotificationMsg
        ServiceStatusMsg
    End Enum

    Public Enum NotificationProvider
        Clickatell
        Email
    End Enum

    Public Enum OAuthType
        Dropbox
        Box
        GoogleDrive
        QuickBooksOnline
    End Enum

    Public Enum ScheduleType
        Minute
        Hour
    End Enum

    Public Enum SchedulerType
        UserInterface
        TaskScheduler
        WindowsService
    End Enum

    Public Enum ServiceStatus
        SendingStart
        Starting
        Started
        Connecting
        Connected
        ConnectionFailed
        Disconnected
        SendingStop
        Stopping
        Stopped
    End Enum

    Public Enum ServiceType
        GoCanvas
        DalreVex
        ProntoForms
    End Enum

    Public Enum SubmissionRecType
        Receive
        ReceiveEdit
        Export
        ReceiveDelete
        ExportEdit
        ExportDelete
    End Enum

    Public Enum TemplateGroupType
        _NotGroup
        _Grid
        _Table
        _Repeat
    End Enum

    Public Enum TemplateItemFamily
        _Dispatchable
        _Attachment
        _System
        _Score
    End Enum

    Public Enum TemplateItemType
        _Boolean
        _String
        _Integer
        _Decimal
        _Date
        _Time
        _DateTime
        _Label
        _Barcode
        _NFC
        _GeoPoint
        _Counter
        _SelectOne
        _SelectMultiple
        _CalculationNumeric
        _CalculationDate
        _Binary
        _Image
        _Audio
        _Video
        _Sketch
        _Signature
        _PdfReport
        _ExcelReport
        _FileName
        _ScorePossible
        _ScoreResult
        _ScorePercent
        _Timezone
        _Repeat
        _EmailReport
        _SystemBoolean
        _SystemString
        _SystemInteger
        _SystemDecimal
        _SystemDate
        _SystemDateTime
        _OpenFile
    End Enum

    Public Enum UIState
        Visible
        NotificationArea
        Invisible
    End Enum
End Class
