' Creates destination tables and timestamped backup copies of tables across several database
' providers, and runs row-level SQL against Oracle, ODBC and SQL Server connections. The create
' methods share one pattern: columns from index 9 onward of a DataTable are mapped through
' SchemaHelper.GetDataType to provider type strings held in Vars.Inst.Vals, quoted, and joined
' into one CREATE TABLE statement. The execute methods split a statement into parts, bind each
' part's parameters from a DataRow through SqlHelper, and run it. On the Oracle and SQL Server
' paths, one specific error on the first attempt calls the matching create method for the job's
' table and then retries that part once. When Vars.Inst.Debug is set, each generated statement is
' logged under the job ID before it runs.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Imports dalreVex.Sync.Interfaces
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model

Partial Public Class OutLocal

#Region "Create"

#Region "Local Sql"

    ''' <summary>
    ''' Copies TableName into a new table with a _yyyyMMdd_HHmm suffix from local time. It turns on
    ''' the database's 'select into' option while in master, switches to the connection's database
    ''' for the SELECT INTO, then returns to master and turns the option off. On success the
    ''' connection is left in master. All six steps reuse one command object and change only
    ''' CommandText.
    ''' </summary>
    Public Shared Sub AseBackup(ByVal cn As Sybase.Data.AseClient.AseConnection, ByVal TableName As String, JobID As Guid)
        ' Each part after the year is padded to two digits by taking the right two characters of
        ' "0" plus the number: month 3 gives Right("03", 2) = "03", and month 11 gives
        ' Right("011", 2) = "11".
        Dim NewTable As String = TableName & "_" & Now.Year.ToString & Strings.Right("0" & Now.Month.ToString, 2) & Strings.Right("0" & Now.Day.ToString, 2) & "_" & Strings.Right("0" & Now.Hour.ToString, 2) & Strings.Right("0" & Now.Minute.ToString, 2)
        Dim s As String = ""
        Try
            s = "use master"
            If Vars.Inst.Debug Then LogHelper.Log(s, "ASE Backup", JobID, TraceEventType.Information)
            Dim setupcmd As New Sybase.Data.AseClient.AseCommand(s, cn)
            setupcmd.ExecuteNonQuery()

            s = "exec sp_dboption " & cn.Database & ",'select into',true"
            If Vars.Inst.Debug Then LogHelper.Log(s, "ASE Backup", JobID, TraceEventType.Information)
            setupcmd.CommandText = s
            setupcmd.ExecuteNonQuery()

            s = "use " & cn.Database
            If Vars.Inst.Debug Then LogHelper.Log(s, "ASE Backup", JobID, TraceEventType.Information)
            setupcmd.CommandText = s
            setupcmd.ExecuteNonQuery()

            ' SELECT INTO has to run inside the target database, which is why the context is
            ' switched back to it just before this step.
            s = "select * into [" & NewTable & "] from [" & TableName & "]"
            If Vars.Inst.Debug Then LogHelper.Log(s, "ASE Backup", JobID, TraceEventType.Information)
            setupcmd.CommandText = s
            setupcmd.ExecuteNonQuery()

            s = "use master"
            If Vars.Inst.Debug Then LogHelper.Log(s, "ASE Backup", JobID, TraceEventType.Information)
            setupcmd.CommandText = s
            setupcmd.ExecuteNonQuery()

            s = "exec sp_dboption " & cn.Database & ",'select into',false"
            If Vars.Inst.Debug Then LogHelper.Log(s, "ASE Backup", JobID, TraceEventType.Information)
            setupcmd.CommandText = s
            setupcmd.ExecuteNonQuery()
        Catch ex As Sybase.Data.AseClient.AseException
            ' An AseException raised at any step whose message contains "not found" is logged
            ' under an "IGNORE" category and swallowed. Any other AseException is rethrown.
            If ex.Message.Contains("not found") Then
                LogHelper.Log(ex.Message, "IGNORE - ASE Backup", JobID, TraceEventType.Information)
            Else
                Throw
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Makes a timestamped SELECT INTO copy on SQL Server, using the same suffix as AseBackup. A
    ''' SqlException with the ErrorCode tested below is logged with the statement and swallowed, so
    ''' the caller carries on. Any other SqlException is rethrown unchanged.
    ''' </summary>
    Public Shared Sub SqlBackup(ByVal cn As Data.SqlClient.SqlConnection, ByVal TableName As String, JobID As Guid)
        Dim NewTable As String = TableName & "_" & Now.Year.ToString & Strings.Right("0" & Now.Month.ToString, 2) & Strings.Right("0" & Now.Day.ToString, 2) & "_" & Strings.Right("0" & Now.Hour.ToString, 2) & Strings.Right("0" & Now.Minute.ToString, 2)

        Dim s As String = ""
        Try
            ' Each ']' inside a name is doubled so the bracket-quoted identifier stays intact: a
            ' table named a]b is written as [a]]b].
            s = "SELECT * INTO [" & NewTable.Replace("]", "]]") & "] FROM [" & TableName.Replace("]", "]]") & "]"
            If Vars.Inst.Debug Then LogHelper.Log(s, "SQL Backup", JobID, TraceEventType.Information)

            Dim setupcmd As New SqlCommand(s, cn)
            ' The configured timeout is applied only when the setting is not null; otherwise the
            ' SqlCommand default stays in force.
            If Vars.Inst.Vals.IsSqlCmdTimeoutSecondsNull = False Then setupcmd.CommandTimeout = Vars.Inst.Vals.SqlCmdTimeoutSeconds

            setupcmd.ExecuteNonQuery()
        Catch ex As SqlException
            If ex.ErrorCode = -2146232060 Then
                LogHelper.Log(s & " " & ex.Message, "IGNORE - SQLBackup", JobID, TraceEventType.Information)
            Else
                Throw
            End If
        End Try

    End Sub

