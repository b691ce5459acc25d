' Builds an in-memory DataSet for one job by reading from the source that the job's ExportType
' selects. Sources are files copied to a temp folder and parsed, relational databases read through
' ADO.NET data adapters, or connector helpers that return ready tables. GetImportDataSet checks
' the license feature for the chosen source, reads either one table or a whole set, and applies
' the job's row filter through FilterTable. It then makes sure at least one table exists, links
' multi-table results with BuildRelationships when the job supports normalized output, and may
' reshape them with CrossJoinCounty. CheckSnapshot is called separately to compare a result table
' with the job's saved snapshot and empty it when nothing changed.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports Oracle.DataAccess.Client
Imports Sybase.Data.AseClient
Imports dalreVex.Sync.Interfaces
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Utilities

''' <summary>
''' Has only shared members and no state of its own. Every method works on the job row and data
''' objects passed in, plus the global Vars.Inst settings and license.
''' </summary>
Public Class InLocal

    ''' <summary>
    ''' Builds the import DataSet for one job. Sources that yield a single table set ImportTable,
    ''' and sources that can return several result sets fill ds directly. The two paths meet after
    ''' the Select, where ImportTable is used only if ds is still empty. Result is optional, may be
    ''' Nothing, and is handed to the file readers. Source failures are wrapped in an
    ''' ApplicationException whose message names the source. A missing license feature throws before
    ''' anything is read.
    ''' </summary>
    Public Shared Function GetImportDataSet(ByRef Job As JobDataSet.JobRow, ByVal FileSystemClient As Object, Optional ByRef Result As JobResult = Nothing) As DataSet
        Dim ImportTable As DataTable = Nothing
        Dim ds As New DataSet()
        ' Sql is a local copy, so the default SELECT built for table-mode jobs below never writes
        ' back to the job row. It also feeds the error messages of several branches.
        Dim Sql As String = Job.SQLStatement
        ' ExportType acts as the import source selector here. The same field is passed on to the
        ' spreadsheet reader and read again by the inner HL7 dispatch.
        Dim ImportType As Integer = Job.ExportType

        Select Case ImportType
            Case 112
                If Vars.Inst.License.Features.HasFlag(Features.Text) Then
                    Try
                        ' The matching .csv files are copied to temporary files using the job's
                        ' file system type and the given client, and the parser reads those
                        ' copies. ClearTempFiles removes them once the table is built. The header
                        ' flag decides whether the first line names the columns, and a comma is
                        ' fixed as the separator.
                        Dim Files As List(Of TempFileInfo) = FileSystemHelper.FileCopyToTemp(Job.FileSystemType, Job.ExportPath, ".csv", Job.JobID, FileSystemClient, False, 0)
                        ImportTable = InCsv.ReadCsv(Files, Job.IncludeColumnHeaders, ",", Result, Job.JobID)
                        FileSystemHelper.ClearTempFiles(Files)
                        ' Runs after the temp files are gone because it works only on the
                        ' in-memory table, which it replaces with a filtered copy.
                        FilterTable(ImportTable, Job)
                    Catch ex As Exception
                        Throw New ApplicationException("Csv Import", ex)
                    End Try
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureText))
                End If

            Case 115
                If Vars.Inst.License.Features.HasFlag(Features.Text) Then
                    Try
                        Dim Files As List(Of TempFileInfo) = FileSystemHelper.FileCopyToTemp(Job.FileSystemType, Job.ExportPath, ".xml", Job.JobID, FileSystemClient, False, 0)
                        ' A JobType of 1 reads one table named after the job's TableName. Any
                        ' other job type keeps every table in the XML, which later lets
                        ' BuildRelationships and CrossJoinCounty work on several tables.
                        If Job.JobType = 1 Then
                            ImportTable = InXml.ReadXml(Files, Result, Job.TableName, Job.JobID)
                        Else
                            ds = InXml.ReadXml(Files, Result, Job.JobID)
                        End If
                        FileSystemHelper.ClearTempFiles(Files)
                    Catch ex As Exception
                        Throw New ApplicationException("Xml Import", ex)
                    End Try
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureText))
                End If

            Case 113
                If Vars.Inst.License.Features.HasFlag(Features.Excel) Then
                    Try
                        Dim Files As List(Of TempFileInfo) = FileSystemHelper.FileCopyToTemp(Job.FileSystemType, Job.ExportPath, ".xls", Job.JobID, FileSystemClient, False, 0)
                        ' The export type is passed through, so the reader can tell the .xls,
                        ' .xlsx and .xlsm branches apart even though all three call the same
                        ' method.
                        ImportTable = InExcel.ReadExcel(Files, Result, Job.TableName, Job.IncludeColumnHeaders, Job.ExportType, Job.JobID)
                        FileSystemHelper.ClearTempFiles(Files)
                        FilterTable(ImportTable, Job)
                    Catch ex As Exception
                        Throw New ApplicationException("Xls Import", ex)
                    End Try
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureExcel))
                End If

            Case 114
                If Vars.Inst.License.Features.HasFlag(Features.Excel) Then
                    Try
                        Dim Files As List(Of TempFileInfo) = FileSystemHelper.FileCopyToTemp(Job.FileSystemType, Job.ExportPath, ".xlsx", Job.JobID, FileSystemClient, False, 0)
                        ImportTable = InExcel.ReadExcel(Files, Result, Job.TableName, Job.IncludeColumnHeaders, Job.ExportType, Job.JobID)
                        FileSystemHelper.ClearTempFiles(Files)
                        FilterTable(ImportTable, Job)
                    Catch ex As Exception
                        ' The message appends the statement text and SqlHelper's OLE DB error
                        ' details next to the inner exception.
                        Throw New ApplicationException("Xlsx Import: " & Sql & vbCrLf & SqlHelper.GetOLEDBError(), ex)
                    End Try
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureExcel))
                End If

            Case 116
                If Vars.Inst.License.Features.HasFlag(Features.Excel) Then
                    Try
                        Dim Files As List(Of TempFileInfo) = FileSystemHelper.FileCopyToTemp(Job.FileSystemType, Job.ExportPath, ".xlsm", Job.JobID, FileSystemClient, False, 0)
                        ImportTable = InExcel.ReadExcel(Files, Result, Job.TableName, Job.IncludeColumnHeaders, Job.ExportType, Job.JobID)
                        FileSystemHelper.ClearTempFiles(Files)
                        FilterTable(ImportTable, Job)
                    Catch ex As Exception
                        Throw New ApplicationException("Xlsx Import: " & Sql & vbCrLf & SqlHelper.GetOLEDBError(), ex)
                    End Try
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureExcel))
                End If

            Case 126
                If Vars.Inst.License.Features.HasFlag(Features.GoogleSheet) Then
                    Try
                        ' The spreadsheet is addressed by the job's ExportPath, with TableName
                        ' passed as the sheet name. Connect is called before ReadWorksheet.
                        Dim Sheet As New GSheetConnection(Job, Job.ExportPath, Job.TableName, Nothing)
                        Sheet.Connect(True)
                        ImportTable = Sheet.ReadWorksheet()
                        FilterTable(ImportTable, Job)
                    Catch ex As Exception
                        Throw New ApplicationException("Google Spreadsheet Import: " & Job.ExportPath, ex)
                    End Try
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureGoogleSheet))
                End If

            Case 100, 101
                If Vars.Inst.License.Features.HasFlag(Features.Access) Then
                    Try
                        ' A table-mode job with no statement falls back to reading the whole
                        ' table. The brackets let names containing spaces through.
                        If Sql = "" And Job.JobType = 1 Then
                            Sql = "SELECT * FROM [" & Job.TableName & "]"
                        End If
                        ' If Sql is still empty (a non-table job with no statement), nothing is
                        ' read and ds stays empty, so the empty Import table is added after the
                        ' Select.
                        If Sql <> "" Then
                            Using conn As OleDbConnection = ConnectionLocal.GetAccessConnection(Job, False)
                                ' Statements separated by semicolons run one after another on the
                                ' same open connection. The split is plain text, so any semicolon
                                ' inside a statement also counts as a separator.
                                Dim Statements As String() = Sql.Split(";"c)
                                Dim TableIndex As Integer = 0
                                For Each Statement As String In Statements
                                    ' Blank pieces, such as the one after a trailing semicolon,
                                    ' are skipped and do not advance TableIndex, so the table
                                    ' names stay consecutive.
                                    If Statement.Trim() <> "" Then
                                        Dim TableName As String
                                        ' Tables are named the way a single multi-result Fill
                                        ' names them: three statements give Table, Table1 and
                                        ' Table2. BuildRelationships looks tables up by exactly
                                        ' these names, taking Table as the parent and each TableN
                                        ' as a child.
                                        If TableIndex = 0 Then
                                            TableName = "Table"
                                        Else
                                            TableName = "Table" & TableIndex
                                        End If
                                        Using Adapter As New OleDbDataAdapter(Statement, conn)
                                            Adapter.Fill(ds, TableName)
                                        End Using
                                        TableIndex += 1
                                    End If
                                Next
                                If Vars.Inst.Debug Then
                                    LogHelper.Log("Closing...", "Access Connection", Job.JobID, TraceEventType.Information)
                                End If
                            End Using
                        End If
                    Catch ex As Exception
                        ' The exception is logged with the job id before it is wrapped and
                        ' rethrown.
                        LogHelper.Log(ex, "AccessImport", Job.JobID)
                        Throw New ApplicationException("Access Import: " & Sql & vbCrLf & SqlHelper.GetOLEDBError(), ex)
                    End Try
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureAccess))
                End If

            Case 102
                If Vars.Inst.License.Features.HasFlag(Features.SqlServer) Then
                    Try
                        If Sql = "" And Job.JobType = 1 Then
                            Sql = "SELECT * FROM [" & Job.TableName & "]"
                        End If
                        If Sql <> "" Then
                            Using conn As SqlConnection = ConnectionLocal.GetSqlConnection(Job)
                                Using Adapter As New SqlDataAdapter(Sql, conn)
                                    ' The command keeps the ADO.NET default timeout of 30 seconds
                                    ' unless a global SqlCmdTimeoutSeconds value is set. This
                                    ' branch is the only one that applies that setting.
                                    If Not Vars.Inst.Vals.IsSqlCmdTimeoutSecondsNull() Then
                                        Adapter.SelectCommand.CommandTimeout = Vars.Inst.Vals.SqlCmdTimeoutSeconds
                                    End If
                                    ' Fill with no table name creates Table, Table1 and so on, one
                                    ' per result set a batch returns, which gives the names
                                    ' BuildRelationships expects.
                                    Adapter.Fill(ds)
                                End Using
                            End Using
                        End If
                    Catch ex As Exception
                        Throw New ApplicationException("SQL Import: " & Sql, ex)
                    End Try
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureSqlServer))
                End If

            Case 103
                If Vars.Inst.License.Features.HasFlag(Features.MySql) Then
                    Try
                        If Sql = "" And Job.JobType = 1 Then
                            ' The default statement combines the job's ExportFile value and
                            ' TableName, and quotes them with backticks, the MySQL identifier
                            ' quote.
                            Sql = "SELECT * FROM `" & Job.ExportFile & "." & Job.TableName & "`"
                        End If
                        If Sql <> "" Then
                            Using conn As MySqlConnection = ConnectionLocal.GetMySqlConnection(Job)
                                Using Adapter As New MySqlDataAdapter(Sql, conn)
                                    Adapter.Fill(ds)
                                End Using
                            End Using
                        End If
                    Catch ex As Exception
                        Throw New ApplicationException("MySQL Import: " & Sql, ex)
                    End Try
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureMySql))
                End If

            Case 104
                If Vars.Inst.License.Features.HasFlag(Features.Oracle) Then
                    Try
                        If Sql = "" And Job.JobType = 1 Then
                            ' Double quotes make Oracle treat the name as case-sensitive, so
                            ' TableName must match the stored name exactly.
                            Sql = "SELECT * FROM """ & Job.TableName & """"
                        End If
                        If Sql <> "" Then
                            Using conn As OracleConnection = ConnectionLocal.GetOracleConnection(Job)
                                Using Adapter As New OracleDataAdapter(Sql, conn)
                                    Adapter.Fill(ds)
                                End Using
                            End Using
                        End If
                    Catch ex As Exception
                        Throw New ApplicationException("Oracle Import: " & Sql, ex)
                    End Try
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureOracle))
                End If

            Case 121
                If Vars.Inst.License.Features.HasFlag(Features.Sybase) Then
                    Try
                        If Sql = "" And Job.JobType = 1 Then
                            Sql = "SELECT * FROM [" & Job.TableName & "]"
                        End If
                        If Sql <> "" Then
                            Using conn As AseConnection = ConnectionLocal.GetAseConnection(Job)
                                Using Adapter As New AseDataAdapter(Sql, conn)
                                    Adapter.Fill(ds)
                                End Using
                            End Using
                        End If
                    Catch ex As Exception
                        Throw New ApplicationException("ASE Import: " & Sql, ex)
                    End Try
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureSybase))
                End If

            Case 118
                If Vars.Inst.License.Features.HasFlag(Features.Odbc) Then
                    Try
                        If Sql = "" And Job.JobType = 1 Then
                            ' The ODBC default leaves the name unquoted, so TableName must be
                            ' valid as a bare identifier for the driver in use.
                            Sql = "SELECT * FROM " & Job.TableName
                        End If
                        If Sql <> "" Then
                            Using conn As OdbcConnection = ConnectionLocal.GetOdbcConnection(Job)
                                Using Adapter As New OdbcDataAdapter(Sql, conn)
                                    Adapter.Fill(ds)
                                End Using
                            End Using
                        End If
                    Catch ex As Exception
                        Throw New ApplicationException("Odbc Import: " & Sql, ex)
                    End Try
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureOdbc))
                End If

            Case 119, 120
                If Vars.Inst.License.Features.HasFlag(Features.Access) Then
                    ' The library path is resolved from the running executable's folder rather
                    ' than from the current directory.
                    Dim AutomationDll As String = Path.Combine(Path.GetFullPath(Path.GetDirectoryName(Assembly.GetEntryAssembly().Location)), "dalreVex.Sync.AccessAutomation.dll")
                    Dim Automation As IAccessAutomation = Nothing
                    If File.Exists(AutomationDll) Then
                        Try
                            ' The library is loaded by reflection and used only through
                            ' IAccessAutomation, so this assembly needs no compile-time reference
                            ' to it.
                            Automation = TryCast(Assembly.LoadFrom(AutomationDll).CreateInstance("dalreVex.Sync.AccessAutomation.AccessAutomation"), IAccessAutomation)
                            ' The stored database password is decrypted just for this call. If
                            ' Connect returns False, ImportTable stays Nothing and the job ends up
                            ' with the empty Import table.
                            If Automation.Connect(Job.ExportPath, New Encryption().Decrypt(Job.DatabasePassword), Job.JobID) Then
                                ImportTable = Automation.GetData(Job.TableName)
                            End If
                            ' Exit Select leaves the whole branch, but the Finally block runs
                            ' first, so Disconnect is called on success and on failure alike.
                            ' Without this exit, control would fall through to the
                            ' FileNotFoundException below.
                            Exit Select
                        Catch ex As UnauthorizedAccessException
                            ' When running as a service, a rights problem gets its own message.
                            ' Other instance types fall through to the generic wrapper.
                            If Vars.Inst.InstanceType = InstanceType.Service Then
                                Throw New ApplicationException(My.Resources.General.ErrorAccessAutomationRights, ex)
                            End If
                            Throw New ApplicationException("Access Automation Import", ex)
                        Catch ex As Exception
                            Throw New ApplicationException("Access Automation Import", ex)
                        Finally
                            If Automation IsNot Nothing Then
                                Automation.Disconnect()
                            End If
                        End Try
                    End If
                    ' This is reached only when the DLL file is absent, because every path through
                    ' the Try either exits the Select or throws.
                    Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, AutomationDll), AutomationDll)
                End If
                ' This is reached only without the license flag, since the licensed path always
                ' exits or throws above.
                Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureAccess))

            Case 130
                If Vars.Inst.License.Features.HasFlag(Features.SharePoint) Then
                    Using conn As ConnectionSP = ConnectionLocal.GetSharepointConnection(Job)
                        ' The whole Sql text goes to a single command, and its result table is
                        ' added to ds directly. The Using blocks dispose the command and the
                        ' connection as Exit Select leaves them.
                        Using Command As New CustomCommandSP(Sql, conn, Job)
                            ds.Tables.Add(Command.ExecuteQuery())
                            Exit Select
                        End Using
                    End Using
                End If
                ' As in the automation branch, this throw is reached only when the feature flag is
                ' missing.
                Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureSharePoint))

            Case 110
                If Vars.Inst.License.Features.HasFlag(Features.QuickBooks) Then
                    ' Connector branches like this one return one ready table per entity and pass
                    ' it through the same row filter as the file sources.
                    ImportTable = InQB.GetCustomerTable(Job)
                    FilterTable(ImportTable, Job)
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureQuickBooks))
                End If

            Case 111
                If Vars.Inst.License.Features.HasFlag(Features.QuickBooks) Then
                    ImportTable = InQB.GetItemTable(Job)
                    FilterTable(ImportTable, Job)
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureQuickBooks))
                End If

            Case 128
                If Vars.Inst.License.Features.HasFlag(Features.QuickBooks) Then
                    ImportTable = InQB.GetVendorTable(Job)
                    FilterTable(ImportTable, Job)
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureQuickBooks))
                End If

            Case 133
                If Vars.Inst.License.Features.HasFlag(Features.QuickBooks) Then
                    ImportTable = InQB.GetEmployeeTable(Job)
                    FilterTable(ImportTable, Job)
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureQuickBooks))
                End If

            Case 134
                If Vars.Inst.License.Features.HasFlag(Features.QuickBooks) Then
                    ImportTable = InQB.GetShipToAddressTable(Job)
                    FilterTable(ImportTable, Job)
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureQuickBooks))
                End If

            Case 135
                If Vars.Inst.License.Features.HasFlag(Features.QuickBooks) Then
                    ' This call returns a whole DataSet rather than one table, so its tables skip
                    ' the single-table merge below.
                    ds = InQB.GetSalesOrderDataSetForDispatch(Job)
                End If

            Case 138
                If Vars.Inst.License.Features.HasFlag(Features.QuickBooks) Then
                    ImportTable = InQB.GetInvoiceTable(Job)
                    FilterTable(ImportTable, Job)
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureQuickBooks))
                End If

            Case 136
                If Vars.Inst.License.Features.HasFlag(Features.NetworkFleet) Then
                    ImportTable = InNetworkfleet.GetVehicleTable(Job)
                    FilterTable(ImportTable, Job)
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureNetworkFleet))
                End If

            Case 137
                If Vars.Inst.License.Features.HasFlag(Features.NetworkFleet) Then
                    ImportTable = InNetworkfleet.GetDriverTable(Job)
                    FilterTable(ImportTable, Job)
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureNetworkFleet))
                End If

            Case 139
                If Vars.Inst.License.Features.HasFlag(Features.Fleetmatics) Then
                    ImportTable = InFleetmatics.GetVehicleTable(Job)
                    FilterTable(ImportTable, Job)
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureFleetmatics))
                End If

            Case 122
                If Vars.Inst.License.Features.HasFlag(Features.QuickBooksOnline) Then
                    ImportTable = InQBO.GetCustomerTable(Job)
                    FilterTable(ImportTable, Job)
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureQuickBooksOnline))
                End If

            Case 123
                If Vars.Inst.License.Features.HasFlag(Features.QuickBooksOnline) Then
                    ImportTable = InQBO.GetItemTable(Job)
                    FilterTable(ImportTable, Job)
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureQuickBooksOnline))
                End If

            Case 129
                If Vars.Inst.License.Features.HasFlag(Features.QuickBooksOnline) Then
                    ImportTable = InQBO.GetVendorTable(Job)
                    FilterTable(ImportTable, Job)
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureQuickBooksOnline))
                End If

            Case 124
                If Vars.Inst.License.Features.HasFlag(Features.Sage50) Then
                    ImportTable = InSage50.GetCustomerTable(Job)
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureSage50))
                End If

            Case 125
                If Vars.Inst.License.Features.HasFlag(Features.Sage50) Then
                    ImportTable = InSage50.GetItemTable(Job)
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureSage50))
                End If

            Case 117
                If Vars.Inst.License.Features.HasFlag(Features.Salesforce) Then
                    Using conn As ConnectionSF = ConnectionLocal.GetSalesforceConnection(Job)
                        ' Each non-blank, semicolon-separated statement becomes its own command
                        ' and adds one table. Two statements therefore yield the two tables
                        ' CrossJoinCounty expects.
                        For Each Statement As String In Sql.Split(";"c)
                            If Statement.Trim() <> "" Then
                                Using Command As New CustomSqlCommandSF(Statement, conn, Job)
                                    ds.Tables.Add(Command.ExecuteQuery())
                                End Using
                            End If
                        Next
                    End Using
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureSalesforce))
                End If

            Case 127
                If Vars.Inst.License.Features.HasFlag(Features.Method) Then
                    Using conn As ConnectionMethod = ConnectionLocal.GetMethodConnection(Job)
                        Using Command As New CustomSqlCommandMethod(Sql, conn, Job)
                            ImportTable = Command.ExecuteQuery()
                            ' Exiting here, after both objects are disposed, is what skips the
                            ' license error thrown just below.
                            Exit Select
                        End Using
                    End Using
                End If
                Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureMethod))

            Case 132
                Try
                    ' Reads the XML files left in this job's own result directory, always through
                    ' the local file system type. No license flag is checked.
                    Dim ResultDir As String = FileHelper.GetJobResultDirectory(Job.JobID)
                    Dim Files As List(Of TempFileInfo) = FileSystemHelper.FileCopyToTemp(FileSystemType.Local, ResultDir, ".xml", Job.JobID, FileSystemClient, False, 0)
                    ds = InXml.ReadXml(Files, Result, Job.JobID)
                    FileSystemHelper.ClearTempFiles(Files)
                Catch ex As Exception
                    Throw New ApplicationException("Xml Import", ex)
                End Try

            Case 140, 141, 142, 143, 144
                If Vars.Inst.License.Features.HasFlag(Features.HL7) Then
                    Try
                        ' HL7 files come from the globally configured monitor location and file
                        ' system type, not from the job's path or the FileSystemClient argument.
                        ' That is why a separate client is created here.
                        Dim Client As Object = FileSystemHelper.GetClient(Vars.Inst.Vals.HL7FileSystemType, Job.JobID, FileSystemType.Local)
                        ' Sets the limit passed to FileCopyToTemp. It is 5000 unless the job sets
                        ' MaxReadFiles; for example, a job with MaxReadFiles of 200 passes 200
                        ' instead.
                        Dim MaxFiles As Integer = 5000
                        If Not Job.IsMaxReadFilesNull() Then
                            MaxFiles = Job.MaxReadFiles
                        End If
                        Dim Files As List(Of TempFileInfo) = FileSystemHelper.FileCopyToTemp(Vars.Inst.Vals.HL7FileSystemType, Vars.Inst.Vals.HL7Monitor, ".txt", Job.JobID, Client, True, MaxFiles)
                        ' The same copied file set, together with the client, feeds whichever
                        ' table reader the export type selects. The outer Case admits only 140 to
                        ' 144, so one of these always matches.
                        Select Case Job.ExportType
                            Case 140
                                ImportTable = InHL7.GetPatientTable(Job, Files, Client)
                            Case 141
                                ImportTable = InHL7.GetAllergyTable(Job, Files, Client)
                            Case 142
                                ImportTable = InHL7.GetDiagnosisTable(Job, Files, Client)
                            Case 143
                                ImportTable = InHL7.GetInsuranceTable(Job, Files, Client)
                            Case 144
                                ImportTable = InHL7.GetKinTable(Job, Files, Client)
                        End Select
                        FileSystemHelper.ClearTempFiles(Files)
                        FilterTable(ImportTable, Job)
                    Catch ex As Exception
                        Throw New ApplicationException("HL7 ADT Import", ex)
                    End Try
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureText))
                End If

            Case 145
                If Vars.Inst.License.Features.HasFlag(Features.GreatPlains) Then
                    ImportTable = InGreatPlains.GetCustomerTable(Job)
                Else
                    Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureGreatPlains))
                End If
        End Select

        ' Only an empty ds takes ImportTable. Merge copies it in with its schema and name. A
        ' source that produced nothing gets an empty table named Import, so callers can always
        ' read Tables(0).
        If ds.Tables.Count = 0 Then
            If ImportTable IsNot Nothing Then
                ds.Merge(ImportTable)
            Else
                ds.Tables.Add("Import")
            End If
        End If

        ' Relations are built only for jobs DispatchHelper marks as normalized, and only after all
        ' tables are in place.
        If DispatchHelper.SupportsNormalized(Job) Then
            BuildRelationships(Job, ds)
        End If

        ' A named post-processing step may replace the whole DataSet. CrossJoinCounty is the only
        ' name handled here, and any other value leaves ds unchanged.
        If Not Job.IsCustomCommandNull() Then
            Select Case Job.CustomCommand
                Case "CrossJoinCounty"
                    ds = CrossJoinCounty(ds)
            End Select
        End If

        ' If the global EndJobs flag was set, the data is still returned, but the result records a
        ' cancellation error.
        If Result IsNot Nothing AndAlso Vars.Inst.EndJobs Then
            Result.AddGeneralError(My.Resources.General.StatusCanceled)
        End If

        Return ds
    End Function

    ''' <summary>
    ''' Uses the job's DatabaseServer text as a DataView RowFilter expression. ByRef is required
    ''' because ToTable returns a new table that replaces the caller's variable. For example, if 3
    ''' of 10 rows match the filter Qty &gt; 5, the caller ends up holding a new 3-row table with
    ''' the same columns. An empty filter leaves the table as it is, and a malformed expression is
    ''' rethrown with the filter text in the message.
    ''' </summary>
    Private Shared Sub FilterTable(ByRef dt As DataTable, ByVal Job As JobDataSet.JobRow)
        Try
            If Job.DatabaseServer <> "" Then
                dt.DefaultView.RowFilter = Job.DatabaseServer
                dt = dt.DefaultView.ToTable()
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Filter '{0}' failed: {1}", Job.DatabaseServer, ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Links the table named Table to each TableN through the columns listed in KeyField, separated
    ''' by semicolons. For KeyField Id;Code and tables Table, Table1 and Table2, it adds relations
    ''' named Table1 and Table2, each pairing Id and Code of Table with the same columns in the
    ''' child. Empty key entries are skipped. A missing column throws the column-not-found message,
    ''' with an empty index for the parent and the child's index otherwise. This Add overload also
    ''' creates constraints, so parent key values must be unique.
    ''' </summary>
    Private Shared Sub BuildRelationships(ByVal Job As JobDataSet.JobRow, ByRef ds As DataSet)
        If Job.KeyField <> "" AndAlso ds.Tables.Count > 0 Then
            Dim Keys As String() = Job.KeyField.Split(";"c)
            ' The loop starts at 1 because index 0 is the parent, so a DataSet with one table gets
            ' no relations.
            For i As Integer = 1 To ds.Tables.Count - 1
                Dim ParentColumns As New List(Of DataColumn)
                Dim ChildColumns As New List(Of DataColumn)
                For Each Key As String In Keys
                    If Key <> "" Then
                        If ds.Tables("Table").Columns(Key) Is Nothing Then
                            Throw New ApplicationException(String.Format(My.Resources.General.ErrorColumnNotFound, Key, ""))
                        End If
                        If ds.Tables("Table" & i).Columns(Key) Is Nothing Then
                            Throw New ApplicationException(String.Format(My.Resources.General.ErrorColumnNotFound, Key, i))
                        End If
                        ParentColumns.Add(ds.Tables("Table").Columns(Key))
                        ChildColumns.Add(ds.Tables("Table" & i).Columns(Key))
                    End If
                Next
                ds.Relations.Add("Table" & i, ParentColumns.ToArray(), ChildColumns.ToArray())
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns whether ResultTable differs from the job's last saved snapshot, and rolls the
    ''' snapshot forward when it does. It returns True without doing anything when ResultTable is
    ''' Nothing or JobHelper says this message should not check snapshots. Result is used without a
    ''' null check when nothing changed, and OldSnapshot is merged into when an old one-table
    ''' snapshot is replaced, so both must be non-null in those cases.
    ''' </summary>
    Public Shared Function CheckSnapshot(ByRef Msg As JobMessage, ByVal ResultTable As DataTable, ByRef Result As JobResult, ByRef OldSnapshot As DataSet) As Boolean
        Dim Changed As Boolean = True
        If ResultTable IsNot Nothing AndAlso JobHelper.ShouldCheckSnapshot(Msg) Then
            JobHelper.LoadSnapshot(Msg)
            If Msg.Snapshot IsNot Nothing Then
                ' A change can be ruled out only when the snapshot holds exactly one table and
                ' AreDifferent finds no difference from it. A snapshot with any other table count
                ' is always treated as changed.
                If Msg.Snapshot.Tables.Count = 1 AndAlso Not FileHelper.AreDifferent(ResultTable, Msg.Snapshot.Tables(0)) Then
                    ' Clear removes the rows but keeps the columns, so later steps see an empty
                    ' table with the same schema.
                    ResultTable.Clear()
                    Result.AddMessage(My.Resources.General.NoChangedRecords)
                    Changed = False
                End If
                If Changed Then
                    ' The single old table is moved into OldSnapshot for the caller and then
                    ' removed, so after the merge the snapshot again holds only the new data.
                    If Msg.Snapshot.Tables.Count = 1 Then
                        OldSnapshot.Merge(Msg.Snapshot.Tables(0))
                        Msg.Snapshot.Tables.RemoveAt(0)
                    End If
                    Msg.Snapshot.Merge(ResultTable)
                    ' The snapshot date is stamped only when an existing snapshot is replaced.
                    Msg.Job.SnapshotDate = Now
                End If
            Else
                ' A first run starts the snapshot from ResultTable and reports it as changed.
                ' SnapshotDate is not set on this path.
                Msg.Snapshot = New DataSet()
                Msg.Snapshot.Merge(ResultTable)
            End If
        End If
        Return Changed
    End Function

    ''' <summary>
    ''' Pairs every row of the first table with every row of the second whose semicolon-separated
    ''' County__c list contains the first row's Requested_Exam_County__c. The result is one
    ''' nine-column table. Only column counts are checked, but the columns are then read by name, so
    ''' they must carry the names shown in the error messages. The work grows as first-table rows
    ''' times second-table rows times counties per entry.
    ''' </summary>
    Private Shared Function CrossJoinCounty(ByVal ds As DataSet) As DataSet
        If ds.Tables.Count <> 2 Then
            Throw New Exception("CrossJoinCounty requires two tables.")
        End If
        If ds.Tables(0).Columns.Count <> 6 Then
            Throw New Exception("CrossJoinCounty requires that the first table (Cases) contain six columns: SELECT Id, CaseNumber, Requested_Exam_County__c, Preset_Exam_Date__c, Preset_Exam_Time_From__c, OwnerId FROM Case")
        End If
        If ds.Tables(1).Columns.Count <> 4 Then
            Throw New Exception("CrossJoinCount requires that the second table (Contacts) contain four columns: SELECT Id, Name, MobilePhone, County__c FROM Contact")
        End If

        Dim dt As New DataTable()
        dt.Columns.Add(New DataColumn("CaseId"))
        dt.Columns.Add(New DataColumn("CaseNumber"))
        dt.Columns.Add(New DataColumn("County"))
        dt.Columns.Add(New DataColumn("ExamDate"))
        dt.Columns.Add(New DataColumn("ExamTime"))
        dt.Columns.Add(New DataColumn("AgentId"))
        dt.Columns.Add(New DataColumn("ExaminerId"))
        dt.Columns.Add(New DataColumn("ExaminerName"))
        dt.Columns.Add(New DataColumn("ExaminerMobile"))

        For Each CaseRow As DataRow In ds.Tables(0).Rows
            For Each ContactRow As DataRow In ds.Tables(1).Rows
                ' A contact listing A;B;C is compared once per county, so it yields a row for a
                ' case whose county is B and no row for a case whose county is D. Empty pieces
                ' from doubled or trailing semicolons are skipped.
                For Each County As String In ContactRow("County__c").ToString().Split(";"c)
                    If County <> "" AndAlso County = CaseRow("Requested_Exam_County__c") Then
                        Dim NewRow As DataRow = dt.NewRow()
                        NewRow("CaseId") = CaseRow("Id")
                        NewRow("CaseNumber") = CaseRow("CaseNumber")
                        NewRow("County") = County
                        Dim ExamDate As Date
                        ' When the date parses, it is reformatted in the current culture's long
                        ' date form. Otherwise ExamDate is left unset in the new row.
                        If Date.TryParse(CStr(CaseRow("Preset_Exam_Date__c")), ExamDate) Then
                            NewRow("ExamDate") = ExamDate.ToLongDateString()
                        End If
                        NewRow("ExamTime") = CaseRow("Preset_Exam_Time_From__c")
                        NewRow("AgentId") = CaseRow("OwnerId")
                        NewRow("ExaminerId") = ContactRow("Id")
                        NewRow("ExaminerName") = ContactRow("Name")
                        NewRow("ExaminerMobile") = ContactRow("MobilePhone")
                        dt.Rows.Add(NewRow)
                    End If
                Next
            Next
        Next

        ' The result is a new DataSet holding only the joined table, so the two input tables are
        ' dropped from what GetImportDataSet returns.
        Dim JoinedSet As New DataSet()
        JoinedSet.Tables.Add(dt)
        Return JoinedSet
    End Function

End Class
