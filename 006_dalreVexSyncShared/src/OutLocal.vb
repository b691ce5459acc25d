' Routes a job's result rows to the export routine that matches the job's export type, and
' prepares the result and attachment tables that feed it. ExportResultTable picks a display name
' for the target, lets the connection merge paths, then passes the table and the matching member
' of OutConnectionLocal to one exporter; JobResult and PreviousError travel by reference so every
' exporter reports into the same objects. ValidateResultsTableDownload and ValidateAttachmentTable
' filter their tables in place. The attachment pass then rewrites each target path through
' CleanPath and MakeFileNameUnique, which share a set of used paths and counters for one call.
' SaveAttachmentToDisk writes one attachment stream and counts it, and SaveResultToJobInput turns
' a result table into input for another job.
Imports System.Data.SqlClient
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model
Imports MySql.Data.MySqlClient
Imports Oracle.DataAccess.Client
Imports dalreVex.Sync.Fleetmatics

Partial Public Class OutLocal
#Region "Load"
    ''' <summary>
    ''' Stores one record's result as input for the job identified by TargetJobID, keyed by
    ''' RecordID.
    ''' </summary>
    Public Shared Sub SaveResultToJobInput(TargetJobID As Guid, RecordID As String, ResultTable As DataTable)
        ' The table is first converted to a DataSet with named columns, and that converted set is
        ' what gets saved.
        Dim ResultSet As DataSet = SchemaHelper.ConvertResultTableToNamedColumns(ResultTable)
        FileHelper.SaveResultToJobInput(TargetJobID, RecordID, ResultSet)
    End Sub
#End Region