#End Region

#Region "Oledb"


    ''' <summary>
    ''' Backs up an Access table over OLE DB with SELECT INTO a suffixed table, with names
    ''' bracket-wrapped as given. An OleDbException with the ErrorCode tested below is logged with
    ''' the statement and not rethrown. Unlike SqlBackup, its log category has no IGNORE prefix.
    ''' </summary>
    Public Shared Sub AccessBackUp(ByVal cn As OleDbConnection, ByVal TableName As String, JobID As Guid)
        Dim NewTable As String = TableName & "_" & DateAndTime.Now.Year.ToString & Right("0" & DateAndTime.Now.Month.ToString, 2) & Right("0" & DateAndTime.Now.Day.ToString, 2) & "_" & Right("0" & DateAndTime.Now.Hour.ToString, 2) & Right("0" & DateAndTime.Now.Minute.ToString, 2)
        Dim s As String = ""
        Try
            s = "SELECT [" & TableName & "].* INTO [" & NewTable & "] FROM [" & TableName & "]"
            If Vars.Inst.Debug Then LogHelper.Log(s, "Access Backup", JobID, TraceEventType.Information)
            Dim Accesscmd As New OleDbCommand(s, cn)
            Accesscmd.ExecuteNonQuery()
        Catch ex As OleDbException
            If ex.ErrorCode = -2147217865 Then
                LogHelper.Log(s & " " & ex.Message, "Access Backup", JobID, TraceEventType.Information)
            Else
                Throw
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same copy as AccessBackUp through IAccessAutomation.ExecuteSql, so failures arrive
    ''' as COMException. One ErrorCode is logged and swallowed. A second is wrapped in an exception
    ''' telling the user to click Enable Content, with the COM error kept as the inner exception.
    ''' All other COMExceptions are rethrown.
    ''' </summary>
    Public Shared Sub AccessAutomationBackUp(ByVal cn As IAccessAutomation, ByVal TableName As String, JobID As Guid)
        Dim NewTable As String = TableName & "_" & DateAndTime.Now.Year.ToString & Right("0" & DateAndTime.Now.Month.ToString, 2) & Right("0" & DateAndTime.Now.Day.ToString, 2) & "_" & Right("0" & DateAndTime.Now.Hour.ToString, 2) & Right("0" & DateAndTime.Now.Minute.ToString, 2)
        Dim s As String = ""
        Try
            s = "SELECT [" & TableName & "].* INTO [" & NewTable & "] FROM [" & TableName & "]"
            If Vars.Inst.Debug Then LogHelper.Log(s, "Access Automation Backup", JobID, TraceEventType.Information)
            cn.ExecuteSql(s)
        Catch ex As COMException
            If ex.ErrorCode = -2146825210 Then
                LogHelper.Log(s & " " & ex.ErrorCode & " " & ex.Message, "Access Automation Backup", JobID, TraceEventType.Information)
            ElseIf ex.ErrorCode = -2146825787 Then
                Throw New Exception("Command canceled. You may need to click Enable Content in the database.", ex)
            Else
                Throw
            End If
        End Try

    End Sub

#End Region

#Region "Oracle"

    ''' <summary>
    ''' Builds and runs a CREATE TABLE for TableName; an empty TableName returns without doing
    ''' anything. Identifiers are wrapped in double quotes with embedded double quotes doubled, so a
    ''' column named a"b becomes "a""b". Types come from the Oracle settings in Vars.Inst.Vals.
    ''' OracleExecute calls this on the first occurrence of the error it tests for.
    ''' </summary>
    Public Shared Sub OracleCreate(ByVal ResultTable As DataTable, ByVal cn As Oracle.DataAccess.Client.OracleConnection, TableName As String, ByVal NameColumns As Boolean, JobID As Guid)
        If TableName = "" Then Exit Sub

        Dim Symbol As String = """"
        Dim CreateCmd As String = "CREATE TABLE " & Symbol & TableName.Replace(Symbol, Symbol & Symbol) & Symbol & " ("

        ' Columns 0 through 8 are skipped, and only index 9 onward become table columns.
        For i As Integer = 9 To ResultTable.Columns.Count - 1
            Dim cl As DataColumn = ResultTable.Columns(i)
            Dim Dt As SchemaHelper.DataTypes = SchemaHelper.GetDataType(cl)
            Dim DtStr As String = ""
            ' Both date kinds share one type string, as do both text kinds. A type with no case
            ' here leaves DtStr empty.
            Select Case Dt
                Case SchemaHelper.DataTypes.bit
                    DtStr = Vars.Inst.Vals.OracleBit
                Case SchemaHelper.DataTypes.int
                    DtStr = Vars.Inst.Vals.OracleInt
                Case SchemaHelper.DataTypes.float
                    DtStr = Vars.Inst.Vals.OracleFloat
                Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                    DtStr = Vars.Inst.Vals.OracleDate
                Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.textnounderscore
                    DtStr = Vars.Inst.Vals.OracleText
                Case SchemaHelper.DataTypes.longtext
                    DtStr = Vars.Inst.Vals.OracleLongText
                Case SchemaHelper.DataTypes.attachment
                    DtStr = Vars.Inst.Vals.OracleBin
            End Select

            ' A column whose name resolves to an empty string is left out of the table.
            Dim ColumnName As String = SchemaHelper.GetColumnName(cl, True, "")
            If ColumnName <> "" Then
                CreateCmd = CreateCmd & Symbol & ColumnName.Replace(Symbol, Symbol & Symbol) & Symbol & " " & DtStr & ","
            End If
        Next

        ' Removes the comma after the last column and closes the list: "... ("A" x,"B" y," becomes
        ' "... ("A" x,"B" y)".
        CreateCmd = CreateCmd.Substring(0, CreateCmd.Length - 1) & ")"
        If Vars.Inst.Debug Then LogHelper.Log(CreateCmd, "Oracle Create", JobID, TraceEventType.Information)

        Dim OracleCreatecmd As New Oracle.DataAccess.Client.OracleCommand(CreateCmd, cn)

        OracleCreatecmd.ExecuteNonQuery()
    End Sub

#End Region

#Region "MySql"
    ''' <summary>
    ''' Creates the table on MySQL, backquoting identifiers and doubling any embedded backquotes;
    ''' types come from the MySQL settings. An empty TableName returns immediately. The statement
    ''' ends in ";", or in " CHARACTER SET utf8;" when UnicodeMode is on.
    ''' </summary>
    Public Shared Sub MySqlCreate(ByVal ResultTable As DataTable, ByVal cn As MySqlConnection, TableName As String, ByVal NameColumns As Boolean, JobID As Guid)
        If TableName = "" Then Exit Sub
        Dim CreateCmd As String = "CREATE TABLE `" & TableName.Replace("`", "``") & "` ("
        For i As Integer = 9 To ResultTable.Columns.Count - 1
            Dim cl As DataColumn = ResultTable.Columns(i)
            Dim Dt As SchemaHelper.DataTypes = SchemaHelper.GetDataType(cl)
            Dim DtStr As String = ""
            Select Case Dt
                Case SchemaHelper.DataTypes.bit
                    DtStr = Vars.Inst.Vals.MySqlBit
                Case SchemaHelper.DataTypes.int
                    DtStr = Vars.Inst.Vals.MySqlInt
                Case SchemaHelper.DataTypes.float
                    DtStr = Vars.Inst.Vals.MySqlFloat
                Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                    DtStr = Vars.Inst.Vals.MySqlDate
                Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.textnounderscore
                    DtStr = Vars.Inst.Vals.MySqlText
                Case SchemaHelper.DataTypes.longtext
                    DtStr = Vars.Inst.Vals.MySqlLongText
                Case SchemaHelper.DataTypes.attachment
                    DtStr = Vars.Inst.Vals.MySqlBin
            End Select


            Dim ColumnName As String = SchemaHelper.GetColumnName(cl, True, "")
            If ColumnName <> "" Then
                CreateCmd = CreateCmd & "`" & ColumnName.Replace("`", "``") & "` " & DtStr & ","
            End If
        Next
        CreateCmd = CreateCmd.Substring(0, CreateCmd.Length - 1) & ")"

        If Vars.Inst.Vals.UnicodeMode Then
            CreateCmd = CreateCmd & " CHARACTER SET utf8;"
        Else
            CreateCmd = CreateCmd & ";"
        End If

        If Vars.Inst.Debug Then LogHelper.Log(CreateCmd, "MySQL Create", JobID, TraceEventType.Information)

        Dim SqlCreatecmd As New MySqlCommand(CreateCmd, cn)

        SqlCreatecmd.ExecuteNonQuery()

    End Sub

