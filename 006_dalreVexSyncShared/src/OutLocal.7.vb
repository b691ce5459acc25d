' Writes result rows into SQL Server and Access tables, reads column layouts from several database
' providers, and splits a result table into groups by a key column. Each insert routine builds a
' parameterized INSERT ... SELECT from column 9 onward, adding one parameter per value through
' AddSqlValue or AddAccessValue. When the insert fails because the target table is missing, it
' calls the matching create routine and retries once with AttemptNumber raised. Each GetFields
' function runs a schema-only SELECT, loads the column metadata into a DataTable and passes it to
' GetFieldList, which maps .NET column types to SchemaHelper data types and template item types.
' SplitResultTableByCustomerOrVendor picks a key column from the job's export type and delegates
' to SplitResultTable.
Imports Newtonsoft.Json.Linq
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.SharedConstants
Imports MySql.Data.MySqlClient
Imports Oracle.DataAccess.Client
Imports Sybase.Data.AseClient
Imports dalreVex.Sync.Utilities

Partial Public Class OutLocal

#Region "SQL Server"

    Shared Sub SqlInsert(ByVal ResultTable As DataTable, ByVal dr As DataRow, ByVal cn As SqlConnection, ByVal TableName As String, ByVal NameColumns As Boolean, ByVal ExportType As Integer, ByVal AttemptNumber As Integer, ByVal ExportNulls As Boolean, JobID As Guid)
        Dim sqlString, valueString As String
        sqlString = "INSERT INTO " & TableName & " ("
        valueString = "SELECT "
        Dim cb, ce As String
        cb = "["
        ce = "],"
        'sqlServer 2005 seems to support unicode natively, just flagging that the values are unicode
        Dim valueType As SqlDbType = SqlDbType.VarChar
        If Vars.Inst.Vals.UnicodeMode Then
            valueType = SqlDbType.NVarChar
        End If
        Try
            Dim ocmd As New SqlCommand()
            ocmd.Connection = cn

            For ColumnNum As Integer = 9 To ResultTable.Columns.Count - 1

                Dim column As DataColumn = ResultTable.Columns(ColumnNum)

                If (NameColumns) Then
                    If (column.ExtendedProperties("CN") = "") Then
                        ' Doubling the closing bracket keeps the name inside its quotes, so a name
                        ' such as a]b becomes [a]]b] instead of ending the identifier early.
                        sqlString = sqlString & cb & column.ColumnName.Replace("]", "]]") & ce
                    Else
                        sqlString = sqlString & cb & CStr(column.ExtendedProperties("CN")).Replace("]", "]]") & ce
                    End If
                Else
                    sqlString = sqlString & cb & column.ColumnName.Replace("]", "]]") & ce
                End If
            Next
            ' Drops the trailing comma and closes the list, turning "INSERT INTO T ([A],[B]," into
            ' "INSERT INTO T ([A],[B])".
            sqlString = sqlString.Substring(0, sqlString.Length - 1) & ")"

            ' need all of the values to go in here
            For ColumnNum As Integer = 9 To dr.ItemArray.Count - 1
                'What is the best way to ensure that data gets through in the right column/column type?
                If ExportNulls = True And dr.Item(ColumnNum) = "" Then
                    ' A literal NULL adds no parameter, and AddSqlValue names parameters from the
                    ' current count, so numbering stays contiguous, for example @p0, NULL, @p1.
                    valueString &= "NULL,"
                Else
                    Dim dt As Object = dr.Table.Columns(ColumnNum).ExtendedProperties("T")
                    ' For bit and float columns, an empty cell becomes a literal 0 when
                    ' ExportNulls is off, rather than an empty string parameter.
                    If dt = SchemaHelper.DataTypes.bit Then
                        If dr.Item(ColumnNum) = "" Then
                            valueString &= "0,"
                        Else
                            valueString = valueString & AddSqlValue(ocmd, dr.Item(ColumnNum).ToString, valueType) & ","
                        End If
                    ElseIf dt = SchemaHelper.DataTypes.float Then
                        If dr.Item(ColumnNum) = "" Then
                            valueString &= "0,"
                        Else
                            valueString = valueString & AddSqlValue(ocmd, dr.Item(ColumnNum).ToString, valueType) & ","
                        End If
                    Else
                        'handle strings
                        valueString = valueString & AddSqlValue(ocmd, dr.Item(ColumnNum).ToString, valueType) & ","
                    End If
                End If
            Next

            ' Removes the trailing comma left by the value loop, so "SELECT @p0,@p1," becomes
            ' "SELECT @p0,@p1".
            valueString = valueString.Substring(0, valueString.Length - 1)

            If Vars.Inst.Debug Then LogHelper.Log(sqlString & " " & valueString, "SQL Insert", JobID, TraceEventType.Information)
            ocmd.CommandText = sqlString & " " & valueString
            If Not Vars.Inst.Vals.IsSqlCmdTimeoutSecondsNull() Then ocmd.CommandTimeout = Vars.Inst.Vals.SqlCmdTimeoutSeconds
            ocmd.ExecuteNonQuery()
        Catch sqlEx As SqlException
            ' This is the error this method answers by creating the table. On the first attempt it
            ' calls SqlCreate and re-enters with AttemptNumber 1. If the same error occurs again,
            ' the full statement text is raised in an ApplicationException.
            If sqlEx.ErrorCode = -2146232060 And sqlEx.Number = 208 Then
                If AttemptNumber = 0 Then
                    'create table
                    SqlCreate(ResultTable, cn, TableName, NameColumns, ExportType, JobID)
                    'then insert
                    SqlInsert(ResultTable, dr, cn, TableName, NameColumns, ExportType, AttemptNumber + 1, ExportNulls, JobID)
                Else
                    Throw New ApplicationException(sqlString & " " & valueString & vbCrLf & sqlEx.Message)
                End If
            Else
                'if the error was that we inserted incorrect columns, just throw this error
                If sqlEx.ErrorCode = -2146232060 And sqlEx.Number = 8152 Then
                    ' Two other error numbers are turned into the ColumnsError and SchemaError
                    ' resource messages, each formatted with the table name and the statement. Any
                    ' other SqlException falls through to the generic message.
                    Throw New ApplicationException(My.Resources.General.SqlError & ": " & String.Format(My.Resources.General.ColumnsError, TableName, sqlString & " " & valueString), sqlEx)
                ElseIf sqlEx.ErrorCode = -2146232060 And sqlEx.Number = 207 Then
                    Throw New ApplicationException(My.Resources.General.SqlError & ": " & String.Format(My.Resources.General.SchemaError, TableName, sqlString & " " & valueString), sqlEx)
                End If
                'otherwise, throw a more default generic error
                Throw New ApplicationException(My.Resources.General.SqlError & ": " & sqlString & " " & valueString, sqlEx)
            End If
        End Try
    End Sub

