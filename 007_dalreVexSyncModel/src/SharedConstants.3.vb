' Public enums that name export file kinds, job export kinds, commands, job status and scheduler
' modes. Most members take their values straight from ExportType, JobCommandType, JobStatus and
' SchedulerType, so each name converts to and from those codes with a plain cast. Several members
' share a value and act as aliases. Converting such a value back with ToString or Enum.GetName
' yields only one of the names, and which one is not defined.
Partial Public Class SharedConstants
    Public Enum ExportFileType
        ''' <summary>
        ''' The only member of this enum given a literal. Every other member follows ExportType, so
        ''' renumbering ExportType moves them too.
        ''' </summary>
        GeoJson = 394
        CSV = ExportType.Csv
        Delimited = ExportType.Delimited
        ''' <summary>
        ''' Tab has the same value as Delimited, so the two cannot be told apart once stored as a
        ''' number.
        ''' </summary>
        Tab = ExportType.Delimited
        FixedWidth = ExportType.Fixed
        Mdb = ExportType.Mdb
        Accdb = ExportType.Accdb
        SqlServer1 = ExportType.Sql2000
        SqlServer = ExportType.Sql
        MySql = ExportType.SqlMy
        Excel97 = ExportType.Xls
        Excel2007 = ExportType.Xlsx
        QuickbooksInvoice1 = ExportType.QInvoice
        QuickbooksSalesOrder = ExportType.QSalesOrder
        QuickbooksEstimate = ExportType.QEstimate
        QuickbooksTimeCard = ExportType.QTimeCard
        Oracle = ExportType.SqlOracle
        QuickbooksCustomer = ExportType.QCustomer
        QuickbooksSalesReceipt = ExportType.QSalesReceipt
        SharePointList = ExportType.SharePointList
        SharePointLibrary = ExportType.SharePointLibrary
        XML = ExportType.Xml
        Excel2007M = ExportType.Xlsm
        Salesforce = ExportType.SalesForce
        ODBC = ExportType.Odbc
        Sage100PeachtreeSalesOrder = ExportType.Sage100SalesOrder
        Sage100PeachtreeInvoiceFromSO = ExportType.Sage100SOInvoice
        Sage100PeachtreeInvoice = ExportType.Sage100ARInvoice
        MdbAutomation = ExportType.MdbAutomation
        AccdbAutomation = ExportType.AccdbAutomation
        KML = ExportType.Kml
        GPX = ExportType.Gpx
        SybaseAse = ExportType.SqlAse
        QuickbooksOnlineInvoice = ExportType.QOInvoice
        QuickbooksOnlineEstimate = ExportType.QOEstimate
        QuickbooksOnlineSalesReceipt = ExportType.QOSalesReceipt
        QuickbooksOnlineCustomer = ExportType.QOCustomer
        Sage50Customer = ExportType.Sage50Customer
        Sage50Quote = ExportType.Sage50Quote
        Sage50SalesOrder = ExportType.Sage50SalesOrder
        Sage50Invoice = ExportType.Sage50Invoice
        Word2007 = ExportType.Word
        Evernote = ExportType.EvNote
        GoogleSpreadsheet = ExportType.GSheet
        Method = ExportType.Method
        QuickbooksVendor = ExportType.QVendor
        QuickbooksPurchaseOrder = ExportType.QPurchaseOrder
        QuickbooksBill = ExportType.QBill
        QuickbooksItemReceipt = ExportType.QItemReceipt
        QuickbooksOnlineVendor = ExportType.QOVendor
        QuickbooksOnlinePurchaseOrder = ExportType.QOPurchaseOrder
        QuickbooksOnlineBill = ExportType.QOBill
        CalvalinOneTM = ExportType.EOneTM
        ServiceCEO = ExportType.ServiceCEO
        Dravario = ExportType.Dravario
        QuickbooksReceivePayment = ExportType.QReceivePayment
        QuickbooksOnlineTimeActivity = ExportType.QOTimeActivity
        GPSalesInvoice = ExportType.GPInvoice
        JSON = ExportType.Json
        LanraZoTripPerformance = ExportType.LanrazoPerf
        LanraZoGps = ExportType.LanrazoTrack
    End Enum

    Public Enum JobExportType
        ''' <summary>
        ''' QuickbooksOnline alone is a literal; the other members mirror the upload codes of
        ''' ExportType.
        ''' </summary>
        QuickbooksOnline = 395
        Access20072010 = ExportType.UMdb
        Access2013 = ExportType.UAccdb
        SQL = ExportType.USql
        MySQL = ExportType.UMySql
        Oracle = ExportType.USqlOracle
        Excel = ExportType.UXlsx
        Salesforce = ExportType.USalesForce
        ODBC = ExportType.UOdbc
        ASE = ExportType.USqlAse
        Method = ExportType.UMethod
        QuickBooksSalesOrder = ExportType.UQBSalesOrder
        ''' <summary>
        ''' Shares the UQBSalesOrder value with QuickBooksSalesOrder.
        ''' </summary>
        QuickbooksEnterprise = ExportType.UQBSalesOrder
    End Enum

    Public Enum ExportTypeConstants
        FormsDotNet = 396
    End Enum

    Public Enum CommandType
        ''' <summary>
        ''' Members without an initializer count up from 61, so Approve is 62 and
        ''' UpdateSubmissionList is 79. From None on, each member is set explicitly.
        ''' </summary>
        AddReport = 61
        Approve
        ApproveDelete
        ApproveGet
        ApproveSet
        ClearTrees
        DeleteErrorList
        DeleteSubmissions
        DeleteTree
        DiscoverySubmissions
        GetAdditionalPage
        GetNewPage
        GetPrevPage
        GetSubmission
        GetSubmissionInfo
        ListDetailSubmissionId
        PreviewStatement
        [Select]
        UpdateSubmissionList
        ''' <summary>
        ''' None and RunDownload both equal JobCommandType.Run. GetSubmissionList and
        ''' DownloadSubmissionId, GetErrorList and DownloadErrorId, and BackgroundDownload and
        ''' StoredProcedure also share values, so a Select Case on this enum cannot separate the two
        ''' members of a pair.
        ''' </summary>
        None = JobCommandType.Run
        RunDownload = JobCommandType.Run
        RunErrors = JobCommandType.RunErrors
        Tree = JobCommandType.Tree
        Schemas = JobCommandType.Fields
        GetSubmissions = JobCommandType.RunList
        GetSubmissionList = JobCommandType.DownloadList
        DownloadSubmissionId = JobCommandType.DownloadList
        GetErrorList = JobCommandType.DownloadErrorList
        DownloadErrorId = JobCommandType.DownloadErrorList
        GetReportTemplate = JobCommandType.DownloadReportTemplate
        BackgroundDownload = JobCommandType.DownloadBackground
        StoredProcedure = JobCommandType.DownloadBackground
    End Enum

    Public Enum DataType
        _String = 4
        _Date = 11
    End Enum

    Public Enum DaysOfTheWeek
        ''' <summary>
        ''' Numbered from Sunday 0 to Saturday 6, the same numbering as System.DayOfWeek, so a cast
        ''' between the two keeps the day.
        ''' </summary>
        Sunday
        Monday
        Tuesday
        Wednesday
        Thursday
        Friday
        Saturday
    End Enum

    Public Enum JobStatusType
        None = JobStatus.NotRun
        Success = JobStatus.Success
        Failure = JobStatus.Failed
    End Enum

    Public Enum BackgroundProcessType
        ''' <summary>
        ''' UserLogOn has the value of SchedulerType.TaskScheduler, the same as
        ''' BackgroundProcessMode.TaskScheduler.
        ''' </summary>
        UI = SchedulerType.UserInterface
        UserLogOn = SchedulerType.TaskScheduler
        Service = SchedulerType.WindowsService
    End Enum

    Public Enum BackgroundProcessMode
        TaskScheduler = SchedulerType.TaskScheduler
    End Enum

    Public Enum ProcessType
        Service = SchedulerType.WindowsService
        CURRENT_TO_HISTORY = 4
    End Enum

    Public Enum DispatchProcessStatus
        ''' <summary>
        ''' A first member without an initializer is 0, which is also the enum's default. An unset
        ''' DispatchProcessStatus, FileType or PreviewType therefore already reads as
        ''' RemovedFromList, _Text or AllPreviews.
        ''' </summary>
        RemovedFromList
    End Enum

    Public Enum FileType
        _Text
    End Enum

    Public Enum PreviewType
        AllPreviews
    End Enum
End Class