#End Region

#Region "Sql"

#Region "Sybase"
    ''' <summary>
    ''' Creates the table on Sybase ASE, wrapping names in square brackets exactly as given. The
    ''' Select Case below covers bit, int, float, both date kinds, both text kinds and longtext; any
    ''' other type leaves DtStr empty.
    ''' </summary>
    Public Shared Sub AseCreate(ByVal ResultTable As DataTable, ByVal cn As Sybase.Data.AseClient.AseConnection, TableName As String, ByVal NameColumns As Boolean, JobID As Guid)
        If TableName = "" Then Exit Sub

        Dim CreateCmd As String = "create table [" & TableName & "] ("

        For i As Integer = 9 To ResultTable.Columns.Count - 1
            Dim cl As DataColumn = ResultTable.Columns(i)

            Dim Dt As SchemaHelper.DataTypes = SchemaHelper.GetDataType(cl)

            Dim DtStr As String = ""
            Select Case Dt
                Case SchemaHelper.DataTypes.bit
                    DtStr = Vars.Inst.Vals.AseBit
                Case SchemaHelper.DataTypes.int
                    DtStr = Vars.Inst.Vals.AseInt
                Case SchemaHelper.DataTypes.float
                    DtStr = Vars.Inst.Vals.AseFloat
                Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                    DtStr = Vars.Inst.Vals.AseDate
                Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.textnounderscore
                    DtStr = Vars.Inst.Vals.AseText
                Case SchemaHelper.DataTypes.longtext
                    DtStr = Vars.Inst.Vals.AseLongText
            End Select

            Dim ColumnName As String = SchemaHelper.GetColumnName(cl, True, "")
            If ColumnName <> "" Then
                CreateCmd = CreateCmd & "[" & ColumnName & "] " & DtStr & ","
            End If
        Next

        CreateCmd = CreateCmd.Substring(0, CreateCmd.Length - 1) & ")"
        If Vars.Inst.Debug Then LogHelper.Log(CreateCmd, "ASE Create", JobID, TraceEventType.Information)


        Dim SqlCreatecmd As New Sybase.Data.AseClient.AseCommand(CreateCmd, cn)

        SqlCreatecmd.ExecuteNonQuery()
    End Sub

#End Region

#Region "SqlClient"
    ''' <summary>
    ''' Creates the table on SQL Server, doubling ']' in names and applying the configured command
    ''' timeout. For long text and binary columns, ExportType 5 selects the Sql2000LongText and
    ''' Sql2000Bin settings; any other value selects SqlLongText and SqlBin. SqlExecute calls this
    ''' with Job.ExportType when its first attempt hits the error it tests for.
    ''' </summary>
    Public Shared Sub SqlCreate(ByVal ResultTable As DataTable, ByVal cn As SqlConnection, ByVal TableName As String, ByVal NameColumns As Boolean, ExportType As Integer, JobID As Guid)
        If TableName = "" Then Exit Sub
        Dim CreateCmd As String = "CREATE TABLE [" & TableName.Replace("]", "]]") & "] ("

        For i As Integer = 9 To ResultTable.Columns.Count - 1
            Dim cl As DataColumn = ResultTable.Columns(i)

            Dim Dt As SchemaHelper.DataTypes = SchemaHelper.GetDataType(cl)

            Dim DtStr As String = ""
            Select Case Dt
                Case SchemaHelper.DataTypes.bit
                    DtStr = Vars.Inst.Vals.SqlBit
                Case SchemaHelper.DataTypes.int
                    DtStr = Vars.Inst.Vals.SqlInt
                Case SchemaHelper.DataTypes.float
                    DtStr = Vars.Inst.Vals.SqlFloat
                Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                    DtStr = Vars.Inst.Vals.SqlDate
                Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.textnounderscore
                    DtStr = Vars.Inst.Vals.SqlText
                Case SchemaHelper.DataTypes.longtext
                    If ExportType = 5 Then
                        DtStr = Vars.Inst.Vals.Sql2000LongText
                    Else
                        DtStr = Vars.Inst.Vals.SqlLongText
                    End If
                Case SchemaHelper.DataTypes.attachment
                    If ExportType = 5 Then
                        DtStr = Vars.Inst.Vals.Sql2000Bin
                    Else
                        DtStr = Vars.Inst.Vals.SqlBin
                    End If
            End Select

            Dim ColumnName As String = SchemaHelper.GetColumnName(cl, True, "")
            If ColumnName <> "" Then
                CreateCmd = CreateCmd & "[" & ColumnName.Replace("]", "]]") & "] " & DtStr & ","
            End If
        Next

        CreateCmd = CreateCmd.Substring(0, CreateCmd.Length - 1) & ")"
        If Vars.Inst.Debug Then LogHelper.Log(CreateCmd, "SQL Create", JobID, TraceEventType.Information)

        Dim SqlCreatecmd As New SqlCommand(CreateCmd, cn)
        If Vars.Inst.Vals.IsSqlCmdTimeoutSecondsNull = False Then SqlCreatecmd.CommandTimeout = Vars.Inst.Vals.SqlCmdTimeoutSeconds

        SqlCreatecmd.ExecuteNonQuery()
    End Sub

#End Region

#End Region

#Region "Access"
    ''' <summary>
    ''' Creates the table on Access over OLE DB, using bracket-wrapped names and the Access type
    ''' settings. An empty TableName returns without running anything, and provider errors propagate
    ''' to the caller.
    ''' </summary>
    Public Shared Sub AccessCreate(ByVal ResultTable As DataTable, ByVal cn As OleDbConnection, ByVal TableName As String, ByVal NameColumns As Boolean, JobID As Guid)
        If TableName = "" Then Exit Sub
        Dim CreateCmd As String = "CREATE TABLE [" & TableName & "] ("

        For i As Integer = 9 To ResultTable.Columns.Count - 1
            Dim cl As DataColumn = ResultTable.Columns(i)

            Dim Dt As SchemaHelper.DataTypes = SchemaHelper.GetDataType(cl)

            Dim DtStr As String = ""
            Select Case Dt
                Case SchemaHelper.DataTypes.bit
                    DtStr = Vars.Inst.Vals.AccessBit
                Case SchemaHelper.DataTypes.int
                    DtStr = Vars.Inst.Vals.AccessInt
                Case SchemaHelper.DataTypes.float
                    DtStr = Vars.Inst.Vals.AccessFloat
                Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                    DtStr = Vars.Inst.Vals.AccessDate
                Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.textnounderscore
                    DtStr = Vars.Inst.Vals.AccessText
                Case SchemaHelper.DataTypes.longtext
                    DtStr = Vars.Inst.Vals.AccessLongText
                Case SchemaHelper.DataTypes.attachment
                    DtStr = Vars.Inst.Vals.AccessBin
            End Select

            Dim ColumnName As String = SchemaHelper.GetColumnName(cl, True, "")
            If ColumnName <> "" Then
                CreateCmd = CreateCmd & "[" & ColumnName & "] " & DtStr & ","
            End If
        Next

        CreateCmd = CreateCmd.Substring(0, CreateCmd.Length - 1) & ")"

        If Vars.Inst.Debug Then LogHelper.Log(CreateCmd, "Access Create", JobID, TraceEventType.Information)

        Dim AccessCreatecmd As New OleDbCommand(CreateCmd, cn)

        AccessCreatecmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Builds the same statement as AccessCreate but runs it through IAccessAutomation.ExecuteSql.
    ''' A COMException with the ErrorCode tested below is replaced by an exception telling the user
    ''' to click Enable Content, keeping the COM error as the inner exception. Other COMExceptions
    ''' are rethrown.
    ''' </summary>
    Public Shared Sub AccessAutomationCreate(ByVal ResultTable As DataTable, ByVal cn As IAccessAutomation, ByVal TableName As String, ByVal NameColumns As Boolean, JobID As Guid)
        If TableName = "" Then Exit Sub
        Dim CreateCmd As String = "CREATE TABLE [" & TableName & "] ("

        For i As Integer = 9 To ResultTable.Columns.Count - 1
            Dim cl As DataColumn = ResultTable.Columns(i)

            Dim Dt As SchemaHelper.DataTypes = SchemaHelper.GetDataType(cl)

            Dim DtStr As String = ""
            Select Case Dt
                Case SchemaHelper.DataTypes.bit
                    DtStr = Vars.Inst.Vals.AccessBit
                Case SchemaHelper.DataTypes.int
                    DtStr = Vars.Inst.Vals.AccessInt
                Case SchemaHelper.DataTypes.float
                    DtStr = Vars.Inst.Vals.AccessFloat
                Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                    DtStr = Vars.Inst.Vals.AccessDate
                Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.textnounderscore
                    DtStr = Vars.Inst.Vals.AccessText
                Case SchemaHelper.DataTypes.longtext
                    DtStr = Vars.Inst.Vals.AccessLongText
                Case SchemaHelper.DataTypes.attachment
                    DtStr = Vars.Inst.Vals.AccessBin
            End Select

            Dim ColumnName As String = SchemaHelper.GetColumnName(cl, True, "")
            If ColumnName <> "" Then
                CreateCmd = CreateCmd & "[" & ColumnName & "] " & DtStr & ","
            End If
        Next

        CreateCmd = CreateCmd.Substring(0, CreateCmd.Length - 1) & ")"

        If Vars.Inst.Debug Then LogHelper.Log(CreateCmd, "Access Automation Create", JobID, TraceEventType.Information)

        Try
            cn.ExecuteSql(CreateCmd)
        Catch ex As COMException
            If ex.ErrorCode = -2146825787 Then
                Throw New Exception("Command canceled. You may need to click Enable Content in the database.", ex)
            Else
                Throw
            End If
        End Try

    End Sub