#End Region

#Region "MS Access"

    ''' <summary>
    ''' Same shape as SqlInsert, but values go in as OLE DB positional "?" markers. Column names are
    ''' not escaped here; AccessColumnName rejects any name containing "]".
    ''' </summary>
    Shared Sub AccessInsert(ByVal ResultTable As DataTable, ByVal dr As DataRow, ByVal cn As OleDbConnection, ByVal TableName As String, ByVal NameColumns As Boolean, ByVal AttemptNumber As Integer, ByVal ExportNulls As Boolean, JobID As Guid)
        Dim sqlString As String
        sqlString = "INSERT INTO " & TableName & " ("
        Dim valueString As String
        valueString = "SELECT "
        Dim cb As String
        Dim ce As String
        cb = "["
        ce = "],"
        'access seems to support unicode natively, values are passed to oledb as unicode text

        Try
            ' OLE DB binds parameters by position, so the order of AddAccessValue calls must match
            ' the order of "?" markers. Both follow column order within the single value loop.
            Dim ocmd As New OleDbCommand()
            ocmd.Connection = cn

            ' need to get all of the column headers in there.
            For ColumnNum As Integer = 9 To ResultTable.Columns.Count - 1

                Dim column As DataColumn = ResultTable.Columns(ColumnNum)

                If (NameColumns) Then
                    If (column.ExtendedProperties("CN") = "") Then
                        sqlString = sqlString & cb & AccessColumnName(column.ColumnName) & ce
                    Else
                        sqlString = sqlString & cb & AccessColumnName(CStr(column.ExtendedProperties("CN"))) & ce
                    End If
                Else
                    sqlString = sqlString & cb & AccessColumnName(column.ColumnName) & ce
                End If
            Next

            sqlString = sqlString.Substring(0, sqlString.Length - 1) & ")"

            ' need all of the values to go in here
            Dim dt As Int32
            For ColumnNum As Integer = 9 To dr.ItemArray.Count - 1
                If ExportNulls = True And dr.Item(ColumnNum) = "" Then
                    ' A literal Null adds no parameter, so later "?" markers still line up with
                    ' their parameters.
                    valueString &= "Null,"
                Else
                    ' The "T" extended property is converted to Int32 here, so the Select Case
                    ' matches on plain numbers.
                    dt = dr.Table.Columns(ColumnNum).ExtendedProperties("T")
                    Select Case dt
                        Case 0 'bit
                            If dr.Item(ColumnNum) = "" Then
                                valueString &= "False,"
                            Else
                                valueString = valueString & AddAccessValue(ocmd, dr.Item(ColumnNum).ToString) & ","
                            End If
                        Case 1, 2 'bigint, int
                            ' An empty numeric cell is written as 0, even when ExportNulls is off.
                            If dr.Item(ColumnNum) = "" Then
                                valueString &= "0,"
                            Else
                                valueString = valueString & AddAccessValue(ocmd, dr.Item(ColumnNum).ToString) & ","
                            End If
                        Case 3, 9 'datetime, shortdate
                            If dr.Item(ColumnNum) = "" Then
                                ' Unlike bit and numeric columns, an empty date is always written
                                ' as Null, whatever ExportNulls says.
                                valueString &= "Null,"
                            Else
                                Dim ds As String = dr.Item(ColumnNum)
                                ' CDate parses with the current culture and throws
                                ' InvalidCastException on text it cannot read. That exception is
                                ' not an OleDbException, so it leaves this method unchanged. The
                                ' raw text decides what is sent: a value such as "10:30" has
                                ' neither a space nor a hyphen, so only its short time string is
                                ' passed.
                                Dim dateValue As Date = CDate(ds)
                                If InStr(ds, " ") > 0 Then
                                    'this is a date & time
                                    valueString = valueString & AddAccessValue(ocmd, dateValue.ToString) & ","
                                ElseIf InStr(ds, "-") > 0 Then
                                    'this is a date 
                                    valueString = valueString & AddAccessValue(ocmd, dateValue.ToShortDateString) & ","
                                Else
                                    'this is just a time
                                    valueString = valueString & AddAccessValue(ocmd, dateValue.ToShortTimeString) & ","
                                End If
                            End If
                        Case Else
                            ' All remaining types are passed as their ToString text.
                            valueString = valueString & AddAccessValue(ocmd, dr.Item(ColumnNum).ToString) & ","
                    End Select
                End If

            Next

            valueString = valueString.Substring(0, valueString.Length - 1)
            If Vars.Inst.Debug Then LogHelper.Log(sqlString & " " & valueString, "Access Insert", JobID, TraceEventType.Information)
            ocmd.CommandText = sqlString & " " & valueString
            ocmd.ExecuteNonQuery()
        Catch accessEx As OleDbException
            ' On this error the table is created through AccessCreate, and the insert is retried
            ' once when AttemptNumber is 0. If the error happens on the retry, an
            ' ApplicationException carries the statement text.
            If accessEx.ErrorCode = -2147217865 Then
                'create table
                AccessCreate(ResultTable, cn, TableName, NameColumns, JobID)
                If AttemptNumber = 0 Then
                    AccessInsert(ResultTable, dr, cn, TableName, NameColumns, AttemptNumber + 1, ExportNulls, JobID)
                Else
                    Throw New ApplicationException(My.Resources.General.AccessError & ": " & sqlString & " " & valueString, accessEx)
                End If
            Else
                'if the error was that we inserted incorrect columns, just throw this error
                If accessEx.ErrorCode = -2147217833 Then
                    ' These two error codes map to the ColumnsError and SchemaError resource
                    ' messages. Other OleDbExceptions get the generic AccessError message.
                    Throw New ApplicationException(My.Resources.General.AccessError & ": " & String.Format(My.Resources.General.ColumnsError, TableName, sqlString & " " & valueString), accessEx)
                ElseIf accessEx.ErrorCode = -2147217900 Then
                    Throw New ApplicationException(My.Resources.General.AccessError & ": " & String.Format(My.Resources.General.SchemaError, TableName, sqlString & " " & valueString), accessEx)
                End If
                'otherwise, throw a more default generic error
                Throw New ApplicationException(My.Resources.General.AccessError & ": " & sqlString & " " & valueString, accessEx)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' CommandBehavior.SchemaOnly returns column metadata without rows, so Load yields an empty
    ''' DataTable whose columns describe the table. TableName is inserted into the SQL text exactly
    ''' as given.
    ''' </summary>
    Public Shared Function AccessGetFields(ByVal cn As OleDbConnection, ByVal TableName As String, JobID As Guid) As List(Of CustomField)
        Dim sqlString As String
        sqlString = "SELECT * FROM " & TableName
        If Vars.Inst.Debug Then LogHelper.Log(sqlString, "Access GetFields", JobID, TraceEventType.Information)
        Dim ocmd As OleDbCommand
        ocmd = New OleDbCommand(sqlString, cn)
        Dim rdr As OleDbDataReader = ocmd.ExecuteReader(CommandBehavior.SchemaOnly)
        Dim dt As New DataTable
        dt.Load(rdr)
        Return GetFieldList(dt)
    End Function

    Public Shared Function AccessAutomationGetFields(ByVal cn As Interfaces.IAccessAutomation, ByVal TableName As String, JobID As Guid) As List(Of CustomField)
        If Vars.Inst.Debug Then LogHelper.Log(TableName, "Access Automation GetFields", JobID, TraceEventType.Information)
        ' Whatever table cn.GetData returns, only its columns matter; GetFieldList reads nothing
        ' from its rows.
        Dim dt As DataTable = cn.GetData(TableName)
        Return GetFieldList(dt)
    End Function

#End Region

#Region "Oracle"

    Public Shared Function OracleGetFields(ByVal cn As OracleConnection, ByVal TableName As String, JobID As Guid) As List(Of CustomField)
        Dim sqlString As String
        sqlString = "SELECT * FROM " & TableName
        If Vars.Inst.Debug Then LogHelper.Log(sqlString, "Oracle GetFields", JobID, TraceEventType.Information)
        Dim ocmd As OracleCommand
        ocmd = New OracleCommand(sqlString, cn)
        Dim rdr As OracleDataReader = ocmd.ExecuteReader(CommandBehavior.SchemaOnly)
        Dim dt As New DataTable
        dt.Load(rdr)
        Return GetFieldList(dt)
    End Function

#End Region

#Region "ODBC"

    Public Shared Function OdbcGetFields(ByVal cn As OdbcConnection, ByVal TableName As String, JobID As Guid) As List(Of CustomField)
        Dim sqlString As String
        sqlString = "SELECT * FROM " & TableName
        If Vars.Inst.Debug Then LogHelper.Log(sqlString, "Odbc GetFields", JobID, TraceEventType.Information)
        Dim ocmd As OdbcCommand
        ocmd = New OdbcCommand(sqlString, cn)
        Dim rdr As OdbcDataReader = ocmd.ExecuteReader(CommandBehavior.SchemaOnly)
        Dim dt As New DataTable
        dt.Load(rdr)
        Return GetFieldList(dt)
    End Function

#End Region

#Region "MySQL"

    Public Shared Function MySqlGetFields(ByVal cn As MySqlConnection, ByVal TableName As String, JobID As Guid) As List(Of CustomField)
        Dim sqlString As String
        ' Unlike the other providers, the MySQL statement ends with a semicolon.
        sqlString = "SELECT * FROM " & TableName & ";"
        If Vars.Inst.Debug Then LogHelper.Log(sqlString, "MySQL GetFields", JobID, TraceEventType.Information)
        Dim ocmd As MySqlCommand
        ocmd = New MySqlCommand(sqlString, cn)
        Dim rdr As MySqlDataReader = ocmd.ExecuteReader(CommandBehavior.SchemaOnly)
        Dim dt As New DataTable
        dt.Load(rdr)
        Return GetFieldList(dt)
    End Function

#End Region

#Region "Sybase ASE"

    Public Shared Function AseGetFields(ByVal cn As AseConnection, ByVal TableName As String, JobID As Guid) As List(Of CustomField)
        ' The ASE and SQL Server variants wrap the table name in brackets; the other providers use
        ' it as given.
        Dim sqlString As String = "SELECT * FROM [" & TableName & "]"
        If Vars.Inst.Debug Then LogHelper.Log(sqlString, "ASE GetFields", JobID, TraceEventType.Information)
        Dim ocmd As AseCommand = New AseCommand(sqlString, cn)
        Dim rdr As AseDataReader = ocmd.ExecuteReader(CommandBehavior.SchemaOnly)
        Dim dt As New DataTable
        dt.Load(rdr)
        Return GetFieldList(dt)
    End Function

#End Region

#Region "SQL Server"

    Public Shared Function SqlGetFields(ByVal cn As SqlConnection, ByVal TableName As String, JobID As Guid) As List(Of CustomField)
        Dim sqlString As String = "SELECT * FROM [" & TableName & "]"
        If Vars.Inst.Debug Then LogHelper.Log(sqlString, "SQL GetFields", JobID, TraceEventType.Information)
        Dim ocmd As SqlCommand = New SqlCommand(sqlString, cn)
        ' The command timeout is changed only when a value is configured; otherwise the SqlCommand
        ' default stays.
        If Not Vars.Inst.Vals.IsSqlCmdTimeoutSecondsNull() Then ocmd.CommandTimeout = Vars.Inst.Vals.SqlCmdTimeoutSeconds
        Dim rdr As SqlDataReader = ocmd.ExecuteReader(CommandBehavior.SchemaOnly)
        Dim dt As New DataTable
        dt.Load(rdr)
        Dim fields As List(Of CustomField) = GetFieldList(dt)
        Return fields
    End Function

#End Region

#Region "Common"

    Private Shared Function AddSqlValue(ByVal cmd As SqlCommand, ByVal value As String, ByVal valueType As SqlDbType) As String
        ' The name comes from the current parameter count: the first call on a command yields
        ' "@p0", the next "@p1". The size of -1 lets string values of any length through.
        Dim name As String = "@p" & cmd.Parameters.Count
        cmd.Parameters.Add(name, valueType, -1).Value = value
        Return name
    End Function

    ''' <summary>
    ''' The parameter name never appears in the SQL. "?" is returned because OLE DB binds parameters
    ''' by position.
    ''' </summary>
    Private Shared Function AddAccessValue(ByVal cmd As OleDbCommand, ByVal value As String) As String
        cmd.Parameters.AddWithValue("@p" & cmd.Parameters.Count, value)
        Return "?"
    End Function

    ''' <summary>
    ''' Names containing "]" are rejected with ArgumentException rather than escaped; any other name
    ''' is returned unchanged.
    ''' </summary>
    Private Shared Function AccessColumnName(ByVal name As String) As String
        If name.Contains("]") Then Throw New ArgumentException("Invalid column name: " & name)
        Return name
    End Function

    ''' <summary>
    ''' Builds one CustomField per column, with size 0, empty strings and a False flag. For example,
    ''' a String column with MaxLength 4000 becomes longtext, while one with 255 becomes text.
    ''' Column types not listed, such as Long, Byte or Guid, fall back to text.
    ''' </summary>
    Private Shared Function GetFieldList(ByVal dt As DataTable) As List(Of CustomField)
        Dim fields As New List(Of CustomField)
        For Each col As DataColumn In dt.Columns
            Dim dataType As SchemaHelper.DataTypes
            Dim itemType As TemplateItemType
            Dim colType As Type = col.DataType
            If colType = GetType(String) Then
                ' A MaxLength of -1, the DataColumn default, is not above 1000, so such a column
                ' is mapped to text.
                If col.MaxLength > 1000 Then
                    dataType = SchemaHelper.DataTypes.longtext
                    itemType = TemplateItemType.Text
                Else
                    dataType = SchemaHelper.DataTypes.text
                    itemType = TemplateItemType.Text
                End If
            ElseIf colType = GetType(Boolean) Then
                dataType = SchemaHelper.DataTypes.bit
                itemType = TemplateItemType.CheckBox
            ElseIf colType = GetType(DateTime) Then
                dataType = SchemaHelper.DataTypes.dateandtime
                itemType = TemplateItemType.DateTime
            ElseIf colType = GetType(Integer) Then
                dataType = SchemaHelper.DataTypes.int
                itemType = TemplateItemType.Numeric
            ElseIf colType = GetType(Decimal) Then
                dataType = SchemaHelper.DataTypes.float
                itemType = TemplateItemType.[Decimal]
            ElseIf colType = GetType(Single) Then
                dataType = SchemaHelper.DataTypes.float
                itemType = TemplateItemType.[Decimal]
            ElseIf colType = GetType(Double) Then
                dataType = SchemaHelper.DataTypes.float
                itemType = TemplateItemType.[Decimal]
            ElseIf colType = GetType(Short) Then
                dataType = SchemaHelper.DataTypes.int
                itemType = TemplateItemType.Numeric
            Else
                dataType = SchemaHelper.DataTypes.text
                itemType = TemplateItemType.Text
            End If
            fields.Add(New CustomField(col.ColumnName, dataType, 0, itemType, "", "", "", "", "", False))
        Next
        Return fields
    End Function

