' Opens and prepares the sources and targets a sync job reads from or writes to, each routine
' taking a JobRow and handing back a ready object through its return value or ByRef parameters.
' File targets (XML, JSON, text, Word, XLS, XLSX) follow one order: check the original for a lock
' on local storage, copy it to a temp location with FileSystemHelper.FileCopyToTemp, then either
' load the existing copy or start a fresh document, returning the temp path in LocalPath. Database
' routines build provider connection strings from job fields, log them in debug mode before any
' decrypted password is appended, and open the connection. Plugin routines load a DLL by path from
' the application folder, create a named type through reflection and call its Connect. Vars.Inst
' supplies fallback credentials, tokens and the debug flag.
Imports System.IO
Imports System.Reflection
Imports dalreVex.Sync.Model.JobDataSet
Imports dalreVex.Sync.Model
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports Novacode
Imports dalreVex.Sync.Utilities
Imports NPOI.HSSF.UserModel
Imports dalreVex.Sync.Interfaces
Imports PELTANIX.DalreVex
Imports OfficeOpenXml
Imports System.Data.Odbc
Imports System.Configuration
Imports EvernoteSDK
Imports System.Xml

''' <summary>
''' Every member is Shared and the class keeps no fields of its own; shared settings come from
''' Vars.Inst.
''' </summary>
Public Class ConnectionLocal
    ''' <summary>
    ''' Opens an OLE DB connection to the temp copy of Job.ExportPath for reading. A connection
    ''' passed in that is not Closed is kept as is, so repeated calls reuse it. Unlike the write
    ''' routines, this one does not check for a lock first.
    ''' </summary>
    Public Shared Sub OpenXlsxConnectionRead(ByVal Job As JobRow, ByRef cn As OleDbConnection, ByVal FileSystemClient As Object)
        Dim Connected As Boolean = False
        If Not cn Is Nothing Then
            If cn.State <> ConnectionState.Closed Then Connected = True
        End If

        If Not Connected Then
            ' copy to local area
            Dim LocalPath As String = FileSystemHelper.FileCopyToTemp(Job.FileSystemType, Job.ExportPath, "", Job.JobID, FileSystemClient)(0).ToString

            ' IMEX=1 makes the ACE provider read mixed-type columns as text. The Extended
            ' Properties value opens a double quote here that the HDR branch closes, giving for
            ' example Extended Properties="Excel 12.0 Xml;IMEX=1;HDR=YES".
            Dim ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & LocalPath & ";Persist Security Info=False;Extended Properties=""Excel 12.0 Xml;IMEX=1;"
            ' HDR=YES treats the first sheet row as column names; HDR=NO reads it as data.
            If Job.IncludeColumnHeaders Then
                ConnectionString &= "HDR=YES"""
            Else
                ConnectionString &= "HDR=NO"""
            End If

            Try
                If Vars.Inst.Debug Then LogHelper.Log(ConnectionString, "Xlsx Connection", Job.JobID, TraceEventType.Information)
                cn = New OleDbConnection(ConnectionString)
                cn.Open()
            Catch ex As InvalidOperationException
                ' The helper always throws, turning a missing-provider error into a readable
                ' message and throwing anything else again.
                HandleInvalidOperationException(ex)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Produces an XmlDocument for the temp copy of Path. The existing copy is loaded when it has
    ''' content and the job keeps previous data; otherwise a new document holding only a declaration
    ''' and an empty RootElement is created. LocalPath returns the temp file.
    ''' </summary>
    Public Shared Sub OpenXmlConnection(ByVal Job As JobRow, ByRef oXmlDoc As XmlDocument, ByVal Path As String, ByRef LocalPath As String, ByVal RootElement As String, ByVal FileSystemClient As Object)
        'XML Doc connection for Feed/WordPress Posts and Sitemaps
        If Vars.Inst.Debug Then LogHelper.Log(Path, "XML Connection", Job.JobID, TraceEventType.Information)
        ' The lock check runs on the original path before copying, so a file held open elsewhere
        ' fails here with an IOException before any work is done.
        ConnectionLocal.CheckIfFileIsLocked(Job.FileSystemType, Path)

        'copy to local area
        LocalPath = FileSystemHelper.FileCopyToTemp(Job.FileSystemType, Path, "", Job.JobID, FileSystemClient)(0).ToString

        'Does the file already exist?
        Dim ExistingFileExists As Boolean = True
        Dim ExistingFileInfo = New FileInfo(LocalPath)
        ' A zero-length copy counts as absent, so an empty file is rebuilt instead of failing to
        ' parse. DeletePreviousTable forces a fresh document even when content exists.
        If ExistingFileInfo.Exists AndAlso ExistingFileInfo.Length > 0 AndAlso Not Job.DeletePreviousTable Then
            'use ExistingFile
            ExistingFileExists = False
            oXmlDoc = New XmlDocument
            oXmlDoc.Load(LocalPath)
        End If

        ' The flag stays True only when the load above was skipped, so this branch builds the
        ' fresh document.
        If ExistingFileExists Then
            oXmlDoc = New XmlDocument()
            Dim oXmlDec As XmlDeclaration
            'Create the xml document containe
            oXmlDec = oXmlDoc.CreateXmlDeclaration("1.0", vbNullString, vbNullString)
            ' DocumentElement is Nothing on the empty document, and InsertBefore with a Nothing
            ' reference node appends. The declaration therefore becomes the first node, and the
            ' root element appended next follows it.
            oXmlDoc.InsertBefore(oXmlDec, oXmlDoc.DocumentElement)
            Dim ele As XmlElement = oXmlDoc.CreateElement(RootElement)
            oXmlDoc.AppendChild(ele)
        End If
    End Sub
    ''' <summary>
    ''' Follows the same flow as OpenXmlConnection but yields a JArray. The existing copy is parsed
    ''' when it has content and previous data is kept; otherwise an empty array is returned.
    ''' </summary>
    Public Shared Sub OpenJsonConnection(ByVal Job As JobRow, ByRef oJsonDoc As Newtonsoft.Json.Linq.JArray, ByVal Path As String, ByRef LocalPath As String, ByVal RootElement As String, ByVal FileSystemClient As Object)
        'json connection
        If Vars.Inst.Debug Then LogHelper.Log(Path, "JSON Connection", Job.JobID, TraceEventType.Information)
        ConnectionLocal.CheckIfFileIsLocked(Job.FileSystemType, Path)

        'copy to local area
        LocalPath = FileSystemHelper.FileCopyToTemp(Job.FileSystemType, Path, "", Job.JobID, FileSystemClient)(0).ToString

        'Does the file already exist?
        Dim ExistingFileExists As Boolean = True
        Dim ExistingFileInfo = New FileInfo(LocalPath)
        If ExistingFileInfo.Exists AndAlso ExistingFileInfo.Length > 0 AndAlso Not Job.DeletePreviousTable Then
            'use ExistingFile
            ExistingFileExists = False
            Dim file As StreamReader = IO.File.OpenText(LocalPath)
            ' The top-level token must be an array; CType throws InvalidCastException when the
            ' file holds an object or a scalar.
            oJsonDoc = CType(Newtonsoft.Json.Linq.JToken.ReadFrom(New Newtonsoft.Json.JsonTextReader(file)), Newtonsoft.Json.Linq.JArray)
            file.Close()
        End If

        If ExistingFileExists Then
            oJsonDoc = New Newtonsoft.Json.Linq.JArray()
        End If
    End Sub

    ''' <summary>
    ''' Prepares a StreamWriter on the temp copy of Path and reports through NewFile whether writing
    ''' starts on an empty file. When existing content is appended to, oFileStream is not assigned
    ''' and the writer opens its own stream.
    ''' </summary>
    Public Shared Sub OpenTextConnection(ByVal Job As JobRow, ByRef oFileStream As FileStream, ByRef oStreamWriter As StreamWriter, ByVal Path As String, ByRef NewFile As Boolean, ByRef LocalPath As String, ByVal FileSystemClient As Object)
        If Vars.Inst.Debug Then LogHelper.Log(Path, "Text Connection", Job.JobID, TraceEventType.Information)
        ConnectionLocal.CheckIfFileIsLocked(Job.FileSystemType, Path)

        'copy to local area
        LocalPath = FileSystemHelper.FileCopyToTemp(Job.FileSystemType, Path, "", Job.JobID, FileSystemClient)(0).ToString

        'Does the file already exist?
        Dim ExistingFileInfo As New FileInfo(LocalPath)
        NewFile = True
        If ExistingFileInfo.Exists AndAlso ExistingFileInfo.Length > 0 AndAlso Not Job.DeletePreviousTable Then
            'use ExistingFile
            NewFile = False
            oStreamWriter = File.AppendText(LocalPath)
        End If

        If NewFile Then
            ' FileMode.Create creates the file or truncates it, so both DeletePreviousTable and an
            ' empty copy start from zero bytes.
            oFileStream = New System.IO.FileStream(LocalPath, FileMode.Create)
            oStreamWriter = New System.IO.StreamWriter(oFileStream)
        End If
    End Sub

    ''' <summary>
    ''' Loads the existing target into TargetDoc when its temp copy has content and previous data is
    ''' kept, and NewFile reports whether a new document is needed. It also keeps a local copy of
    ''' the template in step with TemplatePath. LocalTemplatePath and BlankTemplate persist across
    ''' calls through ByRef, so the template is copied again only when it changes.
    ''' </summary>
    Public Shared Sub OpenWordConnection(ByVal Job As JobRow, ByRef TargetDoc As DocX, ByVal TemplatePath As String, ByVal PreviousTemplatePath As String, ByRef LocalTemplatePath As String, ByRef BlankTemplate As Boolean, ByVal Path As String, ByRef LocalPath As String, ByRef NewFile As Boolean, ByVal FileSystemClient As Object, ByVal TemplateFileSystemClient As Object)
        If Vars.Inst.Debug Then LogHelper.Log(Path, "Word Connection", Job.JobID, TraceEventType.Information)
        ConnectionLocal.CheckIfFileIsLocked(Job.FileSystemType, Path)

        'copy to local area
        LocalPath = FileSystemHelper.FileCopyToTemp(Job.FileSystemType, Path, "", Job.JobID, FileSystemClient)(0).ToString

        'Does the file already exist?
        Dim ExistingFileInfo As New FileInfo(LocalPath)
        NewFile = True
        If ExistingFileInfo.Exists AndAlso ExistingFileInfo.Length > 0 AndAlso Not Job.DeletePreviousTable Then
            'use ExistingFile
            NewFile = False
            TargetDoc = DocX.Load(LocalPath)
        End If

        'check if template file needs to be updated 
        If LocalTemplatePath = "" Or TemplatePath <> PreviousTemplatePath Then
            ' The previous local template copy is deleted before the new one is fetched, so it is
            ' not left behind in the temp area.
            If LocalTemplatePath <> "" Then
                If File.Exists(LocalTemplatePath) Then
                    File.Delete(LocalTemplatePath)
                End If
            End If

            'copy template to local area so it doesn't get changed during the duration of the transfer
            LocalTemplatePath = FileSystemHelper.FileCopyToTemp(Job.TemplateFileSystemType, TemplatePath, "", Job.JobID, TemplateFileSystemClient)(0).ToString
            Dim TpFileInfo As New FileInfo(LocalTemplatePath)

            BlankTemplate = True
            ' A missing or zero-length copy means no usable template was found at TemplatePath.
            If TpFileInfo.Exists AndAlso TpFileInfo.Length > 0 Then
                BlankTemplate = False
            End If

            'If there is no template, then used the default blank template:
            If BlankTemplate Then
                ' The empty copy is removed and replaced by the bundled Resources\Blank.docx
                ' beside the entry assembly, copied through local storage. TemplatePath changes
                ' only inside this call because it is passed ByVal.
                If File.Exists(LocalTemplatePath) Then
                    File.Delete(LocalTemplatePath)
                End If

                TemplatePath = System.IO.Path.GetFullPath(System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly.Location) & "\Resources\Blank.docx")
                LocalTemplatePath = FileSystemHelper.FileCopyToTemp(SharedConstants.FileSystemType.LocalStorage, TemplatePath, "", Job.JobID, Nothing)(0).ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens or creates an NPOI HSSF workbook from the temp copy and returns the sheet to write,
    ''' plus BeginRow as a zero-based row index. An existing sheet is reused and writing resumes
    ''' after its last row. Otherwise the sheet is recreated, with a header row when the job asks
    ''' for one.
    ''' </summary>
    Public Shared Sub OpenXlsConnection(ByVal Job As JobRow, ByRef oFileStream As FileStream, ByRef WorkBook As HSSFWorkbook, ByRef Sheet As NPOI.SS.UserModel.ISheet, ByVal Path As String, ByVal Worksheet As String, ByVal ResultTable As DataTable, ByRef BeginRow As Integer, ByRef LocalPath As String, ByVal FileSystemClient As Object)
        If Vars.Inst.Debug Then LogHelper.Log(Path, "Xls Connection", Job.JobID, TraceEventType.Information)
        ConnectionLocal.CheckIfFileIsLocked(Job.FileSystemType, Path)
        'copy to local area
        LocalPath = FileSystemHelper.FileCopyToTemp(Job.FileSystemType, Path, "", Job.JobID, FileSystemClient)(0).ToString

        'Does the file already exist?
        Dim ExistingFileInfo As New FileInfo(LocalPath)
        If ExistingFileInfo.Exists Then
            If ExistingFileInfo.Length > 0 Then
                ' The whole workbook is read into memory and the stream is closed straight away,
                ' so oFileStream is no longer open when this returns.
                oFileStream = New FileStream(LocalPath, FileMode.Open, FileAccess.ReadWrite)
                WorkBook = New HSSFWorkbook(oFileStream, True)
                oFileStream.Close()
                ' With DeletePreviousTable, Sheet is not looked up, so the block below drops and
                ' recreates the worksheet.
                If Not Job.DeletePreviousTable Then
                    Sheet = WorkBook.GetSheet(Worksheet)
                End If
            Else
                ' A zero-length or missing file starts an empty workbook instead of being parsed.
                WorkBook = New HSSFWorkbook
            End If
        Else
            WorkBook = New HSSFWorkbook
        End If

        If Sheet Is Nothing Then
            'Delete the previous worksheet, if it exists
            Dim iSheetIndex As Integer = WorkBook.GetSheetIndex(Worksheet)
            If iSheetIndex <> -1 Then WorkBook.RemoveSheetAt(iSheetIndex)
            Sheet = WorkBook.CreateSheet(Worksheet)
            If Job.IncludeColumnHeaders Then
                Dim ColumnRow As NPOI.SS.UserModel.IRow = Sheet.CreateRow(0)
                ' Header cells come from the "CN" extended property of each ResultTable column
                ' from index 9 on. Column 9 lands in cell 0, column 10 in cell 1, and so on;
                ' earlier columns are not written.
                For i As Integer = 9 To ResultTable.Columns.Count - 1
                    Dim ColumnName As String = ResultTable.Columns(i).ExtendedProperties("CN")
                    Try
                        ColumnRow.CreateCell(i - 9).SetCellValue(ColumnName)
                    Catch ex As ArgumentException
                        ' An .xls sheet holds at most 256 columns (cells 0 to 255). A failure past
                        ' that point, e.g. ResultTable column 265 mapping to cell 256, gets the
                        ' dedicated message; other argument errors are thrown again unchanged.
                        If i - 9 > 255 Then
                            Throw New ApplicationException(String.Format(My.Resources.General.ErrorXlsColumns, ex.Message))
                        Else
                            Throw
                        End If
                    End Try
                Next
                ' Data starts on row 1 beneath the header. Without headers, BeginRow keeps the
                ' value the caller passed.
                BeginRow = 1
            End If
        Else
            ' LastRowNum is the zero-based index of the last used row, so a sheet using rows 0 to
            ' 4 resumes at 5.
            BeginRow = Sheet.LastRowNum + 1
        End If
    End Sub

    ''' <summary>
    ''' Opens an ExcelPackage on the temp copy and returns the target sheet and BeginRow as a
    ''' one-based row number. When the copy has no content, it is first seeded from a bundled blank
    ''' workbook. Reused sheets resume at the first row whose column A is empty; new sheets get an
    ''' optional header row.
    ''' </summary>
    Public Shared Sub OpenXlsxConnection(ByVal Job As JobRow, ByRef Package As ExcelPackage, ByRef Sheet As ExcelWorksheet, ByRef Path As String, ByVal Worksheet As String, ByRef ResultTable As DataTable, ByRef BeginRow As Integer, ByRef LocalPath As String, ByVal FileSystemClient As Object)
        If Vars.Inst.Debug Then LogHelper.Log(Path, "Xlsx Connection", Job.JobID, TraceEventType.Information)
        CheckIfFileIsLocked(Job.FileSystemType, Path)
        'copy to local area
        LocalPath = FileSystemHelper.FileCopyToTemp(Job.FileSystemType, Path, "", Job.JobID, FileSystemClient)(0).ToString

        Dim CreateNew As Boolean = True
        Dim ExistingFileInfo As New FileInfo(LocalPath)
        ' A zero-length copy is treated like a missing one and is overwritten with the blank
        ' workbook.
        If ExistingFileInfo.Exists AndAlso ExistingFileInfo.Length > 0 Then
            CreateNew = False
        End If

        If CreateNew Then
            Dim FileName As String
            ' Macro-enabled jobs get Blank.xlsm so the file keeps the xlsm format; all others get
            ' Blank.xlsx. Both come from Resources beside the entry assembly.
            If Job.ExportType = SharedConstants.ExportType.ExcelXlsm Then
                FileName = System.IO.Path.GetFullPath(System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly.Location) & "\Resources\Blank.xlsm")
            Else
                FileName = System.IO.Path.GetFullPath(System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly.Location) & "\Resources\Blank.xlsx")
            End If
            File.Copy(FileName, LocalPath, True)
        End If

        If CreateNew Then
            ' FileInfo caches Exists and Length from its first query, which ran before the copy. A
            ' new instance is needed so the package and the Exists test below see the copied file.
            ExistingFileInfo = New FileInfo(LocalPath)
        End If
        Package = New ExcelPackage(ExistingFileInfo)
        ' With DeletePreviousTable the lookup is skipped and Sheet stays Nothing, so the sheet is
        ' rebuilt below.
        If ExistingFileInfo.Exists AndAlso Not Job.DeletePreviousTable Then
            Sheet = Package.Workbook.Worksheets(Worksheet)
        End If

        If Sheet Is Nothing Then
            Sheet = Package.Workbook.Worksheets(Worksheet)
            ' Any sheet with the target name is removed before Add, because the name must be free;
            ' this is what clears old data when DeletePreviousTable is set.
            If Not Sheet Is Nothing Then Package.Workbook.Worksheets.Delete(Sheet)
            If CreateNew Then
                ' A workbook fresh from the blank file may carry a default Sheet1; removing it
                ' leaves only the target sheet.
                Sheet = Package.Workbook.Worksheets("Sheet1")
                If Not Sheet Is Nothing Then Package.Workbook.Worksheets.Delete(Sheet)
            End If
            Sheet = Package.Workbook.Worksheets.Add(Worksheet)
            If Job.IncludeColumnHeaders Then
                For i As Integer = 9 To ResultTable.Columns.Count - 1
                    Dim ColumnName As String = ResultTable.Columns(i).ExtendedProperties("CN")
                    ' Cells are one-based, so ResultTable column 9 goes to column 1 (A) and column
                    ' 10 to column 2 (B). The header takes row 1 and data starts at row 2.
                    Sheet.Cells(1, i + 1 - 9).Value = ColumnName
                Next
                BeginRow = 2
            Else
                BeginRow = 1
            End If
        Else
            ' Scans column A from row 1 up to 1048576, the worksheet row limit, and stops at the
            ' first row whose value is Nothing or an empty string. With rows 1 to 3 filled,
            ' BeginRow becomes 4. The Nothing test comes first because ToString on Nothing would
            ' throw. If every row is filled, BeginRow keeps its incoming value.
            For i As Integer = 1 To 1048576
                If Sheet.Cells(i, 1).Value Is Nothing Then
                    BeginRow = i
                    Exit For
                End If
                If Sheet.Cells(i, 1).Value.ToString = "" Then
                    BeginRow = i
                    Exit For
                End If
            Next
            ' An existing sheet whose first row is blank gets headers written, just as a new sheet
            ' does.
            If BeginRow = 1 And Job.IncludeColumnHeaders Then
                For i As Integer = 9 To ResultTable.Columns.Count - 1
                    Dim ColumnName As String = ResultTable.Columns(i).ExtendedProperties("CN")
                    Sheet.Cells(1, i + 1 - 9).Value = ColumnName
                Next
                BeginRow = 2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Probes a local file by opening it for read and write, then closes it at once. If another
    ''' process holds the file, FileInfo.Open throws IOException (or UnauthorizedAccessException
    ''' when the file is not writable), and the caller's operation stops there. Missing files and
    ''' non-local storage pass without any check.
    ''' </summary>
    Public Shared Sub CheckIfFileIsLocked(ByVal FileSystemType As SharedConstants.FileSystemType, ByVal Path As String)
        'check to see if file is open/locked (only works for local file system)
        If FileSystemType = SharedConstants.FileSystemType.LocalStorage Then
            Dim fInfo As FileInfo = New FileInfo(Path)
            If fInfo.Exists Then
                Using Stream As System.IO.Stream = fInfo.Open(FileMode.Open, FileAccess.ReadWrite)
                    'do nothing - just checking to see if file is locked
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the sheet connection and connects it in read-only or write mode, so callers receive
    ''' an object that is already connected.
    ''' </summary>
    Public Shared Function GetGSheetConnection(ByVal Job As JobRow, ByRef TargetPath As String, ByVal Worksheet As String, ByRef ResultTable As DataTable, ByVal IsReadOnly As Boolean) As GSheetConnection
        If Vars.Inst.Debug Then LogHelper.Log(TargetPath, "GSheet Connection", Job.JobID, TraceEventType.Information)
        Dim Connection As New GSheetConnection(Job, TargetPath, Worksheet, ResultTable)
        Connection.Connect(IsReadOnly)

        Return Connection
    End Function

    ''' <summary>
    ''' Job.ExportPath holds the whole ODBC connection string and is used as is. The connection is
    ''' returned already open.
    ''' </summary>
    Public Shared Function GetOdbcConnection(ByVal Job As JobRow) As OdbcConnection
        Dim ConnectionString = Job.ExportPath
        If Vars.Inst.Debug Then LogHelper.Log(ConnectionString, "ODBC Connection", Job.JobID, TraceEventType.Information)
        Dim cn As New OdbcConnection(ConnectionString)

        cn.Open()

        Return cn
    End Function

    ''' <summary>
    ''' The connection string comes from SqlHelper.GetSqlConnectionString, the same source
    ''' GetGreatPlainsConnection uses. The connection is returned already open.
    ''' </summary>
    Public Shared Function GetSqlConnection(ByVal Job As JobRow) As Data.SqlClient.SqlConnection
        Dim ConnectionString = SqlHelper.GetSqlConnectionString(Job)

        'connect to it using .NET
        Dim cn As Data.SqlClient.SqlConnection = New Data.SqlClient.SqlConnection(ConnectionString)

        cn.Open()

        Return cn
    End Function

    ''' <summary>
    ''' Job.ExportFile names the database. Pooling is turned off, so each call opens its own
    ''' physical connection, returned already open.
    ''' </summary>
    Public Shared Function GetMySqlConnection(ByVal Job As JobRow) As MySqlConnection
        Dim ConnectionString As String
        Dim CUSTOMVALUE As Integer

        ' The port text must parse as an integer, e.g. "3306"; anything else, such as "33o6",
        ' stops here with a message naming it.
        If Not Integer.TryParse(Job.DatabasePort, CUSTOMVALUE) Then
            Throw New ApplicationException("Could not convert Port '" & Job.DatabasePort & "' to an integer.")
        End If

        ConnectionString = "server=" & Job.DatabaseServer & ";port=" & Job.DatabasePort & ";userid=" & Job.DatabaseUsername & ";database=" & Job.ExportFile & ";pooling=false"
        If Vars.Inst.Vals.UnicodeMode Then ConnectionString &= ";charset=utf8"

        ' The debug log is written before the decrypted password is appended, so the logged string
        ' does not contain it.
        If Vars.Inst.Debug Then LogHelper.Log(ConnectionString, "MySQL Connection", Job.JobID, TraceEventType.Information)
        ConnectionString &= ";password=" & New Encryption().Decrypt(Job.DatabasePassword)
        Dim cn As MySqlConnection = New MySqlConnection(ConnectionString)

        cn.Open()

        Return cn
    End Function

    ''' <summary>
    ''' Data Source comes from Job.ExportFile. Integrated auth connects as the operating-system user
    ''' (User Id=/) with SSPI; otherwise the job's username and decrypted password are used, and the
    ''' password is appended only after the debug log.
    ''' </summary>
    Public Shared Function GetOracleConnection(ByVal Job As JobRow) As Oracle.DataAccess.Client.OracleConnection
        Dim oraCON As Oracle.DataAccess.Client.OracleConnection
        Dim ConnectionString As String

        If Job.DatabaseIntegratedAuth Then
            ConnectionString = "Data Source=" & Job.ExportFile & ";User Id=/;Integrated Security=SSPI;Validate Connection=true;"
            If Vars.Inst.Debug Then LogHelper.Log(ConnectionString, "Oracle Connection", Job.JobID, TraceEventType.Information)
        Else
            ConnectionString = "Data Source=" & Job.ExportFile & ";User Id=" & Job.DatabaseUsername & ";Validate Connection=true"
            If Vars.Inst.Debug Then LogHelper.Log(ConnectionString, "Oracle Connection", Job.JobID, TraceEventType.Information)
            ' Both branches end the string with a semicolon, so the SYSDBA retry below can append
            ' another attribute directly.
            ConnectionString &= ";Password=" & New Encryption().Decrypt(Job.DatabasePassword) & ";"
        End If

        Try
            oraCON = New Oracle.DataAccess.Client.OracleConnection(ConnectionString)
            oraCON.Open()
        Catch ex As TypeInitializationException
            oraCON = Nothing
            Throw New ApplicationException(My.Resources.General.ErrorOracleComponents, ex)
        Catch ex As Oracle.DataAccess.Client.OracleException
            'check for sysdba error code
            Dim bConnected As Boolean = False
            ' Only this error code and number pair triggers a single retry with DBA
            ' Privilege=SYSDBA added. If that retry also fails, its exception propagates out of
            ' the handler.
            If Not IsNothing(ex.ErrorCode) AndAlso Not IsNothing(ex.Number) AndAlso ex.ErrorCode = &H80004005 And ex.Number = 28009 Then 'sysdba error
                If Vars.Inst.Debug Then LogHelper.Log("DBA Privilege=SYSDBA;", "Oracle Connection", Job.JobID, TraceEventType.Information)
                ConnectionString &= "DBA Privilege=SYSDBA;"
                oraCON = New Oracle.DataAccess.Client.OracleConnection(ConnectionString)
                oraCON.Open()
                bConnected = True
            End If
            ' Any other Oracle error is thrown again with Throw, keeping its stack trace.
            If Not bConnected Then
                oraCON = Nothing
                Throw
            End If
        End Try

        Return oraCON
    End Function

    ''' <summary>
    ''' Uses the same pattern as GetMySqlConnection: the port is checked, the database comes from
    ''' Job.ExportFile, the session language is us_english, and utf8 is the charset in Unicode mode.
    ''' The password is appended after the debug log.
    ''' </summary>
    Public Shared Function GetAseConnection(ByVal Job As JobRow) As Sybase.Data.AseClient.AseConnection
        Dim ConnectionString As String
        Dim CUSTOMVALUE As Integer

        If Not Integer.TryParse(Job.DatabasePort, CUSTOMVALUE) Then
            Throw New ApplicationException("Could not convert Port '" & Job.DatabasePort & "' to an integer.")
        End If
        ConnectionString = "Data Source=" & Job.DatabaseServer & ";Port=" & Job.DatabasePort & ";Uid=" & Job.DatabaseUsername & ";Database=" & Job.ExportFile

        ConnectionString &= ";language=us_english"
        If Vars.Inst.Vals.UnicodeMode Then ConnectionString &= ";charset=utf8"

        If Vars.Inst.Debug Then LogHelper.Log(ConnectionString, "ASE Connection", Job.JobID, TraceEventType.Information)
        ConnectionString &= ";Pwd=" & New Encryption().Decrypt(Job.DatabasePassword)
        Dim cn As New Sybase.Data.AseClient.AseConnection(ConnectionString)
        cn.Open()

        Return cn
    End Function

    ''' <summary>
    ''' Opens an ACE OLE DB connection to an Access file. For database job types the file is
    ''' ExportPath\ExportFile, and it is created from a bundled blank .mdb or .accdb when missing.
    ''' For other job types, ExportPath is itself the data source.
    ''' </summary>
    Public Shared Function GetAccessConnection(ByVal Job As JobRow, ByVal PauseOnOpen As Boolean) As OleDbConnection
        Dim ConnectionString As String

        Select Case Job.JobType
            Case SharedConstants.JobType.Database, SharedConstants.JobType.DatabaseTemplate
                'copy correct db to user directory if the file does not exist
                ConnectionString = Job.ExportPath & "\" & Job.ExportFile
                ' Only a missing file is seeded from the bundled blank, so an existing database is
                ' never replaced.
                If Not File.Exists(ConnectionString) Then
                    Select Case Job.ExportType
                        Case SharedConstants.ExportType.Access
                            File.Copy(Path.GetFullPath(System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly.Location) & "\Resources\Blank.mdb"), ConnectionString, True)
                        Case SharedConstants.ExportType.AccessX
                            File.Copy(Path.GetFullPath(System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly.Location) & "\Resources\Blank.accdb"), ConnectionString, True)
                    End Select
                End If
            Case Else
                ConnectionString = Job.ExportPath
        End Select
        ' OLEDBVersion selects the provider version, e.g. "12" gives
        ' Provider=Microsoft.ACE.OLEDB.12.0.
        ConnectionString = "Provider=Microsoft.ACE.OLEDB." & Vars.Inst.Vals.OLEDBVersion & ".0; Data Source=" & ConnectionString & ";Persist Security Info=False;"

        Try
            ' When the caller asks for it, the open is delayed by 5000 ms on the current thread.
            If PauseOnOpen Then
                If Vars.Inst.Debug Then LogHelper.Log("Pausing...", "Access Connection", Job.JobID, TraceEventType.Information)
                System.Threading.Thread.Sleep(5000)
            End If
            If Vars.Inst.Debug Then LogHelper.Log(ConnectionString, "Access Connection", Job.JobID, TraceEventType.Information)
            Dim cn As OleDbConnection = New OleDbConnection(ConnectionString)
            cn.Open()
            Return cn
        Catch ex As InvalidOperationException
            ' The helper always throws, so this function ends either with an open connection or
            ' with an exception.
            HandleInvalidOperationException(ex)
        End Try
    End Function

    ''' <summary>
    ''' Job is ByRef because ExportPath is overwritten with the Company value the new connection
    ''' reports.
    ''' </summary>
    Public Shared Function GetQBConnection(ByRef Job As JobRow) As QBConnection
        'job.exportpath is the original company (and returned connection string)
        If Vars.Inst.Debug Then LogHelper.Log(Job.ExportPath, "QuickBooks Connection", Job.JobID, TraceEventType.Information)
        Dim Connection As New QBConnection(Job.ExportPath, Job.JobID)

        'we always return it so it can be saved back to the mapping
        Job.ExportPath = Connection.Company
        Return Connection
    End Function

    ''' <summary>
    ''' Only constructs the connection from the job's path, file, username, decrypted password and
    ''' export type; no connect call happens here.
    ''' </summary>
    Public Shared Function GetSage100Connection(ByVal Job As JobRow) As SG100Connection
        If Vars.Inst.Debug Then LogHelper.Log(Job.ExportPath, "Sage 100 Connection", Job.JobID, TraceEventType.Information)
        Dim Connection As New SG100Connection(Job.ExportPath, Job.ExportFile, Job.DatabaseUsername, New Encryption().Decrypt(Job.DatabasePassword), Job.JobID, Job.ExportType)
        Return Connection
    End Function

    ''' <summary>
    ''' Loads the integration assembly from the application folder, creates its Sage50 type by name
    ''' and connects it with the job's server and file. A missing DLL raises FileNotFoundException
    ''' carrying the full path.
    ''' </summary>
    Public Shared Function GetSage50Connection(ByVal Job As JobRow) As ISage50
        If Vars.Inst.Debug Then LogHelper.Log(Job.DatabaseServer & ": " & Job.ExportFile, "Sage 50 Connection", Job.JobID, TraceEventType.Information)

        Dim Sage50Interface As ISage50
        Dim Sage50Assembly As Assembly
        Dim Sage50IntPath As String = Path.Combine(Path.GetFullPath(System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly.Location)), "dalreVex.Sync.Sage50.dll")
        If File.Exists(Sage50IntPath) Then
            Sage50Assembly = Assembly.LoadFrom(Sage50IntPath)
            Try
                ' TryCast gives Nothing when the type is absent or does not implement ISage50. The
                ' Connect call then raises NullReferenceException, which is reported as an
                ' installation problem.
                Sage50Interface = TryCast(Sage50Assembly.CreateInstance("dalreVex.Sync.Sage50.Sage50"), ISage50)

                ' A False result from Connect means the library loaded but could not connect.
                If Not Sage50Interface.Connect(Job.DatabaseServer, Job.ExportFile, Vars.Inst.Debug) Then
                    Throw New ApplicationException(My.Resources.General.ErrorSage50)
                End If
            Catch ex As NullReferenceException
                Throw New ApplicationException(My.Resources.General.ErrorSage50Install, ex)
            End Try
        Else
            Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, Sage50IntPath), Sage50IntPath)
        End If

        Return Sage50Interface
    End Function

    ''' <summary>
    ''' Loads the plugin from the Plugins folder and creates the instance with CType, which throws
    ''' InvalidCastException if the type does not implement the interface. It then connects with the
    ''' job's username, decrypted password and ExportPath.
    ''' </summary>
    Public Shared Function GetCalvalinOneTMConnection(ByVal Job As JobRow) As ICalvalinOneTM
        Dim CalvalinOneTMInterface As ICalvalinOneTM
        Dim CalvalinOneTMAssembly As Assembly
        Dim CalvalinOneTMIntPath As String = Path.Combine(Path.GetFullPath(System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly.Location)), "Plugins", "CalvalinOneTM.dll")

        If File.Exists(CalvalinOneTMIntPath) Then
            CalvalinOneTMAssembly = Assembly.LoadFrom(CalvalinOneTMIntPath)
            CalvalinOneTMInterface = CType(CalvalinOneTMAssembly.CreateInstance("CalvalinOneTM.CalvalinOneTM"), ICalvalinOneTM)

            ' The plugin is given the folder that holds the application's default log file.
            Dim LogsPath = My.Computer.FileSystem.GetParentPath(My.Application.Log.DefaultFileLogWriter.FullLogFileName)
            If Not CalvalinOneTMInterface.Connect(Job.DatabaseUsername, New Encryption().Decrypt(Job.DatabasePassword), Job.ExportPath, Vars.Inst.Debug, LogsPath) Then
                Throw New ApplicationException(My.Resources.General.ErrorCalvalinOneTM)
            End If
        Else
            Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, CalvalinOneTMIntPath), CalvalinOneTMIntPath)
        End If

        Return CalvalinOneTMInterface
    End Function

    ''' <summary>
    ''' Loads and connects the plugin the same way as GetCalvalinOneTMConnection, and also passes a
    ''' web proxy resolved for ExportPath through Proxy.GetProxy.
    ''' </summary>
    Public Shared Function GetDravarioConnection(ByVal Job As JobRow) As IDravario
        Dim DravarioInterface As IDravario
        Dim DravarioAssembly As Assembly
        Dim DravarioIntPath As String = Path.Combine(Path.GetFullPath(System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly.Location)), "Plugins", "dalreVex.Sync.Dravario.dll")

        If File.Exists(DravarioIntPath) Then
            DravarioAssembly = Assembly.LoadFrom(DravarioIntPath)
            DravarioInterface = CType(DravarioAssembly.CreateInstance("dalreVex.Sync.Dravario.Dravario"), IDravario)

            Dim LogsPath = My.Computer.FileSystem.GetParentPath(My.Application.Log.DefaultFileLogWriter.FullLogFileName)
            Dim WebProxy = Proxy.GetProxy(Job.ExportPath, Job.JobID, Vars.Inst.Vals, True)
            If Not DravarioInterface.Connect(Job.DatabaseUsername, New Encryption().Decrypt(Job.DatabasePassword), Job.ExportPath, Vars.Inst.Debug, LogsPath, WebProxy) Then
                Throw New ApplicationException(My.Resources.General.ErrorDravario)
            End If
        Else
            Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, DravarioIntPath), DravarioIntPath)
        End If

        Return DravarioInterface
    End Function

    ''' <summary>
    ''' Loads ServiceCEO.dll from the application folder itself, not from Plugins, and connects it
    ''' with the job's username, decrypted password, ExportPath and log folder.
    ''' </summary>
    Public Shared Function GetServiceCEOConnection(ByRef Job As JobRow) As IServiceCEO
        Dim ServiceCEOInterface As IServiceCEO
        Dim ServiceCEOAssembly As Assembly
        Dim ServiceCEOIntPath As String = Path.Combine(Path.GetFullPath(System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly.Location)), "ServiceCEO.dll")

        If File.Exists(ServiceCEOIntPath) Then
            ServiceCEOAssembly = Assembly.LoadFrom(ServiceCEOIntPath)
            ServiceCEOInterface = CType(ServiceCEOAssembly.CreateInstance("ServiceCEO.ServiceCEO"), IServiceCEO)

            Dim LogsPath = My.Computer.FileSystem.GetParentPath(My.Application.Log.DefaultFileLogWriter.FullLogFileName)
            If Not ServiceCEOInterface.Connect(Job.DatabaseUsername, New Encryption().Decrypt(Job.DatabasePassword), Job.ExportPath, Vars.Inst.Debug, LogsPath) Then
                Throw New ApplicationException(My.Resources.General.ErrorServiceCEO)
            End If
        Else
            Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, ServiceCEOIntPath), ServiceCEOIntPath)
        End If

        Return ServiceCEOInterface
    End Function

    ''' <summary>
    ''' Refuses to connect when the stored expiry lies more than 99 days in the past. With today as
    ''' day 200 of a year, at the same time of day, an expiry on day 101 passes and one on day 100
    ''' throws. Otherwise the plugin is loaded and connected with the stored tokens and company, and
    ''' any refreshed token is saved back.
    ''' </summary>
    Public Shared Function GetQBOConnection() As IQBO
        If Vars.Inst.Vals.QBOExpire < Now.AddDays(-99) Then
            Throw New Exception("Please connect to QuickBooks Online again.")
        End If

        Dim QBOInterface As IQBO
        Dim QBOAssembly As Assembly
        Dim QBOIntPath As String = Path.Combine(Path.GetFullPath(System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly.Location)), "dalreVex.Sync.QBO.dll")
        If File.Exists(QBOIntPath) Then
            QBOAssembly = Assembly.LoadFrom(QBOIntPath)
            QBOInterface = TryCast(QBOAssembly.CreateInstance("dalreVex.Sync.QBO.QBO"), IQBO)

            Dim LogsPath = My.Computer.FileSystem.GetParentPath(My.Application.Log.DefaultFileLogWriter.FullLogFileName)
            If Not QBOInterface.Connect(Vars.Inst.QBOToken_Clear, Vars.Inst.QBORefreshToken_Clear, Vars.Inst.Vals.QBOExpire, Vars.Inst.Vals.QBOCompany, Vars.Inst.Debug, LogsPath, "YOUR_QBO_CLIENT_ID", "YOUR_QBO_CLIENT_SECRET", "https://sync.example/quickbooks/oauth2", "production", "https://quickbooks.api.intuit.com/") Then
                Throw New ApplicationException(My.Resources.General.ErrorQuickBooksOnline)
            Else
                ' A changed access token means Connect refreshed it. The new access token, refresh
                ' token and expiry are written to settings and persisted with Save, so the next
                ' call starts from them.
                If QBOInterface.AccessToken <> Vars.Inst.QBOToken_Clear Then
                    Vars.Inst.QBOToken_Clear = QBOInterface.AccessToken
                    Vars.Inst.QBORefreshToken_Clear = QBOInterface.RefreshToken
                    Vars.Inst.Vals.QBOExpire = QBOInterface.Expires
                    Vars.Inst.Save()
                End If
            End If
        Else
            Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, QBOIntPath), QBOIntPath)
        End If

        Return QBOInterface
    End Function

    ''' <summary>
    ''' Asks FileSystemHelper.OAuthHandler to authorise QuickBooks Online when no token is stored, or always when Force.
    ''' </summary>
    Public Shared Function QBOAuth(ByVal Force As Boolean) As Boolean
        ' Any non-empty stored QBOToken returns True without checking its expiry; the expiry is
        ' enforced only in GetQBOConnection.
        If Not Force AndAlso Vars.Inst.Vals.QBOToken <> "" Then Return True
        Return FileSystemHelper.RequestOAuth(SharedConstants.OAuthType.QBO)
    End Function

    ''' <summary>
    ''' Loads the integration assembly and returns the instance without connecting. TryCast yields
    ''' Nothing if the type is missing or does not implement IGreatPlains.
    ''' </summary>
    Public Shared Function GetGreatPlainsInterface() As IGreatPlains
        Dim GreatPlainsInterface As IGreatPlains
        Dim GreatPlainsAssembly As Assembly
        Dim GreatPlainsIntPath As String = Path.Combine(Path.GetFullPath(System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly.Location)), "PELTANIX.dalreVex.dll")
        If File.Exists(GreatPlainsIntPath) Then
            GreatPlainsAssembly = Assembly.LoadFrom(GreatPlainsIntPath)
            GreatPlainsInterface = TryCast(GreatPlainsAssembly.CreateInstance("PELTANIX.DalreVex.GreatPlains"), IGreatPlains)
        Else
            Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, GreatPlainsIntPath), GreatPlainsIntPath)
        End If
        Return GreatPlainsInterface
    End Function

    Public Shared Function GetGreatPlainsConnection(ByVal Job As JobRow) As IGreatPlains
        Dim GreatPlainsInterface = GetGreatPlainsInterface()
        ' Library tracing is Verbose in debug mode and Warning otherwise.
        Dim tracelvl As TraceLevel = TraceLevel.Warning
        If Vars.Inst.Debug Then tracelvl = TraceLevel.Verbose
        Dim connectionString As String = SqlHelper.GetSqlConnectionString(Job)
        If Not GreatPlainsInterface.Connect(connectionString, tracelvl) Then
            ' On failure, the library's own log messages are written to the job log before the
            ' generic error is thrown.
            LogHelper.Log(GreatPlainsInterface.GetLogMessages(), My.Resources.General.FeatureGreatPlains, Job.JobID, TraceEventType.Information)

            Throw New ApplicationException(My.Resources.General.ErrorGreatPlains)
        End If
        Return GreatPlainsInterface
    End Function

    ''' <summary>
    ''' Picks the credentials. An empty job username means the global username, password and auth
    ''' type are used; otherwise the job's own username, decrypted password and auth type apply. The
    ''' URL falls back to the global site URL on its own, whichever credentials were chosen.
    ''' </summary>
    Public Shared Function GetSharepointConnection(ByVal Job As JobRow) As ConnectionSP
        Dim Url = Job.ExportPath
        Dim Username = Job.DatabaseUsername, Password As String, AuthorizationType As ConnectionSP.AuthType
        If Username = "" Then
            Username = Vars.Inst.Vals.SharepointUsername
            Password = Vars.Inst.SharepointPassword_Clear
            AuthorizationType = Vars.Inst.Vals.SharepointAuthorizationType
        Else
            Password = New Encryption().Decrypt(Job.DatabasePassword)
            AuthorizationType = Job.AuthorizationType
        End If
        If Url = "" Then Url = Vars.Inst.Vals.SharepointSiteUrl
        Return GetSharepointConnection(Url, Username, Password, AuthorizationType, Job.JobID)
    End Function

    ''' <summary>
    ''' For SPAccessToken, the username and password serve as client id and secret: they are set in
    ''' AppSettings, the realm is read from the target URL, and an app-only token is requested for
    ''' the URL's authority. Other auth types pass a Nothing token. Neither debug log line includes
    ''' the password.
    ''' </summary>
    Public Shared Function GetSharepointConnection(ByVal url As String, ByVal username As String, ByVal password As String, ByVal authType As ConnectionSP.AuthType, Optional JobID As Guid = Nothing) As ConnectionSP
        Dim AccessToken As String = Nothing

        If authType = ConnectionSP.AuthType.SPAccessToken Then
            System.Web.Configuration.WebConfigurationManager.AppSettings.Set("ClientId", username)
            System.Web.Configuration.WebConfigurationManager.AppSettings.Set("ClientSecret", password)

            Dim targetUri = New Uri(url)
            Dim targetRealm = TokenHelper.GetRealmFromTargetUrl(targetUri)
            AccessToken = TokenHelper.GetAppOnlyAccessToken(TokenHelper.SharePointPrincipal, targetUri.Authority, targetRealm).AccessToken
            If Vars.Inst.Debug Then LogHelper.Log(url.ToString & " clientId:" & username & " authType:" & authType.ToString, "SharePoint Connection", JobID, TraceEventType.Information)
        Else
            If Vars.Inst.Debug Then LogHelper.Log(url.ToString & " user:" & username & " authType:" & authType.ToString, "SharePoint Connection", JobID, TraceEventType.Information)
        End If

        Return New ConnectionSP(url, username, password, AccessToken, authType)
    End Function

    ''' <summary>
    ''' Passes the arguments straight to the constructor; nothing is opened here.
    ''' </summary>
    Public Shared Function GetLanraZoConnection(ByVal url As String, ByVal username As String, ByVal password As String) As ConnectionLanraZo
        Return New ConnectionLanraZo(url, username, password)
    End Function

    ''' <summary>
    ''' An empty job username switches to the global user, the decrypted global password and the
    ''' global sandbox flag. If the global user is empty as well, the call fails. Nothing is
    ''' connected here; ConnectionSF only receives the credentials.
    ''' </summary>
    Public Shared Function GetSalesforceConnection(ByVal Job As JobRow) As ConnectionSF
        Dim Username As String = Job.DatabaseUsername, Password As String, Sandbox As Boolean
        If Username = "" Then
            Username = Vars.Inst.Vals.SalesforceUser
            Password = New Encryption().Decrypt(Vars.Inst.Vals.SalesforcePassword)
            Sandbox = Vars.Inst.Vals.SalesforceSandbox
        Else
            Password = New Encryption().Decrypt(Job.DatabasePassword)
            Sandbox = Job.SalesforceSandbox
        End If

        If Username = "" Then
            Throw New Exception(My.Resources.General.ErrorSalesforceUser)
        End If

        If Vars.Inst.Debug Then LogHelper.Log(Username, "Salesforce Connection", Job.JobID, TraceEventType.Information)
        Return New ConnectionSF(Username, Password, Sandbox)
    End Function

    ''' <summary>
    ''' Sets the consumer key on the shared session on every call, then requires that session to be
    ''' authenticated already; it does not sign in. Returns the first notebook whose name equals
    ''' NotebookName, or Nothing when none does.
    ''' </summary>
    Public Shared Function GetEvernoteNotebook(ByVal NotebookName As String) As EvernoteSDK.ENNotebook
        'Configure settings - must be filled in or application will not be able to authenticate or communicate with the service
        EvernoteSDK.Advanced.ENSessionAdvanced.SetSharedSessionConsumerKey("YOUR_EVERNOTE_CONSUMER_KEY", "YOUR_EVERNOTE_CONSUMER_SECRET", Nothing)

        If EvernoteSDK.ENSession.SharedSession.IsAuthenticated = False Then
            Throw New ApplicationException(My.Resources.General.ErrorEvernoteNotAuthenticated)
        End If

        Dim NotebookList As List(Of EvernoteSDK.ENNotebook) = EvernoteSDK.ENSession.SharedSession.ListNotebooks()
        For Each item In NotebookList
            If item.Name = NotebookName Then Return item
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Maps job fields: ExportFile is the database, DatabaseUsername the client name, and
    ''' DatabasePassword is decrypted. Only the database and client name are logged.
    ''' </summary>
    Public Shared Function GetMethodConnection(ByVal Job As JobRow) As ConnectionMethod
        Dim ClientName As String = Job.DatabaseUsername
        Dim ToDatabase As String = Job.ExportFile
        Dim ToPassword As String = New Encryption().Decrypt(Job.DatabasePassword)

        If Vars.Inst.Debug Then LogHelper.Log(ToDatabase & " " & ClientName, "Method Connection", Job.JobID, TraceEventType.Information)
        Return New ConnectionMethod(ToDatabase, ClientName, ToPassword, Job.JobID)
    End Function

    ''' <summary>
    ''' Loads the plugin from Plugins and connects it with five zip file paths, then writes the
    ''' plugin's log data to the job log.
    ''' </summary>
    Public Shared Function GetHL7Connection(ByVal Job As JobRow) As IHL7
        Dim HL7Interface As IHL7
        Dim HL7Assembly As Assembly
        Dim HL7IntPath As String = Path.Combine(Path.GetFullPath(System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly.Location)), "Plugins", "dalreVex.Sync.HL7.dll")
        If File.Exists(HL7IntPath) Then
            HL7Assembly = Assembly.LoadFrom(HL7IntPath)
            HL7Interface = TryCast(HL7Assembly.CreateInstance("dalreVex.Sync.HL7.HL7"), IHL7)

            'Connect
            Dim ADTAResult = FileHelper.FindFile("\ADTA.zip")
            ' Each zip is looked up with FileHelper.FindFile. When one is not found, its path
            ' under the all-users application data folder is used anyway, so Connect may receive
            ' paths to files that do not exist.
            Dim ADTDResult = FileHelper.FindFile("\ADTD.zip")
            Dim ADTIResult = FileHelper.FindFile("\ADTI.zip")
            Dim ADTKResult = FileHelper.FindFile("\ADTK.zip")
            Dim ADTPResult = FileHelper.FindFile("\ADTP.zip")

            Dim ADTA As String
            If ADTAResult.Found Then
                ADTA = ADTAResult.Path
            Else
                ADTA = Path.Combine(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData, "ADTA.zip")
            End If
            Dim ADTD As String
            If ADTDResult.Found Then
                ADTD = ADTDResult.Path
            Else
                ADTD = Path.Combine(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData, "ADTD.zip")
            End If
            Dim ADTI As String
            If ADTIResult.Found Then
                ADTI = ADTIResult.Path
            Else
                ADTI = Path.Combine(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData, "ADTI.zip")
            End If
            Dim ADTK As String
            If ADTKResult.Found Then
                ADTK = ADTKResult.Path
            Else
                ADTK = Path.Combine(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData, "ADTK.zip")
            End If
            Dim ADTP As String
            If ADTPResult.Found Then
                ADTP = ADTPResult.Path
            Else
                ADTP = Path.Combine(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData, "ADTP.zip")
            End If

            ' A False result throws an ApplicationException with no message of its own.
            If Not HL7Interface.Connect(ADTA, ADTD, ADTI, ADTK, ADTP, Job.JobID, Vars.Inst.Debug) Then Throw New ApplicationException

            LogHelper.Log(HL7Interface.GetLogData, "HL7 Load", Job.JobID, TraceEventType.Information)

        Else
            Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, HL7IntPath), HL7IntPath)
        End If

        Return HL7Interface
    End Function

    ''' <summary>
    ''' Always throws. An error whose message mentions the ACE provider becomes an
    ''' ApplicationException that adds a runtime installation hint formatted with the application
    ''' title; any other error is thrown again.
    ''' </summary>
    Public Shared Sub HandleInvalidOperationException(ByVal ex As InvalidOperationException)
        'Hope that all invalid operations are due to the client not having the ACE driver installed...
        If InStr(ex.Message, "Microsoft.ACE.OLEDB") > 0 Then
            Throw New ApplicationException(ex.Message & vbCrLf & String.Format(My.Resources.General.AccessRuntimeError1, My.Application.Info.Title))
        Else
            Throw ex
        End If
    End Sub
End Class