#End Region

#End Region

#Region "Actions"

#Region "Local Sql"

#Region "Oracle"
    ''' <summary>
    ''' Runs SqlStatement against Oracle one part at a time, binding parameters from dr and from the
    ''' job's ExportNulls and BlankDateValue. An empty statement returns at once. On the first
    ''' attempt, an OracleException matching the ErrorCode and Number below logs the error, creates
    ''' Job.TableName from dr.Table, and re-runs only the failing part. Every other failure is
    ''' wrapped in an ApplicationException that carries the printed command.
    ''' </summary>
    Public Shared Sub OracleExecute(ByVal cn As Oracle.DataAccess.Client.OracleConnection, ByVal SqlStatement As String, ByVal dr As DataRow, ByRef Job As JobDataSet.JobRow, Optional ByVal AttemptNumber As Integer = 0, Optional ByVal Result As JobResult = Nothing, Optional ByVal IsEdit As Boolean = False)
        If SqlStatement = "" Then
            If Vars.Inst.Debug Then LogHelper.Log("No SQL statement received.", "Oracle Excecute", Job.JobID, TraceEventType.Information)
            Exit Sub
        End If

        Dim OCommand As Oracle.DataAccess.Client.OracleCommand

        ' SplitStatement gets ';' as the separator and the single quote as the quote character.
        ' Parts that are blank after trimming are skipped, so a trailing semicolon does not run an
        ' empty command.
        For Each line As String In SqlHelper.SplitStatement(SqlStatement, ";"c, "'"c)
            If line.Trim = "" Then Continue For
            Try
                OCommand = New Oracle.DataAccess.Client.OracleCommand(line, cn)
                SqlHelper.OracleSetParameters(OCommand, dr, line, Job.ExportNulls, Job, Job.BlankDateValue, Result, IsEdit)
                OCommand.ExecuteNonQuery()
            Catch ex As Oracle.DataAccess.Client.OracleException
                If ex.ErrorCode = -2147467259 And ex.Number = 942 Then
                    ' The recursive call passes AttemptNumber 1, so the same error on the retry is
                    ' thrown instead of creating the table again. This limits the create-and-retry
                    ' to one level.
                    If AttemptNumber = 0 Then
                        LogHelper.Log(ex, "Oracle Execute", Job.JobID)
                        OracleCreate(dr.Table, cn, Job.TableName, Job.IncludeColumnHeaders, Job.JobID)
                        ' The retry gets only the failing part; once it succeeds, the loop
                        ' continues with the remaining parts.
                        OracleExecute(cn, line, dr, Job, 1, Result, IsEdit)
                    Else
                        Throw New ApplicationException(SqlHelper.PrintOracleCommand(OCommand, line) & vbNewLine & ex.Message)
                    End If
                Else
                    Throw New ApplicationException(My.Resources.General.OracleError & ": " & SqlHelper.PrintOracleCommand(OCommand, line), ex)
                End If
            Catch ex As Exception
                Throw New ApplicationException(My.Resources.General.OracleError & ": " & SqlHelper.PrintOracleCommand(OCommand, line), ex)
            End Try
        Next
    End Sub
#End Region

#Region "ODBC"
    ''' <summary>
    ''' Runs each non-blank part over ODBC with its own command, binding parameters through
    ''' SqlHelper.OdbcSetParameters. There is no create-and-retry path here: any failure is wrapped
    ''' in an ApplicationException with the printed command, and the remaining parts are not run.
    ''' </summary>
    Public Shared Sub OdbcExecute(ByVal cn As System.Data.Odbc.OdbcConnection, ByVal SqlStatement As String, ByVal dr As DataRow, ByRef Job As JobDataSet.JobRow, Optional ByVal AttemptNumber As Integer = 0, Optional ByVal Result As JobResult = Nothing, Optional ByVal IsEdit As Boolean = False)
        If SqlStatement = "" Then
            If Vars.Inst.Debug Then LogHelper.Log("No SQL statement received.", "ODBC Excecute", Job.JobID, TraceEventType.Information)
            Exit Sub
        End If

        Dim OdbcCommand As System.Data.Odbc.OdbcCommand

        For Each line As String In SqlHelper.SplitStatement(SqlStatement, ";"c, "'"c)
            If line.Trim = "" Then Continue For
            Try
                OdbcCommand = New System.Data.Odbc.OdbcCommand(line, cn)
                SqlHelper.OdbcSetParameters(OdbcCommand, dr, line, Job.ExportNulls, Job, Job.BlankDateValue, Result, IsEdit)
                OdbcCommand.ExecuteNonQuery()
            Catch ex As Exception
                Throw New ApplicationException(My.Resources.General.OdbcError & ": " & SqlHelper.PrintOdbcCommand(OdbcCommand, line), ex)
            End Try
        Next
    End Sub
