' Opens, holds and closes the one output target of an export job, chosen by the job's ExportType.
' Targets are either files (text, XML, JSON, Excel, Word, Google Sheets, Evernote) or database and
' application connections. The constructor builds the result-table schema, checks whether any path
' field holds a {column} placeholder, and picks the file system clients. MergePaths is called with
' result rows: it resolves the placeholders and uses DoConditionalClose to close and reopen the
' target when the resolved paths change. Close moves finished local files to the target file
' system, and DoFinalCleanup disconnects the file system clients at the end; the _Connected flag
' makes repeated Open and Close calls do nothing.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Model.JobDataSet
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Shared.CommonConstants
Imports System.IO
Imports dalreVex.Sync.Shared.ConnectionLocal
Imports dalreVex.Sync.Shared.OutLocal
Imports System.Net.Http
Imports System.Xml
Imports dalreVex.Sync.Shared.SharedTransformer
Imports dalreVex.Sync.Shared.ConnectionMethod
Imports dalreVex.Sync.Shared.ConnectionEvernote
Imports Newtonsoft
Imports Newtonsoft.Json
Imports OfficeOpenXml
Imports NPOI
Imports NPOI.HSSF
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports Sybase.Data.AseClient
Imports dalreVex.Sync.Shared.ConnectionCalvalinOneTM
Imports dalreVex.Sync.Shared.ConnectionLanraZo
Imports System.Data.Odbc
Imports Novacode
Imports dalreVex.Sync.Shared.ConnectionDravario
Imports dalreVex.Sync.Shared.OutSP
Imports dalreVex.Sync.Shared.Service_CEO.ConnectionServiceCEO
Imports dalreVex.Sync.Interfaces