#End Region

#Region "Sorting"

    ''' <summary>
    ''' Chooses the key column from the job's export type. Any export type not listed keeps
    ''' keyColumn at -1, and the result is a one-item list holding the same ResultTable instance.
    ''' </summary>
    Private Shared Function SplitResultTableByCustomerOrVendor(ByVal Job As JobDataSet.JobRow, ByVal ResultTable As DataTable) As List(Of DataTable)
        'sorting into customers or vendors
        Dim keyColumn As Integer = -1
        Select Case Job.ExportType
            Case 10, 11, 12, 16, 45, 46, 56 'AR Aging, Customer Balance Detail, Invoice Detail, Invoice (Simple), Sales Journal, Sales Journal (With Detail), Invoice Template
                keyColumn = 9
            Case 32
                keyColumn = 10
            Case 31, 51, 49 'Bill Detail, Expense Detail, Bill (Detail)
                keyColumn = 9
            Case 33 'AP Aging
                keyColumn = 10
            Case 38, 36, 37 'Vendor Transaction (All), Vendor Balance Detail, Vendor Transaction
                keyColumn = 9
            Case 25, 23, 24 'time activities, employee list, labor detail
                keyColumn = 13
        End Select

        If keyColumn = -1 Then 'if no key column then make it one table with all the data in it
            Dim EachResult As New List(Of DataTable)
            EachResult.Add(ResultTable)
            Return EachResult
        Else
            Return SplitResultTable(ResultTable, keyColumn)
        End If
    End Function

    ''' <summary>
    ''' Returns one cloned table per distinct key value. For example, keys B, A, B sort to A, B, B
    ''' and produce the tables [A] and [B, B]. An empty ResultTable yields an empty list.
    ''' </summary>
    Private Shared Function SplitResultTable(ByVal ResultTable As DataTable, ByVal KeyColumn As Integer) As List(Of DataTable)
        Dim EachResult As New List(Of DataTable)
        Dim sCurrentRecord As String = ""
        Dim EachResultTable As DataTable = Nothing

        Dim view As DataView = New DataView(ResultTable)
        ' Sorting by the key column's name makes equal keys adjacent, so a single pass that starts
        ' a new table on each key change groups them.
        view.Sort = ResultTable.Columns(KeyColumn).ColumnName
        For Each row As DataRowView In view
            If row.Item(KeyColumn) <> sCurrentRecord Then
                If Not EachResultTable Is Nothing Then EachResult.Add(EachResultTable)
                EachResultTable = ResultTable.Clone()
                EachResultTable.ImportRow(row.Row)
                sCurrentRecord = row.Item(KeyColumn)
            Else
                ' sCurrentRecord starts as "", so leading rows whose key is "" reach this branch
                ' with no table yet. They form the first group.
                If EachResultTable Is Nothing Then EachResultTable = ResultTable.Clone()
                EachResultTable.ImportRow(row.Row)
            End If
        Next
        If Not EachResultTable Is Nothing Then EachResult.Add(EachResultTable) 'get the last one in there
        Return EachResult
    End Function

#End Region

End Class