#Region "Export"
    ''' <summary>
    ''' Job, Result, Cn and PreviousError are ByRef and are handed on to the exporters, so an
    ''' exporter can record errors or progress that the caller sees after this returns. IsDelete is
    ''' passed only to the SharePoint list/library exporter.
    ''' </summary>
    Public Shared Sub ExportResultTable(ByRef Job As JobDataSet.JobRow, ByVal ResultTable As DataTable, _
                                    ByRef Result As JobResult, ByRef Cn As OutConnectionLocal, _
                                    AttachmentTable As DataTable, ByVal IsEdit As Boolean, _
                                    ByRef PreviousError As Exception, ByVal IsDelete As Boolean)

        ' A Nothing table makes the whole call a no-op, so no exporter is reached and Result is
        ' left untouched.
        If ResultTable IsNot Nothing Then
            ' Export types that the Select below does not match, such as Delimited and GeoJson,
            ' keep this empty name when they reach their exporter.
            Dim ExportTargetName As String = ""
            ' The display name chosen here is only a label passed to the exporter; it does not
            ' affect which exporter runs, which is chosen by the second Select.
            Select Case Job.ExportType
                Case SharedConstants.ExportFileType.KML
                    ExportTargetName = My.Resources.General.TitleKml
                Case SharedConstants.ExportFileType.GPX
                    ExportTargetName = My.Resources.General.TitleGpx
                Case SharedConstants.ExportFileType.XML
                    ExportTargetName = My.Resources.General.TitleXml
                Case SharedConstants.ExportFileType.JSON
                    ExportTargetName = My.Resources.General.TitleXml
                Case SharedConstants.ExportFileType.CSV
                    ExportTargetName = My.Resources.General.TitleCsv
                Case SharedConstants.ExportFileType.Tab
                    ExportTargetName = My.Resources.General.TitleTab
                Case SharedConstants.ExportFileType.FixedWidth
                    ExportTargetName = My.Resources.General.TitleFix
                Case SharedConstants.ExportFileType.Word2007
                    ExportTargetName = My.Resources.General.TitleWord
                Case SharedConstants.ExportFileType.Mdb
                    ExportTargetName = My.Resources.General.TitleMdb
                Case SharedConstants.ExportFileType.Accdb
                    ExportTargetName = My.Resources.General.TitleAccdb
                Case SharedConstants.ExportFileType.MdbAutomation
                    ExportTargetName = My.Resources.General.TitleMdbAutomation
                Case SharedConstants.ExportFileType.AccdbAutomation
                    ExportTargetName = My.Resources.General.TitleAccdbAutomation
                Case SharedConstants.ExportFileType.SqlServer1
                    ExportTargetName = My.Resources.General.TitleSql2000
                Case SharedConstants.ExportFileType.SqlServer
                    ExportTargetName = My.Resources.General.TitleSql2005
                Case SharedConstants.ExportFileType.MySql
                    ExportTargetName = My.Resources.General.TitleMysql
                Case SharedConstants.ExportFileType.Oracle
                    ExportTargetName = My.Resources.General.TitleOracle
                Case SharedConstants.ExportFileType.SybaseAse
                    ExportTargetName = My.Resources.General.TitleAse
                Case SharedConstants.ExportFileType.ODBC
                    ExportTargetName = My.Resources.General.TitleOdbc
                Case SharedConstants.ExportFileType.Excel97
                    ExportTargetName = My.Resources.General.TitleXls
                Case SharedConstants.ExportFileType.Excel2007
                    ExportTargetName = My.Resources.General.TitleXlsx
                Case SharedConstants.ExportFileType.Excel2007M
                    ExportTargetName = My.Resources.General.TitleXlsm
                Case SharedConstants.ExportFileType.GoogleSpreadsheet
                    ExportTargetName = My.Resources.General.TitleGoogleSpreadsheet
                Case SharedConstants.ExportFileType.QuickbooksInvoice1
                    ' These targets use fixed literal names instead of resource strings, so they
                    ' do not change when the resources change.
                    ExportTargetName = "QuickBooks Invoice"
                Case SharedConstants.ExportFileType.QuickbooksSalesOrder
                    ExportTargetName = "QuickBooks Sales Order"
                Case SharedConstants.ExportFileType.QuickbooksEstimate
                    ExportTargetName = "QuickBooks Estimate"
                Case SharedConstants.ExportFileType.QuickbooksTimeCard
                    ExportTargetName = "QuickBooks Time Card"
                Case SharedConstants.ExportFileType.QuickbooksCustomer
                    ExportTargetName = "QuickBooks Customer"
                Case SharedConstants.ExportFileType.QuickbooksSalesReceipt
                    ExportTargetName = "QuickBooks Sales Receipt"
                Case SharedConstants.ExportFileType.QuickbooksVendor
                    ExportTargetName = "QuickBooks Vendor"
                Case SharedConstants.ExportFileType.QuickbooksPurchaseOrder
                    ExportTargetName = "QuickBooks Purchase Order"
                Case SharedConstants.ExportFileType.QuickbooksItemReceipt
                    ExportTargetName = "QuickBooks Item Receipt"
                Case SharedConstants.ExportFileType.QuickbooksBill
                    ExportTargetName = "QuickBooks Bill"
                Case SharedConstants.ExportFileType.QuickbooksReceivePayment
                    ExportTargetName = "QuickBooks Receive Payment"
                Case SharedConstants.ExportFileType.SharePointList
                    ExportTargetName = My.Resources.General.TitleSharePointList
                Case SharedConstants.ExportFileType.SharePointLibrary
                    ExportTargetName = My.Resources.General.TitleSharePointLibrary
                Case SharedConstants.ExportFileType.Salesforce
                    ExportTargetName = My.Resources.General.TitleSalesforce
                Case SharedConstants.ExportFileType.Method
                    ExportTargetName = My.Resources.General.TitleMethod
                Case SharedConstants.ExportFileType.Sage100PeachtreeSalesOrder
                    ExportTargetName = "Sage 100 Sales Order"
                Case SharedConstants.ExportFileType.Sage100PeachtreeInvoiceFromSO
                    ExportTargetName = "Sage 100 SO Invoice"
                Case SharedConstants.ExportFileType.Sage100PeachtreeInvoice
                    ExportTargetName = "Sage 100 AR Invoice"
                Case SharedConstants.ExportFileType.Sage50Customer
                    ExportTargetName = "Sage 50 Customer"
                Case SharedConstants.ExportFileType.Sage50Quote
                    ExportTargetName = "Sage 50 Quote"
                Case SharedConstants.ExportFileType.Sage50SalesOrder
                    ExportTargetName = "Sage 50 Sales Order"
                Case SharedConstants.ExportFileType.Sage50Invoice
                    ExportTargetName = "Sage 50 Invoice"
                Case SharedConstants.ExportFileType.QuickbooksOnlineInvoice
                    ExportTargetName = My.Resources.Job.TypeQBOInvoice
                Case SharedConstants.ExportFileType.QuickbooksOnlineEstimate
                    ExportTargetName = My.Resources.Job.TypeQBOEstimate
                Case SharedConstants.ExportFileType.QuickbooksOnlineSalesReceipt
                    ExportTargetName = My.Resources.Job.TypeQBOSalesReceipt
                Case SharedConstants.ExportFileType.QuickbooksOnlineCustomer
                    ExportTargetName = My.Resources.Job.TypeQBOCustomer
                Case SharedConstants.ExportFileType.QuickbooksOnlineVendor
                    ExportTargetName = My.Resources.Job.TypeQBOVendor
                Case SharedConstants.ExportFileType.QuickbooksOnlinePurchaseOrder
                    ExportTargetName = My.Resources.Job.TypeQBOPurchaseOrder
                Case SharedConstants.ExportFileType.QuickbooksOnlineBill
                    ExportTargetName = My.Resources.Job.TypeQBOBill
                Case SharedConstants.ExportFileType.QuickbooksOnlineTimeActivity
                    ExportTargetName = My.Resources.Job.TypeQBOTimeActivity
                Case SharedConstants.ExportFileType.Evernote
                    ExportTargetName = "Evernote"
                Case SharedConstants.ExportFileType.ServiceCEO
                    ExportTargetName = "ServiceCEO"
                Case SharedConstants.ExportFileType.CalvalinOneTM
                    ExportTargetName = "CalvalinOneTM"
                Case SharedConstants.ExportFileType.Dravario
                    ExportTargetName = "Dravario Proof of Delivery"
                Case SharedConstants.ExportFileType.GPSalesInvoice
                    ExportTargetName = My.Resources.Job.TypeGPInvoice
                Case SharedConstants.ExportFileType.LanraZoTripPerformance
                    ExportTargetName = "LanraZo Trip Performance"
                Case SharedConstants.ExportFileType.LanraZoGps
                    ExportTargetName = "LanraZo GPS Tracking"
            End Select

            ' An empty table skips both MergePaths and the exporter, so zero rows produce no
            ' output and no error.
            If ResultTable.Rows.Count > 0 Then
                ' The result table should only contain one row per record but might have
                ' one or more paths per row.
                ' This tries to merge the paths together for a downstream import that would 
                ' otherwise fail if had a record with a bunch of files each on a duplicate row
                ' And doesn't do a file export.
                Cn.MergePaths(ResultTable)

                ' Each branch passes only the connection member its exporter needs; file exporters
                ' get the stream writer or document from Cn, while database and service exporters
                ' get their specific connection object.
                Select Case Job.ExportType
                    ' KML, GPX and GeoJson match this empty branch, so no exporter is called for
                    ' them from here.
                    Case SharedConstants.ExportFileType.KML, SharedConstants.ExportFileType.GPX, SharedConstants.ExportFileType.GeoJson
                    Case SharedConstants.ExportFileType.XML
                        ExportXml(ResultTable, ExportTargetName, Cn.XmlDoc, Cn.LocalPath, Job.IncludeColumnHeaders, Result, Job, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.JSON
                        ExportJson(ResultTable, ExportTargetName, Cn.JsonDoc, Cn.LocalPath, Job.IncludeColumnHeaders, Result, Job, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.CSV
                        ExportCSV(ResultTable, ExportTargetName, Cn.StreamWriter, Result, Job, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.Tab, SharedConstants.ExportFileType.Delimited
                        ' Tab and Delimited share one writer; the job's delimiter, its Unicode
                        ' flag and its line ending (cast from an integer to the LineEnding enum)
                        ' decide the output format.
                        ExportDelimited(ResultTable, ExportTargetName, Cn.StreamWriter, Result, Job, IsEdit, Job.Delimiter, Job.DelimiterUseUnicode, CType(Job.LineEnding, SharedConstants.LineEnding), PreviousError)
                    Case SharedConstants.ExportFileType.FixedWidth
                        ExportFixed(ResultTable, ExportTargetName, Cn.StreamWriter, Result, Job, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.Word2007
                        ExportWord(ResultTable, ExportTargetName, Cn, Result, Job, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.Accdb, SharedConstants.ExportFileType.Mdb
                        ExportAccess(ResultTable, Job, ExportTargetName, Cn.AccessConnection, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.AccdbAutomation, SharedConstants.ExportFileType.MdbAutomation
                        ExportAccessAutomation(ResultTable, Job, ExportTargetName, Cn.AccessAutomation, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.SqlServer, SharedConstants.ExportFileType.SqlServer1
                        ExportSql(ResultTable, Job, ExportTargetName, Cn.SqlConnection, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.MySql
                        ExportMySql(ResultTable, Job, ExportTargetName, Cn.MySqlConnection, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.Oracle
                        ExportOracle(ResultTable, Job, ExportTargetName, Cn.OracleConnection, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.SybaseAse
                        ExportAse(ResultTable, Job, ExportTargetName, Cn.AseConnection, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.ODBC
                        ExportOdbc(ResultTable, Job, ExportTargetName, Cn.OdbcConnection, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.Excel97
                        ExportXls(ResultTable, ExportTargetName, Cn, Result, Job, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.Excel2007, SharedConstants.ExportFileType.Excel2007M
                        ExportXlsx(ResultTable, ExportTargetName, Cn, Result, Job, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.GoogleSpreadsheet
                        ExportGSheet(ResultTable, ExportTargetName, Cn, Result, Job, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.QuickbooksInvoice1, SharedConstants.ExportFileType.QuickbooksSalesOrder, _
                            SharedConstants.ExportFileType.QuickbooksEstimate, SharedConstants.ExportFileType.QuickbooksTimeCard, _
                            SharedConstants.ExportFileType.QuickbooksCustomer, SharedConstants.ExportFileType.QuickbooksSalesReceipt, _
                            SharedConstants.ExportFileType.QuickbooksVendor, SharedConstants.ExportFileType.QuickbooksPurchaseOrder, _
                            SharedConstants.ExportFileType.QuickbooksBill, _
                            SharedConstants.ExportFileType.QuickbooksItemReceipt, SharedConstants.ExportFileType.QuickbooksReceivePayment
                        ExportQB(ResultTable, Job, ExportTargetName, Cn, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.Sage100PeachtreeSalesOrder, _
                            SharedConstants.ExportFileType.Sage100PeachtreeInvoiceFromSO, _
                            SharedConstants.ExportFileType.Sage100PeachtreeInvoice
                        ExportSage100(ResultTable, Job, ExportTargetName, Cn, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.Sage50Customer, SharedConstants.ExportFileType.Sage50Quote, _
                            SharedConstants.ExportFileType.Sage50SalesOrder, SharedConstants.ExportFileType.Sage50Invoice
                        ExportSage50(ResultTable, Job, ExportTargetName, Cn.Sage50Connection, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.SharePointList, SharedConstants.ExportFileType.SharePointLibrary
                        ' This exporter takes the attachment table and the delete flag in addition
                        ' to the usual arguments.
                        OutSP.Export(ResultTable, Job, ExportTargetName, Cn.SPContext, Result, AttachmentTable, IsEdit, PreviousError, IsDelete)
                    Case SharedConstants.ExportFileType.Salesforce
                        ExportSalesforce(ResultTable, Job, ExportTargetName, Cn.SFConnection, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.Method
                        ExportMethod(ResultTable, Job, ExportTargetName, Cn.MethodConnection, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.QuickbooksOnlineInvoice,
                        SharedConstants.ExportFileType.QuickbooksOnlineEstimate,
                        SharedConstants.ExportFileType.QuickbooksOnlineSalesReceipt,
                        SharedConstants.ExportFileType.QuickbooksOnlineCustomer,
                        SharedConstants.ExportFileType.QuickbooksOnlineVendor,
                        SharedConstants.ExportFileType.QuickbooksOnlinePurchaseOrder,
                        SharedConstants.ExportFileType.QuickbooksOnlineBill,
                        SharedConstants.ExportFileType.QuickbooksOnlineTimeActivity
                        ExportQBO(ResultTable, Job, ExportTargetName, Cn.QBOCn, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.Evernote
                        OutEN.Export(ResultTable, Cn.EvernoteNotebook, Job, ExportTargetName, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.ServiceCEO
                        ExportServiceCEO(ResultTable, Job, ExportTargetName, Cn, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.CalvalinOneTM
                        ExportCalvalinOneTM(ResultTable, Job, ExportTargetName, Cn, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.Dravario
                        ExportDravario(ResultTable, Job, ExportTargetName, Cn, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.GPSalesInvoice
                        ExportGP(ResultTable, Job, ExportTargetName, Cn.GPCn, Result, IsEdit, PreviousError)
                    Case SharedConstants.ExportFileType.LanraZoTripPerformance, SharedConstants.ExportFileType.LanraZoGps
                        ExportLanraZo(ResultTable, Job, ExportTargetName, Cn.LanraZoCn, Result, IsEdit, PreviousError)
                    ' Any export type not listed falls here and is silently ignored.
                    Case Else

                End Select

            End If
        End If

    End Sub
    ''' <summary>
    ''' Removes result rows that the job's filter did not pass; with a blank filter the table is
    ''' left as is.
    ''' </summary>
    Public Shared Sub ValidateResultsTableDownload(ByRef Job As JobDataSet.JobRow, ByRef ResultTable As DataTable)
        ' If doing a download, delete any results that are marked false
        If ResultTable IsNot Nothing AndAlso Job.Filter.Trim <> "" Then
            ' The loop runs from the last row to the first so that deleting a row never shifts the
            ' index of a row still to be checked.
            For i As Integer = ResultTable.Rows.Count - 1 To 0 Step -1
                ' Column 1 holds the filter outcome; any value other than the string "True" counts
                ' as failing.
                If ResultTable(i).Item(1) <> "True" Then
                    ResultTable.Rows(i).Delete()
                End If
            Next
            ' AcceptChanges commits the deletions so the deleted rows leave the table before the
            ' caller uses it.
            ResultTable.AcceptChanges()
        End If
    End Sub
    ''' <summary>
    ''' Filters, deduplicates and rewrites the target path (column 10) of each attachment row so
    ''' that every file the export writes has a usable, distinct path. Problems with a path either
    ''' go into Result as submission errors or are rethrown as ApplicationException with the path in
    ''' the message.
    ''' </summary>
    Public Shared Sub ValidateAttachmentTable(Job As JobDataSet.JobRow, ByVal AttachmentTable As DataTable, ByRef Result As JobResult)
        ' Create Export File Path
        If AttachmentTable Is Nothing Then
            ' With no attachment table there is nothing to prepare and Result is not touched.
            Exit Sub
        End If
        Dim i As Integer
        ' Uses the same rule as ValidateResultsTableDownload: with a non-blank filter, rows whose
        ' column 1 is not "True" are dropped.
        If Job.Filter.Trim <> "" Then
            For i = AttachmentTable.Rows.Count - 1 To 0 Step -1
                If AttachmentTable(i).Item(1) <> "True" Then
                    AttachmentTable.Rows(i).Delete()
                End If
            Next
            AttachmentTable.AcceptChanges()
        End If

        ' Delete any attachment rows with no export data
        For i = AttachmentTable.Rows.Count - 1 To 0 Step -1
            ' Column 9 is the attachment's data; a row with an empty value there has nothing to
            ' write, so it is removed.
            If AttachmentTable(i).Item(9) = "" Then
                AttachmentTable.Rows(i).Delete()
            End If
        Next
        ' Committing here means the duplicate pass below only sees rows that survived the two
        ' filters.
        AttachmentTable.AcceptChanges()

        ' Also delete duplicates so we don't overwrite files
        Dim MadeList As New List(Of String)
        ' Because this walks backwards, the last row carrying a given column 9 value is the one
        ' kept; earlier rows with the same value are deleted.
        For i = AttachmentTable.Rows.Count - 1 To 0 Step -1
            ' IndexOf scans the list for each row, so this pass costs time quadratic in the number
            ' of rows.
            If MadeList.IndexOf(AttachmentTable(i).Item(9)) > -1 Then
                AttachmentTable.Rows(i).Delete()
            Else
                MadeList.Add(AttachmentTable(i).Item(9))
            End If
        Next
        AttachmentTable.AcceptChanges()

        ' Make sure each path is unique
        Dim MadePaths As New HashSet(Of String)
        ' MadePaths holds every path already assigned in this call, Files counts collisions per
        ' file name, and Incrementor is the single shared counter; all three live only for this
        ' call and are passed to MakeFileNameUnique for each row.
        Dim Files As New Dictionary(Of String, Integer)
        Dim Incrementor As Integer = 1

        ' The export type takes priority: the SharePointLibrary and Salesforce types use their own
        ' rules, and only the other types look at the attachment file system type.
        Select Case Job.ExportType
            Case SharedConstants.ExportFileType.SharePointLibrary
                Dim nPath As String
                ' The forward slash is left out of this set so that folder separators in the path
                ' survive.
                Dim invalidChars As String = "#%*?<>|\:""" ' Removed / for folders
                For i = AttachmentTable.Rows.Count - 1 To 0 Step -1
                    ' Line feeds are stripped first so a path built from multi-line text stays on
                    ' one line.
                    nPath = AttachmentTable(i).Item(10)
                    nPath = nPath.Replace(vbLf, "")
                    ' The file name is taken using forward-slash rules, matching the URL-style
                    ' paths this target uses.
                    Dim FileName As String = FileSystemHelper.PathGetFileName(SharedConstants.FileSystemType.FtpOrWebdav, nPath)
                    ' A last segment with no dot is treated as a folder, and the file name from
                    ' column 11 is appended; for example "Docs/2024" with "a.pdf" becomes
                    ' "Docs/2024/a.pdf".
                    If Not FileName.Contains(".") Then
                        FileName = AttachmentTable(i).Item(11)
                        nPath = nPath & "/" & FileName
                    End If
                    ' Characters are replaced only when the path is not already a well-formed
                    ' relative URI, so a valid path passes through unchanged.
                    If Not System.Uri.IsWellFormedUriString(nPath, UriKind.Relative) Then
                        Try
                            For Each badChar As Char In invalidChars
                                nPath = nPath.Replace(badChar.ToString, "_")
                            Next
                        Catch ex As Exception
                            Throw New ApplicationException(My.Resources.General.AttachmentError & "  " & nPath, ex)
                        End Try
                    End If
                    ' FileName is used as the collision key, so two rows targeting "Docs/a.pdf"
                    ' share one counter.
                    nPath = MakeFileNameUnique(nPath, FileName, MadePaths, Files, Incrementor)
                    AttachmentTable.Rows(i).Item(10) = nPath
                Next
                AttachmentTable.AcceptChanges()

            ' For the Salesforce type an empty path takes the file name from column 11; no
            ' cleaning or uniqueness step is applied here.
            Case SharedConstants.ExportFileType.Salesforce
                For i = 0 To AttachmentTable.Rows.Count - 1
                    If AttachmentTable(i).Item(10) = "" Then
                        AttachmentTable(i).Item(10) = AttachmentTable(i).Item(11)
                    End If
                Next
                AttachmentTable.AcceptChanges()
            Case Else
                ' For every other export type the rewrite depends on the attachment file system;
                ' types not listed below keep their paths as they are.
                Select Case Job.AttachmentFileSystemType
                    Case SharedConstants.FileSystemType.LocalAbsolute
                        For i = AttachmentTable.Rows.Count - 1 To 0 Step -1
                            Dim ExportPath As String = AttachmentTable(i).Item(10)
                            Try
                                ' CleanPath keeps the drive root intact while replacing characters
                                ' that are invalid in the rest of the path.
                                ExportPath = CleanPath(Job.AttachmentFileSystemType, ExportPath, Job.JobID)
                                ' A relative path is reported as a submission error, but the row
                                ' is kept and still goes through the extension and uniqueness
                                ' steps below.
                                If Not System.IO.Path.IsPathRooted(ExportPath) Then
                                    Result.AddSubmissionError(My.Resources.General.AttachmentErrorPath1 & "  " & ExportPath, 1)
                                Else
                                    ' A path with no extension is treated as a folder, and the
                                    ' file name from column 11 is appended with a backslash; if
                                    ' that still has no extension, a file error is recorded as
                                    ' well.
                                    If Not System.IO.Path.HasExtension(ExportPath) Then
                                        'Need to concat filename and extension
                                        ExportPath = ExportPath & "\" & AttachmentTable(i).Item(11)
                                        If Not System.IO.Path.HasExtension(ExportPath) Then
                                            Result.AddSubmissionError(My.Resources.General.AttachmentErrorFile & "  " & ExportPath, 1)
                                        End If
                                    End If
                                End If
                                Dim FileName As String = System.IO.Path.GetFileName(ExportPath)
                                ' Rows are visited last to first, so when two rows share a path
                                ' the later row keeps it and the earlier row gets the numbered
                                ' suffix.
                                ExportPath = MakeFileNameUnique(ExportPath, FileName, MadePaths, Files, Incrementor)
                                AttachmentTable(i).Item(10) = ExportPath
                            Catch ex As Exception
                                Throw New ApplicationException(My.Resources.General.AttachmentError & "  " & ExportPath, ex)
                            End Try
                        Next
                        AttachmentTable.AcceptChanges()
                    ' Relative local paths and remote file systems use forward-slash rules:
                    ' CleanPath trims each segment for the FtpOrWebdav type, and a last segment
                    ' with no dot gets the column 11 name appended after "/".
                    Case SharedConstants.FileSystemType.LocalRelative, SharedConstants.FileSystemType.FtpOrWebdav, SharedConstants.FileSystemType.SFTP, SharedConstants.FileSystemType.Azure
                        For i = AttachmentTable.Rows.Count - 1 To 0 Step -1
                            Dim ExportPath As String = AttachmentTable(i).Item(10)
                            Try
                                ExportPath = CleanPath(Job.AttachmentFileSystemType, ExportPath, Job.JobID)
                                Dim FileName As String = FileSystemHelper.PathGetFileName(SharedConstants.FileSystemType.FtpOrWebdav, ExportPath)
                                If Not FileName.Contains(".") Then
                                    FileName = AttachmentTable(i).Item(11)
                                    ExportPath = ExportPath & "/" & FileName
                                End If
                                ' This uses the same shared set and counters as the other
                                ' branches, so uniqueness holds across every row processed in this
                                ' call.
                                ExportPath = MakeFileNameUnique(ExportPath, FileName, MadePaths, Files, Incrementor)
                                AttachmentTable(i).Item(10) = ExportPath
                            Catch ex As Exception
                                Throw New ApplicationException(My.Resources.General.AttachmentError & "  " & ExportPath, ex)
                            End Try
                        Next
                        AttachmentTable.AcceptChanges()
                    Case Else
                        ' do nothing 
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Normalizes a path for the given file system. Empty or Nothing input always returns "" (in
    ''' VB, Nothing compares equal to ""), and every non-empty path has its line feeds removed.
    ''' </summary>
    Public Shared Function CleanPath(FileSystemType As SharedConstants.FileSystemType, ByVal stPath As String, Optional JobID As Guid = Nothing) As String
        Select Case FileSystemType
            Case SharedConstants.FileSystemType.LocalAbsolute
                If stPath = "" Then
                    Return ""
                End If
                ' The backslash is not in this set because it is the local folder separator; the
                ' colon is in it because a drive colon is protected by splitting off the root
                ' first.
                Dim invalidChars As String = ":<>|*?/""" ' Removed \
                stPath = stPath.Replace(vbLf, "")
                Dim root As String = ""
                Try
                    ' If GetPathRoot throws, the failure is only logged and root stays empty, so
                    ' the drive colon is also replaced with "_".
                    root = System.IO.Path.GetPathRoot(stPath)
                Catch ex As Exception
                    LogHelper.Log("Could not get root of path: " & stPath, "CleanPath", JobID, TraceEventType.Information)
                End Try
                ' Example: "C:\a:b\c?.pdf" has root "C:\", the remainder "a:b\c?.pdf" becomes
                ' "a_b\c_.pdf", and the result is "C:\a_b\c_.pdf".
                stPath = stPath.Remove(0, root.Length)

                For Each badChar As Char In invalidChars
                    stPath = stPath.Replace(badChar.ToString, "_")
                Next

                stPath = root & stPath
                Return stPath
            Case SharedConstants.FileSystemType.FtpOrWebdav
                If stPath = "" Then
                    Return ""
                End If
                stPath = stPath.Replace(vbLf, "")
                Dim nPath As String = ""
                ' Each "/" segment is trimmed and the segments are rejoined, so " Docs / a.pdf "
                ' becomes "Docs/a.pdf"; empty segments are kept, so leading or doubled slashes
                ' remain.
                Dim segs() As String = stPath.Split("/")
                For i As Integer = 0 To segs.Length - 1

                    nPath &= segs(i).Trim

                    If i < segs.Length - 1 Then
                        nPath &= "/"
                    End If
                Next
                Return nPath
            ' Other file system types only lose their line feeds; no characters are replaced.
            Case Else
                If stPath = "" Then
                    Return ""
                End If
                stPath = stPath.Replace(vbLf, "")
                Return stPath
        End Select
    End Function
    ''' <summary>
    ''' Returns FilePath unchanged the first time it is seen, otherwise with "_n" inserted before
    ''' the last dot, and records the returned path in Paths. Paths, Files and Incrementor carry
    ''' state between calls and must be the same instances for every row of one batch.
    ''' </summary>
    Public Shared Function MakeFileNameUnique(FilePath As String, ByVal FileName As String, ByRef Paths As HashSet(Of String), ByRef Files As Dictionary(Of String, Integer), ByRef Incrementor As Integer) As String
        ' Only a path already in Paths is renamed.
        If Paths.Contains(FilePath) Then
            Dim n As Integer
            ' When AttachSingleUnique is set, one running counter numbers all collisions; for
            ' example, collisions on a.pdf and then on b.pdf give a_1.pdf and b_2.pdf.
            If Vars.Inst.Vals.AttachSingleUnique Then
                n = Incrementor
                Incrementor += 1
            ElseIf Files.ContainsKey(FileName) Then
                n = Files(FileName)
                Files(FileName) += 1
            Else
                n = 1
                Files.Add(FileName, 2)
            End If
            ' If the path has no dot, no suffix is inserted even though a number was used up.
            Dim i As Integer = FilePath.LastIndexOf(".")
            If i >= 0 Then
                FilePath = FilePath.Insert(i, "_" & n)
            End If
        End If

        ' The returned path is added even when it was unchanged, so that later rows with the same
        ' path collide with it.
        Paths.Add(FilePath)
        Return FilePath
    End Function
    ''' <summary>
    ''' Writes one attachment stream to ExportPath on the given file system, using FileClient as the
    ''' connection for that system, and replaces an existing file only when Overwrite is set.
    ''' </summary>
    Public Shared Sub SaveAttachmentToDisk(ByVal AttachmentFileSystemType As SharedConstants.FileSystemType, FileClient As Object, ByVal ExportPath As String, ByVal oStream As System.IO.MemoryStream, ByRef Result As JobResult, JobID As Guid, Overwrite As Boolean, ByRef PreviousError As Exception)
        ' The export counter is incremented only after the save returns, so a failed write is not
        ' counted.
        Try
            'Save to Disk
            FileSystemHelper.MemoryStreamSave(AttachmentFileSystemType, FileClient, ExportPath, oStream, JobID, Overwrite)

            'Finished saving
            Result.IncrementAttachmentExport()
        Catch ex As Exception
            ' Errors are not rethrown here; they go to HandleAttachmentError together with Result
            ' and the ByRef PreviousError, so the caller continues with the next attachment.
            HandleAttachmentError(ex, Result, ExportPath, JobID, PreviousError)
        End Try
    End Sub

#End Region

End Class
