' Enumerations shared by the sync UI, service and scheduled-task processes: command and message
' codes passed between them, job kinds, commands and sources, export and import targets,
' file-system and OAuth providers, licensed feature bits, and the item and group types of form
' templates. Most of these enums number their first members implicitly from zero, one above the
' last, and many then add alias names that reuse an earlier value. Several names therefore often
' mean the same number, and code that switches on these values or turns them into text sees only
' the number. Of these enums, only Features is marked as a set of bit flags.
Partial Public Class SharedConstants
    ''' <summary>
    ''' Members run 0, 1, 2 in the same order as Dropbox, Box and GoogleDrive in OAuthType, so a
    ''' plain numeric cast between those two enums keeps the provider. A cast from FileSystemType
    ''' does not, because Dropbox is 1 there, so FileSystemType.Dropbox cast to this enum gives
    ''' BoxAuth.
    ''' </summary>
    Public Enum AuthorizeFormActionType
        DropboxAuth
        BoxAuth
        GoogleDriveAuth
    End Enum

    ''' <summary>
    ''' Implicit members run from Shutdown = 0 to UpgradedToProFromTrail = 19, and every alias below
    ''' reuses one of those twenty numbers, so a receiver cannot tell an alias from its target. In a
    ''' Select Case, two Case clauses naming the same number never both run: only the first matching
    ''' clause does. ToString on such a value returns one of the names that share it, with no
    ''' guarantee which.
    ''' </summary>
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
        Configuration
        StartShutdownTimer
        RefreshUI
        UpgradedToProFromTrail
        ''' <summary>
        ''' SaveVars, ServiceOptionsModified, UIScheduleAccountChanged and SettingsChangedInClient
        ''' all equal SettingsChanged, which is 5. The license aliases below all point to
        ''' LicenseChangedInClient (6), and none of them points to LicenseChangedInService (7).
        ''' </summary>
        SaveVars = SettingsChanged
        ApplicationLicenseChanges = LicenseChangedInClient
        ServiceOptionsModified = SettingsChanged
        UIScheduleAccountChanged = SettingsChanged
        MainThreadStarted = MainThreadReady
        ToggleTimer = RefreshTimer
        InstanceChanged = RefreshInstanceType
        RunTimer = ExecuteJobTimer
        CancelJobID = CancelJob
        CheckForUpdates = Updates
        UploadLogs = SendLog
        ConnectToService = ConnectService
        SettingsChangedInClient = SettingsChanged
        LoadJob = Configuration
        Start = MainFormReady
        LoadLicense = LicenseChangedInClient
        ReSetupTimer = RefreshTimer
        StartService = ConnectService
        ''' <summary>
        ''' Stop is a VB keyword, so the brackets let it be a member name; callers write
        ''' CommandMessageType.Stop, which equals CancelJob (14), the same number as CancelJobID.
        ''' </summary>
        [Stop] = CancelJob
        LicenseChanged = LicenseChangedInClient
        MasterSet = InstanceTypeChanged
        RequestMasterLock = UIRequestScheduler
        CloseGui = StartShutdownTimer
    End Enum

    ''' <summary>
    ''' Standard through Multiply are 0 to 3. None, _Hierarchical and Simple all name 0, and _Flat
    ''' and DuplicateParent name 1, so a field never assigned already reads as Standard and None
    ''' cannot be told apart from Standard.
    ''' </summary>
    Public Enum DetailProcessType
        Standard
        Flatten
        Collate
        Multiply
        None = Standard
        _Flat = Flatten
        _Hierarchical = Standard
        Detail_MultipliedInOutput = Multiply
        NewPeerTableRows = Collate
        DuplicateParent = Flatten
        Simple = Standard
    End Enum

    ''' <summary>
    ''' Values are explicit: ErrorStatus = -1, Pending = 1 up to Completed = 7, then Unlocked = 11
    ''' and All = 100. Zero and 8 to 10 carry no name, so a field of this type that was never
    ''' assigned holds 0, which ToString shows as "0" and which matches no member. The enum is not
    ''' marked as flags, so All is a number of its own and not a union of the others.
    ''' </summary>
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

    ''' <summary>
    ''' Implicit numbering runs from Csv = 0 to LanrazoTrack = 61; for example Mdb is 3, Sql is 6
    ''' and QInvoice is 10. A field never assigned reads as Csv. Values here depend on position, so
    ''' inserting a member before LanrazoTrack would shift the number of every later member in this
    ''' run.
    ''' </summary>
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
        ''' <summary>
        ''' UMdb restarts the count at 100, leaving 62 to 99 unnamed; UMdb through USqlOracle take
        ''' 100 to 104.
        ''' </summary>
        UMdb = 100
        UAccdb
        USql
        UMySql
        USqlOracle
        ''' <summary>
        ''' UQBCustomer jumps again, to 110, leaving 105 to 109 unnamed, and implicit counting
        ''' resumes from it: UCsv is 112, UXml is 115 and UGPCustomer is 145.
        ''' </summary>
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
        ''' <summary>
        ''' From here the count continues from UGPCustomer, so QBTimeActivity is 146, SFTP_FILEZIP
        ''' is 186 and LocalMoveLegacy, the last implicit member, is 393; none of these reuse a
        ''' number from the explicit ranges above.
        ''' </summary>
        QBTimeActivity
        AccessX
        AccessRunTime
        AccessReplace
        AccessRunTimeReplace
        DFDispatch1
        Text
        TextAppend
        CSVAppend
        HTML
        HTMLAppend
        PDF
        ReportTemplate
        JsonAppend
        msgfile
        zippedjson
        Postgres
        MethodRunner
        QBOJSON
        BasecampGetToDoList
        HTTPSPost
        SharepointFileUpload
        SharepointLibraryQuery
        SharepointListQuery
        HTTPGet
        Dropbox
        Executable
        GoogleDrive
        Bentley
        Box
        BasecampPostToDoList
        BasecampPostCompleteToDo
        MultiContainerTemplate
        MultiContainerTemplateDelimited
        MultiContainerCsvDfTemplate
        SharepointListAddItem
        SharepointListUpdate
        CouchDB
        Xlam
        Excel
        SFTP_FILEZIP
        FC1
        CIC
        Report
        Barcodes
        PdfForm
        Multi
        Network_Fleet
        SupportingData
        SqLite
        SdfRows
        PostgreSql
        Excel2012
        SharePointBinary
        CustomCsv
        Access_2010
        Access_2013_2016
        Excel_2007_2010_2013
        Excel_2013_2016
        relatedTables
        NationBuilder
        Dynamics
        InfusionSoft
        Gov_DIBBS
        Gov_eDoctors
        Zoho
        AccessTable
        AccessQuery
        AccessACCDBTable
        AccessACCDBQuery
        AccessFileReport
        QuickBooksDayBookCsv
        QuickBooksDayBookBill
        QuickBooksDayBookBillCredit
        QuickBooksDayBookCheck
        QuickBooksDayBookCreditCardCharge
        QuickBooksDayBookCreditCardCredit
        Google_Drive_File
        Pdf_Report
        BOL_BRAVEZA_Freight_Invoice
        BOL_BRAVEZA_Volume_Invoice
        BOL_BRAVEZA_Freight_Invoice_New
        BOL_BRAVEZA_Volume_Invoice_New
        Oem_1_File
        Dropbox_File
        Box_File
        Word_Document
        Word_Report
        Excel_Report
        Html_Report
        Oem_2_File
        Networkfleet_Dispatch
        Networkfleet_Vehicle
        Fleetmatics_Dispatch
        Fleetmatics_Vehicle
        JSON_File_All_Fields
        OneDrive_File
        Xml_File_All_Fields
        Csv_File_All_Fields
        Salesforce_Object
        Dispatch_Import
        Dbf
        SqlAzure
        SqlCe
        SqlCe4
        FoxPro
        Customers
        Items
        Vendors
        Employees
        ShipTos
        Invoices
        Vehicles
        Drivers
        Allergys
        Diagnosiss
        Insurances
        Kins
        Patients
        Access2007
        Dbase
        SageCustomers
        SageItems
        QuickBooksCustomers
        QuickBooksItems
        QuickBooksVendors
        QuickBooksEmployees
        QuickBooksJobs
        QuickBooksInvoices
        XeroContacts
        XeroItems
        XeroInvoices
        QuickBooksOnlineCustomers
        QuickBooksOnlineItems
        QuickBooksOnlineVendors
        NetSuite
        FleetmaticsDrivers
        NetworkFleetVehicles
        NetworkFleetDrivers
        NetworkFleetLocations
        DatabaseFields
        File
        Custom
        FileMaker
        EvviTraQueueManager
        Jalvalia
        FileMakerCloud
        Peldevex
        ExcelFile
        PdfFile
        ImageFile
        WordFile
        DataBase
        XmlGPS
        Command
        ObtainCommands
        BoxNet
        EngageForm
        OneDrive
        SmartSheet
        Geocode
        Photo
        SharepointDocument
        XeroAccountsReceivable
        XeroAccountsPayable
        XeroCustomer
        XeroItem
        Epicor
        MACCESS2000_COMPRESSED_ENCRYPTED
        MACCESS2007_COMPRESSED_ENCRYPTED
        Parquet
        ADO_Net
        PowerBI
        SnowflakeDatabase
        SQLAnywhere
        UPDATE_SQL
        Informix
        Sage50_UK
        Sage300
        Sage200
        API_UPLOAD
        INSIGHTLY_API_URL
        EVERNOTE_URL
        QuickBooksDesktop
        APS
        MAS90
        MAS200
        BACKOFFICE
        EACCOUNTS
        E2_SBS_CS_XML
        SAP_Business_One
        Btrieve
        Pervasive_SQL
        QuickBooks
        QuickBooksTimeActivity
        RFMicroMIS4
        QuickBooksTerm
        QuickBooksPayment
        AnywherePatient
        AnywherePatientIdentification
        AnywherePatientDiagnosis
        AnywherePatientInsurance
        AnywherePatientContact
        RFMicroMIS
        Sql2012
        VendorBatch
        Image
        ServiceCEOUtilities
        AccessDataAppend
        AccessWebService
        AccessDataTableExport
        AccessDataTableImport
        SqlServerBulkExport
        SqlServerDataAppend
        MySqlBulkExport
        OracleBulkExport
        SybaseBulkExport
        QBDesktopCustomerAdd_Method
        MySqlDataAppend
        OracleDataAppend
        SybaseDataAppend
        Eservice
        QuickBase
        Lister
        Tsheets
        ImportIo
        ScreenDrop
        DelimitedFile
        ODTFile
        ImagesZipFile
        MsAccess2007ODBC
        MsAccess2003ODBC
        MsSqlOdbc
        MsSqlOleDb
        MySqlOdbc
        OracleOdbc
        SybaseAseOdbc
        PostgreSqlOdbc
        CustomSqlScriptSF
        CustomSqlScriptMethod
        FileSystemXml
        FileSystemCsv
        FileSystemTabDelimited
        FileSystemKml
        LocalCopy
        LocalMove
        LocalCopyLegacy
        LocalMoveLegacy
        ''' <summary>
        ''' From here on every member is an alias that takes an existing number, so no new values
        ''' follow LocalMoveLegacy. Some names below look like a nearby implicit name yet point
        ''' elsewhere: Dispatch equals DispatchJob (52), and Access equals MdbAutomation (26), not
        ''' AccessX (147).
        ''' </summary>
        Sage50SalesInvoice = Sage50Invoice
        QBInvoice = QInvoice
        QBSalesOrder = QSalesOrder
        QBEstimate = QEstimate
        QBTimeCard = QTimeCard
        QBCustomer = QCustomer
        QBSalesReceipt = QSalesReceipt
        QBVendor = QVendor
        QBPurchaseOrder = QPurchaseOrder
        QBItemReceipt = QItemReceipt
        QBBill = QBill
        QBReceivePayment = QReceivePayment
        SpLibrary = SharePointLibrary
        AttachmentOnly = Attachments
        AccessJet = Mdb
        AccessAce = Accdb
        AccessAutomationJet = MdbAutomation
        AccessAutomationAce = AccdbAutomation
        SqlServer2000 = Sql2000
        SqlServer2005 = Sql
        MySql = SqlMy
        Ase = SqlAse
        Oracle = SqlOracle
        ExcelXls = Xls
        ExcelXlsx = Xlsx
        ExcelXlsm = Xlsm
        QuickBooksInvoice = QInvoice
        QuickBooksSalesOrder = QSalesOrder
        QuickBooksEstimate = QEstimate
        QuickBooksTimeEntry = QTimeCard
        QuickBooksCustomer = QCustomer
        QuickBooksSalesReceipt = QSalesReceipt
        QuickBooksVendor = QVendor
        QuickBooksPurchaseOrder = QPurchaseOrder
        QuickBooksBill = QBill
        QuickBooksItemReceipt = QItemReceipt
        QuickBooksReceivePayment = QReceivePayment
        Evernote = EvNote
        LanrazoPerformance = LanrazoPerf
        LanrazoTracking = LanrazoTrack
        SpList = SharePointList
        ExcelCsv = Csv
        ExcelTab = Delimited
        DravarioPod = Dravario
        Dispatch = DispatchJob
        CalvalinOneTM = EOneTM
        Fix = Fixed
        GoogleSheets = GSheet
        QuickBooksOnlineBill = QOBill
        QuickBooksOnlineCustomer = QOCustomer
        QuickBooksOnlineEstimate = QOEstimate
        QuickBooksOnlineInvoice = QOInvoice
        QuickBooksOnlinePO = QOPurchaseOrder
        QuickBooksOnlineSalesReceipt = QOSalesReceipt
        QuickBooksOnlineTimeActivity = QOTimeActivity
        QuickBooksOnlineVendor = QOVendor
        Access2 = UAccdb
        Access1 = UMdb
        Access4 = UAccdbAutomation
        Access3 = UMdbAutomation
        Fleetmatics = UFMVehicle
        UploadGoogleSheets = UGSheet
        GPCustomer = UGPCustomer
        HL7Allergy = UHL7Allergy
        HL7Diagnosis = UHL7Diagnosis
        HL7Insurance = UHL7Insurance
        HL7Kin = UHL7Kin
        HL7Patient = UHL7Patient
        UploadMethod = UMethod
        UploadMySql = UMySql
        NetworkfleetDriver = UNFDriver
        NetworkfleetVehicle = UNFVehicle
        UploadOdbc = UOdbc
        UploadOracle = USqlOracle
        QuickbooksDispatch = UQBSalesOrder
        UploadQuickBooksCustomer = UQBCustomer
        QuickBooksEmployee = UQBEmployee
        UploadQuickBooksInvoice = UQBInvoice
        QuickBooksItem = UQBItem
        QuickBooksShipToAddress = UQBShipToAddress
        UploadQuickBooksVendor = UQBVendor
        QBOCustomer = UQOCustomer
        QBOItem = UQOItem
        QBOVendor = UQOVendor
        UploadSalesForce = USalesForce
        UploadSage50Customer = USage50Customer
        Sage50Item = USage50Item
        SharePoint = SharePointList
        Submission = USubmissionJob
        UploadAse = USqlAse
        UploadXml = UXml
        Access = MdbAutomation
        MSSql2008 = Sql
        SqlServer = Sql
        MySqlServer = SqlMy
        OracleServer = SqlOracle
        ASEServer = SqlAse
        DispatchSqlServer = USql
        DispatchMySqlServer = UMySql
        DispatchOracleServer = USqlOracle
        DispatchASEServer = USqlAse
        DispatchAccess = UMdb
        DispatchAccessRunTime = UAccdb
        DispatchODBC = UOdbc
        DispatchSalesforce = USalesForce
        DispatchPostgres = UMethod
        SalesOrder = Sage100SalesOrder
        SOInvoice = Sage100SOInvoice
        ARInvoice = Sage100ARInvoice
        GreatPlains_AR_Invoices = GPInvoice
        QBOInvoice = QOInvoice
        QBOEstimate = QOEstimate
        QBOSalesReceipt = QOSalesReceipt
        QBOPurchaseOrder = QOPurchaseOrder
        QBOBill = QOBill
        QBOTimeActivity = QOTimeActivity
        ''' <summary>
        ''' These transfer names borrow the U-prefixed values in order: FTP_FILE is UCsv (112),
        ''' SFTP_FILE is UXls (113), FTP_FILEZIP is UXml (115) and FTP_DATABASE is UMdb (100).
        ''' SFTP_FILEZIP is instead its own implicit member at 186, so it is not part of this group.
        ''' </summary>
        FTP_FILE = UCsv
        SFTP_FILE = UXls
        LOCAL_FILE = UXlsx
        FTP_FILEZIP = UXml
        LOCAL_FILEZIP = UXlsm
        FTP_DATABASE = UMdb
        FTP_DATABASE_GZ = UAccdb
        FTP_FILE_DBF = USql
        SFTP_DATABASE = UMySql
        SFTP_FILE_DBF = USqlOracle
        FILE_DBF = USqlAse
        BOX_FILE_DBF = UOdbc
        DROPBOX_FILE_DBF = USalesForce
        DROPBOX_DATABASE = UMethod
        Tsv = Delimited
        Txt = Fixed
        ExcelOnline = Xlsm
        DesktopAccess = Mdb
        WebServiceWorker = Accdb
        AccessAutomation = AccdbAutomation
        SqlASPNet = Sql2000
        Sybase = SqlAse
        ''' <summary>
        ''' The desktop aliases land on existing Q members that differ from their wording:
        ''' QuickbooksDesktopItem is QItemReceipt (47), QuickbooksDesktopEmployee is QTimeCard (13)
        ''' and QuickbooksDesktopJournalEntry is QBill (46). QuickBooksItems and QuickBooksEmployees
        ''' further up are separate implicit values.
        ''' </summary>
        QuickbooksDesktopIif = QSalesReceipt
        QuickbooksDesktopCustomer = QCustomer
        QuickbooksDesktopItem = QItemReceipt
        QuickbooksDesktopInvoice = QInvoice
        QuickbooksDesktopEmployee = QTimeCard
        QuickbooksDesktopVendor = QVendor
        QuickbooksDesktopReceivePayment = QReceivePayment
        QuickbooksDesktopJournalEntry = QBill
        QuickbooksDesktopEstimate = QEstimate
        QuickbooksDesktopPurchaseOrder = QPurchaseOrder
        QuickbooksDesktop2020Invoice = QSalesOrder
        Sage100Journal = Sage100SalesOrder
        Sage100Invoice = Sage100ARInvoice
        Sage100JobCost = Sage100SOInvoice
        Sage50CASalesItem = Sage50Customer
        Sage50CAPurchaseOrders = Sage50SalesOrder
        Sage50CAPurchases = Sage50Quote
        Sage50CASalesInvoice = Sage50Invoice
        SharePointAttachment = SharePointLibrary
        QuickbooksOnlineElectricBill = QOBill
        ''' <summary>
        ''' QuickbooksOnlineItem equals QOEstimate (32) and QuickbooksOnlineEmployee equals
        ''' QOTimeActivity (57), so a check for either alias also matches the estimate or
        ''' time-activity member.
        ''' </summary>
        QuickbooksOnlineItem = QOEstimate
        QuickbooksOnlineReceivePayment = QOSalesReceipt
        QuickbooksOnlinePurchaseOrder = QOPurchaseOrder
        QuickbooksOnlineEmployee = QOTimeActivity
        QuickbooksOnline3 = QOVendor
        Calvalin_OneTM = EOneTM
        GreatPlains = GPInvoice
        LanrazoPostgreSQL = LanrazoPerf
        LanrazoSQLServer = LanrazoTrack
        TabDelimited = Delimited
        MicrosoftAccess2007 = Accdb
        MicrosoftAccess2003 = Mdb
        Excel2007 = Xlsx
        DelimitedTxt = Delimited
        FixedTxt = Fixed
        Access_2000_2003 = Mdb
        Access_2007_2010_2013 = Accdb
        Excel_2003 = Xls
        Text_File_Fixed_Position = Fixed
        SharePoint_Document_Library = SharePointLibrary
        SharePoint_List = SharePointList
        Google_Sheets = GSheet
        QuickBooks_Invoice = QInvoice
        QuickBooks_Estimate = QEstimate
        QuickBooks_Sales_Receipt = QSalesReceipt
        FleetmaticsVehicles = UFMVehicle
        ExcelMacro = Xlsm
        GPXfile = Gpx
        DELIMITED_TEXT = Delimited
        FIXED_WIDTH_TEXT = Fixed
        Word_Template_Docx = Word
        MSAccess2000 = Mdb
        MSAccess2007AndLater = Accdb
        Excel2003AndLater = Xls
        Excel2007AndLaterXlsx = Xlsx
        Excel2007AndLaterXlsm = Xlsm
        QuickBooksShipTo = UQBShipToAddress
        FleetmaticsVehicle = UFMVehicle
        GreatPlainsCustomer = UGPCustomer
        QBDesktopInvoice = QInvoice
        QBDesktopSalesReceipt = QSalesReceipt
        QBDesktopTimeCard = QTimeCard
        QBDesktopCustomer = QCustomer
        QBDesktopVendor = QVendor
        QBOnlineEstimate = QOEstimate
        QBOnlineInvoice = QOInvoice
        QBOnlineSalesReceipt = QOSalesReceipt
        SG50Customer = Sage50Customer
        SG50Quote = Sage50Quote
        SG50SalesOrder = Sage50SalesOrder
        SG50Invoice = Sage50Invoice
        SG100ARInvoice = Sage100ARInvoice
        SG100SalesOrder = Sage100SalesOrder
        SG100SOInvoice = Sage100SOInvoice
        QBDesktopEstimate = QEstimate
        QBDesktopReceivePayment = QReceivePayment
        QBDesktopSalesOrder = QSalesOrder
        QBDesktopBill = QBill
        QBDesktopPurchaseOrder = QPurchaseOrder
        QBDesktopItemReceipt = QItemReceipt
        QBOnlineVendor = QOVendor
        QBOnlineCustomer = QOCustomer
        QBOnlineTimeActivity = QOTimeActivity
        QBOnlinePurchaseOrder = QOPurchaseOrder
        QBOnlineBill = QOBill
        DravarioLoad = Dravario
        GreatPlainsInvoice = GPInvoice
        OutEN = EvNote
        MsAccess2007 = Accdb
        MsAccess2003 = Mdb
    End Enum

    ''' <summary>
    ''' Folders, Files, FilesAndFolders and None are 0 to 3. Save and Open both equal Files (1), so
    ''' a value of this type cannot say whether a file is to be saved or opened, and a value never
    ''' assigned reads as Folders.
    ''' </summary>
    Public Enum FileBrowseType
        Folders
        Files
        FilesAndFolders
        None
        Folder = Folders
        File = Files
        Save = Files
        Open = Files
        Directory = Folders
        Both = FilesAndFolders
    End Enum

    ''' <summary>
    ''' Local is 0, so a field never assigned reads as Local and not as None, which is 9. Local,
    ''' FileSystem, LocalStorage, LocalAbsolute, File_System, Disk and Computer are all 0.
    ''' LocalRelative (6), LocalFolder (11), LocalFile (12) and LocalNetwork (14) are separate
    ''' values, so a test for Local does not cover them.
    ''' </summary>
    Public Enum FileSystemType
        Local
        Dropbox
        Box
        GoogleDrive
        ''' <summary>
        ''' Sfpt is not a keyword, so the brackets change nothing; SFTP and FTP_SFTP both equal it
        ''' (4), while FtpOrWebdav (5) is separate.
        ''' </summary>
        [Sfpt]
        FtpOrWebdav
        LocalRelative
        Azure
        Remote
        None
        SharePoint
        LocalFolder
        LocalFile
        Drive
        LocalNetwork
        FileSystem = Local
        LocalStorage = Local
        LocalAbsolute = Local
        SFTP = Sfpt
        File_System = Local
        Google_Drive = GoogleDrive
        FTP_SFTP = Sfpt
        Disk = Local
        Computer = Local
        DropboxOAuth2 = Dropbox
        BoxV2 = Box
    End Enum

    ''' <summary>
    ''' Download is 0, and Submission, _DataCapture and DownloadSubmission share that value, so a
    ''' job whose type was never set reads as a download. Ping equals Dispatch (2) and Lookup equals
    ''' Upload (1); None is 12, not 0.
    ''' </summary>
    Public Enum JobType
        Download
        Upload
        Dispatch
        Gps
        Database
        DatabaseTemplate
        Attachment
        Datasource
        HTTP
        Email
        QuickBooks
        FTP
        None
        AnalyticsExport
        Submission = Download
        Lookup = Upload
        _DataCapture = Download
        _Dispatch = Dispatch
        _Export = Upload
        DownloadSubmission = Download
        UploadFile = Upload
        UploadDispatch = Dispatch
        DownloadGPSTrack = Gps
        Ping = Dispatch
        DownloadGpsTracks = Gps
        UploadSubmission = Upload
    End Enum

    ''' <summary>
    ''' UICommandLineJob is 0. The alias UI equals UIScheduleInService (4), not UIClient (11), and
    ''' MasterService equals UISchedule (2), so comparisons written with these aliases test those
    ''' members.
    ''' </summary>
    Public Enum InstanceType
        UICommandLineJob
        UICommandLineTask
        UISchedule
        UINoSchedule
        UIScheduleInService
        Service
        Browser
        LocalService
        LocalServiceMasterLock
        Design
        Configuration
        UIClient
        Interactive
        MasterService = UISchedule
        WindowsTaskRun = UINoSchedule
        UI = UIScheduleInService
        BackgroundProcess = UICommandLineTask
        CommandLine = UICommandLineJob
    End Enum

    ''' <summary>
    ''' Each named bit is a distinct power of two, from Dispatch = 1 to LanraZo = 2^30, so a license
    ''' value can hold any combination: Text Or Excel is 1024 + 2048 = 3072, and (value And
    ''' Features.Excel) &lt;&gt; 0 tests one feature. None is 0, so (value And None) &lt;&gt; 0 is
    ''' always false and HasFlag(None) is always true.
    ''' </summary>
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
        ''' <summary>
        ''' 2^30 is the highest power of two an Integer holds as a positive number, so a further
        ''' separate bit would need the sign bit or a wider underlying type.
        ''' </summary>
        LanraZo = 1073741824
        ''' <summary>
        ''' Every alias below reuses an existing bit instead of adding one, so a value that includes
        ''' Text also tests true for Csv, XML and JSON, and HL7 and Plugin are the same bit as
        ''' Plugins. ToString on a combined value shows one name per bit, with no guarantee which.
        ''' </summary>
        Plugin = Plugins
        AccessAce = Access
        Csv = Text
        Dispatches = Dispatch
        GoogleSheets = GoogleSheet
        RenvoVik = GreatPlains
        LanrazoApiSite = LanraZo
        Sdk = QuickBooks
        Sql2000 = SQLServer
        Sybase = SybaseAse
        ExcelReports = PdfReport
        PDF = PdfReport
        HL7 = Plugins
        AdvancedEncryption = Encryption
        EncryptKey = Encryption
        Report = PdfReport
        ReadWriteSharePoint = SharePoint
        CommunicationInService = SMS
        XML = Text
        JSON = Text
        Sybase153 = SybaseAse
        Clickatell = SMS
        SpecifyRowCriteria = ODBC
        WindowsTask = RapidSchedule
        FieldDispatch = Dispatch
        FieldTrack = GPS
        Storage = MultipleAccounts
        JobEncryption = Encryption
    End Enum

    ''' <summary>
    ''' Windows is CrLf (0) and Mac is Cr (1), so a value never assigned means carriage return plus
    ''' line feed; None (2) and Custom (3) name no fixed character sequence.
    ''' </summary>
    Public Enum LineEnding
        CrLf
        Cr
        None
        Custom
        Windows = CrLf
        Mac = Cr
    End Enum

    ''' <summary>
    ''' Run is 0 and None is 26, so a command never assigned means Run. The three DONOTUSE members
    ''' still hold 2 to 4, and every later member keeps its number only because they stay in place;
    ''' removing them would renumber Save (5) through Add (55).
    ''' </summary>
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
        None
        GetNewData
        GetAllDataSinceDate
        GetAllDataBySubmissionKey
        GetSubmission
        GetPreviewData
        GetPreviewDataBySubmissionKey
        ExportDeviceData
        GetFile
        GetEvernoteSubmission
        GetForceDispatch
        GetGPSCoordinates
        PostInstallComplete
        PostSendReport
        ResendAll
        SetMarker
        Load
        StopJobs
        GetColumns
        ValidOAuth
        UpdateSchema
        ViewSubmissionMaps
        GpsChange
        ArchiveAll
        ArchiveSelected
        ResendSelected
        PreviewTemplate
        Restart_Job
        PopulateSchema
        Add
        ''' <summary>
        ''' Aliases from here reuse existing numbers: Execute, Start, PrepareSync and GetAllData all
        ''' equal Run (0), and Export equals RunOne (13), not DONOTUSE_Export (3).
        ''' </summary>
        Execute = Run
        ExecuteSubmissionList = RunList
        Start = Run
        RunVisible = RunDateRange
        RunSubmissions = RunList
        RunError = RunErrors
        PreviewAuto = PreviewSource
        PreviewSubmissions = PreviewList
        ViewForm = Tree
        ViewForms = Tree
        ViewFormMap = TreeTemplate
        ViewSubmission = DownloadList
        ViewSubmissionWhere = DownloadDateRange
        ViewFields = Fields
        ViewDevices = LoadDevices
        ViewTemplate = DownloadTemplate
        ViewReports = DownloadReportTemplate
        RunClearLookup = ClearLookupTable
        ExportOneRecord = RunOne
        DownloadSelected = DownloadList
        PreviewTableHeaders = Preview
        PreviewSnapshotTable = ViewSnapshot
        ClearLookup = ClearLookupTable
        ResendErrors = RunErrors
        UpdateTemplate = DownloadTemplate
        UpdateReport = DownloadReportTemplate
        RefreshDevice = LoadDevices
        FieldTree = Fields
        Devices = LoadDevices
        PreviewTable = Preview
        Snapshot = ViewSnapshot
        Place = Save
        Saved = Save
        PrepareSync = Run
        Export = RunOne
        GetAllData = Run
    End Enum

    ''' <summary>
    ''' Run to Copy are 0 to 4, the same numbers as Run, Edit and the three DONOTUSE members of
    ''' JobCommandType. None here is 5, which is Save in JobCommandType, so a numeric cast of None
    ''' from this enum to JobCommandType gives Save. View equals Edit (1).
    ''' </summary>
    Public Enum JobIDCommandType
        Run
        Edit
        Delete
        Export
        Copy
        None
        Start = Run
        EditJob = Edit
        CopyJob = Copy
        DeleteJob = Delete
        View = Edit
    End Enum

    ''' <summary>
    ''' MainForm is 0, so a source never assigned reads as MainForm; None is 32. Task and Timer both
    ''' equal Scheduler (6), User and UserInterface equal UI (12), and Gps, JobGps and GuiAdd all
    ''' equal JobGpsForm (10), not WelcomeGpsForm (9).
    ''' </summary>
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
        ''' <summary>
        ''' Object is a VB keyword, so the brackets let it be a member name; its value is 14.
        ''' </summary>
        [Object]
        Button
        Service
        SingleSubmission
        PreviewData
        ThroughJobRunner
        WebService
        API
        ThroughJobRunnerUpload
        ThroughJobRunnerGps
        SourceClient
        SystemOther
        FolderMonitor
        Jobs
        JobSettings
        ServiceJobForm
        One
        Job_View
        None
        AppService
        Localhost
        ErrorViewer
        Task = Scheduler
        JobDispatch = JobDispatchForm
        ChainJob = ChainTo
        Background = ServiceBackground
        Timer = Scheduler
        GuiAdd = JobGpsForm
        JobGps = JobGpsForm
        Gps = JobGpsForm
        User = UI
        UserInterface = UI
    End Enum

    ''' <summary>
    ''' NotRun is 0, so a status never set means the job has not run; Errors equals Failed (2), so a
    ''' result recorded under either name compares equal.
    ''' </summary>
    Public Enum JobStatus
        NotRun
        Success
        Failed
        Errors = Failed
    End Enum

    ''' <summary>
    ''' ErrorMsg is 0, so Err, ErrorCause and a message type never assigned all read as an error;
    ''' ServiceStatusMsg (12) can also be written as Service.
    ''' </summary>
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
        Status = StatusMsg
        ErrorCause = ErrorMsg
        Job = JobMsg
        JobID = JobIDMsg
        JobName = JobNameMsg
        Command = CommandMsg
        NewVersion = VersionMsg
        LogList = LogListMsg
        JobList = JobListMsg
        SendMAPIEmail = SendMAPIEmailMsg
        Service = ServiceStatusMsg
        Err = ErrorMsg
        Inf = InformationMsg
        Cmd = CommandMsg
    End Enum

    ''' <summary>
    ''' Smtp equals Email (1); the first member, at 0, is what a field never assigned holds.
    ''' </summary>
    Public Enum NotificationProvider
        Clickatell
        Email
        Users
        Smtp = Email
    End Enum

    ''' <summary>
    ''' Dropbox, Box and GoogleDrive are 0 to 2, in the same order as AuthorizeFormActionType;
    ''' QuickBooksOnline is 3, and QBO names the same value.
    ''' </summary>
    Public Enum OAuthType
        Dropbox
        Box
        GoogleDrive
        QuickBooksOnline
        QBO = QuickBooksOnline
    End Enum

    Public Enum ScheduleType
        Minute
        Hour
    End Enum

    ''' <summary>
    ''' UserInterface (0), TaskScheduler (1), WindowsService (2) and Dispatch (3) are the only
    ''' distinct values; UI, Task and Service are aliases.
    ''' </summary>
    Public Enum SchedulerType
        UserInterface
        TaskScheduler
        WindowsService
        Dispatch
        UI = UserInterface
        Service = WindowsService
        Task = TaskScheduler
    End Enum

    ''' <summary>
    ''' Ten distinct values with no aliases, from SendingStart = 0 to Stopped = 9. The start-side
    ''' states come first, then the connection states, then the stop-side states, so the numbers
    ''' follow that order.
    ''' </summary>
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

    ''' <summary>
    ''' Receive is 0, ReceiveEdit 1, Export 2, ReceiveDelete 3, ExportEdit 4 and ExportDelete 5. The
    ''' receive-side values are 0, 1 and 3 and the export side's are 2, 4 and 5, so no single range
    ''' check such as value &lt; 3 separates the two sides. Each alias maps onto one of these six.
    ''' </summary>
    Public Enum SubmissionRecType
        Receive
        ReceiveEdit
        Export
        ReceiveDelete
        ExportEdit
        ExportDelete
        Edit = ReceiveEdit
        Delete = ReceiveDelete
        Edited = ExportEdit
        Deleted = ExportDelete
        Out = Export
        ''' <summary>
        ''' In is a VB keyword, so the brackets are required; it equals Receive (0).
        ''' </summary>
        [In] = Receive
        InEdit = ReceiveEdit
        InDelete = ReceiveDelete
        OutEdit = ExportEdit
        OutDelete = ExportDelete
    End Enum

    ''' <summary>
    ''' _NotGroup is 0, so an item with no group set reads as ungrouped; REGULAR names the same
    ''' value, and REPEATS and Repeating both equal _Repeat (3).
    ''' </summary>
    Public Enum TemplateGroupType
        _NotGroup
        _Grid
        _Table
        _Repeat
        GPS
        SingleSelectionComponent
        REGULAR = _NotGroup
        GRID = _Grid
        TABLE = _Table
        REPEATS = _Repeat
        Repeating = _Repeat
    End Enum

    ''' <summary>
    ''' _Dispatchable is 0 and has no alias, so a family never assigned reads as dispatchable;
    ''' DisplayOnly (4) and Special (5) are plain implicit values.
    ''' </summary>
    Public Enum TemplateItemFamily
        _Dispatchable
        _Attachment
        _System
        _Score
        DisplayOnly
        Special
        Attachment = _Attachment
        System = _System
        Score = _Score
    End Enum

    ''' <summary>
    ''' Implicit numbering runs from _Boolean = 0 to GPS = 75, for example _SelectOne 12, _Binary
    ''' 16, _SystemInteger 33 and RecordId 66, and every name after GPS is an alias. A type never
    ''' assigned therefore reads as _Boolean.
    ''' </summary>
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
        Percentage
        Qrcode
        Document
        CollectedBy
        CollectedOn
        Address
        ScoreSlider
        ScoreYesNo
        LoopCount
        ScoreStepper
        ClosestPOI
        Timer
        ClosedOn
        Number
        Rating
        Money
        ButtonPressed_
        Invalid_
        Numeric
        Email
        MultipleChoiceComponent
        UnknownAttachment
        Currency
        PhoneNumber
        Thumbnail
        GridImage
        PDF
        WordExcel
        RecordId
        PhoneNumberDispatch
        Stopwatch
        StopwatchDispatch
        Angle
        SingleChoiceComponent
        DatabaseList
        LinkTextDispatch
        LinkNumberDispatch
        GPS
        Calculated = _CalculationNumeric
        Signature = _Signature
        Image = _Image
        Sketch = _Sketch
        File = _Binary
        Audio = _Audio
        Video = _Video
        CurrentLocation = _GeoPoint
        ''' <summary>
        ''' CheckList and MultipleChoice equal _SelectMultiple (13) and DropDown equals _SelectOne
        ''' (12), while MultipleChoiceComponent (58) and SingleChoiceComponent (71) are separate
        ''' values, so a test for one does not match the other.
        ''' </summary>
        CheckList = _SelectMultiple
        MultipleChoice = _SelectMultiple
        DropDown = _SelectOne
        Time = _Time
        DateTime = _DateTime
        [Date] = _Date
        YesNo = _Boolean
        Boolean_ = _Boolean
        String_ = _String
        Integer_ = _Integer
        Decimal_ = _Decimal
        Date_ = _Date
        Time_ = _Time
        DateTime_ = _DateTime
        Barcode_ = _Barcode
        NFC_ = _NFC
        Geopoint_ = _GeoPoint
        Counter_ = _Counter
        ''' <summary>
        ''' File and BinaryFile_ both equal _Binary (16), but Binary_ equals _PdfReport (22) and
        ''' BinaryFileNoLabel_ equals _FileName (24), so these similar names land on three different
        ''' values.
        ''' </summary>
        BinaryFile_ = _Binary
        EmailReport_ = _EmailReport
        Label_ = _Label
        DateTimeNoLabel_ = _SystemDateTime
        DateNoLabel_ = _SystemDate
        StringNoLabel_ = _SystemString
        QuestionPossible_ = _ScorePossible
        QuestionScore_ = _ScoreResult
        QuestionPercent_ = _ScorePercent
        ''' <summary>
        ''' GeopointNoLabel_ equals _SystemDecimal (34), not _GeoPoint (10), and RecordID_Number_
        ''' and IntegerNoLabel_ both equal _SystemInteger (33), a different number from the implicit
        ''' RecordId (66).
        ''' </summary>
        GeopointNoLabel_ = _SystemDecimal
        BinaryFileNoLabel_ = _FileName
        RecordID_Number_ = _SystemInteger
        IntegerNoLabel_ = _SystemInteger
        Binary_ = _PdfReport
        Excel_ = _ExcelReport
        Select_ = _SelectMultiple
        Select1_ = _SelectOne
        AudioFile_ = _Audio
        ImageFile_ = _Image
        VideoFile_ = _Video
        Sketch_ = _Sketch
        Signature_ = _Signature
        Select_Box_ = _SystemBoolean
        SpaceCalculation_ = _CalculationNumeric
        TimeCalculationHM_ = _CalculationDate
        checkbox = _Boolean
        datestamp = _Date
        decimalnumber = _Decimal
        ''' <summary>
        ''' Integer and Decimal are VB keywords, so [integer] and [Decimal] need brackets. VB names
        ''' ignore case, so these differ from Integer_ and Decimal_ only by the trailing underscore,
        ''' and all four resolve to _Integer (2) or _Decimal (3).
        ''' </summary>
        [integer] = _Integer
        text = _String
        [Decimal] = _Decimal
        LABEL = _Label
        Location = _GeoPoint
        SingleChoice = _SelectOne
        Timestamp = _DateTime
        TextBox = _String
        Calculation = _CalculationNumeric
        Sound = _Audio
        CalculatedNumber = _CalculationNumeric
        CalculatedDateTime = _CalculationDate
        CalculatedDate = _CalculationDate
        Edit = _String
        TodaysDate = _SystemDate
        Info = _SystemString
    End Enum

    ''' <summary>
    ''' Visible is 0, and Normal and Desktop alias it, so a state never assigned reads as visible;
    ''' TrayIcon equals NotificationArea (1).
    ''' </summary>
    Public Enum UIState
        Visible
        NotificationArea
        Invisible
        Starting
        Normal = Visible
        TrayIcon = NotificationArea
        Desktop = Visible
    End Enum
End Class