Public Class OutConnectionLocal
    ''' <summary>
    ''' The job row that every method reads for export type, file system types, flags and the
    ''' unresolved path templates.
    ''' </summary>
    Private _Job As JobRow
    ''' <summary>
    ''' Schema of the result rows built by SharedTransformer; MergePaths uses it for column types
    ''' and names, and Open uses it for headers and table creation.
    ''' </summary>
    Private _ResultTable As DataTable
    ''' <summary>
    ''' Result object that receives the target file paths, submission paths and messages gathered
    ''' during Open.
    ''' </summary>
    Private _Result As JobResult
    ''' <summary>
    ''' True between a successful Open and the next Close; both methods check it so that repeated
    ''' calls do nothing.
    ''' </summary>
    Private _Connected As Boolean
    Private _FileStreamCn As FileStream
    Private _StreamWriterCn As StreamWriter
    Private _FileInfoCn As FileInfo
    Private _XmlDocCn As XmlDocument
    Private _JsonDocCn As Newtonsoft.Json.Linq.JArray
    Private _DocxCn As Novacode.DocX
    Private _XlsSheetCn As NPOI.SS.UserModel.ISheet
    Private _XlsWorkBookCn As NPOI.HSSF.UserModel.HSSFWorkbook
    Private _XlsxPackageCn As OfficeOpenXml.ExcelPackage
    Private _XlsxSheetCn As OfficeOpenXml.ExcelWorksheet
    Private _AccessCn As System.Data.OleDb.OleDbConnection
    Private _AccessAutomationCn As Interfaces.IAccessAutomation
    Private _SqlCn As SqlClient.SqlConnection
    Private _MySqlCn As MySql.Data.MySqlClient.MySqlConnection
    Private _OracleCn As Oracle.DataAccess.Client.OracleConnection
    Private _AseCn As Sybase.Data.AseClient.AseConnection
    Private _OdbcCn As Odbc.OdbcConnection
    Private _QBCn As QBConnection
    Private _Sage100Cn As SG100Connection
    Private _Sage50Cn As Interfaces.ISage50
    Private _SPCn As ConnectionSP
    Private _SFCn As ConnectionSF
    Private _MethodCn As ConnectionMethod
    Private _QBOCn As Interfaces.IQBO
    Private _GSheetCn As GSheetConnection
    Private _ServiceCEOCn As Interfaces.IServiceCEO
    Private _CalvalinOneTMCn As Interfaces.ICalvalinOneTM
    Private _DravarioCn As Interfaces.IDravario
    Private _EvernoteCn As EvernoteSDK.ENNotebook
    Private _GPCn As PELTANIX.DalreVex.IGreatPlains
    Private _LanraZoCn As ConnectionLanraZo
    ''' <summary>
    ''' The three file system clients are typed as Object and passed through to FileSystemHelper;
    ''' two or all three may point to the same client instance when the job uses the same file
    ''' system type for them.
    ''' </summary>
    Private _ExportFileSystemClient As Object
    Private _AttachmentFileSystemClient As Object
    Private _TemplateFileSystemClient As Object
    Private _XlsDateTimeCellStyle As HSSFCellStyle
    Private _XlsDateCellStyle As HSSFCellStyle
    Private _XlsTimeCellStyle As HSSFCellStyle
    ''' <summary>
    ''' Next worksheet row to write, set during the Excel open calls and exposed read/write so
    ''' writers can move it forward.
    ''' </summary>
    Private _NextRow As Integer
    ''' <summary>
    ''' Tells whether the open call created a new file; text output uses it to decide whether to
    ''' write column headers.
    ''' </summary>
    Private _NewFile As Boolean
    Private _TargetPath As String
    ''' <summary>
    ''' Local working file; Close copies it to _TargetPath on the job's file system and then deletes
    ''' it.
    ''' </summary>
    Private _LocalPath As String
    ''' <summary>
    ''' Local copy of the Word template, deleted in DoFinalCleanup.
    ''' </summary>
    Private _LocalTemplatePath As String
    ''' <summary>
    ''' Set in the constructor when any path field of a file-type job contains "{"; only then does
    ''' MergePaths substitute row values.
    ''' </summary>
    Private _MergePaths As Boolean
    ''' <summary>
    ''' Currently resolved export path, file, template path and table name, rebuilt from the job's
    ''' templates on each MergePaths call.
    ''' </summary>
    Private _ExportPath As String
    Private _ExportFile As String
    Private _TemplatePath As String
    Private _TableName As String
    ''' <summary>
    ''' Values resolved by the previous MergePaths call; DoConditionalClose compares against them to
    ''' detect a change of output target.
    ''' </summary>
    Private _PreviousExportPath As String
    Private _PreviousExportFile As String
    Private _PreviousTemplatePath As String
    Private _PreviousTableName As String
    ''' <summary>
    ''' Flag filled by the Word open call and exposed through BlankTemplate.
    ''' </summary>
    Private _BlankTemplate As Boolean

    ''' <summary>
    ''' Result is declared ByRef, but only the reference is stored, so later AddTargetFilePath calls
    ''' act on the caller's JobResult object. The constructor opens no target; Open does that.
    ''' </summary>
    Public Sub New(ByVal Job As JobRow,
                   ByVal Schema As SchemaDataSet,
                   ByRef Result As JobResult,
                   ByVal CommandType As JobCommandType)

        _Job = Job
        ' The resolved fields start as the raw job values, so a job without placeholders needs no
        ' MergePaths substitution to have usable paths.
        _ExportPath = Job.ExportPath
        _ExportFile = Job.ExportFile
        _TemplatePath = Job.TemplatePath
        _TableName = Job.TableName
        _Result = Result
        _Connected = False
        ' The transformer receives Nothing for its third argument and is used here only to obtain
        ' the results table schema.
        Dim Transformer As New SharedTransformer(Schema, Job, Nothing)
        _ResultTable = Transformer.GetResultsTable
        _MergePaths = False
        ' Placeholder merging is considered only for file-like outputs. Database and application
        ' exports keep their raw job values because _MergePaths stays False for them.
        Select Case Job.ExportType
            Case ExportType.Csv,
                 ExportType.Tsv,
                 ExportType.Txt,
                 ExportType.Xls,
                 ExportType.Xlsx,
                 ExportType.ExcelOnline,
                 ExportType.Xml,
                 ExportType.GoogleSheets,
                 ExportType.Word,
                 ExportType.Evernote,
                 ExportType.JSON
                ' A single "{" in any of the four fields is enough; for example ExportFile
                ' "Report_{Region}.csv" turns merging on even when the other three fields are
                ' plain.
                If Job.ExportPath.Contains("{") Then
                    _MergePaths = True
                ElseIf Job.ExportFile.Contains("{") Then
                    _MergePaths = True
                ElseIf Job.TemplatePath.Contains("{") Then
                    _MergePaths = True
                ElseIf Job.TableName.Contains("{") Then
                    _MergePaths = True
                End If
        End Select

        ' The attachment client is created for every export type and serves as the base that the
        ' export and template clients may reuse.
        _AttachmentFileSystemClient = FileSystemHelper.GetClient(Job.AttachmentFileSystemType, Job.JobID, SharedConstants.FileSystemType.Local)
        ' Evernote is not in this list, so for Evernote jobs _ExportFileSystemClient remains
        ' Nothing, although MergePaths still treats Evernote as a file type.
        Select Case Job.ExportType
            Case ExportType.Csv,
                 ExportType.Tsv,
                 ExportType.Txt,
                 ExportType.Xls,
                 ExportType.Xlsx,
                 ExportType.ExcelOnline,
                 ExportType.Xml,
                 ExportType.Word,
                 ExportType.JSON,
                 ExportType.GoogleSheets
                ' Sharing the attachment client when both file system types match avoids opening a
                ' second connection to the same file system.
                If Job.FileSystemType = Job.AttachmentFileSystemType Then
                    _ExportFileSystemClient = _AttachmentFileSystemClient
                Else
                    _ExportFileSystemClient = FileSystemHelper.GetClient(Job.FileSystemType, Job.JobID, FileSystemType.Local)
                End If
        End Select
        Select Case Job.ExportType
            Case ExportType.Word
                ' The Word template client reuses the attachment client first, then the export
                ' client, and creates its own client only when the template lives on a third file
                ' system type.
                If Job.TemplateFileSystemType = Job.AttachmentFileSystemType Then
                    _TemplateFileSystemClient = _AttachmentFileSystemClient
                ElseIf Job.TemplateFileSystemType = Job.FileSystemType Then
                    _TemplateFileSystemClient = _ExportFileSystemClient
                Else
                    _TemplateFileSystemClient = FileSystemHelper.GetClient(Job.TemplateFileSystemType, Job.JobID, FileSystemType.Local)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Resolves the output paths for a set of rows and reopens the target when they change. Each
    ''' call starts again from the job's raw templates, so values substituted for earlier rows never
    ''' carry over.
    ''' </summary>
    Public Sub MergePaths(ByVal Results As DataTable)
        _ExportPath = _Job.ExportPath
        _ExportFile = _Job.ExportFile
        _TemplatePath = _Job.TemplatePath
        _TableName = _Job.TableName
        If _MergePaths Then
            ' Every row and column is visited, but once a placeholder has been replaced it is no
            ' longer in the string. In effect the first row supplies the values: with ExportFile
            ' "{Region}.csv" and rows East then West, the result is "East.csv".
            For Each Row As DataRow In Results.Rows
                For i = 0 To Row.ItemArray.Count - 1
                    ' Column i of the data row is matched to column i of _ResultTable, so the rows
                    ' must follow the result schema's column order.
                    Dim DataType = SchemaHelper.GetDataType(_ResultTable.Columns.Item(i))
                    Select Case DataType
                        ' Attachment columns are skipped, so a placeholder naming an attachment
                        ' column stays in the path unchanged.
                        Case SchemaHelper.DataTypes.attachment
                        Case Else
                            Dim NumericValue As Double = 0
                            ' The raw cell is converted to its export text form by the schema
                            ' helper for this export type; that text is what is written into the
                            ' paths.
                            Dim Result As Object = SchemaHelper.GetNulledField(Row.Item(i), "", False, DataType, _Job.ExportType, _Job, Nothing, False, NumericValue, "/")
                            ' The placeholder key is the schema column name as the helper reports
                            ' it, so the braces in the job must spell that name exactly.
                            Dim CorrectName As String = SchemaHelper.GetColumnName(_ResultTable.Columns.Item(i), False, "")
                            ' The same value is written into all four fields, so one column can
                            ' drive the folder, the file name, the template and the sheet or table
                            ' name at once.
                            _ExportPath = _ExportPath.Replace("{" & CorrectName & "}", Result.ToString)
                            _ExportFile = _ExportFile.Replace("{" & CorrectName & "}", Result.ToString)
                            _TemplatePath = _TemplatePath.Replace("{" & CorrectName & "}", Result.ToString)
                            _TableName = _TableName.Replace("{" & CorrectName & "}", Result.ToString)
                    End Select
                Next
            Next
        End If
        ' For Word jobs that start a fresh document per record, the number taken from the first
        ' cell of the first row is appended to the file name. For example, a record id that yields
        ' 42 adds "_42", so each record gets its own document.
        If Results.Rows.Count > 0 Then
            Select Case _Job.ExportType
                Case ExportType.Word
                    If _Job.DeletePreviousTable Then
                        Dim RecordID As String = CStr(DFParser.GetNumberFromRecordId(CStr(Results(0)(0))))
                        _ExportFile = FileSystemHelper.PathAppendToFileName(_Job.FileSystemType, _ExportFile, "_" & RecordID)
                    End If
            End Select
        End If
        ' CleanPath is applied to the resolved export path and file using the export file system
        ' type, and to the template path using the template file system type; the table name is
        ' never cleaned. Google Sheets and Evernote paths skip this step.
        Select Case _Job.ExportType
            Case ExportType.Csv,
                 ExportType.Tsv,
                 ExportType.Txt,
                 ExportType.Xls,
                 ExportType.Xlsx,
                 ExportType.ExcelOnline,
                 ExportType.Xml,
                 ExportType.Word,
                 ExportType.JSON
                _ExportPath = CleanPath(_Job.FileSystemType, _ExportPath, _Job.JobID)
                _ExportFile = CleanPath(_Job.FileSystemType, _ExportFile, _Job.JobID)
                _TemplatePath = CleanPath(_Job.TemplateFileSystemType, _TemplatePath, _Job.JobID)
        End Select
        ' On the first call the previous values are Nothing. VB compares Nothing as equal to an
        ' empty string, so any non-empty resolved value counts as a change. Close then does
        ' nothing because nothing is open, and Open connects.
        If DoConditionalClose(True) Then
            Open()
        End If
        ' The new values are stored after the possible reopen, so the next call compares against
        ' the target that is now open.
        _PreviousExportPath = _ExportPath
        _PreviousExportFile = _ExportFile
        _PreviousTemplatePath = _TemplatePath
        _PreviousTableName = _TableName
    End Sub

    ''' <summary>
    ''' Closes the current target when the export type's rule says so, and returns True when the
    ''' caller should call Open next. FromMergePaths is True when called from MergePaths, which
    ''' compares paths; called with False, only the Word per-record rule applies.
    ''' </summary>
    Public Function DoConditionalClose(FromMergePaths As Boolean) As Boolean
        Select Case _Job.ExportType
            Case ExportType.Word
                ' From MergePaths, a Word document is closed only when one of the four resolved
                ' fields differs from the last call.
                If FromMergePaths Then
                    If _ExportPath <> _PreviousExportPath _
                        Or _ExportFile <> _PreviousExportFile _
                        Or _TemplatePath <> _PreviousTemplatePath _
                        Or _TableName <> _PreviousTableName Then
                        Close()
                        Return True
                    End If
                Else
                    ' Outside MergePaths, Word jobs with DeletePreviousTable close the document
                    ' every time, so each record ends up in a separate file.
                    If _Job.DeletePreviousTable Then
                        Close()
                        Return True
                    End If
                End If
            Case ExportType.Csv,
                 ExportType.Tsv,
                 ExportType.Txt,
                 ExportType.Xls,
                 ExportType.Xlsx,
                 ExportType.ExcelOnline,
                 ExportType.Xml,
                 ExportType.Evernote,
                 ExportType.GoogleSheets,
                 ExportType.JSON
                ' Other file types close only on a path change seen from MergePaths; when called
                ' with False they stay open and the function returns False.
                If FromMergePaths Then
                    If _ExportPath <> _PreviousExportPath _
                        Or _ExportFile <> _PreviousExportFile _
                        Or _TemplatePath <> _PreviousTemplatePath _
                        Or _TableName <> _PreviousTableName Then
                        Close()
                        Return True
                    End If
                End If
            ' Database and application targets are never closed here. Returning True makes the
            ' caller call Open, which does nothing while _Connected is still True.
            Case Else
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Connects to the target named by the export type. Every branch first checks the licence
    ''' feature flag and throws an ApplicationException with the localized feature name when it is
    ''' missing. File branches resolve _TargetPath and record it on the result.
    ''' </summary>
    Public Sub Open()
        If Not _Connected Then
            Select Case _Job.ExportType
                Case ExportType.XML
                    If Vars.Inst.License.Features.HasFlag(Features.XML) Then
                        ' The target path comes from the resolved export path and file, not from
                        ' the raw job values, so MergePaths must run first for jobs with
                        ' placeholders.
                        _TargetPath = BackupAndGetPath(_Job, _ExportFileSystemClient, _ExportPath, _ExportFile)
                        ' Close later copies from LocalPath, so this open call is expected to
                        ' leave _LocalPath pointing at the local working file.
                        OpenXmlConnection(_Job, _XmlDocCn, _TargetPath, _LocalPath, _TableName, _ExportFileSystemClient)
                        _Result.AddTargetFilePath(_TargetPath)
                        _Result.SetTargetFileSystemType(_Job.FileSystemType)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureTextKey)))
                    End If
                Case ExportType.JSON
                    If Vars.Inst.License.Features.HasFlag(Features.JSON) Then
                        _TargetPath = BackupAndGetPath(_Job, _ExportFileSystemClient, _ExportPath, _ExportFile)
                        OpenJsonConnection(_Job, _JsonDocCn, _TargetPath, _LocalPath, _TableName, _ExportFileSystemClient)
                        _Result.AddTargetFilePath(_TargetPath)
                        _Result.SetTargetFileSystemType(_Job.FileSystemType)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureJsonKey)))
                    End If
                Case ExportType.Txt,
                     ExportType.Csv,
                     ExportType.Tsv
                    If Vars.Inst.License.Features.HasFlag(Features.Csv) Then
                        _TargetPath = BackupAndGetPath(_Job, _ExportFileSystemClient, _ExportPath, _ExportFile)
                        OpenTextConnection(_Job, _FileStreamCn, _StreamWriterCn, _TargetPath, _NewFile, _LocalPath, _ExportFileSystemClient)
                        ' Headers are written only into a file this open just created, so
                        ' appending to an existing file does not repeat the header line.
                        If _NewFile And _Job.IncludeColumnHeaders Then
                            TextSetColumnHeaders(_ResultTable, _StreamWriterCn, _Job.ExportType, _Job.Delimiter, _Job.DelimiterUseUnicode)
                        End If
                        _Result.AddTargetFilePath(_TargetPath)
                        _Result.SetTargetFileSystemType(_Job.FileSystemType)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureCsvKey)))
                    End If
                Case ExportType.Word
                    If Vars.Inst.License.Features.HasFlag(Features.Word) Then
                        _TargetPath = BackupAndGetPath(_Job, _ExportFileSystemClient, _ExportPath, _ExportFile)
                        ' The Word open receives both the current and the previous template path
                        ' along with the local template and blank-template fields, which Close and
                        ' DoFinalCleanup later rely on.
                        OpenWordConnection(_Job, _DocxCn, _TemplatePath, _PreviousTemplatePath, _LocalTemplatePath, _BlankTemplate, _TargetPath, _LocalPath, _NewFile, _ExportFileSystemClient, _TemplateFileSystemClient)
                        _Result.AddTargetFilePath(_TargetPath)
                        ' The document is recorded as a submission target only in per-record mode,
                        ' matching the file name suffix added in MergePaths.
                        If _Job.DeletePreviousTable Then
                            If Vars.Inst.Debug Then
                                LogHelper.Log("Adding submission target to result: '" & _TargetPath & "'", "Word", _Job.JobID, TraceEventType.Information)
                            End If
                            _Result.AddSubmissionTargetFilePath(_TargetPath)
                        End If
                        _Result.SetTargetFileSystemType(_Job.FileSystemType)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureWordKey)))
                    End If
                Case ExportType.Xls
                    If Vars.Inst.License.Features.HasFlag(Features.Excel) Then
                        _TargetPath = BackupAndGetPath(_Job, _ExportFileSystemClient, _ExportPath, _ExportFile)
                        OpenXlsConnection(_Job, _FileStreamCn, _XlsWorkBookCn, _XlsSheetCn, _TargetPath, _TableName, _ResultTable, _NextRow, _LocalPath, _ExportFileSystemClient)
                        ' Cell styles belong to a workbook, so the three date and time styles are
                        ' made again after each workbook is opened and must come after
                        ' OpenXlsConnection has set _XlsWorkBookCn.
                        _XlsDateTimeCellStyle = _XlsWorkBookCn.CreateCellStyle()
                        _XlsDateTimeCellStyle.DataFormat = 22
                        _XlsDateCellStyle = _XlsWorkBookCn.CreateCellStyle()
                        _XlsDateCellStyle.DataFormat = 14
                        _XlsTimeCellStyle = _XlsWorkBookCn.CreateCellStyle()
                        _XlsTimeCellStyle.DataFormat = 19
                        _Result.AddTargetFilePath(_TargetPath)
                        _Result.SetTargetFileSystemType(_Job.FileSystemType)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureExcelKey)))
                    End If
                Case ExportType.Xlsx,
                     ExportType.ExcelOnline
                    If Vars.Inst.License.Features.HasFlag(Features.Excel) Then
                        _TargetPath = BackupAndGetPath(_Job, _ExportFileSystemClient, _ExportPath, _ExportFile)
                        OpenXlsxConnection(_Job, _XlsxPackageCn, _XlsxSheetCn, _TargetPath, _TableName, _ResultTable, _NextRow, _LocalPath, _ExportFileSystemClient)
                        _Result.AddTargetFilePath(_TargetPath)
                        _Result.SetTargetFileSystemType(_Job.FileSystemType)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureExcelKey)))
                    End If
                Case ExportType.GoogleSheets
                    If Vars.Inst.License.Features.HasFlag(Features.GoogleSheets) Then
                        _TargetPath = BackupAndGetPath(_Job, _ExportFileSystemClient, _ExportPath, _ExportFile)
                        ' Google Sheets records the resolved target as a message, not as a target
                        ' file path as the other file types do.
                        _GSheetCn = GetGSheetConnection(_Job, _TargetPath, _TableName, _ResultTable, False)
                        _Result.AddMessage(_TargetPath)
                        _Result.SetTargetFileSystemType(_Job.FileSystemType)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureGoogleSheetKey)))
                    End If
                ' Database-style targets use the job's raw TableName, because MergePaths only
                ' resolves table names for file types. Backup runs before drop and create, so the
                ' old table is saved before it is replaced.
                Case ExportType.DesktopAccess,
                     ExportType.WebServiceWorker
                    If Vars.Inst.License.Features.HasFlag(Features.Access) Then
                        _AccessCn = GetAccessConnection(_Job, False)
                        If _Job.BackUpPreviousFiles Then
                            AccessBackUp(_AccessCn, _Job.TableName, _Job.JobID)
                        End If
                        If _Job.DeletePreviousTable Then
                            AccessDrop(_AccessCn, _Job.TableName, _Job.JobID)
                            AccessCreate(_ResultTable, _AccessCn, _Job.TableName, _Job.IncludeColumnHeaders, _Job.JobID)
                        End If
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureAccessKey)))
                    End If
                Case ExportType.Access,
                     ExportType.AccessAutomation
                    If Vars.Inst.License.Features.HasFlag(Features.Access) Then
                        ' The automation library is loaded at run time from the entry assembly's
                        ' folder; if it is absent, a FileNotFoundException naming the expected
                        ' path is thrown.
                        Dim DllPath As String = Path.Combine(Path.GetFullPath(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location)), "dalreVex.Sync.AccessAutomation.dll")
                        If File.Exists(DllPath) Then
                            Dim Connected As Boolean = False
                            Try
                                ' The database file path joins the raw export path and file with a
                                ' backslash.
                                Dim AccessFile As String = _Job.ExportPath & "\" & _Job.ExportFile
                                ' A missing database file is created by copying a blank template
                                ' from the Resources folder: Blank.mdb for Access and Blank.accdb
                                ' for AccessAutomation. The code then waits half a second before
                                ' connecting.
                                If Not File.Exists(AccessFile) Then
                                    Select Case _Job.ExportType
                                        Case ExportType.Access
                                            File.Copy(Path.GetFullPath(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetEntryAssembly.Location) & "\Resources\Blank.mdb"), AccessFile, True)
                                        Case ExportType.AccessAutomation
                                            File.Copy(Path.GetFullPath(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetEntryAssembly.Location) & "\Resources\Blank.accdb"), AccessFile, True)
                                    End Select
                                    Threading.Thread.Sleep(500)
                                End If
                                Dim Assembly = Reflection.Assembly.LoadFrom(DllPath)
                                ' TryCast gives Nothing if the created object does not implement
                                ' IAccessAutomation. The following Connect call then throws, and
                                ' the general catch rethrows that error.
                                _AccessAutomationCn =
                                    TryCast(Assembly.CreateInstance("dalreVex.Sync.AccessAutomation.AccessAutomation"),
                                            Interfaces.IAccessAutomation)
                                ' The stored database password is decrypted just before the
                                ' connect call and is not kept in a field.
                                Connected = _AccessAutomationCn.Connect(AccessFile, New Encryption().Decrypt(_Job.DatabasePassword), _Job.JobID)
                                If Connected Then
                                    If _Job.BackUpPreviousFiles Then
                                        AccessAutomationBackUp(_AccessAutomationCn, _Job.TableName, _Job.JobID)
                                    End If
                                    If _Job.DeletePreviousTable Then
                                        AccessAutomationDrop(_AccessAutomationCn, _Job.TableName, _Job.JobID)
                                        AccessAutomationCreate(_ResultTable, _AccessAutomationCn, _Job.TableName, _Job.IncludeColumnHeaders, _Job.JobID)
                                    End If
                                End If
                            Catch ex As UnauthorizedAccessException
                                If Connected Then
                                    Try
                                        _AccessAutomationCn.Disconnect()
                                    Catch exx As Exception
                                        LogHelper.Log(ex, "Access Automation disconnect", _Job.JobID)
                                    End Try
                                End If
                                If Vars.Inst.InstanceType = 1 Then
                                    Throw New ApplicationException(My.Resources.General.ErrorAccessAutomationRights, ex)
                                Else
                                    Throw
                                End If
                            Catch ex As Exception
                                If Connected Then
                                    Try
                                        _AccessAutomationCn.Disconnect()
                                    Catch exx As Exception
                                        LogHelper.Log(exx, "Access Automation disconnect", _Job.JobID)
                                    End Try
                                End If
                                Throw
                            End Try
                            ' Connect returning False without an exception is reported as an
                            ' ApplicationException naming the export path.
                            If Not Connected Then
                                Throw New ApplicationException(String.Format(My.Resources.General.ErrorAccessAutomation, _Job.ExportPath))
                            End If
                        Else
                            Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, DllPath), DllPath)
                        End If
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureAccessKey)))
                    End If
                ' SQL Server and SqlASPNet share one connection field and path. Only this create
                ' call also receives the export type, so it can differ between the two.
                Case ExportType.SqlServer, ExportType.SqlASPNet
                    If Vars.Inst.License.Features.HasFlag(Features.SqlServer) Then
                        _SqlCn = GetSqlConnection(_Job)
                        If _Job.BackUpPreviousFiles Then
                            SqlBackup(_SqlCn, _Job.TableName, _Job.JobID)
                        End If
                        If _Job.DeletePreviousTable Then
                            SqlDrop(_SqlCn, _Job.TableName, _Job.JobID)
                            SqlCreate(_ResultTable, _SqlCn, _Job.TableName, _Job.IncludeColumnHeaders, _Job.ExportType, _Job.JobID)
                        End If
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureSqlServerKey)))
                    End If
                Case ExportType.MySQL
                    If Vars.Inst.License.Features.HasFlag(Features.MySql) Then
                        _MySqlCn = GetMySqlConnection(_Job)
                        If _Job.BackUpPreviousFiles Then
                            MySqlBackup(_MySqlCn, _Job.TableName, _Job.JobID)
                        End If
                        If _Job.DeletePreviousTable Then
                            MySqlDrop(_MySqlCn, _Job.TableName, _Job.JobID)
                            MySqlCreate(_ResultTable, _MySqlCn, _Job.TableName, _Job.IncludeColumnHeaders, _Job.JobID)
                        End If
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureMySqlKey)))
                    End If
                Case ExportType.Oracle
                    If Vars.Inst.License.Features.HasFlag(Features.Oracle) Then
                        _OracleCn = GetOracleConnection(_Job)
                        If _Job.BackUpPreviousFiles Then
                            OracleBackup(_OracleCn, _Job.TableName, _Job.JobID)
                        End If
                        If _Job.DeletePreviousTable Then
                            OracleDrop(_OracleCn, _Job.TableName, _Job.JobID)
                            OracleCreate(_ResultTable, _OracleCn, _Job.TableName, _Job.IncludeColumnHeaders, _Job.JobID)
                        End If
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureOracleKey)))
                    End If
                Case ExportType.Sybase
                    If Vars.Inst.License.Features.HasFlag(Features.Sybase153) Then
                        _AseCn = GetAseConnection(_Job)
                        If _Job.BackUpPreviousFiles Then
                            AseBackup(_AseCn, _Job.TableName, _Job.JobID)
                        End If
                        If _Job.DeletePreviousTable Then
                            AseDrop(_AseCn, _Job.TableName, _Job.JobID)
                            AseCreate(_ResultTable, _AseCn, _Job.TableName, _Job.IncludeColumnHeaders, _Job.JobID)
                        End If
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureSybaseKey)))
                    End If
                ' ODBC, the accounting and online targets below only get a connection here; no
                ' backup, drop or create happens at open time.
                Case ExportType.Odbc
                    If Vars.Inst.License.Features.HasFlag(Features.Odbc) Then
                        _OdbcCn = GetOdbcConnection(_Job)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureOdbcKey)))
                    End If
                Case ExportType.QuickbooksDesktopIif,
                     ExportType.QuickbooksDesktopCustomer,
                     ExportType.QuickbooksDesktopItem,
                     ExportType.QuickbooksDesktopInvoice,
                     ExportType.QuickbooksDesktopEmployee,
                     ExportType.QuickbooksDesktopVendor,
                     ExportType.QuickbooksDesktopReceivePayment,
                     ExportType.QuickbooksDesktopJournalEntry,
                     ExportType.QuickbooksDesktopEstimate,
                     ExportType.QuickbooksDesktopPurchaseOrder,
                     ExportType.QuickbooksDesktop2020Invoice
                    If Vars.Inst.License.Features.HasFlag(Features.QuickBooks) Then
                        _QBCn = GetQBConnection(_Job)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureQuickBooksKey)))
                    End If
                Case ExportType.Sage100Journal,
                     ExportType.Sage100Invoice,
                     ExportType.Sage100JobCost
                    If Vars.Inst.License.Features.HasFlag(Features.Sage100) Then
                        _Sage100Cn = GetSage100Connection(_Job)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureSage100Key)))
                    End If
                Case ExportType.Sage50CASalesItem,
                     ExportType.Sage50CAPurchaseOrders,
                     ExportType.Sage50CAPurchases,
                     ExportType.Sage50CASalesInvoice
                    If Vars.Inst.License.Features.HasFlag(Features.Sage50) Then
                        _Sage50Cn = GetSage50Connection(_Job)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureSage50Key)))
                    End If
                ' With DeletePreviousTable, the SharePoint item named by the raw ExportFile is
                ' deleted as soon as the connection is made.
                Case ExportType.SharePoint,
                     ExportType.SharePointAttachment
                    If Vars.Inst.License.Features.HasFlag(Features.SharePoint) Then
                        _SPCn = GetSharepointConnection(_Job)
                        If _Job.DeletePreviousTable Then
                            Delete(_SPCn, _Job.ExportFile, _Job.JobID)
                        End If
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureSharePointKey)))
                    End If
                Case ExportType.Salesforce
                    If Vars.Inst.License.Features.HasFlag(Features.Salesforce) Then
                        _SFCn = GetSalesforceConnection(_Job)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureSalesforceKey)))
                    End If
                Case ExportType.Method
                    If Vars.Inst.License.Features.HasFlag(Features.Method) Then
                        _MethodCn = GetMethodConnection(_Job)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureMethodKey)))
                    End If
                Case ExportType.QuickbooksOnlineElectricBill,
                     ExportType.QuickbooksOnlineCustomer,
                     ExportType.QuickbooksOnlineItem,
                     ExportType.QuickbooksOnlineInvoice,
                     ExportType.QuickbooksOnlineReceivePayment,
                     ExportType.QuickbooksOnlinePurchaseOrder,
                     ExportType.QuickbooksOnlineEmployee,
                     ExportType.QuickbooksOnline3
                    If Vars.Inst.License.Features.HasFlag(Features.QuickbooksOnline) Then
                        _QBOCn = GetQBOConnection()
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureQuickbooksOnlineKey)))
                    End If
                ' The Evernote notebook is looked up by the resolved _ExportFile, so a placeholder
                ' in the file name selects the notebook per merged value.
                Case ExportType.Evernote
                    If Vars.Inst.License.Features.HasFlag(Features.Evernote) Then
                        _EvernoteCn = GetEvernoteNotebook(_ExportFile)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureEvernoteKey)))
                    End If
                Case ExportType.ServiceCEO
                    If Vars.Inst.License.Features.HasFlag(Features.ServiceCEO) Then
                        _ServiceCEOCn = ConnectionServiceCEO.GetServiceCEOConnection(_Job)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, "Service CEO"))
                    End If
                Case ExportType.Calvalin_OneTM
                    If Vars.Inst.License.Features.HasFlag(Features.Plugins) Then
                        _CalvalinOneTMCn = ConnectionLocal.GetCalvalinOneTMConnection(_Job)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeaturePluginsKey)))
                    End If
                Case ExportType.DRAVARIO
                    If Vars.Inst.License.Features.HasFlag(Features.Plugins) Then
                        _DravarioCn = ConnectionLocal.GetDravarioConnection(_Job)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeaturePluginsKey)))
                    End If
                Case ExportType.GreatPlains
                    If Vars.Inst.License.Features.HasFlag(Features.GreatPlains) Then
                        _GPCn = ConnectionLocal.GetGreatPlainsConnection(_Job)
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureGreatPlainsKey)))
                    End If
                ' Both Lanrazo variants get a new ConnectionLanraZo instance; no connection call
                ' is made on it here.
                Case ExportType.LanrazoPostgreSQL, ExportType.LanrazoSQLServer
                    If Vars.Inst.License.Features.HasFlag(Features.Lanrazo) Then
                        _LanraZoCn = New ConnectionLanraZo
                    Else
                        Throw New ApplicationException(String.Format(My.Resources.General.ErrorLicenseFeature, Lan.[Shared].GetString(My.Resources.General.FeatureLanrazoKey)))
                    End If
            End Select
            ' The flag is set after any branch, including export types with no case above, so a
            ' second Open does nothing until Close runs.
            _Connected = True
        End If
    End Sub

    ''' <summary>
    ''' Releases the open target. File outputs are copied from LocalPath to _TargetPath on the job's
    ''' file system through the export client, and the local copy is then deleted. Most connection
    ''' fields other than Access automation keep their reference after closing.
    ''' </summary>
    Public Sub Close()
        If _Connected Then
            Select Case _Job.ExportType
                Case ExportType.XML
                    ' No save happens here for XML or JSON; the copy takes whatever is already on
                    ' disk at LocalPath, so the writer must have saved the document there first.
                    If _XmlDocCn IsNot Nothing Then
                        _XmlDocCn = Nothing
                    End If
                    FileSystemHelper.FileCopy(FileSystemType.Local, LocalPath, _Job.FileSystemType, _TargetPath, False, _Job.JobID, "", _ExportFileSystemClient, Nothing)
                    If File.Exists(LocalPath) Then
                        File.Delete(LocalPath)
                    End If
                Case ExportType.JSON
                    If _JsonDocCn IsNot Nothing Then
                        _JsonDocCn = Nothing
                    End If
                    FileSystemHelper.FileCopy(FileSystemType.Local, LocalPath, _Job.FileSystemType, _TargetPath, False, _Job.JobID, "", _ExportFileSystemClient, Nothing)
                    If File.Exists(LocalPath) Then
                        File.Delete(LocalPath)
                    End If
                Case ExportType.Txt,
                     ExportType.Csv,
                     ExportType.Tsv
                    ' The writer is closed before its underlying stream so its buffered text is
                    ' flushed into the file before the copy.
                    If _StreamWriterCn IsNot Nothing Then
                        _StreamWriterCn.Close()
                    End If
                    If _FileStreamCn IsNot Nothing Then
                        _FileStreamCn.Close()
                    End If
                    _StreamWriterCn = Nothing
                    _FileStreamCn = Nothing
                    FileSystemHelper.FileCopy(FileSystemType.Local, LocalPath, _Job.FileSystemType, _TargetPath, False, _Job.JobID, "", _ExportFileSystemClient, Nothing)
                    If File.Exists(LocalPath) Then
                        File.Delete(LocalPath)
                    End If
                Case ExportType.Xls
                    ' GetDirectoryName returns Nothing for a root or empty path; in that case
                    ' nothing is written or copied for this output.
                    Dim LocalDir As String = Path.GetDirectoryName(LocalPath)
                    If LocalDir IsNot Nothing Then
                        If Not Directory.Exists(LocalDir) Then
                            Directory.CreateDirectory(LocalDir)
                        End If
                        ' The whole workbook is serialized here at close time, and FileMode.Create
                        ' overwrites any earlier local file of the same name.
                        _FileStreamCn = New FileStream(LocalPath, FileMode.Create)
                        _XlsWorkBookCn.Write(_FileStreamCn)
                        If _FileStreamCn IsNot Nothing Then
                            _FileStreamCn.Close()
                        End If
                        _XlsSheetCn = Nothing
                        _XlsWorkBookCn = Nothing
                        FileSystemHelper.FileCopy(FileSystemType.Local, LocalPath, _Job.FileSystemType, _TargetPath, False, _Job.JobID, "", _ExportFileSystemClient, Nothing)
                        If File.Exists(LocalPath) Then
                            File.Delete(LocalPath)
                        End If
                    End If
                Case ExportType.Word
                    Dim LocalDir As String = Path.GetDirectoryName(LocalPath)
                    If LocalDir IsNot Nothing Then
                        If Not Directory.Exists(LocalDir) Then
                            Directory.CreateDirectory(LocalDir)
                        End If
                        ' SaveAs writes the document to the local path before it is disposed, and
                        ' the copy to the target follows.
                        _DocxCn.SaveAs(LocalPath)
                        _DocxCn.Dispose()
                        FileSystemHelper.FileCopy(FileSystemType.Local, LocalPath, _Job.FileSystemType, _TargetPath, False, _Job.JobID, "", _ExportFileSystemClient, Nothing)
                        If File.Exists(LocalPath) Then
                            File.Delete(LocalPath)
                        End If
                    End If
                Case ExportType.Xlsx, ExportType.ExcelOnline
                    Dim LocalDir As String = Path.GetDirectoryName(LocalPath)
                    If LocalDir IsNot Nothing Then
                        If Not Directory.Exists(LocalDir) Then
                            Directory.CreateDirectory(LocalDir)
                        End If
                        ' The whole package is taken as bytes in one step; for ExcelOnline they
                        ' are rewritten through the Open XML SDK in memory, otherwise they are
                        ' written out as they are.
                        Dim Arr As Byte() = _XlsxPackageCn.GetAsByteArray
                        If _Job.ExportType = ExportType.ExcelOnline Then
                            ' code based on https://stackoverflow.com/questions/48776202/how-can-i-edit-the-content-type-of-the-xlsx-string-in-a-vb-net-c-sharp-openxml
                            Using Stream As New MemoryStream
                                Stream.Write(Arr, 0, Arr.Length)
                                ' The stream is opened for editing, and the document type change
                                ' is written into the stream when the Using block disposes the
                                ' document, which is why ToArray runs after that block ends.
                                Using SpreadsheetDoc = DocumentFormat.OpenXml.Packaging.SpreadsheetDocument.Open(Stream, True)
                                    SpreadsheetDoc.ChangeDocumentType(DocumentFormat.OpenXml.SpreadsheetDocumentType.MacroEnabledWorkbook)
                                End Using
                                File.WriteAllBytes(LocalPath, Stream.ToArray)
                            End Using
                        Else
                            File.WriteAllBytes(LocalPath, Arr)
                        End If
                        Arr = Nothing
                        _XlsxSheetCn = Nothing
                        _XlsxPackageCn = Nothing
                        FileSystemHelper.FileCopy(FileSystemType.Local, LocalPath, _Job.FileSystemType, _TargetPath, False, _Job.JobID, "", _ExportFileSystemClient, Nothing)
                        If File.Exists(LocalPath) Then
                            File.Delete(LocalPath)
                        End If
                    End If
                Case ExportType.GoogleSheets
                    ' Google Sheets holds no local file, so closing only drops the reference.
                    _GSheetCn = Nothing
                Case ExportType.DesktopAccess, ExportType.WebServiceWorker
                    If _AccessCn IsNot Nothing Then
                        If Vars.Inst.Debug Then
                            LogHelper.Log("Closing...", "Access Connection", _Job.JobID, TraceEventType.Information)
                        End If
                        ' After closing the OleDb connection the thread waits half a second before
                        ' going on.
                        _AccessCn.Close()
                        Threading.Thread.Sleep(500)
                    End If
                Case ExportType.Access, ExportType.AccessAutomation
                    If _AccessAutomationCn IsNot Nothing Then
                        ' Access automation is the one connection that is both disconnected and
                        ' cleared, so the AccessAutomation property returns Nothing after Close.
                        _AccessAutomationCn.Disconnect()
                        _AccessAutomationCn = Nothing
                    End If
                Case ExportType.SqlServer, ExportType.SqlASPNet
                    If _SqlCn IsNot Nothing Then
                        _SqlCn.Close()
                    End If
                Case ExportType.MySQL
                    If _MySqlCn IsNot Nothing Then
                        _MySqlCn.Dispose()
                    End If
                Case ExportType.Oracle
                    If _OracleCn IsNot Nothing Then
                        _OracleCn.Close()
                    End If
                Case ExportType.Sybase
                    If _AseCn IsNot Nothing Then
                        _AseCn.Close()
                    End If
                Case ExportType.Odbc
                    If _OdbcCn IsNot Nothing Then
                        _OdbcCn.Close()
                    End If
                Case ExportType.QuickbooksDesktopIif,
                     ExportType.QuickbooksDesktopCustomer,
                     ExportType.QuickbooksDesktopItem,
                     ExportType.QuickbooksDesktopInvoice,
                     ExportType.QuickbooksDesktopEmployee,
                     ExportType.QuickbooksDesktopVendor,
                     ExportType.QuickbooksDesktopReceivePayment,
                     ExportType.QuickbooksDesktopJournalEntry,
                     ExportType.QuickbooksDesktopEstimate,
                     ExportType.QuickbooksDesktopPurchaseOrder,
                     ExportType.QuickbooksDesktop2020Invoice
                    If _QBCn IsNot Nothing Then
                        _QBCn.Disconnect()
                    End If
                Case ExportType.Sage100Journal,
                     ExportType.Sage100Invoice,
                     ExportType.Sage100JobCost
                    If _Sage100Cn IsNot Nothing Then
                        _Sage100Cn.Disconnect()
                    End If
                Case ExportType.Sage50CASalesItem,
                     ExportType.Sage50CAPurchaseOrders,
                     ExportType.Sage50CAPurchases,
                     ExportType.Sage50CASalesInvoice
                    If _Sage50Cn IsNot Nothing Then
                        _Sage50Cn.Disconnect()
                    End If
                Case ExportType.SharePoint,
                     ExportType.SharePointAttachment
                    If _SPCn IsNot Nothing Then
                        _SPCn.Dispose()
                    End If
                Case ExportType.Salesforce
                    If _SFCn IsNot Nothing Then
                        _SFCn = Nothing
                    End If
                Case ExportType.Method
                    If _MethodCn IsNot Nothing Then
                        _MethodCn = Nothing
                    End If
                Case ExportType.QuickbooksOnlineElectricBill,
                     ExportType.QuickbooksOnlineCustomer,
                     ExportType.QuickbooksOnlineItem,
                     ExportType.QuickbooksOnlineInvoice,
                     ExportType.QuickbooksOnlineReceivePayment,
                     ExportType.QuickbooksOnlinePurchaseOrder,
                     ExportType.QuickbooksOnlineEmployee,
                     ExportType.QuickbooksOnline3
                    If _QBOCn IsNot Nothing Then
                        _QBOCn.Disconnect()
                    End If
                Case ExportType.Evernote
                    _EvernoteCn = Nothing
                Case ExportType.ServiceCEO
                    If _ServiceCEOCn IsNot Nothing Then
                        _ServiceCEOCn.Disconnect()
                    End If
                Case ExportType.Calvalin_OneTM
                    If _CalvalinOneTMCn IsNot Nothing Then
                        _CalvalinOneTMCn.Disconnect()
                    End If
                Case ExportType.DRAVARIO
                    If _DravarioCn IsNot Nothing Then
                        _DravarioCn.Disconnect()
                    End If
                Case ExportType.GreatPlains
                    If _GPCn IsNot Nothing Then
                        ' Messages gathered by the Great Plains connection are logged before it
                        ' disconnects.
                        LogHelper.Log(_GPCn.GetLogMessages, "Great Plains", _Job.JobID, TraceEventType.Information)
                        _GPCn.Disconnect()
                    End If
                Case ExportType.LanrazoPostgreSQL, ExportType.LanrazoSQLServer
                    If _LanraZoCn IsNot Nothing Then
                        _LanraZoCn = Nothing
                    End If
            End Select
            ' Cleared only inside the guard, so calling Close twice leaves the second call with
            ' nothing to do.
            _Connected = False
        End If
    End Sub

    ''' <summary>
    ''' End-of-job cleanup that runs after the last Close. It deletes the local Word template and
    ''' disconnects all three file system clients. Because the constructor may share one client
    ''' between fields, the same instance can be passed more than once, and the template client is
    ''' Nothing for non-Word jobs.
    ''' </summary>
    Public Sub DoFinalCleanup()
        Select Case _Job.ExportType
            Case ExportType.Word
                If File.Exists(LocalTemplatePath) Then
                    File.Delete(LocalTemplatePath)
                End If
        End Select
        FileSystemHelper.DisconnectClient(_ExportFileSystemClient)
        FileSystemHelper.DisconnectClient(_AttachmentFileSystemClient)
        FileSystemHelper.DisconnectClient(_TemplateFileSystemClient)
    End Sub

    ''' <summary>
    ''' Local working file of the current output; set during Open and read by Close for the copy and
    ''' delete.
    ''' </summary>
    Public ReadOnly Property LocalPath As String
        Get
            Return _LocalPath
        End Get
    End Property

    Public ReadOnly Property LocalTemplatePath As String
        Get
            Return _LocalTemplatePath
        End Get
    End Property

    ''' <summary>
    ''' Resolved target path of the current output, as returned by BackupAndGetPath during Open.
    ''' </summary>
    Public ReadOnly Property FilePath As String
        Get
            Return _TargetPath
        End Get
    End Property

    ''' <summary>
    ''' Text file stream for Txt, Csv and Tsv outputs. Close sets it to Nothing for text, and for
    ''' Xls it holds the stream used to write the workbook at close.
    ''' </summary>
    Public ReadOnly Property FileStream As FileStream
        Get
            Return _FileStreamCn
        End Get
    End Property

    ''' <summary>
    ''' Writer for text outputs; Nothing before Open and after Close.
    ''' </summary>
    Public ReadOnly Property StreamWriter As StreamWriter
        Get
            Return _StreamWriterCn
        End Get
    End Property

    ''' <summary>
    ''' XML document for the current output; Close sets it to Nothing, so writers must use it before
    ''' closing.
    ''' </summary>
    Public ReadOnly Property XmlDoc As XmlDocument
        Get
            Return _XmlDocCn
        End Get
    End Property

    ''' <summary>
    ''' JSON array for the current output, cleared by Close in the same way as XmlDoc.
    ''' </summary>
    Public ReadOnly Property JsonDoc As Newtonsoft.Json.Linq.JArray
        Get
            Return _JsonDocCn
        End Get
    End Property

    ''' <summary>
    ''' Word document of the current output; settable, so a writer may replace the document that
    ''' Close saves.
    ''' </summary>
    Public Property DocxCn As Novacode.DocX
        Get
            Return _DocxCn
        End Get
        Set(value As Novacode.DocX)
            _DocxCn = value
        End Set
    End Property

    ''' <summary>
    ''' Sheet and workbook of an Xls output; both are set to Nothing after Close writes the file.
    ''' </summary>
    Public ReadOnly Property XlsSheet As NPOI.SS.UserModel.ISheet
        Get
            Return _XlsSheetCn
        End Get
    End Property

    Public ReadOnly Property XlsWorkBook As NPOI.HSSF.UserModel.HSSFWorkbook
        Get
            Return _XlsWorkBookCn
        End Get
    End Property

    ''' <summary>
    ''' Date and time cell styles built for the workbook opened most recently; they are not valid
    ''' for any other workbook.
    ''' </summary>
    Public ReadOnly Property XlsDateTimeCellStyle As HSSFCellStyle
        Get
            Return _XlsDateTimeCellStyle
        End Get
    End Property

    Public ReadOnly Property XlsDateCellStyle As HSSFCellStyle
        Get
            Return _XlsDateCellStyle
        End Get
    End Property

    Public ReadOnly Property XlsTimeCellStyle As HSSFCellStyle
        Get
            Return _XlsTimeCellStyle
        End Get
    End Property

    ''' <summary>
    ''' Excel package and worksheet for Xlsx and ExcelOnline outputs; both are cleared after Close
    ''' writes the file.
    ''' </summary>
    Public ReadOnly Property XlsxPackage As OfficeOpenXml.ExcelPackage
        Get
            Return _XlsxPackageCn
        End Get
    End Property

    Public ReadOnly Property XlsxSheet As OfficeOpenXml.ExcelWorksheet
        Get
            Return _XlsxSheetCn
        End Get
    End Property

    ''' <summary>
    ''' Google Sheets connection built in Open and dropped in Close.
    ''' </summary>
    Public ReadOnly Property GSheetConnection As GSheetConnection
        Get
            Return _GSheetCn
        End Get
    End Property

    ''' <summary>
    ''' OleDb connection for DesktopAccess and WebServiceWorker targets, still returned after Close
    ''' has closed it.
    ''' </summary>
    Public ReadOnly Property AccessConnection As System.Data.OleDb.OleDbConnection
        Get
            Return _AccessCn
        End Get
    End Property

    ''' <summary>
    ''' Automation session for Access and AccessAutomation targets; Nothing when the session has not
    ''' connected or after Close.
    ''' </summary>
    Public ReadOnly Property AccessAutomation As Interfaces.IAccessAutomation
        Get
            Return _AccessAutomationCn
        End Get
    End Property

    ''' <summary>
    ''' The database connection properties return the connection made in Open; Close closes or
    ''' disposes it but keeps the reference.
    ''' </summary>
    Public ReadOnly Property SqlConnection As SqlClient.SqlConnection
        Get
            Return _SqlCn
        End Get
    End Property

    Public ReadOnly Property MySqlConnection As MySql.Data.MySqlClient.MySqlConnection
        Get
            Return _MySqlCn
        End Get
    End Property

    Public ReadOnly Property OracleConnection As Oracle.DataAccess.Client.OracleConnection
        Get
            Return _OracleCn
        End Get
    End Property

    Public ReadOnly Property AseConnection As Sybase.Data.AseClient.AseConnection
        Get
            Return _AseCn
        End Get
    End Property

    Public ReadOnly Property OdbcConnection As Odbc.OdbcConnection
        Get
            Return _OdbcCn
        End Get
    End Property

    Public ReadOnly Property QBConnection As QBConnection
        Get
            Return _QBCn
        End Get
    End Property

    Public ReadOnly Property Sage100Connection As SG100Connection
        Get
            Return _Sage100Cn
        End Get
    End Property

    Public ReadOnly Property Sage50Connection As Interfaces.ISage50
        Get
            Return _Sage50Cn
        End Get
    End Property

    ''' <summary>
    ''' SharePoint connection; Close disposes it but keeps the reference.
    ''' </summary>
    Public ReadOnly Property SPContext As ConnectionSP
        Get
            Return _SPCn
        End Get
    End Property

    ''' <summary>
    ''' Salesforce and Method connections are set to Nothing by Close.
    ''' </summary>
    Public ReadOnly Property SFConnection As ConnectionSF
        Get
            Return _SFCn
        End Get
    End Property

    Public ReadOnly Property MethodConnection As ConnectionMethod
        Get
            Return _MethodCn
        End Get
    End Property

    Public ReadOnly Property QBOCn As IQBO
        Get
            Return _QBOCn
        End Get
    End Property

    Public ReadOnly Property ServiceCEOCn As IServiceCEO
        Get
            Return _ServiceCEOCn
        End Get
    End Property

    ''' <summary>
    ''' Notebook found in Open from the resolved _ExportFile; Close sets it to Nothing.
    ''' </summary>
    Public ReadOnly Property EvernoteNotebook As EvernoteSDK.ENNotebook
        Get
            Return _EvernoteCn
        End Get
    End Property

    Public ReadOnly Property CalvalinOneTMCn As ICalvalinOneTM
        Get
            Return _CalvalinOneTMCn
        End Get
    End Property

    Public ReadOnly Property DravarioCn As IDravario
        Get
            Return _DravarioCn
        End Get
    End Property

    Public ReadOnly Property GPCn As PELTANIX.DalreVex.IGreatPlains
        Get
            Return _GPCn
        End Get
    End Property

    ''' <summary>
    ''' Lanrazo connection object made in Open and dropped in Close.
    ''' </summary>
    Public ReadOnly Property LanraZoCn As ConnectionLanraZo
        Get
            Return _LanraZoCn
        End Get
    End Property

    ''' <summary>
    ''' Settable so a writer can update the new-file state after the open call.
    ''' </summary>
    Public Property NewFile As Boolean
        Get
            Return _NewFile
        End Get
        Set(value As Boolean)
            _NewFile = value
        End Set
    End Property

    ''' <summary>
    ''' Settable so Excel writers can move the row cursor forward after each row they append.
    ''' </summary>
    Public Property NextRow As Integer
        Get
            Return _NextRow
        End Get
        Set(value As Integer)
            _NextRow = value
        End Set
    End Property

    ''' <summary>
    ''' Export client, which may be the same object as the attachment client; it is Nothing for
    ''' export types outside the file list in the constructor.
    ''' </summary>
    Public ReadOnly Property ExportFileSystemClient As Object
        Get
            Return _ExportFileSystemClient
        End Get
    End Property

    Public ReadOnly Property AttachmentFileSystemClient As Object
        Get
            Return _AttachmentFileSystemClient
        End Get
    End Property

    ''' <summary>
    ''' Template client, created only for Word jobs and possibly shared with the export or
    ''' attachment client.
    ''' </summary>
    Public ReadOnly Property TemplateFileSystemClient As Object
        Get
            Return _TemplateFileSystemClient
        End Get
    End Property

    ''' <summary>
    ''' Blank-template flag as left by the Word open call.
    ''' </summary>
    Public ReadOnly Property BlankTemplate As Boolean
        Get
            Return _BlankTemplate
        End Get
    End Property

End Class
