' Writes one data row to a target database or service. It does this either by running job-supplied
' SQL text against MySQL, Sybase ASE, Access (OleDb or automation), Salesforce or a method
' connection, or by building an INSERT from the row's columns for Oracle, MySQL or ASE. The
' Execute methods split the text into statements, bind each one to the row and run them in order.
' The Insert methods skip the first nine columns, quote names per dialect, and render values as
' literals or parameters. Most paths answer one specific provider error by calling the matching
' Create method and retrying once with AttemptNumber set to 1. Most other failures are rethrown as
' ApplicationException carrying the command text.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports PELTANIX.DalreVex
Imports dalreVex.Sync.ConnectionInfo
Imports dalreVex.Sync.Fleetmatics
Imports dalreVex.Sync.Model.JobDataSet
Imports dalreVex.Sync.NetworkFleet
Imports dalreVex.Sync.Shared.My.Resources
Imports dalreVex.Sync.Utilities
Imports KBCsv
Imports MySql.Data.MySqlClient
Imports Oracle.DataAccess.Client
Imports Sybase.Data.AseClient

Partial Public Class OutLocal
    ''' <summary>
    ''' Runs each statement of SqlStatement as its own MySqlCommand, with parameters filled from dr
    ''' by SqlHelper.MySqlSetParameters. The first failure stops the remaining statements.
    ''' AttemptNumber 0 permits one create-table-and-retry for a failing statement; a value of 1
    ''' forbids it.
    ''' </summary>
    Public Shared Sub MySqlExecute(cn As MySqlConnection, SqlStatement As String, dr As DataRow, Job As JobRow, AttemptNumber As Integer, Result As JobResult, IsEdit As Boolean)
        ' Declared outside the Try so the Catch blocks can print the command that was being run.
        Dim dc As MySqlCommand
        If SqlStatement <> "" Then
            ' Split on semicolons with the single quote passed as the quote character; blank
            ' pieces are skipped by the check below.
            For Each statement As String In SqlHelper.SplitStatement(SqlStatement, ";"c, "'"c)
                If statement.Trim() <> "" Then
                    Try
                        dc = New MySqlCommand(statement, cn)
                        ' Parameters are bound for each piece separately, from the piece's own
                        ' text together with the row, the job's null and blank-date settings,
                        ' Result and IsEdit.
                        SqlHelper.MySqlSetParameters(dc, dr, statement, Job.ExportNulls, Job, Job.BlankDateValue, Result, IsEdit)
                        dc.ExecuteNonQuery()
                    Catch ex As MySqlException
                        ' An ApplicationException thrown from this Catch is not caught by the
                        ' general Catch further down, because catch blocks of one Try never handle
                        ' each other's throws; it leaves the method directly.
                        If ex.ErrorCode = -2147467259 And ex.Number = 1406 Then
                            Throw New ApplicationException(General.MySqlError & ": " & String.Format(General.ColumnsError, SqlHelper.PrintMySqlCommand(dc, statement)), ex)
                        ElseIf ex.ErrorCode = -2147467259 And ex.Number = 1146 Then
                            ' Only the first attempt may repair. The table is created from dr's
                            ' DataTable and just this one statement is run again with
                            ' AttemptNumber 1. A second identical failure is therefore thrown
                            ' instead of looping, and after a successful retry the loop goes on
                            ' with the next statement.
                            If AttemptNumber = 0 Then
                                LogHelper.Log(ex, "MySql Execute", Job.JobID)
                                MySqlCreate(dr.Table, cn, Job.TableName, Job.IncludeColumnHeaders, Job.JobID)
                                MySqlExecute(cn, statement, dr, Job, 1, Result, IsEdit)
                            Else
                                Throw New ApplicationException(SqlHelper.PrintMySqlCommand(dc, statement) & vbCrLf & ex.Message)
                            End If
                        ElseIf ex.ErrorCode = 1234 And ex.Number = 1054 Then
                            Throw New ApplicationException(General.MySqlError & ": " & String.Format(General.SchemaError, SqlHelper.PrintMySqlCommand(dc, statement)), ex)
                        Else
                            Throw New ApplicationException(General.MySqlError & ": " & SqlHelper.PrintMySqlCommand(dc, statement), ex)
                        End If
                    Catch ex As Exception
                        ' Any non-MySQL exception raised while building, binding or executing the
                        ' command is wrapped with the generic MySQL error text.
                        Throw New ApplicationException(General.MySqlError & ": " & SqlHelper.PrintMySqlCommand(dc, statement), ex)
                    End Try
                End If
            Next
        Else
            ' Empty text is not an error: nothing runs, and it is logged only when Vars.Inst.Debug
            ' is set.
            If Vars.Inst.Debug Then LogHelper.Log("No SQL statement received.", "MySql Excecute", Job.JobID, TraceEventType.Information)
        End If
    End Sub
    ''' <summary>
    ''' Same flow as MySqlExecute for Sybase ASE, except that errors are told apart by message text.
    ''' The optional parameters let callers omit the attempt, result and edit flag, which default to
    ''' 0, Nothing and False.
    ''' </summary>
    Public Shared Sub AseExecute(cn As AseConnection, SqlStatement As String, dr As DataRow, ByRef Job As JobRow, Optional AttemptNumber As Integer = 0, Optional Result As JobResult = Nothing, Optional IsEdit As Boolean = False)
        Dim dc As AseCommand
        If SqlStatement <> "" Then
            For Each statement As String In SqlHelper.SplitStatement(SqlStatement, ";"c, "'"c)
                If statement.Trim() <> "" Then
                    Try
                        dc = New AseCommand(statement, cn)
                        SqlHelper.AseSetParameters(dc, dr, statement, Job.ExportNulls, Job, Job.BlankDateValue, Result, IsEdit)
                        dc.ExecuteNonQuery()
                    Catch ex As AseException
                        ' Any AseException whose message contains "not found" leads to AseCreate
                        ' and one retry. The retry receives the full SqlStatement, so it splits
                        ' and runs every piece again under AttemptNumber 1.
                        If ex.Message.Contains("not found") Then
                            If AttemptNumber = 0 Then
                                LogHelper.Log(ex, "Ase Execute", Job.JobID)
                                AseCreate(dr.Table, cn, Job.TableName, Job.IncludeColumnHeaders, Job.JobID)
                                AseExecute(cn, SqlStatement, dr, Job, 1, Result, IsEdit)
                            Else
                                Throw New ApplicationException(SqlHelper.PrintAseCommand(dc, statement) & vbCrLf & ex.Message)
                            End If
                        ElseIf ex.Message.Contains("Invalid column name") Then
                            Throw New ApplicationException(General.AseError & ": " & String.Format(General.SchemaError, SqlHelper.PrintAseCommand(dc, statement)), ex)
                        Else
                            Throw New ApplicationException(General.AseError & ": " & SqlHelper.PrintAseCommand(dc, statement), ex)
                        End If
                    Catch ex As Exception
                        Throw New ApplicationException(General.AseError & ": " & SqlHelper.PrintAseCommand(dc, statement), ex)
                    End Try
                End If
            Next
        Else
            If Vars.Inst.Debug Then LogHelper.Log("No SQL statement received.", "ASE Excecute", Job.JobID, TraceEventType.Information)
        End If
    End Sub
    ''' <summary>
    ''' Runs each statement through a CustomSqlCommandSF built from the statement, connection and
    ''' job. There is no create-and-retry path, and every failure is wrapped with the Salesforce
    ''' error text.
    ''' </summary>
    Public Shared Sub SalesforceExecute(cn As ConnectionSF, SqlStatement As String, dr As DataRow, ByRef Job As JobRow, Result As JobResult, IsEdit As Boolean)
        Dim dc As CustomSqlCommandSF
        If SqlStatement <> "" Then
            For Each statement As String In SqlHelper.SplitStatement(SqlStatement, ";"c, "'"c)
                If statement.Trim() <> "" Then
                    Try
                        dc = New CustomSqlCommandSF(statement, cn, Job)
                        ' The command binds its own values from the row, including
                        ' Job.AttachmentBytes, instead of going through SqlHelper.
                        dc.SetParameters(dr, Job.ExportNulls, Result, IsEdit, Job.AttachmentBytes)
                        dc.ExecuteNonQuery()
                    Catch ex As Exception
                        ' dc is Nothing when the constructor fails before any command was
                        ' assigned, so only the bare error text is used then; otherwise the
                        ' command's ToString supplies the detail.
                        If dc IsNot Nothing Then
                            Throw New ApplicationException(General.SalesforceError & ": " & dc.ToString(), ex)
                        Else
                            Throw New ApplicationException(General.SalesforceError, ex)
                        End If
                    End Try
                End If
            Next
        Else
            If Vars.Inst.Debug Then LogHelper.Log("No SQL statement received.", "Salesforce Excecute", Job.JobID, TraceEventType.Information)
        End If
    End Sub
    ''' <summary>
    ''' Counterpart of SalesforceExecute for a ConnectionMethod target, using CustomSqlCommandMethod
    ''' with the same per-statement binding and error wrapping.
    ''' </summary>
    Public Shared Sub MethodExecute(cn As ConnectionMethod, SqlStatement As String, dr As DataRow, ByRef Job As JobRow, Result As JobResult, IsEdit As Boolean)
        Dim dc As CustomSqlCommandMethod
        If SqlStatement <> "" Then
            For Each statement As String In SqlHelper.SplitStatement(SqlStatement, ";"c, "'"c)
                If statement.Trim() <> "" Then
                    Try
                        dc = New CustomSqlCommandMethod(statement, cn, Job)
                        dc.SetParameters(dr, Job.ExportNulls, Result, IsEdit, Job.AttachmentBytes)
                        dc.ExecuteNonQuery()
                    Catch ex As Exception
                        If dc IsNot Nothing Then
                            Throw New ApplicationException(General.MethodError & ": " & dc.ToString(), ex)
                        Else
                            Throw New ApplicationException(General.MethodError, ex)
                        End If
                    End Try
                End If
            Next
        Else
            If Vars.Inst.Debug Then LogHelper.Log("No SQL statement received.", "Method Excecute", Job.JobID, TraceEventType.Information)
        End If
    End Sub
    ''' <summary>
    ''' Prepares each statement as finished SQL text with SqlHelper.AccessAutomationPrepareStatement
    ''' from the row and job settings, because ExecuteSql receives only that string. No IsEdit flag
    ''' is passed on this path.
    ''' </summary>
    Public Shared Sub AccessAutomationExecute(cn As Interfaces.IAccessAutomation, SqlStatement As String, dr As DataRow, Job As JobRow, AttemptNumber As Integer, Result As JobResult)
        Dim dc As String
        If SqlStatement <> "" Then
            ' Starting from an empty string keeps the error messages below well-formed even if
            ' preparing the first statement throws.
            dc = ""
            For Each statement As String In SqlHelper.SplitStatement(SqlStatement, ";"c, "'"c)
                If statement.Trim() <> "" Then
                    Try
                        dc = SqlHelper.AccessAutomationPrepareStatement(dr, statement, Job.ExportNulls, Job, Job.BlankDateValue, Result)
                        cn.ExecuteSql(dc)
                    Catch ex As COMException
                        ' This COM ErrorCode triggers the create-and-retry. The log entry records
                        ' the prepared text and the code at Information level rather than as an
                        ' error.
                        If ex.ErrorCode = -2146825096 Then
                            If AttemptNumber = 0 Then
                                LogHelper.Log(dc & " " & ex.ErrorCode & " " & ex.Message, "Access Automation Execute", Job.JobID, TraceEventType.Information)
                                AccessAutomationCreate(dr.Table, cn, Job.TableName, Job.IncludeColumnHeaders, Job.JobID)
                                AccessAutomationExecute(cn, statement, dr, Job, 1, Result)
                            Else
                                Throw New ApplicationException(String.Format(General.ErrorAccessAutomation, dc), ex)
                            End If
                        ElseIf ex.ErrorCode = -2146825787 Then
                            ' This is raised as a plain Exception, not an ApplicationException, so
                            ' callers that only catch ApplicationException will not see it.
                            Throw New Exception("Command canceled. You may need to click Enable Content in the database.", ex)
                        Else
                            Throw New ApplicationException(String.Format(General.ErrorAccessAutomation, dc), ex)
                        End If
                    Catch ex As Exception
                        Throw New ApplicationException(String.Format(General.ErrorAccessAutomation, dc), ex)
                    End Try
                End If
            Next
        Else
            If Vars.Inst.Debug Then LogHelper.Log("No SQL statement received.", "Access Automation Excecute", Job.JobID, TraceEventType.Information)
        End If
    End Sub
    ''' <summary>
    ''' OleDb variant for Access that distinguishes three OleDbException ErrorCodes. One creates the
    ''' table and retries the single piece once, one produces the ColumnsError message, and one
    ''' produces the SchemaError message.
    ''' </summary>
    Public Shared Sub AccessExecute(cn As OleDbConnection, SqlStatement As String, dr As DataRow, ByRef Job As JobRow, AttemptNumber As Integer, Result As JobResult, IsEdit As Boolean)
        Dim dc As OleDbCommand
        If SqlStatement <> "" Then
            For Each statement As String In SqlHelper.SplitStatement(SqlStatement, ";"c, "'"c)
                If statement.Trim() <> "" Then
                    Try
                        dc = New OleDbCommand(statement, cn)
                        SqlHelper.AccessSetParameters(dc, dr, statement, Job.ExportNulls, Job, Job.BlankDateValue, Result, IsEdit)
                        dc.ExecuteNonQuery()
                    Catch ex As OleDbException
                        If ex.ErrorCode = -2147217865 Then
                            If AttemptNumber = 0 Then
                                LogHelper.Log(ex, "Access Execute", Job.JobID)
                                AccessCreate(dr.Table, cn, Job.TableName, Job.IncludeColumnHeaders, Job.JobID)
                                AccessExecute(cn, statement, dr, Job, 1, Result, IsEdit)
                            Else
                                Throw New ApplicationException(General.AccessError & ": " & SqlHelper.PrintAccessCommand(dc, statement), ex)
                            End If
                        ElseIf ex.ErrorCode = -2147217833 Then
                            Throw New ApplicationException(General.AccessError & ": " & String.Format(General.ColumnsError, SqlHelper.PrintAccessCommand(dc, statement)), ex)
                        ElseIf ex.ErrorCode = -2147217900 Then
                            Throw New ApplicationException(General.AccessError & ": " & String.Format(General.SchemaError, SqlHelper.PrintAccessCommand(dc, statement)), ex)
                        Else
                            Throw New ApplicationException(General.AccessError & ": " & SqlHelper.PrintAccessCommand(dc, statement), ex)
                        End If
                    Catch ex As Exception
                        Throw New ApplicationException(General.AccessError & ": " & SqlHelper.PrintAccessCommand(dc, statement), ex)
                    End Try
                End If
            Next
        Else
            If Vars.Inst.Debug Then LogHelper.Log("No SQL statement received.", "Access Excecute", Job.JobID, TraceEventType.Information)
        End If
    End Sub
    ''' <summary>
    ''' Builds one literal INSERT ... VALUES statement for dr without bind parameters. Column names
    ''' come from ResultTable while value types come from dr.Table, so both must have the same
    ''' columns in the same order for names and values to line up.
    ''' </summary>
    Public Shared Sub OracleInsert(ResultTable As DataTable, dr As DataRow,
                                    cn As OracleConnection,
                                    TableName As String,
                                    NameColumns As Boolean,
                                    Optional AttemptNumber As Integer = 0,
                                    Optional ExportNulls As Boolean = False,
                                    Optional JobID As Guid = Nothing)
        Dim sql As String = "INSERT INTO " & TableName & " ("
        Dim sqlParams As String = "VALUES ("
        ' Here OPENSQUARE is a double quote, Chr(34), which wraps column names; CLOSESQUARE is a
        ' single quote that wraps values.
        Dim OPENSQUARE As String = Chr(34)
        Dim OPENSQUAREF As String = Chr(34) & ","
        Dim CLOSESQUARE As String = "'"
        Dim CLOSESQUAREF As String = "',"
        Try
            ' The first nine columns are skipped in both loops, so only index 9 and up are
            ' written, and at least one such column must exist for the list to be valid.
            For i As Integer = 9 To ResultTable.Columns.Count - 1
                Dim col As DataColumn = ResultTable.Columns(i)
                ' With NameColumns, a non-empty "CN" extended property is used as the name
                ' unchanged. Otherwise the name is "C" plus ColumnName; for example, column "4"
                ' becomes "C4" in double quotes.
                If NameColumns Then
                    If col.ExtendedProperties("CN") = "" Then
                        sql &= OPENSQUARE & "C" & col.ColumnName & OPENSQUAREF
                    Else
                        sql &= OPENSQUARE & col.ExtendedProperties("CN") & OPENSQUAREF
                    End If
                Else
                    sql &= OPENSQUARE & "C" & col.ColumnName & OPENSQUAREF
                End If
            Next
            ' Cuts the comma after the last name and closes the list, so ("C9","C10", becomes
            ' ("C9","C10").
            sql = sql.Substring(0, sql.Length - 1) & ")"
            For i As Integer = 9 To dr.ItemArray.Count - 1
                ' With ExportNulls an empty value becomes NULL. Without it the value goes through
                ' the type switch, so an empty bit becomes 0 and empty text becomes ''.
                If ExportNulls And dr(i) = "" Then
                    sqlParams &= "NULL,"
                Else
                    ' The "T" extended property chooses how the value is written as a literal.
                    Select Case dr.Table.Columns(i).ExtendedProperties("T")
                        Case SchemaHelper.DataTypes.bit
                            sqlParams &= If(dr(i) = "", "0,", BitLiteral(dr(i)) & ",")
                        Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                            Dim d As Date = dr(i)
                            ' The .NET format pattern and the to_date mask describe the same field
                            ' order, so to_date reads back exactly the text produced here.
                            sqlParams &= "to_date(" & CLOSESQUARE & d.ToString("yyyy/MM/dd HH:mm:ss") & CLOSESQUAREF & "'yyyy/mm/dd hh24:mi:ss'),"
                        Case Else
                            ' Other values are quoted with each single quote doubled; it's becomes
                            ' 'it''s'.
                            sqlParams &= CLOSESQUARE & dr(i).ToString().Replace(CLOSESQUARE, CLOSESQUARE & CLOSESQUARE) & CLOSESQUAREF
                    End Select
                End If
            Next
            sqlParams = sqlParams.Substring(0, sqlParams.Length - 1) & ")"
            If Vars.Inst.Debug Then LogHelper.Log(sql & " " & sqlParams, "Oracle Insert", JobID, TraceEventType.Information)
            Dim dc As New OracleCommand(sql & " " & sqlParams, cn)
            dc.ExecuteNonQuery()
        Catch ex As OracleException
            ' Only this ErrorCode and Number pair leads to OracleCreate and one retry with
            ' AttemptNumber 1. Any other Oracle error, or the same one on the retry, is wrapped
            ' together with the full statement text.
            If ex.ErrorCode = -2147467259 And ex.Number = 942 Then
                If AttemptNumber = 0 Then
                    OracleCreate(ResultTable, cn, TableName, NameColumns, JobID)
                    OracleInsert(ResultTable, dr, cn, TableName, NameColumns, 1, ExportNulls, JobID)
                Else
                    Throw New ApplicationException("Oracle Insert: " & sql & " " & sqlParams, ex)
                End If
            Else
                Throw New ApplicationException("Oracle Insert: " & sql & " " & sqlParams, ex)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Builds INSERT INTO ... SELECT, with bound parameters for dates and other values while bits
    ''' and NULLs are written inline. Unlike the Oracle and ASE versions, every argument here is
    ''' required.
    ''' </summary>
    Public Shared Sub MySqlInsert(ResultTable As DataTable, dr As DataRow,
                                    cn As MySqlConnection,
                                    TableName As String,
                                    NameColumns As Boolean,
                                    AttemptNumber As Integer,
                                    ExportNulls As Boolean,
                                    JobID As Guid)
        Dim sql As String = "INSERT INTO " & TableName & " ("
        Dim sqlParams As String = "SELECT "
        Dim OPENSQUARE As String = "`"
        Dim OPENSQUAREF As String = "`,"
        Dim CLOSESQUARE As String = "'"
        Dim CLOSESQUAREF As String = "',"
        Try
            ' The command is created first so parameters can be added while the value list is
            ' built; its text and connection are set only after the list is done.
            Dim dc As MySqlCommand = New MySqlCommand()
            For i As Integer = 9 To ResultTable.Columns.Count - 1
                Dim col As DataColumn = ResultTable.Columns(i)
                If NameColumns Then
                    If col.ExtendedProperties("CN") = "" Then
                        ' Names are quoted with backticks, and no "C" prefix is added, unlike
                        ' OracleInsert.
                        sql &= OPENSQUARE & col.ColumnName & OPENSQUAREF
                    Else
                        sql &= OPENSQUARE & col.ExtendedProperties("CN") & OPENSQUAREF
                    End If
                Else
                    sql &= OPENSQUARE & col.ColumnName & OPENSQUAREF
                End If
            Next
            sql = sql.Substring(0, sql.Length - 1) & ")"
            For i As Integer = 9 To dr.ItemArray.Count - 1
                If ExportNulls And dr(i) = "" Then
                    sqlParams &= "NULL,"
                Else
                    Select Case dr.Table.Columns(i).ExtendedProperties("T")
                        Case SchemaHelper.DataTypes.bit
                            sqlParams &= If(dr(i) = "", "0,", BitLiteral(dr(i)) & ",")
                        Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                            Dim d As Date = dr(i)
                            ' Each parameter is named after its column index, so column 9 becomes
                            ' @p9 and names stay unique within the statement. Dates are sent as
                            ' strings in yyyy-MM-dd HH:mm:ss form.
                            dc.Parameters.AddWithValue("@p" & i, d.ToString("yyyy-MM-dd HH:mm:ss"))
                            sqlParams &= "@p" & i & ","
                        Case Else
                            dc.Parameters.AddWithValue("@p" & i, dr(i).ToString())
                            sqlParams &= "@p" & i & ","
                    End Select
                End If
            Next
            ' Only the trailing comma is removed, since a SELECT list takes no closing
            ' parenthesis.
            sqlParams = sqlParams.Substring(0, sqlParams.Length - 1)
            ' The logged text shows the @p placeholders, not the bound values.
            If Vars.Inst.Debug Then LogHelper.Log(sql & " " & sqlParams, "MySQL Insert", JobID, TraceEventType.Information)
            dc.CommandText = sql & " " & sqlParams
            dc.Connection = cn
            dc.ExecuteNonQuery()
        Catch ex As MySqlException
            ' Uses the same error numbers as MySqlExecute, but the table name and the built SQL
            ' are passed to the format strings. The retry rebuilds the whole statement and its
            ' parameters from scratch.
            If ex.ErrorCode = -2147467259 And ex.Number = 1406 Then
                Throw New ApplicationException(General.MySqlError & ": " & String.Format(General.ColumnsError, TableName, sql & " " & sqlParams), ex)
            ElseIf ex.ErrorCode = -2147467259 And ex.Number = 1146 Then
                If AttemptNumber = 0 Then
                    MySqlCreate(ResultTable, cn, TableName, NameColumns, JobID)
                    MySqlInsert(ResultTable, dr, cn, TableName, NameColumns, 1, ExportNulls, JobID)
                Else
                    Throw New ApplicationException(sql & " " & sqlParams & vbCrLf & ex.Message)
                End If
            ElseIf ex.ErrorCode = 1234 And ex.Number = 1054 Then
                Throw New ApplicationException(General.MySqlError & ": " & String.Format(General.SchemaError, TableName, sql & " " & sqlParams), ex)
            Else
                Throw New ApplicationException(General.MySqlError & ": " & sql & " " & sqlParams, ex)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Builds a literal Sybase insert with bracket-quoted names. It handles int and float columns
    ''' separately, and it catches only AseException without trying to create the table.
    ''' </summary>
    Public Shared Sub AseInsert(ResultTable As DataTable, dr As DataRow,
                                  cn As AseConnection,
                                  TableName As String,
                                  NameColumns As Boolean,
                                  Optional AttemptNumber As Integer = 0,
                                  Optional ExportNulls As Boolean = False,
                                  Optional JobID As Guid = Nothing)
        Dim sql As String = "insert " & TableName & " ("
        Dim sqlParams As String = "values ("
        Dim OPENSQUARE As String = "["
        Dim OPENSQUAREF As String = "],"
        Dim CLOSESQUARE As String = "'"
        Dim CLOSESQUAREF As String = "',"
        Try
            For i As Integer = 9 To ResultTable.Columns.Count - 1
                Dim col As DataColumn = ResultTable.Columns(i)
                If NameColumns Then
                    If col.ExtendedProperties("CN") = "" Then
                        sql &= OPENSQUARE & col.ColumnName & OPENSQUAREF
                    Else
                        sql &= OPENSQUARE & col.ExtendedProperties("CN") & OPENSQUAREF
                    End If
                Else
                    sql &= OPENSQUARE & col.ColumnName & OPENSQUAREF
                End If
            Next
            sql = sql.Substring(0, sql.Length - 1) & ")"
            For i As Integer = 9 To dr.ItemArray.Count - 1
                If ExportNulls And dr(i) = "" Then
                    sqlParams &= "null,"
                Else
                    Select Case dr.Table.Columns(i).ExtendedProperties("T")
                        Case SchemaHelper.DataTypes.bit
                            ' Only text that Boolean.TryParse reads as True gives 1; empty text,
                            ' False and anything else, including numeric text such as 1, give 0.
                            If dr(i) = "" Then
                                sqlParams &= "0,"
                            Else
                                Dim Result As Boolean
                                If Boolean.TryParse(dr(i), Result) AndAlso Result Then
                                    sqlParams &= "1,"
                                Else
                                    sqlParams &= "0,"
                                End If
                            End If
                        ' Integers and floats are parsed with TryParse and written without quotes.
                        Case SchemaHelper.DataTypes.int
                            Dim IResult As Integer
                            If Integer.TryParse(dr(i), IResult) Then
                                sqlParams &= IResult & ","
                            Else
                                sqlParams &= ","
                            End If
                        Case SchemaHelper.DataTypes.float
                            Dim dResult As Decimal
                            If Decimal.TryParse(dr(i), dResult) Then
                                sqlParams &= dResult & ","
                            Else
                                sqlParams &= ","
                            End If
                        Case Else
                            sqlParams &= CLOSESQUARE & dr(i).ToString().Replace(CLOSESQUARE, CLOSESQUARE & CLOSESQUARE) & CLOSESQUAREF
                    End Select
                End If
            Next
            sqlParams = sqlParams.Substring(0, sqlParams.Length - 1) & ")"
            If Vars.Inst.Debug Then LogHelper.Log(sql & " " & sqlParams, "ASE Insert", JobID, TraceEventType.Information)
            Dim dc As New AseCommand(sql & " " & sqlParams, cn)
            dc.ExecuteNonQuery()
        Catch ex As AseException
            ' Only AseException is wrapped here; any other exception propagates unchanged.
            Throw New ApplicationException(General.AseError & ": " & sql & " " & sqlParams, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Turns a value into a bit literal. Boolean text gives 1 or 0, any number parsed with the
    ''' invariant culture is returned in invariant form, and anything else gives 0. For example, "
    ''' true " gives 1, "1,000" gives 1000 because NumberStyles.Number allows thousands separators,
    ''' and "yes" gives 0.
    ''' </summary>
    Private Shared Function BitLiteral(value As Object) As String
        ' Trimming lets padded text such as " False " parse as a Boolean.
        Dim text As String = value.ToString().Trim()
        Dim b As Boolean
        If Boolean.TryParse(text, b) Then Return If(b, "1", "0")
        Dim n As Decimal
        If Decimal.TryParse(text, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, n) Then
            Return n.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "0"
    End Function

End Class
