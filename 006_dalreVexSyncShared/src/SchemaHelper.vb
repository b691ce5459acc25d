' Builds and maintains the column schema behind export results: nine fixed system columns (0 to 8)
' followed by user columns numbered from FirstUserColumn. ConfigureSystemColumns fills the system
' rows from a job. GetResultTable turns the sorted schema into a string-typed DataTable whose
' columns are named by Column number and carry metadata in extended properties, which GetColumn,
' GetColumnName, GetDataType and ConvertResultTableToNamedColumns read back. GetParameters and the
' dispatch variants build placeholder or parameter name lists per export type, and GetNulledField
' converts raw field values to what a target expects. AddFieldsToSchema and ExplodeSchema
' reconcile schema rows with a template's fields, relying on AcceptChanges so that row positions
' match the rows that remain.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities


Public Class SchemaHelper
    '----------------------------------------------------------------------------------------------------
    Public Const FirstUserColumn As Integer = 9

    ''' <summary>
    ''' Fixed Column numbers of the system rows that ConfigureSystemColumns guarantees.
    ''' GetResultRowByIndex reads the IndexColumn position (3) directly.
    ''' </summary>
    Public Enum SystemColumns
        RecordIdColumn = 0
        FilterColumn = 1
        SuccessColumn = 2
        IndexColumn = 3
        ReplaceCountColumn = 4
        GroupNameColumn = 5
        EmailToColumn = 6
        EmailSubjectColumn = 7
        EmailMessageColumn = 8
    End Enum

    ''' <summary>
    ''' Values begin at FirstUserColumn, so they share numbers with the first user columns.
    ''' </summary>
    Public Enum AttachmentColumns
        ImageKey = 9
        ExportPath = 10
        SystemFileName = 11
    End Enum

    ''' <summary>Enum of data types.</summary>
    Public Enum DataTypes
        ''' <summary>
        ''' Values are stored as numbers in schema rows and in the "T" extended property, and
        ''' LoadDataTypes and LoadDispatchDataTypes use the same numbers as ids. The names from
        ''' wholenumber on are aliases that share an earlier value. So GetIsNumeric treats
        ''' decimalnumber as float, and varbinary, lvarbinary and image all behave as attachment.
        ''' </summary>
        unknown = -1
        bit = 0
        int = 1
        float = 2
        dateandtime = 3
        text = 4
        longtext = 5
        user = 6
        url = 7
        attachment = 8
        dateandtimelocal = 9
        textnounderscore = 10
        datetype = 11
        timetype = 12
        wholenumber = int
        decimalnumber = float
        bool = bit
        datetext = datetype
        datetime = dateandtimelocal
        varbinary = attachment
        lvarbinary = attachment
        image = attachment
        DateTimeNull = dateandtime
    End Enum

    ''' <summary>
    ''' Ensures each system column 0 to 8 has a schema row, creating any missing one as a text
    ''' column with a fixed header. RecordId is always set to the "{recordid}" placeholder. Filter,
    ''' EmailTo, EmailSubject and EmailMessage are refreshed from the job on every call, Success is
    ''' reset to 1 and ReplaceCount to 0. Index and GroupName are only created empty, and an
    ''' existing value is left alone. Job is dereferenced without a check, and GetResultTable calls
    ''' this only when a job is present.
    ''' </summary>
    Public Shared Sub ConfigureSystemColumns(ByVal Schema As SchemaDataSet.SchemaDataTable, ByVal Job As JobDataSet.JobRow)

        If Schema IsNot Nothing Then
            Dim RecordIdSchemaRow As SchemaDataSet.SchemaRow = Schema.FindByColumn(SystemColumns.RecordIdColumn)
            If RecordIdSchemaRow Is Nothing Then
                Schema.AddSchemaRow("", 0, False, SystemColumns.RecordIdColumn, False, "Submission", SchemaHelper.DataTypes.text)
                ' Re-fetch so that the newly added row receives the placeholder value in the next
                ' step.
                RecordIdSchemaRow = Schema.FindByColumn(SystemColumns.RecordIdColumn)
            End If
            If RecordIdSchemaRow IsNot Nothing Then
                RecordIdSchemaRow.Value = "{recordid}"
            End If
            Dim FilterSchemaRow As SchemaDataSet.SchemaRow = Schema.FindByColumn(SystemColumns.FilterColumn)
            If FilterSchemaRow IsNot Nothing Then
                FilterSchemaRow.Value = Job.Filter
            Else
                Schema.AddSchemaRow(Job.Filter, 0, False, SystemColumns.FilterColumn, True, "Filter", SchemaHelper.DataTypes.text)
            End If
            Dim SuccesSchemaRow As SchemaDataSet.SchemaRow = Schema.FindByColumn(SystemColumns.SuccessColumn)
            If SuccesSchemaRow IsNot Nothing Then
                SuccesSchemaRow.Value = 1
            Else
                Schema.AddSchemaRow(1, 0, False, SystemColumns.SuccessColumn, False, "Success", SchemaHelper.DataTypes.text)
            End If
            Dim IndexSchemaRow As SchemaDataSet.SchemaRow = Schema.FindByColumn(SystemColumns.IndexColumn)
            If IndexSchemaRow Is Nothing Then
                Schema.AddSchemaRow("", 0, False, SystemColumns.IndexColumn, False, "Index", SchemaHelper.DataTypes.text)
            End If

            Dim ReplaceCountSchemaRow As SchemaDataSet.SchemaRow = Schema.FindByColumn(SystemColumns.ReplaceCountColumn)
            If ReplaceCountSchemaRow IsNot Nothing Then
                ReplaceCountSchemaRow.Value = 0
            Else
                Schema.AddSchemaRow(0, 0, False, SystemColumns.ReplaceCountColumn, False, "ReplaceCount", SchemaHelper.DataTypes.text)
            End If

            Dim GroupNameSchemaRow As SchemaDataSet.SchemaRow = Schema.FindByColumn(SystemColumns.GroupNameColumn)
            If GroupNameSchemaRow Is Nothing Then
                Schema.AddSchemaRow("", 0, False, SystemColumns.GroupNameColumn, False, "GroupName", SchemaHelper.DataTypes.text)
            End If

            Dim EmailToSchemaRow As SchemaDataSet.SchemaRow = Schema.FindByColumn(SystemColumns.EmailToColumn)
            If EmailToSchemaRow IsNot Nothing Then
                EmailToSchemaRow.Value = Job.EmailMergeTo
            Else
                Schema.AddSchemaRow(Job.EmailMergeTo, 0, False, SystemColumns.EmailToColumn, False, "EmailTo", SchemaHelper.DataTypes.text)
            End If
            Dim EmailSubjectSchemaRow As SchemaDataSet.SchemaRow = Schema.FindByColumn(SystemColumns.EmailSubjectColumn)
            If EmailSubjectSchemaRow IsNot Nothing Then
                EmailSubjectSchemaRow.Value = Job.EmailMergeSubject
            Else
                Schema.AddSchemaRow(Job.EmailMergeSubject, 0, False, SystemColumns.EmailSubjectColumn, False, "EmailFrom", SchemaHelper.DataTypes.text)
            End If

            Dim EmailMessageSchemaRow As SchemaDataSet.SchemaRow = Schema.FindByColumn(SystemColumns.EmailMessageColumn)
            If EmailMessageSchemaRow IsNot Nothing Then
                EmailMessageSchemaRow.Value = Job.EmailMergeMessage
            Else
                Schema.AddSchemaRow(Job.EmailMergeMessage, 0, False, SystemColumns.EmailMessageColumn, False, "EmailMessage", SchemaHelper.DataTypes.text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a result table with no job. The table name falls back to "Results", the system
    ''' columns are not configured, and every column's "CN" uses header names.
    ''' </summary>
    Public Shared Function GetErrorTable(ByVal Schema As SchemaDataSet.SchemaDataTable) As DataTable
        Return SchemaHelper.GetResultTable(Schema, Nothing)
    End Function

    ''' <summary>
    ''' Turns the schema into an empty DataTable whose columns are all strings named by their Column
    ''' number, for example "9". Each column defaults to the schema row's Value, so new rows start
    ''' pre-filled with placeholders. The schema itself is changed along the way: system rows are
    ''' configured when a job is given, and null values are rewritten to empty strings. Any failure
    ''' while building columns surfaces as an ApplicationException wrapping the cause.
    ''' </summary>
    Public Shared Function GetResultTable(ByVal Schema As SchemaDataSet.SchemaDataTable, ByVal Job As JobDataSet.JobRow) As DataTable
        Dim dt As New DataTable

        ' A null TableName and an empty TableName both fall back to "Results".
        If Job IsNot Nothing AndAlso Not Job.IsTableNameNull Then
            If Job.TableName <> "" Then
                dt.TableName = Job.TableName
            Else
                dt.TableName = "Results"
            End If
        Else
            dt.TableName = "Results"
        End If

        If Job IsNot Nothing Then
            SchemaHelper.ConfigureSystemColumns(Schema, Job)

        End If

        Try
            ' Order shouldn't be an issue after column 8, but just in case
            ' Sort the schema before adding to table
            Dim rows() As DataRow = Schema.Select("", "Column")

            ' Rows arrive in ascending Column order. When columns 0 to 8 are all present, the
            ' Index column therefore lands at position 3, where GetResultRowByIndex reads it.
            For Each sr As SchemaDataSet.SchemaRow In rows
                ' The numeric name keeps DataColumn names unique and free of special characters;
                ' the readable name is stored in "CN" below.
                Dim dc As New DataColumn(sr.Column.ToString, GetType(String))
                If Not sr.IsValueNull Then
                    dc.DefaultValue = sr.Value
                Else
                    ' appends with '' instead of null
                    dc.DefaultValue = ""
                    ' Writing back to the schema row means later readers of this schema see an
                    ' empty string rather than null.
                    sr.Value = ""
                End If

                ' Extended Properties are converted to proper types when looks are serialized and deserialized
                ' So converting this to a string is fine
                dc.ExtendedProperties.Add("L", sr.LeftJustified)
                ' The single-letter keys form the table's metadata. L and C copy LeftJustified and
                ' Calculated, and N holds the length (0 when null). CN holds the readable name, T
                ' the DataTypes value that GetDataType reads, NU the Column number, and H a fixed
                ' True.
                dc.ExtendedProperties.Add("C", sr.Calculated)
                If Not sr.IsLengthNull Then
                    dc.ExtendedProperties.Add("N", sr.Length)
                Else
                    dc.ExtendedProperties.Add("N", 0)
                End If


                ' Put the original column name in the extended properties
                ' We'll use this when matching columns for parameterized queries
                ' since ADO.Net apparently sometimes renames columns with weird characters in them
                ' Usually via trial and error.
                ' This is important for AccessRT which it strict

                'We want to use the original name always because when generating the variables in the parameterized queries,
                'we strip all the special characters 
                Dim original_columnName = SchemaHelper.GetColumnName(sr, Job Is Nothing OrElse Job.IncludeColumnHeaders, False)
                ' With no job, or a job that includes headers, CN is the header or the cleaned
                ' value. Otherwise it is the positional number, so column 12 gives "4".
                ' ForParameter is False here, so spaces are kept, and GetColumn turns underscores
                ' back into spaces when matching.
                dc.ExtendedProperties.Add("CN", original_columnName)


                dc.ExtendedProperties.Add("T", sr.DataType)
                dc.ExtendedProperties.Add("NU", sr.Column)
                dc.ExtendedProperties.Add("H", True)
                dt.Columns.Add(dc)
            Next
        Catch ex As Exception
            Throw New ApplicationException("Get Data Table Error", ex)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Linear scan for the row whose Index column (position 3) equals Index. The comparison is
    ''' late-bound, so the stored string is converted before comparing. Returns Nothing when no row
    ''' matches.
    ''' </summary>
    Public Shared Function GetResultRowByIndex(ByVal ResultTable As DataTable, ByVal Index As Integer) As DataRow
        For i As Integer = 0 To ResultTable.Rows.Count - 1
            If ResultTable(i).Item(3) = Index Then
                Return ResultTable(i)
            End If
        Next
        Return Nothing
    End Function

    Public Shared Function GetColumn(ByVal dr As DataRow, ByVal ParameterName As String) As DataColumn
        ParameterName = ParameterName.Replace("@", "")
        ParameterName = ParameterName.Replace(":", "")
        'First try match the column name with the exact name (edge case where column name has forbidden characters in name)
        Dim col As DataColumn = dr.Table.Columns(ParameterName)
        If col Is Nothing Then
            'Now try with the name spitted with spaces
            Dim NewParameterName As String = ParameterName.Replace("_", " ")
            col = dr.Table.Columns(NewParameterName)

            If col Is Nothing Then
                'Now we try with the column name extended property in case it was renamed automatically by ADO or DA
                For i As Integer = 0 To dr.Table.Columns.Count - 1
                    If ParameterName = dr.Table.Columns(i).ExtendedProperties("CN") Then
                        col = dr.Table.Columns(i)
                        Exit For
                    End If
                Next

                If col Is Nothing Then
                    'Now we try with the NewColumn name extended property 
                    For i As Integer = 0 To dr.Table.Columns.Count - 1
                        If NewParameterName = dr.Table.Columns(i).ExtendedProperties("CN") Then
                            col = dr.Table.Columns(i)
                            Exit For
                        End If
                    Next
                End If
            End If
        End If

        Return col
    End Function

    Public Shared Function GetColumnName(ByVal c As DataColumn, ByVal ForParameter As Boolean, ByVal ParameterPrefix As String) As String
        'Check the extended properties first
        Dim name = ""
        If c.ExtendedProperties.Contains("CN") Then
            name = c.ExtendedProperties("CN")
        Else
            name = c.ColumnName
        End If

        If name = "" Then
            Return name
        End If
        If ForParameter Then
            name = ParameterPrefix + SchemaHelper.CleanColumnForParameter(name)
        End If
        Return name
    End Function

    ''' <summary>
    ''' Derives a schema row's name. Deleted rows return "" because reading their fields would
    ''' throw, and GetColumnNames then skips them. With NameColumns, a non-empty ColumnName wins;
    ''' otherwise the Value is cleaned, so "{Order,Total}" becomes "Order_Total", and a row with
    ''' neither yields "". Without NameColumns the name is the position after the system columns:
    ''' column 9 is "1", and column 0 gives "-8".
    ''' </summary>
    Public Shared Function GetColumnName(ByVal dr As SchemaDataSet.SchemaRow, ByVal NameColumns As Boolean, ByVal ForParameter As Boolean) As String
        Dim ParameterName As String = ""
        If dr.RowState = DataRowState.Deleted Then
            Return ""
        End If


        If NameColumns Then
            If Not dr.IsColumnNameNull Then
                If dr.ColumnName = "" Then
                    If dr.IsValueNull Then
                        Return ""
                    End If
                    ParameterName = SchemaHelper.CleanColumn(dr.Value)
                Else
                    ParameterName = dr.ColumnName
                End If
            Else
                If dr.IsValueNull Then
                    Return ""
                End If
                ParameterName = SchemaHelper.CleanColumn(dr.Value)
            End If
            ' Parameter cleaning applies only to header names; positional numbers need none.
            If ForParameter Then
                ParameterName = SchemaHelper.CleanColumnForParameter(ParameterName)
            End If
        Else
            ParameterName = dr.Column - FirstUserColumn + 1
        End If
        Return ParameterName
    End Function

    ''' <summary>
    ''' Removes braces and turns commas into underscores.
    ''' </summary>
    Private Shared Function CleanColumn(ByVal Input As String) As String
        Return Input.Replace("{", "").Replace("}", "").Replace(",", "_")
    End Function

    ''' <summary>
    ''' Drops parentheses and turns spaces into underscores, so the result can follow a parameter
    ''' prefix.
    ''' </summary>
    Private Shared Function CleanColumnForParameter(ByVal Intput As String) As String
        Return Intput.Replace("(", "").Replace(")", "").Replace(" ", "_")
    End Function

    ''' <summary>
    ''' Delegates to the SqlHelper builder for the database family of the export type. Types not
    ''' listed fall through, and the function returns Nothing.
    ''' </summary>
    Public Shared Function GetInsertStatement(ByVal ExportType As SharedConstants.ExportType, ByVal IncludeColumnHeaders As Boolean, ByVal TableName As String, ByVal Schema As SchemaDataSet) As String
        Select Case ExportType
            Case SharedConstants.ExportType.Access, SharedConstants.ExportType.AccessRunTime, SharedConstants.ExportType.AccessReplace, SharedConstants.ExportType.AccessRunTimeReplace
                Return SqlHelper.GetAccessInsertStatement(Schema, TableName, IncludeColumnHeaders)
            Case SharedConstants.ExportType.MSSql2008, SharedConstants.ExportType.SqlServer
                Return SqlHelper.GetSqlInsertStatement(Schema, TableName, IncludeColumnHeaders)
            Case SharedConstants.ExportType.MySqlServer
                Return SqlHelper.GetMySqlInsertStatement(Schema, TableName, IncludeColumnHeaders)
            Case SharedConstants.ExportType.OracleServer
                Return SqlHelper.GetOracleInsertStatement(Schema, TableName, IncludeColumnHeaders)
            Case SharedConstants.ExportType.ASEServer
                Return SqlHelper.GetAseInsertStatement(Schema, TableName, IncludeColumnHeaders)
            Case SharedConstants.ExportType.Salesforce
                Return SqlHelper.GetSFInsertStatement(Schema, TableName, IncludeColumnHeaders)
        End Select
    End Function

    Public Shared Function GetParameters(ByVal ExportType As SharedConstants.ExportType, ByVal IncludeColumnHeaders As Boolean, ByVal Schema As SchemaDataSet) As List(Of String)
        Select Case ExportType
            Case SharedConstants.ExportType.DFDispatch1
                Dim result As List(Of String) = SchemaHelper.GetColumnNames(Schema.Schema, IncludeColumnHeaders, False, "{", "}")
                ' Inserting at position 0 twice leaves RepeatStart first and RepeatStop second.
                result.Insert(0, "{RepeatStop}")
                result.Insert(0, "{RepeatStart}")
                Return result
            Case SharedConstants.ExportType.Text, SharedConstants.ExportType.TextAppend, SharedConstants.ExportType.CSV, SharedConstants.ExportType.CSVAppend, SharedConstants.ExportType.HTML, SharedConstants.ExportType.HTMLAppend, SharedConstants.ExportType.PDF, SharedConstants.ExportType.ReportTemplate, SharedConstants.ExportType.Json, SharedConstants.ExportType.JsonAppend, SharedConstants.ExportType.msgfile, SharedConstants.ExportType.zippedjson
                Return SchemaHelper.GetColumnNames(Schema.Schema, IncludeColumnHeaders, False, "{", "}")
                ' 7/15/2021 fixed for postgres
            Case SharedConstants.ExportType.Access, SharedConstants.ExportType.AccessRunTime, SharedConstants.ExportType.SqlServer, SharedConstants.ExportType.MSSql2008, SharedConstants.ExportType.MySqlServer, SharedConstants.ExportType.Salesforce, SharedConstants.ExportType.Postgres, SharedConstants.ExportType.AccessReplace, SharedConstants.ExportType.AccessRunTimeReplace, SharedConstants.ExportType.ASEServer
                Return SchemaHelper.GetColumnNames(Schema.Schema, IncludeColumnHeaders, True, "@")
            Case SharedConstants.ExportType.MethodRunner
                Dim result As List(Of String) = SchemaHelper.GetColumnNames(Schema.Schema, IncludeColumnHeaders, True, "@")
                result.Insert(0, "@MethodRecordID")
                Return result
            Case SharedConstants.ExportType.OracleServer
                Return SchemaHelper.GetColumnNames(Schema.Schema, IncludeColumnHeaders, True, ":")
            Case SharedConstants.ExportType.QBOJSON
            Case SharedConstants.ExportType.BasecampGetToDoList
            Case SharedConstants.ExportType.Evernote
            Case SharedConstants.ExportType.HTTPSPost
            Case SharedConstants.ExportType.SharepointFileUpload
            Case SharedConstants.ExportType.SharepointLibraryQuery
            Case SharedConstants.ExportType.SharepointListQuery
            Case SharedConstants.ExportType.HTTPGet
            Case SharedConstants.ExportType.Dropbox
            Case SharedConstants.ExportType.Executable
            Case SharedConstants.ExportType.GoogleDrive
            Case SharedConstants.ExportType.Fleetmatics
            Case SharedConstants.ExportType.Bentley
            Case SharedConstants.ExportType.Box

        End Select

    End Function

    ''' <summary>
    ''' Takes a list from the SqlHelper reader that matches the dispatch type; DispatchPostgres uses
    ''' GetMethodFields. It then appends the five Dispatch status parameters with the type's prefix.
    ''' If the job's SQLStatement is empty, or the type has no reader (including both Basecamp
    ''' types), paramList stays Nothing and is returned without the status names.
    ''' </summary>
    Public Shared Function GetDispatchPostParameters(ByVal ExportType As SharedConstants.ExportType, ByVal Job As JobDataSet.JobRow) As List(Of String)
        Dim paramList As List(Of String)
        If Job.SQLStatement <> "" Then
            Select Case ExportType
                Case SharedConstants.ExportType.BasecampPostToDoList
                Case SharedConstants.ExportType.BasecampPostCompleteToDo
                Case SharedConstants.ExportType.DispatchSqlServer
                    paramList = SqlHelper.GetSqlFields(Job)
                Case SharedConstants.ExportType.DispatchMySqlServer
                    paramList = SqlHelper.GetMySqlFields(Job)
                Case SharedConstants.ExportType.DispatchOracleServer
                    paramList = SqlHelper.GetOracleFields(Job)
                Case SharedConstants.ExportType.DispatchASEServer
                    paramList = SqlHelper.GetAseFields(Job)
                Case SharedConstants.ExportType.DispatchAccess, SharedConstants.ExportType.DispatchAccessRunTime
                    paramList = SqlHelper.GetAccessFields(Job)
                Case SharedConstants.ExportType.DispatchODBC
                    paramList = SqlHelper.GetOdbcFields(Job)
                Case SharedConstants.ExportType.DispatchSalesforce
                    paramList = SqlHelper.GetSalesforceFields(Job)
                Case SharedConstants.ExportType.DispatchPostgres
                    paramList = SqlHelper.GetMethodFields(Job)
            End Select
        End If




        If paramList IsNot Nothing Then
            ' this is the same frm SchemaHelper.GetColumnNames
            Dim ParameterString As String = ""
            ' The prefix rules match GetDispatchStatusSyncParameters; a type not listed gets no
            ' prefix.
            Select Case ExportType
                Case SharedConstants.ExportType.DispatchSqlServer, SharedConstants.ExportType.DispatchMySqlServer, SharedConstants.ExportType.DispatchAccess, SharedConstants.ExportType.DispatchAccessRunTime, SharedConstants.ExportType.DispatchASEServer, SharedConstants.ExportType.DispatchSalesforce, SharedConstants.ExportType.DispatchODBC, SharedConstants.ExportType.DispatchPostgres
                    ParameterString = "@"
                Case SharedConstants.ExportType.DispatchOracleServer
                    ParameterString = ":"
            End Select

            paramList.Add(ParameterString & "DispatchKey")
            paramList.Add(ParameterString & "DispatchStatus")
            paramList.Add(ParameterString & "DispatchStatusName")
            paramList.Add(ParameterString & "DispatchStatusDate")
            paramList.Add(ParameterString & "DispatchActionStatus")
        End If
        Return paramList
    End Function

    ''' <summary>
    ''' Always ends the list with the five Dispatch status parameters. When
    ''' SyncDispatchIncludeFormParams is set and not null, it first loads the form template and
    ''' parses its fields. It then adds one prefixed name for each field that does not repeat
    ''' (RepeatCount 0) and whose template type TemplateItem accepts for status sync. Field keys are
    ''' used unchanged apart from the prefix.
    ''' </summary>
    Public Shared Function GetDispatchStatusSyncParameters(ByVal ExportType As SharedConstants.ExportType, ByVal Job As JobDataSet.JobRow, ByVal MsgSender As MessageSender) As List(Of String)
        Dim paramList As New List(Of String)

        Dim ParameterString As String = ""
        Select Case ExportType
            Case SharedConstants.ExportType.DispatchSqlServer, SharedConstants.ExportType.DispatchMySqlServer, SharedConstants.ExportType.DispatchAccess, SharedConstants.ExportType.DispatchAccessRunTime, SharedConstants.ExportType.DispatchASEServer, SharedConstants.ExportType.DispatchSalesforce, SharedConstants.ExportType.DispatchODBC, SharedConstants.ExportType.DispatchPostgres
                ParameterString = "@"
            Case SharedConstants.ExportType.DispatchOracleServer
                ParameterString = ":"
        End Select

        If Not Job.IsSyncDispatchIncludeFormParamsNull AndAlso Job.SyncDispatchIncludeFormParams Then
            Dim template As String = DFImport.GetFormTemplate(Job, MsgSender, False)
            Dim mainDFT As DFTemplate = DFParser.GetTemplateFromTemplate(template, Job.JobID, False, False, False, Nothing, False, Nothing)
            Dim makeFlat = JobHelper.GetMakeDataFlat(Job)
            Dim Fields As Dictionary(Of String, CustomField) = DFParser.GetFieldsFromFormTemplate(mainDFT, template, False, False, Job.JobID, False, False, False, Nothing, False, Nothing)
            ' Dictionary enumeration order decides the order of these parameters.
            For Each item In Fields
                If item.Value.RepeatCount = 0 AndAlso TemplateItem.GetIsValidForDispatchStatusSync(item.Value.TemplateType) Then
                    paramList.Add(ParameterString & item.Key)
                End If
            Next
        End If

        paramList.Add(ParameterString & "DispatchKey")
        paramList.Add(ParameterString & "DispatchStatus")
        paramList.Add(ParameterString & "DispatchStatusName")
        paramList.Add(ParameterString & "DispatchStatusDate")
        paramList.Add(ParameterString & "DispatchActionStatus")

        Return paramList
    End Function


    ''' <summary>
    ''' Walks Schema.Rows in storage order, not Column order, and wraps each non-empty name with
    ''' ParameterString and EndString. Rows with empty names are left out, such as deleted rows or
    ''' rows with no name and no value. The list can therefore be shorter than the row count.
    ''' </summary>
    Public Shared Function GetColumnNames(ByVal Schema As SchemaDataSet.SchemaDataTable, ByVal NameColumns As Boolean, ByVal ForParameter As Boolean, ByVal ParameterString As String, Optional ByVal EndString As String = "") As List(Of String)
        Dim Columns As New List(Of String)
        For Each row As SchemaDataSet.SchemaRow In Schema.Rows
            Dim ColumnName As String = GetColumnName(row, NameColumns, ForParameter)
            If ColumnName <> "" Then
                Columns.Add(ParameterString & ColumnName & EndString)
            End If
        Next
        Return Columns
    End Function

    ''' <summary>
    ''' A "T" property, as set by GetResultTable, wins over the CLR type, because every result
    ''' column is a String. Without it, the CLR type name is mapped, and types not listed, such as
    ''' Int64 or Guid, give unknown.
    ''' </summary>
    Public Shared Function GetDataType(ByVal c As DataColumn) As SchemaHelper.DataTypes
        If c.ExtendedProperties.Contains("T") Then
            Return CInt(c.ExtendedProperties("T"))
        Else
            Select Case c.DataType.Name
                Case "Boolean"
                    Return SchemaHelper.DataTypes.bit
                Case "Char", "String"
                    Return SchemaHelper.DataTypes.text
                Case "DateTime"
                    Return SchemaHelper.DataTypes.dateandtime
                Case "Decimal", "Double", "Single"
                    Return SchemaHelper.DataTypes.float
                Case "Byte", "Int16", "Int32", "UInt16", "UInt32"
                    Return SchemaHelper.DataTypes.int
                Case Else
                    Return SchemaHelper.DataTypes.unknown
            End Select
        End If
    End Function

    ''' <summary>
    ''' Only int and float count, which also covers their aliases wholenumber and decimalnumber.
    ''' </summary>
    Public Shared Function GetIsNumeric(ByVal Type As SchemaHelper.DataTypes) As Boolean
        Select Case Type
            Case SchemaHelper.DataTypes.int, SchemaHelper.DataTypes.float
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Converts a raw field into the value the target column should receive, choosing first by
    ''' DataType and then by ExportType. Missing or unparsable values become DBNull when ReturnNull
    ''' is set, and DefaultValue otherwise. Empty dates are the exception and always return
    ''' DefaultValue. AttachmentBytes is only passed by reference to the image download.
    ''' </summary>
    Public Shared Function GetNulledField(ByVal Field As Object, ByVal DefaultValue As Object, ByVal ReturnNull As Boolean, ByVal DataType As SchemaHelper.DataTypes, ByVal ExportType As SharedConstants.ExportType, ByVal Job As JobDataSet.JobRow, ByVal Result As JobResult, ByVal IsEdit As Boolean, ByRef AttachmentBytes As Double, Optional ByVal DateDivider As String = "/") As Object
        Select Case DataType
            Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                ' Empty dates ignore ReturnNull.
                If Field Is Nothing OrElse Field.ToString = "" Then
                    Return DefaultValue
                End If
            Case Else
                If Field Is Nothing OrElse Field.ToString = "" Then
                    If ReturnNull Then
                        Return DBNull.Value
                    Else
                        Return DefaultValue
                    End If
                End If
        End Select

        Dim bln As Boolean
        Dim i As Integer
        Dim dbl As Double
        Dim strPointer As String
        Dim dte As Date
        Select Case DataType
            Case SchemaHelper.DataTypes.bit
                ' Boolean.TryParse accepts "True" and "False" in any case. Other text is compared
                ' in upper case, so "yes", "On" and "1" give True, while "no", "off" and "0" give
                ' False.
                If Boolean.TryParse(Field, bln) Then
                    Return bln
                Else
                    strPointer = Field.ToString.ToUpper
                    Select Case strPointer
                        Case "1"
                            Return True
                        Case "0"
                            Return False
                        Case "YES"
                            Return True
                        Case "NO"
                            Return False
                        Case "ON"
                            Return True
                        Case "OFF"
                            Return False
                        Case Else
                            If ReturnNull Then
                                Return DBNull.Value
                            Else
                                Return DefaultValue
                            End If
                    End Select
                End If
            Case SchemaHelper.DataTypes.int
                ' Integer.TryParse uses the current culture and rejects decimals, so "3.5" falls
                ' through to DBNull or the default.
                If Integer.TryParse(Field, i) Then
                    Return i
                Else
                    If ReturnNull Then
                        Return DBNull.Value
                    Else
                        Return DefaultValue
                    End If
                End If
            Case SchemaHelper.DataTypes.float
                ' Invariant culture with NumberStyles.Any, so "1,234.5" parses as 1234.5 whatever
                ' the machine's locale.
                If Double.TryParse(Field, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, dbl) Then
                    Return dbl
                Else
                    If ReturnNull Then
                        Return DBNull.Value
                    Else
                        Return DefaultValue
                    End If
                End If
            Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.longtext, SchemaHelper.DataTypes.textnounderscore
                Select Case ExportType
                    Case SharedConstants.ExportType.Access, SharedConstants.ExportType.AccessRunTime, SharedConstants.ExportType.AccessReplace, SharedConstants.ExportType.AccessRunTimeReplace
                        ' Access targets get line feeds widened to CR LF, so "a" LF "b" becomes
                        ' "a" CR LF "b". Other targets receive the field unchanged.
                        Return Field.ToString.Replace(Chr(10), vbCrLf)
                    Case Else
                        Return Field
                End Select
            Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                ' Parsing uses the current culture; the output form then depends on the target.
                If Date.TryParse(Field, dte) Then
                    Select Case ExportType
                        Case SharedConstants.ExportType.OracleServer, SharedConstants.ExportType.Postgres, SharedConstants.ExportType.ASEServer
                            Return dte
                        Case SharedConstants.ExportType.JsonAppend
                            Dim s As String = Field
                            Dim format As String = ""
                            ' InStr is 1-based and returns 0 when the text is absent. A "T" means
                            ' date and time, otherwise a "-" means date only, and otherwise it is
                            ' time only; each is written with the current culture's patterns.
                            If InStr(s, "T") > 0 Then
                                format = DateTimeFormatInfo.CurrentInfo.ShortDatePattern & " " & DateTimeFormatInfo.CurrentInfo.LongTimePattern
                            ElseIf InStr(s, "-") > 0 Then
                                format = DateTimeFormatInfo.CurrentInfo.ShortDatePattern
                            Else
                                format = DateTimeFormatInfo.CurrentInfo.LongTimePattern
                            End If
                            Return dte.ToString(format)
                        Case SharedConstants.ExportType.Salesforce
                            ' Serialised as an XML date-time in UTC.
                            Return XmlConvert.ToString(dte, XmlDateTimeSerializationMode.Utc)
                        ' With the default divider this yields "yyyy/MM/dd HH:mm:ss.fff", and
                        ' passing "-" gives "yyyy-MM-dd HH:mm:ss.fff".
                        Case Else
                            ' Convert back to old format for export types
                            Return dte.ToString("yyyy" & DateDivider & "MM" & DateDivider & "dd HH:mm:ss.fff")
                    End Select
                Else
                    If ReturnNull Then
                        Return DBNull.Value
                    Else
                        Return DefaultValue
                    End If
                End If
            Case SchemaHelper.DataTypes.attachment
                ' Field is used as the attachment key, together with the result's record id and
                ' job settings. A Nothing stream is handled like a failed parse.
                Dim mstream As MemoryStream = DFRequest.GetImageResponse(CStr(Field), Result.RecordId, Job.ArchiveSubmissions, Job.JobID, IsEdit, AttachmentBytes, Job.ReportTemplateKey)
                If mstream Is Nothing Then
                    If ReturnNull Then
                        Return DBNull.Value
                    End If
                    Return DefaultValue
                End If
                ' The whole stream buffer is returned as a byte array.
                Return mstream.ToArray
            ' user, url, datetype, timetype and unknown pass through unchanged.
            Case Else
                Return Field
        End Select
    End Function

    ''' <summary>
    ''' Returns one past the highest Column number among rows not deleted, starting from 8 so the
    ''' result is at least FirstUserColumn. Example: live columns 0 to 8, 9 and 12 give 13. A column
    ''' 13 marked deleted is ignored, so its number can be reused.
    ''' </summary>
    Public Shared Function GetNextColumn(ByVal dt As SchemaDataSet.SchemaDataTable) As Integer
        Dim TopColumn As Integer = 8
        For Each sr As SchemaDataSet.SchemaRow In dt.Rows
            If sr.RowState <> DataRowState.Deleted AndAlso sr.Column > TopColumn Then
                TopColumn = sr.Column
            End If
        Next
        Return TopColumn + 1
    End Function

    ''' <summary>
    ''' Ids are the DataTypes values, and rows are added in this order. TypeDateLocal (9) comes
    ''' after TypeDateTime, and TypeTextNoUnderscore (10) after TypeText. The date-only and
    ''' time-only types (11, 12) are left out here.
    ''' </summary>
    Public Shared Sub LoadDataTypes(ByVal dt As DataTypeDataSet.DataTypeDataTable)
        dt.AddDataTypeRow(0, My.Resources.Job.TypeBool)
        dt.AddDataTypeRow(1, My.Resources.Job.TypeInteger)
        dt.AddDataTypeRow(2, My.Resources.Job.TypeDecimal)
        dt.AddDataTypeRow(3, My.Resources.Job.TypeDateTime)
        dt.AddDataTypeRow(9, My.Resources.Job.TypeDateLocal)
        dt.AddDataTypeRow(4, My.Resources.Job.TypeText)
        dt.AddDataTypeRow(10, My.Resources.Job.TypeTextNoUnderscore)
        dt.AddDataTypeRow(5, My.Resources.Job.TypeLongText)
        dt.AddDataTypeRow(6, My.Resources.Job.TypeUser)
        dt.AddDataTypeRow(7, My.Resources.Job.TypeUrl)
        dt.AddDataTypeRow(8, My.Resources.Job.TypeAttachment)
    End Sub

    ''' <summary>
    ''' Same list as LoadDataTypes, plus date-only (11) and time-only (12) placed after the local
    ''' date type.
    ''' </summary>
    Public Shared Sub LoadDispatchDataTypes(ByVal dt As DataTypeDataSet.DataTypeDataTable)
        dt.AddDataTypeRow(0, My.Resources.Job.TypeBool)
        dt.AddDataTypeRow(1, My.Resources.Job.TypeInteger)
        dt.AddDataTypeRow(2, My.Resources.Job.TypeDecimal)
        dt.AddDataTypeRow(3, My.Resources.Job.TypeDateTime)
        dt.AddDataTypeRow(9, My.Resources.Job.TypeDateLocal)
        dt.AddDataTypeRow(11, My.Resources.Job.TypeDate)
        dt.AddDataTypeRow(12, My.Resources.Job.TypeTime)
        dt.AddDataTypeRow(4, My.Resources.Job.TypeText)
        dt.AddDataTypeRow(10, My.Resources.Job.TypeTextNoUnderscore)
        dt.AddDataTypeRow(5, My.Resources.Job.TypeLongText)
        dt.AddDataTypeRow(6, My.Resources.Job.TypeUser)
        dt.AddDataTypeRow(7, My.Resources.Job.TypeUrl)
        dt.AddDataTypeRow(8, My.Resources.Job.TypeAttachment)
    End Sub

    ''' <summary>
    ''' Reconciles user schema rows with template fields by name. A matched row takes the field's
    ''' type, and an unmatched row is deleted unless it is an attachment. Each field still unmatched
    ''' becomes a new row with an empty value and the field's type, at the next free column. The
    ''' caller's Fields list is consumed, since matched fields are removed from it. Does nothing
    ''' when Fields is empty.
    ''' </summary>
    Public Shared Sub AddFieldsToSchema(ByVal Schema As SchemaDataSet, ByVal Fields As List(Of CustomField), ByVal Job As JobDataSet.JobRow)
        If Fields.Count <= 0 Then
            Return
        End If

        ' accept changes if rows have been deleted
        Schema.Schema.AcceptChanges()

        ' Header names are used for matching unless the export type is one of those below, which
        ' follow the job's own setting.
        Dim IncludeColumnHeaders As Boolean = True

        ' 10/27 Fix to remove columns that have been changed
        Dim DeleteColumns As New HashSet(Of Integer)
        Select Case Job.ExportType
            Case SharedConstants.ExportType.MultiContainerTemplate, SharedConstants.ExportType.MultiContainerTemplateDelimited, SharedConstants.ExportType.MultiContainerCsvDfTemplate, SharedConstants.ExportType.SharepointListAddItem, SharedConstants.ExportType.SharepointListUpdate
                IncludeColumnHeaders = Job.IncludeColumnHeaders
        End Select
        ' Rows are visited in Column order, and system columns below 9 are never matched or
        ' deleted.
        For Each sr As SchemaDataSet.SchemaRow In Schema.Schema.Select("", "Column")
            If sr.Column >= 9 Then
                Dim strSchemaColumnName As String = GetColumnName(sr, IncludeColumnHeaders, False)
                Dim found As Boolean = False
                ' Removing the match stops a second schema row with the same name from claiming
                ' the same field. Searching backwards keeps RemoveAt from shifting items not yet
                ' visited.
                For i As Integer = Fields.Count - 1 To 0 Step -1
                    Dim Field As CustomField = Fields(i)
                    If Field.Name = strSchemaColumnName Then
                        sr.DataType = Field.Type
                        Fields.RemoveAt(i)
                        found = True
                        Exit For
                    End If
                Next
                If Not found Then
                    DeleteColumns.Add(sr.Column)
                End If
            End If
        Next

        ' Walks row positions from the end down to FirstUserColumn and checks each row's Column
        ' against the set, so the first nine positions are never examined. Delete only marks rows
        ' here; the final AcceptChanges removes them.
        For i As Integer = Schema.Schema.Rows.Count - 1 To FirstUserColumn Step -1
            If DeleteColumns.Contains(Schema.Schema.Item(i).Column) Then
                Select Case Schema.Schema.Item(i).DataType
                    Case SchemaHelper.DataTypes.attachment
                    Case Else
                        Schema.Schema.Item(i).Delete()
                End Select
            End If
        Next


        ' Make sure no columnames are duplicated, Though I suspect no user would code a report like this
        Dim intColumn As Integer = GetNextColumn(Schema.Schema)

        ' GetNextColumn skips deleted rows, so a removed top column's number can go to a new
        ' field. For example, with columns 9 to 11 and 11 removed, the first new field gets 11.
        For Each cm As CustomField In Fields
            Schema.Schema.AddSchemaRow("", 0, False, intColumn, False, cm.Name, cm.Type)
            intColumn += 1
        Next

        ' Commits the deletes and additions, so row positions and states are settled for the next
        ' caller.
        Schema.Schema.AcceptChanges()
    End Sub

    ''' <summary>
    ''' added 7/17/2017
    ''' </summary>
    ''' <param name="OriginalSchema"></param>
    ''' <param name="Fields"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExplodeSchema(ByVal OriginalSchema As SchemaDataSet, ByVal Fields As List(Of CustomField)) As SchemaDataSet
        ' Returns a copy of the schema with expanded repeating fields; the original schema is not
        ' changed. Each user column tied to a repeating field (RepeatCount above 0) that holds a
        ' non-empty value is replaced by one column per repeat. numColumns is taken before any
        ' rows are added, so new rows are neither expanded again nor deleted. Both loops below
        ' work by row position from FirstUserColumn.
        Dim Schema As SchemaDataSet = OriginalSchema.Copy
        Dim numColumns = Schema.Schema.Rows.Count

        Dim intColumn As Integer = GetNextColumn(Schema.Schema)
        For cid = FirstUserColumn To numColumns - 1
            ' Names are taken with header naming on, whatever the job's setting.
            Dim strSchemaColumnName As String = GetColumnName(Schema.Schema.Item(cid), True, False)
            For i = 0 To Fields.Count - 1
                Dim Field As CustomField = Fields(i)
                ' added if to skip non repeating fields 7/6/2016
                If Field.Name = strSchemaColumnName AndAlso Field.RepeatCount > 0 Then
                    Dim FirstValue As String = ""
                    If Not Schema.Schema.Item(cid).IsValueNull Then
                        FirstValue = Schema.Schema.Item(cid).Value
                    End If
                    '2) not null
                    If FirstValue <> "" Then
                        ' - add a new column for each repeating entry
                        For rc As Integer = 1 To Field.RepeatCount
                            ' Every closing brace gets the repeat number, so "{Item}" with rc 2
                            ' becomes "{Item(2)}".
                            Dim NewValue = FirstValue.Replace("}", "(" & rc & ")}")
                            Dim ColumnName As String
                            ' A trailing "*" is replaced by the index: with rc 3, "Qty*" gives
                            ' "Qty(3,1)" in a grid and "Qty(3)" otherwise. Other names just get
                            ' "(3)" appended.
                            If strSchemaColumnName.Last = "*" Then
                                If Field.InGrid Then
                                    ColumnName = strSchemaColumnName.Substring(0, strSchemaColumnName.Length - 1) & "(" & rc & ",1)"
                                Else
                                    ColumnName = strSchemaColumnName.Substring(0, strSchemaColumnName.Length - 1) & "(" & rc & ")"
                                End If
                            Else
                                ColumnName = strSchemaColumnName & "(" & rc & ")"
                            End If
                            Schema.Schema.AddSchemaRow(NewValue, 0, False, intColumn, False, ColumnName, Field.Type)
                            intColumn += 1
                        Next

                    End If
                End If
            Next
        Next

        ' delete original colums with values in them
        For cid = numColumns - 1 To FirstUserColumn Step -1
            ' This second pass runs backwards over the original positions and marks the expanded
            ' originals for deletion, using the same test as above. A row already marked returns
            ' an empty name and is not matched again.
            Dim strSchemaColumnName As String = GetColumnName(Schema.Schema.Item(cid), True, False)
            For i = 0 To Fields.Count - 1
                Dim Field As CustomField = Fields(i)
                If Field.Name = strSchemaColumnName AndAlso Field.RepeatCount > 0 Then
                    If Not Schema.Schema.Item(cid).IsValueNull AndAlso Schema.Schema.Item(cid).Value <> "" Then
                        Schema.Schema.Item(cid).Delete()
                    End If
                End If
            Next
        Next

        ' Removes the marked rows from the copy.
        Schema.AcceptChanges()

        Return Schema
    End Function

    ''' <summary>
    ''' Returns each lazily matched placeholder in order, braces included. "Dear {First} {Last}"
    ''' gives "{First}" and "{Last}". Text without a closing brace yields nothing.
    ''' </summary>
    Public Shared Function GetValueFields(ByVal value As String) As List(Of String)
        Dim Fields As New List(Of String)
        For Each m As Match In Regex.Matches(value, "{(.*?)}")
            Fields.Add(m.Value)
        Next
        Return Fields
    End Function

    ''' <summary>
    ''' Finds the placeholder around a 1-based caret position: InStrRev gives the last "{" at or
    ''' before it, and InStr the first "}" at or after it. For "ab{Name}cd" and index 5 these are 3
    ''' and 8, so Substring(2, 6) returns "{Name}". A zero or negative index, or no closing brace,
    ''' yields an empty list. An exception is logged at information level and also yields an empty
    ''' list.
    ''' </summary>
    Public Shared Function GetValueField(ByVal value As String, ByVal selectionIndex As Integer) As List(Of String)
        Dim Fields As New List(Of String)
        Try

            If selectionIndex > 0 Then

                Dim intIndexStart As Integer = InStrRev(value, "{", selectionIndex)
                Dim intIndexStop As Integer = InStr(selectionIndex, value, "}")


                If intIndexStop > intIndexStart Then
                    Fields.Add(value.Substring(intIndexStart - 1, intIndexStop - intIndexStart + 1))
                End If
            End If
        Catch ex As Exception
            LogHelper.Log(ex.Message & " Value: " & value & " Index: " & selectionIndex, "GetValueField", Nothing, TraceEventType.Information)
        End Try
        Return Fields
    End Function

    ''' <summary>
    ''' Copies the result table into a new DataSet and renames each column from its number to its
    ''' "CN" name, so the copy can be read by header. The source table keeps its numeric names. Two
    ''' columns sharing a CN make the rename throw, because column names must be unique.
    ''' </summary>
    Public Shared Function ConvertResultTableToNamedColumns(ByVal dt As DataTable) As DataSet
        Dim ds As New DataSet
        ds.Merge(dt.Copy)
        For incolumn As Integer = 0 To ds.Tables(0).Columns.Count - 1
            ds.Tables(0).Columns(incolumn).ColumnName = ds.Tables(0).Columns(incolumn).ExtendedProperties("CN")
        Next
        Return ds
    End Function

End Class