#End Region

#Region "Sql"
    ''' <summary>
    ''' Runs the same per-part loop on SQL Server. Unlike in the Oracle and ODBC versions,
    ''' AttemptNumber, Result and IsEdit have no defaults, so callers must pass all three. Each part
    ''' gets the configured timeout before its parameters are bound.
    ''' </summary>
    Public Shared Sub SqlExecute(ByVal cn As SqlConnection, ByVal SqlStatement As String, ByVal dr As DataRow, ByRef Job As JobDataSet.JobRow, ByVal AttemptNumber As Integer, ByVal Result As JobResult, ByVal IsEdit As Boolean)
        If SqlStatement = "" Then
            If Vars.Inst.Debug Then LogHelper.Log("No SQL statement received.", "Sql Excecute", Job.JobID, TraceEventType.Information)
            Exit Sub
        End If

        Dim SqlCommand As SqlCommand

        For Each line As String In SqlHelper.SplitStatement(SqlStatement, ";"c, "'"c)
            If line.Trim = "" Then Continue For
            Try
                SqlCommand = New SqlCommand(line, cn)
                If Vars.Inst.Vals.IsSqlCmdTimeoutSecondsNull = False Then SqlCommand.CommandTimeout = Vars.Inst.Vals.SqlCmdTimeoutSeconds
                SqlHelper.SqlSetParameters(SqlCommand, dr, line, Job.ExportNulls, Job, Job.BlankDateValue, Result, IsEdit)
                SqlCommand.ExecuteNonQuery()
            Catch ex As SqlException
                ' Number 208 with this ErrorCode on the first attempt triggers the
                ' create-and-retry. The error is logged, Job.TableName is created from dr.Table
                ' using Job.ExportType, and this part is re-run once with AttemptNumber 1.
                If ex.ErrorCode = -2146232060 And ex.Number = 208 Then
                    If AttemptNumber = 0 Then
                        LogHelper.Log(ex, "Sql Execute", Job.JobID)
                        SqlCreate(dr.Table, cn, Job.TableName, Job.IncludeColumnHeaders, Job.ExportType, Job.JobID)
                        SqlExecute(cn, line, dr, Job, 1, Result, IsEdit)
                    Else
                        Throw New ApplicationException(SqlHelper.PrintSqlCommand(SqlCommand, line) & vbNewLine & ex.Message)
                    End If
                ElseIf ex.ErrorCode = -2146232060 And ex.Number = 8152 Then
                    Throw New ApplicationException(My.Resources.General.SqlError & ": " & String.Format(My.Resources.General.ColumnsError, SqlHelper.PrintSqlCommand(SqlCommand, line)), ex)
                ElseIf ex.ErrorCode = -2146232060 And ex.Number = 207 Then
                    Throw New ApplicationException(My.Resources.General.SqlError & ": " & String.Format(My.Resources.General.SchemaError, SqlHelper.PrintSqlCommand(SqlCommand, line)), ex)
                Else
                    Throw New ApplicationException(My.Resources.General.SqlError & ": " & SqlHelper.PrintSqlCommand(SqlCommand, line), ex)
                End If
            Catch ex As Exception
                Throw New ApplicationException(My.Resources.General.SqlError & ": " & SqlHelper.PrintSqlCommand(SqlCommand, line), ex)
            End Try
        Next
    End Sub
#End Region

#End Region

#End Region
End Class
