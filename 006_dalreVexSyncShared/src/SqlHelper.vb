Imports System.Data.OleDb
Imports Oracle.DataAccess.Client
Imports System.Data.Odbc
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports System.Text.RegularExpressions
Imports Sybase.Data.AseClient

''' <summary>
''' All members are Shared and the class holds no fields of its own; settings such as the command
''' timeout, UnicodeMode and the debug flag are read from Vars.Inst on each call.
''' </summary>
Public Class SqlHelper

    ''' <summary>
    ''' Maps the configured OLEDB provider version to its resource error text; versions 12, 15 and
    ''' 16 have messages, and any other value gives an empty string.
    ''' </summary>
    Public Shared Function GetOLEDBError() As String
        Select Case Vars.Inst.Vals.OLEDBVersion
            Case 12
                Return My.Resources.General.OLEDB12Error
            Case 15
                Return My.Resources.General.OLEDB15Error
            Case 16
                Return My.Resources.General.OLEDB16Error
            Case Else
                Return ""
        End Select
    End Function

#Region "Prepare Statements"

    ''' <summary>
    ''' Adds one SqlParameter for each row column whose @-prefixed name occurs in the command text,
    ''' using the raw cell value and letting SqlClient infer the type. A name that already has a
    ''' parameter is left untouched, so if this is called again with another row, the value from the
    ''' first call stays; IsFinalSet only decides whether the debug dump is written.
    ''' </summary>
    Public Shared Sub SqlSetDispatchParameters(ByRef cm As SqlClient.SqlCommand, dr As DataRow, SqlStatement As String, JobID As Guid, IsFinalSet As Boolean)
        ' cm is ByRef so a command created here reaches the caller; the timeout is applied only at
        ' creation, so a command passed in keeps whatever timeout it already has.
        If cm Is Nothing Then
            cm = New SqlClient.SqlCommand(SqlStatement)
            If Not Vars.Inst.Vals.IsSqlCmdTimeoutSecondsNull() Then cm.CommandTimeout = Vars.Inst.Vals.SqlCmdTimeoutSeconds
        End If
        For k As Integer = 0 To dr.Table.Columns.Count - 1
            ' GetColumnName is asked for the name with an @ prefix; an empty result means the
            ' column has no usable name and it gets no parameter.
            Dim ColName As String = SchemaHelper.GetColumnName(dr.Table.Columns(k), True, "@")
            If ColName <> "" Then
                ' InStr is a plain substring test on the command text, not the word-boundary match
                ' ReplaceParameter uses; only columns that pass it get a parameter, so extra row
                ' columns are ignored.
                If InStr(cm.CommandText, ColName) > 0 Then
                    If Not cm.Parameters.Contains(ColName) Then cm.Parameters.Add(New SqlClient.SqlParameter(ColName, dr(k)))
                End If
            End If
        Next
        ' Logging only on the final set means the dump shows the complete parameter list once
        ' rather than a partial list per call.
        If IsFinalSet AndAlso Vars.Inst.Debug Then
            LogHelper.Log(PrintSqlCommand(cm, SqlStatement), "PrepareSqlCommand", JobID, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' Typed counterpart of SqlSetDispatchParameters: for every column named in the text it picks a
    ''' SqlDbType and a blank value from the column's SchemaHelper type, lets GetNulledField turn
    ''' the cell into the value to send, then either adds a new parameter or refreshes the existing
    ''' one so one command can be executed row after row.
    ''' </summary>
    Public Shared Sub SqlSetParameters(ByRef cm As SqlClient.SqlCommand, dr As DataRow, SqlStatement As String, SendNulls As Boolean, ByRef Job As JobDataSet.JobRow, BlankDateValue As String, Result As JobResult, IsEdit As Boolean)
        If cm Is Nothing Then
            cm = New SqlClient.SqlCommand(SqlStatement)
            If Not Vars.Inst.Vals.IsSqlCmdTimeoutSecondsNull() Then cm.CommandTimeout = Vars.Inst.Vals.SqlCmdTimeoutSeconds
        End If
        For k As Integer = 0 To dr.Table.Columns.Count - 1
            Dim ColName As String = SchemaHelper.GetColumnName(dr.Table.Columns(k), True, "@")
            If ColName <> "" Then
                If InStr(cm.CommandText, ColName) > 0 Then
                    Dim dt As SchemaHelper.DataTypes = SchemaHelper.GetDataType(dr.Table.Columns(k))
                    Dim blankvalue As Object
                    Dim datatype As SqlDbType
                    ' Example: a text column in UnicodeMode becomes NVarChar with blank value "",
                    ' a date column becomes DateTime with DBNull as blank unless BlankDateValue is
                    ' given; unmatched types leave datatype at the enum's zero value, which
                    ' GetSqlParameter treats as no explicit type.
                    Select Case dt
                        Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.longtext, SchemaHelper.DataTypes.textnounderscore
                            blankvalue = ""
                            If Vars.Inst.Vals.UnicodeMode Then datatype = SqlDbType.NVarChar Else datatype = SqlDbType.VarChar
                        Case SchemaHelper.DataTypes.bit
                            blankvalue = False
                            datatype = SqlDbType.Bit
                        Case SchemaHelper.DataTypes.int
                            blankvalue = 0
                            datatype = SqlDbType.Int
                        Case SchemaHelper.DataTypes.float
                            blankvalue = 0
                            datatype = SqlDbType.Decimal
                        Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                            If BlankDateValue = "" Then blankvalue = DBNull.Value Else blankvalue = BlankDateValue
                            datatype = SqlDbType.DateTime
                        Case SchemaHelper.DataTypes.attachment
                            blankvalue = DBNull.Value
                            datatype = SqlDbType.Image
                        Case Else
                            blankvalue = DBNull.Value
                    End Select
                    ' val is what actually gets sent; the export type and the "/" argument are
                    ' specific to this provider (the MySQL path passes "-"), so keep them matched
                    ' to the target when copying this block.
                    Dim val = SchemaHelper.GetNulledField(dr(k), blankvalue, SendNulls, dt, Model.SharedConstants.ExportType.Sql, Job, Result, IsEdit, Job.AttachmentBytes, "/")
                    ' A fresh parameter is built even when one already exists, because it carries
                    ' the computed Size and type that the reuse branch copies from.
                    Dim p As SqlClient.SqlParameter = GetSqlParameter(ColName, val, datatype)
                    ' The first call adds the parameter; later calls overwrite Value and Size in
                    ' place, so the command keeps one parameter per name across rows.
                    If Not cm.Parameters.Contains(ColName) Then
                        cm.Parameters.Add(p)
                    Else ' Reuse it!
                        cm.Parameters(ColName).Value = p.Value
                        cm.Parameters(ColName).Size = p.Size ' Important to set the size, especially for image data
                        ' Here a non-zero datatype triggers ResetDbType so the stored type is
                        ' inferred again from the new value; the MySQL, Oracle, ASE and Access
                        ' versions use the opposite test and reset only when datatype is the zero
                        ' value.
                        If datatype <> Nothing Then
                            cm.Parameters(ColName).ResetDbType() ' Important to reset
                        End If
                        
                    End If
                End If
            End If
        Next
        ' Unlike the dispatch variant, this logs on every call while debugging is on, showing each
        ' row's values.
        If Vars.Inst.Debug Then
            LogHelper.Log(PrintSqlCommand(cm, SqlStatement), "PrepareSqlCommand", Job.JobID, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as SqlSetDispatchParameters for MySQL; no command timeout is applied to commands
    ''' created here.
    ''' </summary>
    Public Shared Sub MySqlSetDispatchParameters(ByRef cm As MySql.Data.MySqlClient.MySqlCommand, dr As DataRow, SqlStatement As String, JobID As Guid, IsFinalSet As Boolean)
        If cm Is Nothing Then
            cm = New MySql.Data.MySqlClient.MySqlCommand(SqlStatement)
        End If
        For k As Integer = 0 To dr.Table.Columns.Count - 1
            Dim ColName As String = SchemaHelper.GetColumnName(dr.Table.Columns(k), True, "@")
            If ColName <> "" Then
                If InStr(cm.CommandText, ColName) > 0 Then
                    If Not cm.Parameters.Contains(ColName) Then cm.Parameters.Add(New MySql.Data.MySqlClient.MySqlParameter(ColName, dr(k)))
                End If
            End If
        Next
        If IsFinalSet AndAlso Vars.Inst.Debug Then
            LogHelper.Log(PrintMySqlCommand(cm, SqlStatement), "PrepareMySqlCommand", JobID, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' MySQL typed fill; unlike the SQL Server version, longtext has its own case mapping to Text,
    ''' attachments map to MediumBlob, text does not depend on UnicodeMode, and GetNulledField gets
    ''' "-" instead of "/".
    ''' </summary>
    Public Shared Sub MySqlSetParameters(ByRef cm As MySql.Data.MySqlClient.MySqlCommand, dr As DataRow, SqlStatement As String, SendNulls As Boolean, ByRef Job As JobDataSet.JobRow, BlankDateValue As String, Result As JobResult, IsEdit As Boolean)
        If cm Is Nothing Then
            cm = New MySql.Data.MySqlClient.MySqlCommand(SqlStatement)
        End If
        For k As Integer = 0 To dr.Table.Columns.Count - 1
            Dim ColName As String = SchemaHelper.GetColumnName(dr.Table.Columns(k), True, "@")
            If ColName <> "" Then
                If InStr(cm.CommandText, ColName) > 0 Then
                    Dim dt As SchemaHelper.DataTypes = SchemaHelper.GetDataType(dr.Table.Columns(k))
                    Dim blankvalue As Object
                    Dim datatype As MySql.Data.MySqlClient.MySqlDbType
                    Select Case dt
                        Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.textnounderscore
                            blankvalue = ""
                            datatype = MySql.Data.MySqlClient.MySqlDbType.VarString 'VarChar
                        Case SchemaHelper.DataTypes.bit
                            blankvalue = False
                            datatype = MySql.Data.MySqlClient.MySqlDbType.Bit 'Boolean
                        Case SchemaHelper.DataTypes.int
                            blankvalue = 0
                            datatype = MySql.Data.MySqlClient.MySqlDbType.Int32 'Integer
                        Case SchemaHelper.DataTypes.float
                            blankvalue = 0
                            datatype = MySql.Data.MySqlClient.MySqlDbType.Decimal
                        Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                            If BlankDateValue = "" Then blankvalue = DBNull.Value Else blankvalue = BlankDateValue
                            datatype = MySql.Data.MySqlClient.MySqlDbType.DateTime 'DateTime/Date
                        Case SchemaHelper.DataTypes.longtext
                            blankvalue = ""
                            datatype = MySql.Data.MySqlClient.MySqlDbType.Text
                        Case SchemaHelper.DataTypes.attachment
                            blankvalue = DBNull.Value
                            datatype = MySql.Data.MySqlClient.MySqlDbType.MediumBlob
                        Case Else
                            blankvalue = DBNull.Value
                    End Select
                    ' The MySql export type tells GetNulledField which target it is formatting
                    ' for; the result goes straight into GetMySqlParameter.
                    Dim val = SchemaHelper.GetNulledField(dr(k), blankvalue, SendNulls, dt, Model.SharedConstants.ExportType.MySql, Job, Result, IsEdit, Job.AttachmentBytes, "-")
                    Dim p As MySql.Data.MySqlClient.MySqlParameter = GetMySqlParameter(ColName, val, datatype)
                    If Not cm.Parameters.Contains(ColName) Then
                        cm.Parameters.Add(p)
                    Else
                        cm.Parameters(ColName).Value = p.Value
                        cm.Parameters(ColName).Size = p.Size ' Important to set the size, especially for image data
                        ' Reset happens only when datatype equals the enum's zero value, which is
                        ' what the Case Else path leaves it at, so untyped columns have their type
                        ' inferred from each new value.
                        If datatype = Nothing Then
                            cm.Parameters(ColName).ResetDbType() ' Important to reset
                        End If

                    End If
                End If
            End If
        Next
        If Vars.Inst.Debug Then
            LogHelper.Log(PrintMySqlCommand(cm, SqlStatement), "PrepareMySqlCommand", Job.JobID, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' Oracle variant of the dispatch fill; placeholders use the ':' prefix, matching
    ''' GetOracleInsertStatement and GetOracleFields.
    ''' </summary>
    Public Shared Sub OracleSetDispatchParameters(ByRef cm As OracleCommand, dr As DataRow, SqlStatement As String, JobID As Guid, IsFinalSet As Boolean)
        If cm Is Nothing Then
            cm = New OracleCommand(SqlStatement)
        End If
        'Note: ODP.NET does not support Named parameters. Named parameters conflict with host bind variable placeholders
        cm.BindByName = True
        ' BindByName, set just above on every call including reused commands, makes ODP.NET match
        ' parameters by name instead of by the order they were added; that matters because columns
        ' are added in table order, not in the order they appear in the text.
        For k As Integer = 0 To dr.Table.Columns.Count - 1
            Dim ColName As String = SchemaHelper.GetColumnName(dr.Table.Columns(k), True, ":")
            If ColName <> "" Then
                If InStr(cm.CommandText, ColName) > 0 Then
                    If Not cm.Parameters.Contains(ColName) Then cm.Parameters.Add(New OracleParameter(ColName, dr(k)))
                End If
            End If
        Next
        If IsFinalSet AndAlso Vars.Inst.Debug Then
            LogHelper.Log(PrintOracleCommand(cm, SqlStatement), "PrepareOracleCommand", JobID, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' Oracle typed fill: text and longtext pick national types in UnicodeMode (NVarchar2 and
    ''' NClob, otherwise Varchar2 and Clob), dates map to Date and attachments to Blob, which
    ''' GetOracleParameter sizes from the value's length.
    ''' </summary>
    Public Shared Sub OracleSetParameters(ByRef cm As OracleCommand, dr As DataRow, SqlStatement As String, SendNulls As Boolean, ByRef Job As JobDataSet.JobRow, BlankDateValue As String, Result As JobResult, IsEdit As Boolean)
        If cm Is Nothing Then
            cm = New OracleCommand(SqlStatement)
        End If
        'Note: ODP.NET does not support Named parameters. Named parameters conflict with host bind variable placeholders
        cm.BindByName = True
        For k As Integer = 0 To dr.Table.Columns.Count - 1
            Dim ColName As String = SchemaHelper.GetColumnName(dr.Table.Columns(k), True, ":")
            If ColName <> "" Then
                If InStr(cm.CommandText, ColName) > 0 Then
                    Dim dt As SchemaHelper.DataTypes = SchemaHelper.GetDataType(dr.Table.Columns(k))
                    Dim blankvalue As Object
                    Dim datatype As OracleDbType
                    Select Case dt
                        Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.textnounderscore
                            blankvalue = ""
                            If Vars.Inst.Vals.UnicodeMode Then datatype = OracleDbType.NVarchar2 Else datatype = OracleDbType.Varchar2
                        Case SchemaHelper.DataTypes.bit
                            blankvalue = False
                            datatype = OracleDbType.NVarchar2
                        Case SchemaHelper.DataTypes.int
                            blankvalue = 0
                            datatype = OracleDbType.Int32
                        Case SchemaHelper.DataTypes.float
                            blankvalue = 0
                            datatype = OracleDbType.Decimal
                        Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                            If BlankDateValue = "" Then blankvalue = DBNull.Value Else blankvalue = BlankDateValue
                            datatype = OracleDbType.Date
                        Case SchemaHelper.DataTypes.longtext
                            blankvalue = ""
                            If Vars.Inst.Vals.UnicodeMode Then datatype = OracleDbType.NClob Else datatype = OracleDbType.Clob
                        Case SchemaHelper.DataTypes.attachment
                            blankvalue = DBNull.Value
                            datatype = OracleDbType.Blob
                        Case Else
                            blankvalue = DBNull.Value
                    End Select
                    ' The Oracle export type and "/" are passed to GetNulledField; the resulting
                    ' value is wrapped by GetOracleParameter before the add-or-reuse step.
                    Dim val = SchemaHelper.GetNulledField(dr(k), blankvalue, SendNulls, dt, Model.SharedConstants.ExportType.Oracle, Job, Result, IsEdit, Job.AttachmentBytes, "/")
                    Dim p As OracleParameter = GetOracleParameter(ColName, val, datatype)
                    If Not cm.Parameters.Contains(ColName) Then
                        cm.Parameters.Add(p)
                    Else
                        cm.Parameters(ColName).Value = p.Value
                        cm.Parameters(ColName).Size = p.Size ' Important to set the size, especially for image data
                        ' As in the MySQL version, the existing parameter's type is reset only
                        ' when no explicit type was chosen.
                        If datatype = Nothing Then
                            cm.Parameters(ColName).ResetDbType() ' Important to reset
                        End If

                    End If
                End If
            End If
        Next
        If Vars.Inst.Debug Then
            LogHelper.Log(PrintOracleCommand(cm, SqlStatement), "PrepareOracleCommand", Job.JobID, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' Sybase ASE variant of the dispatch fill, using @ placeholders and raw cell values; no
    ''' timeout is set on a command created here.
    ''' </summary>
    Public Shared Sub AseSetDispatchParameters(ByRef cm As AseCommand, dr As DataRow, SqlStatement As String, JobID As Guid, IsFinalSet As Boolean)
        If cm Is Nothing Then
            cm = New AseCommand(SqlStatement)
        End If
        For k As Integer = 0 To dr.Table.Columns.Count - 1
            Dim ColName As String = SchemaHelper.GetColumnName(dr.Table.Columns(k), True, "@")
            If ColName <> "" Then
                If InStr(cm.CommandText, ColName) > 0 Then
                    If Not cm.Parameters.Contains(ColName) Then cm.Parameters.Add(New AseParameter(ColName, dr(k)))
                End If
            End If
        Next
        If IsFinalSet AndAlso Vars.Inst.Debug Then
            LogHelper.Log(PrintAseCommand(cm, SqlStatement), "PrepareAseCommand", JobID, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' ASE typed fill; text and longtext share the same UniVarChar/VarChar choice driven by
    ''' UnicodeMode, and attachment columns have no case of their own, so they take the Case Else
    ''' path with DBNull as blank and no explicit AseDbType.
    ''' </summary>
    Public Shared Sub AseSetParameters(ByRef cm As AseCommand, dr As DataRow, SqlStatement As String, SendNulls As Boolean, ByRef Job As JobDataSet.JobRow, BlankDateValue As String, Result As JobResult, IsEdit As Boolean)
        If cm Is Nothing Then
            cm = New AseCommand(SqlStatement)
        End If
        For k As Integer = 0 To dr.Table.Columns.Count - 1
            Dim ColName As String = SchemaHelper.GetColumnName(dr.Table.Columns(k), True, "@")
            If ColName <> "" Then
                If InStr(cm.CommandText, ColName) > 0 Then
                    Dim dt As SchemaHelper.DataTypes = SchemaHelper.GetDataType(dr.Table.Columns(k))
                    Dim blankvalue As Object
                    Dim datatype As AseDbType
                    Select Case dt
                        Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.textnounderscore
                            blankvalue = ""
                            If Vars.Inst.Vals.UnicodeMode Then datatype = AseDbType.UniVarChar Else datatype = AseDbType.VarChar
                        Case SchemaHelper.DataTypes.bit
                            blankvalue = False
                            datatype = AseDbType.Bit
                        Case SchemaHelper.DataTypes.int
                            blankvalue = 0
                            datatype = AseDbType.Integer
                        Case SchemaHelper.DataTypes.float
                            blankvalue = 0
                            datatype = AseDbType.Decimal
                        Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                            If BlankDateValue = "" Then blankvalue = DBNull.Value Else blankvalue = BlankDateValue
                            datatype = AseDbType.DateTime
                        Case SchemaHelper.DataTypes.longtext
                            blankvalue = ""
                            If Vars.Inst.Vals.UnicodeMode Then datatype = AseDbType.UniVarChar Else datatype = AseDbType.VarChar
                        Case Else
                            blankvalue = DBNull.Value
                    End Select
                    Dim val = SchemaHelper.GetNulledField(dr(k), blankvalue, SendNulls, dt, Model.SharedConstants.ExportType.ASE, Job, Result, IsEdit, Job.AttachmentBytes, "/")
                    ' GetAseParameter applies the type only when datatype is non-zero, so Case
                    ' Else columns get a parameter with an inferred type.
                    Dim p = GetAseParameter(ColName, val, datatype)
                    If Not cm.Parameters.Contains(ColName) Then
                        cm.Parameters.Add(p)
                    Else
                        cm.Parameters(ColName).Value = p.Value
                        cm.Parameters(ColName).Size = p.Size ' Important to set the size, especially for image data
                        If datatype = Nothing Then
                            cm.Parameters(ColName).ResetDbType() ' Important to reset
                        End If

                    End If
                End If
            End If
        Next
        If Vars.Inst.Debug Then
            LogHelper.Log(PrintAseCommand(cm, SqlStatement), "PrepareAseCommand", Job.JobID, TraceEventType.Information)
        End If
    End Sub

    Public Shared Function AccessPrepareStatement(dr As DataRow, SqlStatement As String, SendNulls As Boolean, Job As JobDataSet.JobRow, BlankDateValue As String, Result As JobResult) As String
        For k As Integer = 0 To dr.Table.Columns.Count - 1
            Dim ColName As String = SchemaHelper.GetColumnName(dr.Table.Columns(k), True, "@")
            If ColName <> "" Then
                If InStr(SqlStatement, ColName) > 0 Then
                    Dim dt As SchemaHelper.DataTypes = SchemaHelper.GetDataType(dr.Table.Columns(k))
                    ' Null is the default literal, left in place by any branch that does not
                    ' assign val, such as an unparseable date with no BlankDateValue.
                    Dim val As String = "Null"
                    Select Case dt
                        Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.longtext, SchemaHelper.DataTypes.textnounderscore
                            ' Single quotes are doubled before wrapping, so it's becomes 'it''s'
                            ' and cannot end the string literal early.
                            val = dr(k).ToString.Replace("'", "''")
                            val = "'" & val & "'"
                        Case SchemaHelper.DataTypes.bit
                            Dim o As Boolean
                            ' Boolean.TryParse accepts True or False text in any letter case;
                            ' anything else falls to the SendNulls rule below.
                            If Boolean.TryParse(dr(k), o) Then
                                val = o.ToString
                            Else
                                If Not SendNulls Then
                                    o = False
                                    val = o.ToString
                                End If
                            End If
                        Case SchemaHelper.DataTypes.int
                            Dim o As Integer
                            If Integer.TryParse(dr(k), o) Then
                                val = o.ToString
                            Else
                                If Not SendNulls Then val = "0"
                            End If
                        Case SchemaHelper.DataTypes.float
                            Dim num As Double
                            If Double.TryParse(dr(k), num) Then
                                ' num.ToString follows the current culture, so the decimal
                                ' separator in the literal depends on machine settings.
                                val = num.ToString
                            Else
                                If Not SendNulls Then val = "0"
                            End If
                        Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                            Dim dateval As Date
                            If Date.TryParse(dr(k), dateval) Then
                                ' The raw text decides the output form: a space means date and
                                ' time (full ToString), a dash with no space means date only, and
                                ' anything else is treated as a time of day.
                                If InStr(dr(k), " ") > 0 Then
                                    'date time
                                    val = dateval.ToString
                                ElseIf InStr(dr(k), "-") > 0 Then
                                    'date only
                                    val = dateval.ToShortDateString
                                Else
                                    'time only
                                    val = dateval.ToShortTimeString
                                End If
                            ElseIf BlankDateValue <> "" Then
                                ' BlankDateValue is inserted verbatim, with no quotes or
                                ' delimiters added.
                                val = BlankDateValue
                            End If
                        Case Else
                            val = dr(k).ToString.Replace("'", "''")
                            val = "'" & val & "'"
                    End Select
                    ' Every occurrence of this placeholder that ends at a word boundary is
                    ' replaced, so a name used twice in the statement gets the literal twice.
                    SqlStatement = ReplaceParameter(SqlStatement, ColName, val)
                End If
            End If
        Next
        Return SqlStatement
    End Function

    ''' <summary>
    ''' Same literal inlining as AccessPrepareStatement, except that date values are wrapped in #
    ''' delimiters for the date literal form; all other types are handled identically.
    ''' </summary>
    Public Shared Function AccessAutomationPrepareStatement(dr As DataRow, SqlStatement As String, SendNulls As Boolean, Job As JobDataSet.JobRow, BlankDateValue As String, Result As JobResult) As String
        For k As Integer = 0 To dr.Table.Columns.Count - 1
            Dim ColName As String = SchemaHelper.GetColumnName(dr.Table.Columns(k), True, "@")
            If ColName <> "" Then
                If InStr(SqlStatement, ColName) > 0 Then
                    Dim dt As SchemaHelper.DataTypes = SchemaHelper.GetDataType(dr.Table.Columns(k))
                    Dim val As String = "Null"
                    Select Case dt
                        Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.longtext, SchemaHelper.DataTypes.textnounderscore
                            val = dr(k).ToString.Replace("'", "''")
                            val = "'" & val & "'"
                        Case SchemaHelper.DataTypes.bit
                            Dim o As Boolean
                            If Boolean.TryParse(dr(k), o) Then
                                val = o.ToString
                            Else
                                If Not SendNulls Then
                                    o = False
                                    val = o.ToString
                                End If
                            End If
                        Case SchemaHelper.DataTypes.int
                            Dim o As Integer
                            If Integer.TryParse(dr(k), o) Then
                                val = o.ToString
                            Else
                                If Not SendNulls Then val = "0"
                            End If
                        Case SchemaHelper.DataTypes.float
                            Dim num As Double
                            If Double.TryParse(dr(k), num) Then
                                val = num.ToString
                            Else
                                If Not SendNulls Then val = "0"
                            End If
                        Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                            Dim dateval As Date
                            If Date.TryParse(dr(k), dateval) Then
                                If InStr(dr(k), " ") > 0 Then
                                    'date time
                                    val = "#" & dateval.ToString & "#"
                                ElseIf InStr(dr(k), "-") > 0 Then
                                    'date only
                                    val = "#" & dateval.ToShortDateString & "#"
                                Else
                                    'time only
                                    val = "#" & dateval.ToShortTimeString & "#"
                                End If
                            ElseIf BlankDateValue <> "" Then
                                ' Any # in BlankDateValue is stripped first, so both #x# and x end
                                ' up as #x# and are never double-wrapped.
                                val = "#" & BlankDateValue.Replace("#", "") & "#"
                            End If
                        Case Else
                            val = dr(k).ToString.Replace("'", "''")
                            val = "'" & val & "'"
                    End Select
                    SqlStatement = ReplaceParameter(SqlStatement, ColName, val)
                End If
            End If
        Next
        Return SqlStatement
    End Function

    Private Shared Function ReplaceParameter(Original As String, ToFind As String, Replacement As String) As String
        Dim pattern As String = String.Format("{0}\b", Regex.Escape(ToFind))
        Return Regex.Replace(Original, pattern, Replacement)
    End Function

    Public Shared Sub AccessSetDispatchParameters(ByRef cm As OleDbCommand, dr As DataRow, SqlStatement As String, JobID As Guid, IsFinalSet As Boolean)
        If cm Is Nothing Then
            cm = New OleDbCommand(SqlStatement)
        End If

        ' The pattern is @ followed by letters, digits or underscores; the Regex object is built
        ' again on every call.
        Dim rgx As New Regex("@([_a-zA-Z0-9]+)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim Matches As MatchCollection = rgx.Matches(cm.CommandText)

        For Each ColMatch As Match In Matches
            Dim ColName As String = ColMatch.ToString
            ' GetColumn is given the token with its @ prefix still attached and returns Nothing
            ' when the row has no such column.
            Dim drCol As DataColumn = SchemaHelper.GetColumn(dr, ColName)
            If drCol IsNot Nothing Then
                If cm.Parameters.Contains(ColName) Then
                    ' An existing parameter is only filled while it is still DBNull, so across
                    ' repeated calls the first non-null value wins, and a placeholder added for a
                    ' missing column can be filled by a later row that has it.
                    If IsDBNull(cm.Parameters(ColName).Value) Then
                        cm.Parameters(ColName).Value = dr(drCol.Ordinal)
                        cm.Parameters(ColName).ResetDbType() 'So it lets the value go in even though previously null
                    End If
                Else
                    cm.Parameters.Add(New OleDbParameter(ColName, dr(drCol.Ordinal)))
                End If
            Else
                If Not cm.Parameters.Contains(ColName) Then
                    ' Adding DBNull keeps the parameter count and positions equal to the token
                    ' order even when the row lacks the column.
                    cm.Parameters.Add(New OleDbParameter(ColName, DBNull.Value))
                End If
            End If
        Next

        If IsFinalSet AndAlso Vars.Inst.Debug Then
            LogHelper.Log(PrintAccessCommand(cm, SqlStatement), "PrepareAccessCommand", JobID, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' Typed OleDb fill driven by the tokens in the command text; text and longtext both become
    ''' VarWChar regardless of UnicodeMode, dates become Date and attachments Binary. Tokens with no
    ''' matching column get a DBNull parameter once and keep it on later calls.
    ''' </summary>
    Public Shared Sub AccessSetParameters(ByRef cm As OleDbCommand, dr As DataRow, SqlStatement As String, SendNulls As Boolean, ByRef Job As JobDataSet.JobRow, BlankDateValue As String, Result As JobResult, IsEdit As Boolean)
        If cm Is Nothing Then
            cm = New OleDbCommand(SqlStatement)
        End If

        Dim rgx As New Regex("@([_a-zA-Z0-9]+)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim Matches As MatchCollection = rgx.Matches(cm.CommandText)

        For Each ColMatch As Match In Matches
            Dim ColName As String = ColMatch.ToString
            Dim drCol As DataColumn = SchemaHelper.GetColumn(dr, ColName)
            If drCol IsNot Nothing Then
                Dim dt As SchemaHelper.DataTypes = SchemaHelper.GetDataType(drCol)
                Dim blankvalue As Object
                Dim datatype As OleDbType
                Select Case dt
                    Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.textnounderscore
                        blankvalue = ""
                        datatype = OleDbType.VarWChar
                    Case SchemaHelper.DataTypes.bit
                        blankvalue = False
                        datatype = OleDbType.Boolean
                    Case SchemaHelper.DataTypes.int
                        blankvalue = 0
                        datatype = OleDbType.Integer
                    Case SchemaHelper.DataTypes.float
                        blankvalue = 0
                        datatype = OleDbType.Decimal
                    Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                        If BlankDateValue = "" Then blankvalue = DBNull.Value Else blankvalue = BlankDateValue
                        datatype = OleDbType.Date
                    Case SchemaHelper.DataTypes.longtext
                        blankvalue = ""
                        datatype = OleDbType.VarWChar
                    Case SchemaHelper.DataTypes.attachment
                        blankvalue = DBNull.Value
                        datatype = OleDbType.Binary
                    Case Else
                        blankvalue = DBNull.Value
                End Select
                Dim val As Object = SchemaHelper.GetNulledField(dr(drCol.Ordinal), blankvalue, SendNulls, dt, Model.SharedConstants.ExportType.Access, Job, Result, IsEdit, Job.AttachmentBytes, "/")
                ' GetAccessParameter sets Size from the value only for Binary, so attachment bytes
                ' are bound with their full length.
                Dim p As OleDbParameter = GetAccessParameter(ColName, val, datatype)
                If Not cm.Parameters.Contains(ColName) Then
                    cm.Parameters.Add(p)
                Else
                    cm.Parameters(ColName).Value = p.Value
                    cm.Parameters(ColName).Size = p.Size ' Important to set the size, especially for image data
                    ' As in the MySQL and Oracle versions, the type is reset only when no explicit
                    ' OleDbType was chosen.
                    If datatype = Nothing Then
                        cm.Parameters(ColName).ResetDbType() ' Important to reset
                    End If

                End If
            Else
                ' AddWithValue with DBNull keeps the positional slot for a token that has no row
                ' column.
                If Not cm.Parameters.Contains(ColName) Then cm.Parameters.AddWithValue(ColName, DBNull.Value)
            End If
        Next

        If Vars.Inst.Debug Then
            LogHelper.Log(PrintAccessCommand(cm, SqlStatement), "PrepareAccessCommand", Job.JobID, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' ODBC variant of the token-driven dispatch fill. ODBC uses positional ? markers, so the @
    ''' names only order and identify the parameters; on the final set the text is rewritten to ?.
    ''' </summary>
    Public Shared Sub OdbcSetDispatchParameters(ByRef cm As OdbcCommand, dr As DataRow, SqlStatement As String, JobID As Guid, IsFinalSet As Boolean)
        If cm Is Nothing Then
            cm = New OdbcCommand(SqlStatement)
        End If

        ' Tokens are read from cm.CommandText, which still holds the @ form until IsFinalSet
        ' rewrites it, so IsFinalSet belongs only on the last call; a call after the rewrite would
        ' find no tokens.
        Dim rgx As New Regex("@([_a-zA-Z0-9]+)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim Matches As MatchCollection = rgx.Matches(cm.CommandText)

        For Each ColMatch As Match In Matches
            Dim ColName As String = ColMatch.ToString
            Dim drCol As DataColumn = SchemaHelper.GetColumn(dr, ColName)
            If drCol IsNot Nothing Then
                If cm.Parameters.Contains(ColName) Then
                    ' Only a parameter still holding DBNull takes a value, so the first row that
                    ' supplies a non-null value for a name decides it.
                    If IsDBNull(cm.Parameters(ColName).Value) Then
                        cm.Parameters(ColName).Value = dr(drCol.Ordinal)
                        cm.Parameters(ColName).ResetDbType() 'So it lets the value go in even though previously null
                        If cm.Parameters(ColName).OdbcType = OdbcType.DateTime Then cm.Parameters(ColName).Scale = 3 'Add milliseconds
                    End If
                Else
                    ' The new parameter's type comes from the value, then ResetDbType and the
                    ' DateTime check below adjust it before Scale is set.
                    cm.Parameters.Add(New OdbcParameter(ColName, dr(drCol.Ordinal)))
                    cm.Parameters(ColName).ResetDbType() 'Necessary to set odbctype to timestamp
                    If cm.Parameters(ColName).OdbcType = OdbcType.DateTime Then cm.Parameters(ColName).Scale = 3 'Add milliseconds
                End If
            Else
                If Not cm.Parameters.Contains(ColName) Then
                    cm.Parameters.Add(New OdbcParameter(ColName, DBNull.Value))
                End If
            End If
        Next

        ' Matches still holds the tokens from the @ form, and each one is replaced in the original
        ' SqlStatement; for example WHERE A=@A AND B=@B becomes WHERE A=? AND B=?.
        If IsFinalSet Then
            'Now, replace the sql statement to use ? instead of the @X parameters
            Dim sql As String = SqlStatement
            For Each ParamMatch As Match In Matches
                sql = ReplaceParameter(sql, ParamMatch.ToString, "?")
            Next
            ' From here the command text holds only ? markers, and the parameter order added above
            ' is what binds values to them.
            cm.CommandText = sql

            If Vars.Inst.Debug Then
                LogHelper.Log(PrintOdbcCommand(cm, SqlStatement), "PrepareOdbcCommand", JobID, TraceEventType.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Typed ODBC fill that rewrites the text to ? markers on every call. Because of that rewrite
    ''' it scans SqlStatement rather than cm.CommandText, so later calls on the same command still
    ''' find the @ names and refresh values in the same order.
    ''' </summary>
    Public Shared Sub OdbcSetParameters(ByRef cm As OdbcCommand, dr As DataRow, SqlStatement As String, SendNulls As Boolean, ByRef Job As JobDataSet.JobRow, BlankDateValue As String, Result As JobResult, IsEdit As Boolean)
        If cm Is Nothing Then cm = New OdbcCommand(SqlStatement)

        Dim rgx As New Regex("@([_a-zA-Z0-9]+)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim Matches As MatchCollection = rgx.Matches(SqlStatement)

        For Each ColMatch As Match In Matches
            Dim ColName As String = ColMatch.ToString
            Dim drCol As DataColumn = SchemaHelper.GetColumn(dr, ColName)
            If drCol IsNot Nothing Then
                Dim dt As SchemaHelper.DataTypes = SchemaHelper.GetDataType(drCol)
                Dim blankvalue As Object
                Dim datatype As OdbcType
                ' hasDatatype records whether a case chose a type, instead of comparing the enum
                ' with Nothing as the other providers do.
                Dim hasDatatype As Boolean = True
                Select Case dt
                    Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.textnounderscore
                        blankvalue = ""
                        If Vars.Inst.Vals.UnicodeMode Then datatype = OdbcType.NVarChar Else datatype = OdbcType.VarChar ' Seems to be necessary only for the nulled value
                    Case SchemaHelper.DataTypes.bit
                        blankvalue = False
                        datatype = OdbcType.Bit
                    Case SchemaHelper.DataTypes.int
                        blankvalue = 0
                        datatype = OdbcType.Int
                    Case SchemaHelper.DataTypes.float
                        blankvalue = 0
                        datatype = OdbcType.Decimal
                    Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                        If BlankDateValue = "" Then blankvalue = DBNull.Value Else blankvalue = BlankDateValue
                        datatype = OdbcType.DateTime
                    Case SchemaHelper.DataTypes.longtext
                        blankvalue = ""
                        If Vars.Inst.Vals.UnicodeMode Then datatype = OdbcType.NText Else datatype = OdbcType.Text ' Seems to be necessary only for the nulled value
                    Case Else
                        blankvalue = DBNull.Value
                        hasDatatype = False
                End Select
                If Not cm.Parameters.Contains(ColName) Then
                    ' A new parameter gets the explicit OdbcType only when one was chosen, and
                    ' date columns also get Scale 3; otherwise the type is inferred from the
                    ' value.
                    Dim p As New OdbcParameter(ColName, SchemaHelper.GetNulledField(dr(drCol.Ordinal), blankvalue, SendNulls, dt, Model.SharedConstants.ExportType.Odbc, Job, Result, IsEdit, Job.AttachmentBytes, "/"))
                    If hasDatatype Then
                        p.OdbcType = datatype
                        If dt = SchemaHelper.DataTypes.dateandtime OrElse dt = SchemaHelper.DataTypes.dateandtimelocal Then p.Scale = 3 'Add milliseconds
                    End If
                    cm.Parameters.Add(p)
                Else
                    ' On reuse only Value changes: an explicit type set when the parameter was
                    ' created stays, while untyped parameters are reset so their type follows the
                    ' new value.
                    cm.Parameters(ColName).Value = SchemaHelper.GetNulledField(dr(drCol.Ordinal), blankvalue, SendNulls, dt, Model.SharedConstants.ExportType.Odbc, Job, Result, IsEdit, Job.AttachmentBytes, "/")
                    If Not hasDatatype Then
                        cm.Parameters(ColName).ResetDbType() 'So it lets the value go in even though previously null
                        If cm.Parameters(ColName).OdbcType = OdbcType.DateTime Then cm.Parameters(ColName).Scale = 3 'Add milliseconds
                    ElseIf dt = SchemaHelper.DataTypes.dateandtime OrElse dt = SchemaHelper.DataTypes.dateandtimelocal Then
                        cm.Parameters(ColName).Scale = 3 'Add milliseconds
                    End If

                End If
            Else
                ' A token with no row column keeps a DBNull parameter so the ? positions still
                ' line up.
                If Not cm.Parameters.Contains(ColName) Then
                    cm.Parameters.AddWithValue(ColName, DBNull.Value)
                End If
            End If
        Next

        'Now, replace the sql statement to use ? instead of the @X parameters
        Dim sql As String = SqlStatement
        ' Every token occurrence is replaced in text order, so the rewritten statement is rebuilt
        ' from the @ form on every call.
        For Each ParamMatch As Match In Matches
            sql = ReplaceParameter(sql, ParamMatch.ToString, "?")
        Next
        cm.CommandText = sql

        If Vars.Inst.Debug Then
            LogHelper.Log(PrintOdbcCommand(cm, SqlStatement), "PrepareOdbcCommand", Job.JobID, TraceEventType.Information)
        End If
    End Sub

#End Region

#Region "Get Parameters"

    ''' <summary>
    ''' Builds a parameter from name and value, sets Size from Value.Length (late-bound) for a
    ''' non-null Image value, and assigns the AseDbType only when it is not the enum's zero value,
    ''' which otherwise leaves the provider to infer the type.
    ''' </summary>
    Public Shared Function GetAseParameter(Name As String, Value As Object, DataType As AseDbType) As AseParameter
        Dim param As New AseParameter(Name, Value)
        If DataType = AseDbType.Image AndAlso Not IsDBNull(Value) Then
            If DataType <> Nothing Then param.Size = Value.Length ' Important to set the size, especially for image data
        End If
        If DataType <> Nothing Then
            param.AseDbType = DataType ' It will not take out nulls if not set
        End If
        Return param
    End Function

    ''' <summary>
    ''' SQL Server form of the same builder; Size is taken from the value's length only for non-null
    ''' Image data, and a zero SqlDbType is left unset.
    ''' </summary>
    Public Shared Function GetSqlParameter(Name As String, Value As Object, DataType As SqlDbType) As SqlClient.SqlParameter
        Dim param As New SqlClient.SqlParameter(Name, Value)
        If DataType = Data.SqlDbType.Image AndAlso Not IsDBNull(Value) Then
            If DataType <> Nothing Then param.Size = Value.Length ' Important to set the size, especially for image data
        End If
        If DataType <> Nothing Then
            param.SqlDbType = DataType ' It will not take out nulls if not set
        End If
        Return param
    End Function

    ''' <summary>
    ''' MySQL form; the size branch applies only when the type is Blob, and a zero MySqlDbType is
    ''' not assigned.
    ''' </summary>
    Public Shared Function GetMySqlParameter(Name As String, Value As Object, DataType As MySql.Data.MySqlClient.MySqlDbType) As MySql.Data.MySqlClient.MySqlParameter
        Dim param As New MySql.Data.MySqlClient.MySqlParameter(Name, Value)
        If DataType = MySql.Data.MySqlClient.MySqlDbType.Blob AndAlso Not IsDBNull(Value) Then
            If DataType <> Nothing Then param.Size = Value.Length ' Important to set the size, especially for image data
        End If
        If DataType <> Nothing Then
            param.MySqlDbType = DataType ' It will not take out nulls if not set
        End If
        Return param
    End Function

    ''' <summary>
    ''' Oracle form; Size is set from the value's length for non-null Blob values before the
    ''' OracleDbType is applied.
    ''' </summary>
    Public Shared Function GetOracleParameter(Name As String, Value As Object, DataType As OracleDbType) As OracleParameter
        Dim param As New OracleParameter(Name, Value)
        If DataType = OracleDbType.Blob AndAlso Not IsDBNull(Value) Then
            If DataType <> Nothing Then param.Size = Value.Length ' Important to set the size, especially for image data
        End If
        If DataType <> Nothing Then
            param.OracleDbType = DataType ' It will not take out nulls if not set
        End If
        Return param
    End Function

    ''' <summary>
    ''' OleDb form used by the Access paths; Size is set for non-null Binary values, which is how
    ''' attachments reach this code.
    ''' </summary>
    Public Shared Function GetAccessParameter(Name As String, Value As Object, DataType As OleDbType) As OleDbParameter
        Dim param As New OleDbParameter(Name, Value)
        If DataType = OleDbType.Binary AndAlso Not IsDBNull(Value) Then
            If DataType <> Nothing Then param.Size = Value.Length ' Important to set the size, especially for image data
        End If
        If DataType <> Nothing Then
            param.OleDbType = DataType ' It will not take out nulls if not set
        End If
        Return param
    End Function

#End Region

#Region "Print Statements"

    ''' <summary>
    ''' Formats a command for debug logs: the current CommandText, then one line per parameter with
    ''' its name, provider type and value. The Original Statement header survives only when cm is
    ''' Nothing; otherwise it is overwritten by the command text.
    ''' </summary>
    Public Shared Function PrintSqlCommand(cm As SqlClient.SqlCommand, SqlStatement As String) As String
        Dim s As String = "Original Statement: " & SqlStatement & vbCrLf
        If cm IsNot Nothing Then
            s = cm.CommandText & vbCrLf
            s = s & "-- Parameters --" & vbCrLf
            For Each p As SqlClient.SqlParameter In cm.Parameters
                s = s & p.ParameterName & " (" & p.SqlDbType.ToString & ") "
                ' A DBNull value prints as an empty string and a byte array as its type name, so
                ' attachment contents never appear in the log.
                If p.Value IsNot Nothing Then s = s & p.Value.ToString
                s = s & vbCrLf
            Next
        End If
        Return s
    End Function

    ''' <summary>
    ''' Same layout as PrintSqlCommand, listing each parameter's MySqlDbType.
    ''' </summary>
    Public Shared Function PrintMySqlCommand(cm As MySql.Data.MySqlClient.MySqlCommand, SqlStatement As String) As String
        Dim s As String = "Original Statement: " & SqlStatement & vbCrLf
        If cm IsNot Nothing Then
            s = cm.CommandText & vbCrLf
            s = s & "-- Parameters --" & vbCrLf
            For Each p As MySql.Data.MySqlClient.MySqlParameter In cm.Parameters
                s = s & p.ParameterName & " (" & p.MySqlDbType.ToString & ") "
                If p.Value IsNot Nothing Then s = s & p.Value.ToString
                s = s & vbCrLf
            Next
        End If
        Return s
    End Function

    ''' <summary>
    ''' Same layout for Oracle, listing each parameter's OracleDbType.
    ''' </summary>
    Public Shared Function PrintOracleCommand(cm As OracleCommand, SqlStatement As String) As String
        Dim s As String = "Original Statement: " & SqlStatement & vbCrLf
        If cm IsNot Nothing Then
            s = cm.CommandText & vbCrLf
            s = s & "-- Parameters --" & vbCrLf
            For Each p As OracleParameter In cm.Parameters
                s = s & p.ParameterName & " (" & p.OracleDbType.ToString & ") "
                If p.Value IsNot Nothing Then s = s & p.Value.ToString
                s = s & vbCrLf
            Next
        End If
        Return s
    End Function

    ''' <summary>
    ''' Same layout for ASE, listing each parameter's AseDbType.
    ''' </summary>
    Public Shared Function PrintAseCommand(cm As AseCommand, SqlStatement As String) As String
        Dim s As String = "Original Statement: " & SqlStatement & vbCrLf
        If cm IsNot Nothing Then
            s = cm.CommandText & vbCrLf
            s = s & "-- Parameters --" & vbCrLf
            For Each p As AseParameter In cm.Parameters
                s = s & p.ParameterName & " (" & p.AseDbType.ToString & ") "
                If p.Value IsNot Nothing Then s = s & p.Value.ToString
                s = s & vbCrLf
            Next
        End If
        Return s
    End Function

    ''' <summary>
    ''' Same layout for OleDb; because binding is positional, the listed order is the order values
    ''' are bound.
    ''' </summary>
    Public Shared Function PrintAccessCommand(cm As OleDbCommand, SqlStatement As String) As String
        Dim s As String = "Original Statement: " & SqlStatement & vbCrLf
        If cm IsNot Nothing Then
            s = cm.CommandText & vbCrLf
            s = s & "-- Parameters --" & vbCrLf
            For Each p As OleDbParameter In cm.Parameters
                s = s & p.ParameterName & " (" & p.OleDbType.ToString & ") "
                If p.Value IsNot Nothing Then s = s & p.Value.ToString
                s = s & vbCrLf
            Next
        End If
        Return s
    End Function

    ''' <summary>
    ''' For ODBC the printed text is the ? form once rewritten, while the parameter lines still show
    ''' the @ tokens, so the order of the lines maps values to markers.
    ''' </summary>
    Public Shared Function PrintOdbcCommand(cm As OdbcCommand, SqlStatement As String) As String
        Dim s As String = "Original Statement: " & SqlStatement & vbCrLf
        If cm IsNot Nothing Then
            s = cm.CommandText & vbCrLf
            s = s & "-- Parameters --" & vbCrLf
            For Each p As OdbcParameter In cm.Parameters
                s = s & p.ParameterName & " (" & p.OdbcType.ToString & ") "
                If p.Value IsNot Nothing Then s = s & p.Value.ToString
                s = s & vbCrLf
            Next
        End If
        Return s
    End Function

#End Region

#Region "Insert Statements"
    Public Shared Function GetSFInsertStatement(Schema As SchemaDataSet, TableName As String, NameColumns As Boolean) As String
        Dim sql As String = "INSERT INTO " & TableName & " ("
        Dim sqlp As String = "VALUES ("

        'Get all the fields that are in use (meaning that they have names)
        If Schema.Schema.Rows.Count <> 9 Then
            'Add new fields
            Dim dr As DataRow()
            dr = Schema.Schema.Select("Column>=" & 9, "Column") ' We are not adding null columns, so just add them all if they were created 
            For Each r As SchemaDataSet.SchemaRow In dr
                ' The same GetColumnName call is used in both passes so that each column name and
                ' its @ placeholder stay identical.
                Dim name As String = SchemaHelper.GetColumnName(r, NameColumns, True)
                If name <> "" Then
                    sql = sql & name & ", "
                End If
            Next
            ' Removes the trailing ", " left by the loop before closing the column list.
            sql = sql.Substring(0, sql.Length - 2) & ")"

            'Values
            dr = Schema.Schema.Select("Column>=" & 9, "Column") ' We are not adding null columns, so just add them all if they were created 
            For Each r As SchemaDataSet.SchemaRow In dr
                Dim name As String = SchemaHelper.GetColumnName(r, NameColumns, True)
                If name <> "" Then
                    sqlp = sqlp & "@" & name & ", "
                End If
            Next
            ' Trims the last ", " from the values; the closing ")" and ";" are added in the final
            ' concatenation.
            sqlp = sqlp.Substring(0, sqlp.Length - 2)

            GetSFInsertStatement = sql & " " & sqlp & ");"
        Else
            GetSFInsertStatement = ""
        End If
    End Function

    Public Shared Function GetSqlInsertStatement(Schema As SchemaDataSet, TableName As String, NameColumns As Boolean) As String
        Dim sql As String = "INSERT INTO [" & TableName & "] ("
        Dim sqlp As String = "SELECT "
        Dim cb As String = "["
        Dim ca As String = "],"

        'Get all the fields that are in use (meaning that they have names)
        If Schema.Schema.Rows.Count <> 9 Then
            'Add new fields
            Dim v As New DataView(Schema.Schema)
            v.Sort = "Column"
            Dim dr As DataRow()
            dr = Schema.Schema.Select("Column>=" & 9, "Column") ' We are not adding null columns, so just add them all if they were created 
            For Each r As SchemaDataSet.SchemaRow In dr
                Dim name As String = SchemaHelper.GetColumnName(r, NameColumns, True)
                If name <> "" Then
                    sql = sql & cb & name & ca
                End If
            Next
            ' Only one character is cut here because each column ends with "]," and no space.
            sql = sql.Substring(0, sql.Length - 1) & ")"

            'Values
            dr = Schema.Schema.Select("Column>=" & 9, "Column") ' We are not adding null columns, so just add them all if they were created 
            For Each r As SchemaDataSet.SchemaRow In dr
                Dim name As String = SchemaHelper.GetColumnName(r, NameColumns, True)
                If name <> "" Then
                    sqlp = sqlp & "@" & name & ", "
                End If
            Next
            sqlp = sqlp.Substring(0, sqlp.Length - 2)

            GetSqlInsertStatement = sql & " " & sqlp & ";"
        Else
            GetSqlInsertStatement = ""
        End If
    End Function

    Public Shared Function GetAccessInsertStatement(Schema As SchemaDataSet, TableName As String, NameColumns As Boolean) As String
        Dim sql As String = "INSERT INTO [" & TableName & "] ("
        Dim sqlp As String = "SELECT "
        Dim cb As String = "["
        Dim ca As String = "],"

        'Get all the fields that are in use (meaning that they have names)
        If Schema.Schema.Rows.Count <> 9 Then
            Dim dr As DataRow()
            dr = Schema.Schema.Select("Column>=" & 9, "Column") ' We are not adding null columns, so just add them all if they were created 
            For Each r As SchemaDataSet.SchemaRow In dr
                Dim name As String = SchemaHelper.GetColumnName(r, NameColumns, True)
                If name <> "" Then
                    sql = sql & cb & name & ca
                End If
            Next
            sql = sql.Substring(0, sql.Length - 1) & ")"

            'Values
            dr = Schema.Schema.Select("Column>=" & 9, "Column") ' We are not adding null columns, so just add them all if they were created 
            For Each r As SchemaDataSet.SchemaRow In dr
                Dim name As String = SchemaHelper.GetColumnName(r, NameColumns, True)
                If name <> "" Then
                    sqlp = sqlp & "@" & name & ", "
                End If
            Next

            sqlp = sqlp.Substring(0, sqlp.Length - 2)

            GetAccessInsertStatement = sql & " " & sqlp & ";"
        Else
            GetAccessInsertStatement = ""
        End If
    End Function

    Public Shared Function GetMySqlInsertStatement(Schema As SchemaDataSet, TableName As String, NameColumns As Boolean) As String
        Dim sql As String = "INSERT INTO " & TableName & " ("
        Dim sqlp As String = "SELECT "
        Dim cb As String = "`"
        Dim ca As String = "`,"

        'Get all the fields that are in use (meaning that they have names)
        If Schema.Schema.Rows.Count <> 9 Then
            Dim dr As DataRow()
            dr = Schema.Schema.Select("Column>=" & 9, "Column") ' We are not adding null columns, so just add them all if they were created 
            For Each r As SchemaDataSet.SchemaRow In dr
                Dim name As String = SchemaHelper.GetColumnName(r, NameColumns, True)
                If name <> "" Then
                    sql = sql & cb & name & ca
                End If
            Next
            sql = sql.Substring(0, sql.Length - 1) & ")"

            'Values
            dr = Schema.Schema.Select("Column>=" & 9, "Column") ' We are not adding null columns, so just add them all if they were created 
            For Each r As SchemaDataSet.SchemaRow In dr
                Dim name As String = SchemaHelper.GetColumnName(r, NameColumns, True)
                If name <> "" Then
                    sqlp = sqlp & "@" & name & ", "
                End If
            Next
            sqlp = sqlp.Substring(0, sqlp.Length - 2)

            GetMySqlInsertStatement = sql & " " & sqlp & ";"
        Else
            GetMySqlInsertStatement = ""
        End If
    End Function

    ''' <summary>
    ''' Oracle form: INSERT INTO T ("A","B") VALUES (:A, :B); double-quoted identifiers are
    ''' case-sensitive in Oracle, so the names must match the table's columns exactly.
    ''' </summary>
    Public Shared Function GetOracleInsertStatement(Schema As SchemaDataSet, TableName As String, NameColumns As Boolean) As String
        Dim sql As String = "INSERT INTO " & TableName & " ("
        Dim sqlp As String = "VALUES ("
        Dim cb As String = """"
        Dim ca As String = ""","

        'Get all the fields that are in use (meaning that they have names)
        If Schema.Schema.Rows.Count <> 9 Then
            Dim dr As DataRow()
            dr = Schema.Schema.Select("Column>=" & 9, "Column") ' We are not adding null columns, so just add them all if they were created 
            For Each r As SchemaDataSet.SchemaRow In dr
                Dim name As String = SchemaHelper.GetColumnName(r, NameColumns, True)
                If name <> "" Then
                    sql = sql & cb & name & ca
                End If
            Next
            sql = sql.Substring(0, sql.Length - 1) & ")"

            'Values
            dr = Schema.Schema.Select("Column>=" & 9, "Column") ' We are not adding null columns, so just add them all if they were created 
            For Each r As SchemaDataSet.SchemaRow In dr
                Dim name As String = SchemaHelper.GetColumnName(r, NameColumns, True)
                If name <> "" Then
                    sqlp = sqlp & ":" & name & ", "
                End If
            Next
            ' Here the closing parenthesis goes onto sqlp itself, and the final concatenation adds
            ' only the semicolon.
            sqlp = sqlp.Substring(0, sqlp.Length - 2) & ")"

            GetOracleInsertStatement = sql & " " & sqlp & ";"
        Else
            GetOracleInsertStatement = ""
        End If
    End Function

    Public Shared Function GetAseInsertStatement(Schema As SchemaDataSet, TableName As String, NameColumns As Boolean) As String
        Dim sql As String = "insert " & TableName & " ("
        Dim sqlp As String = "values ("
        Dim cb As String = "["
        Dim ca As String = "],"

        'Get all the fields that are in use (meaning that they have names)
        If Schema.Schema.Rows.Count <> 9 Then
            Dim dr As DataRow()
            dr = Schema.Schema.Select("Column>=" & 9, "Column") ' We are not adding null columns, so just add them all if they were created 
            For Each r As SchemaDataSet.SchemaRow In dr
                Dim name As String = SchemaHelper.GetColumnName(r, NameColumns, True)
                If name <> "" Then
                    sql = sql & cb & name & ca
                End If
            Next
            sql = sql.Substring(0, sql.Length - 1) & ")"

            'Values
            dr = Schema.Schema.Select("Column>=" & 9, "Column") ' We are not adding null columns, so just add them all if they were created 
            For Each r As SchemaDataSet.SchemaRow In dr
                Dim name As String = SchemaHelper.GetColumnName(r, NameColumns, True)
                If name <> "" Then
                    sqlp = sqlp & "@" & name & ", "
                End If
            Next
            sqlp = sqlp.Substring(0, sqlp.Length - 2)

            GetAseInsertStatement = sql & " " & sqlp & ")"
        Else
            GetAseInsertStatement = ""
        End If
    End Function

#End Region

#Region "Select Statements"
    ''' <summary>
    ''' SELECT * with the table name in brackets, the same form as the SQL Server and ASE versions.
    ''' </summary>
    Public Shared Function GetAccessSelectStatement(TableName As String) As String
        Return "SELECT * FROM [" & TableName & "]"
    End Function

    Public Shared Function GetSqlSelectStatement(TableName As String) As String
        Return "SELECT * FROM [" & TableName & "]"
    End Function

    ''' <summary>
    ''' MySQL select with backtick quoting and a trailing semicolon.
    ''' </summary>
    Public Shared Function GetMySqlSelectStatement(TableName As String) As String
        Return "SELECT * FROM `" & TableName & "`;"
    End Function

    ''' <summary>
    ''' The table name is unquoted here, so Oracle resolves it with its usual upper-casing, unlike
    ''' the quoted column names in GetOracleInsertStatement.
    ''' </summary>
    Public Shared Function GetOracleSelectStatement(TableName As String) As String
        Return "SELECT * FROM " & TableName & ";"
    End Function

    Public Shared Function GetAseSelectStatement(TableName As String) As String
        Return "SELECT * FROM [" & TableName & "]"
    End Function

#End Region

#Region "Get Lists of Fields"

    ''' <summary>
    ''' Opens a connection for the job, runs FillSchema on job.SQLStatement to get only the result's
    ''' column metadata, and returns each column name with an @ prefix, the placeholder form the Set
    ''' methods look for. No table coming back gives an empty list.
    ''' </summary>
    Public Shared Function GetSqlFields(job As JobDataSet.JobRow) As List(Of String)
        Dim ds As New DataSet
        Dim da As SqlClient.SqlDataAdapter

        Dim fields As New List(Of String)

        Using xconn As SqlClient.SqlConnection = ConnectionLocal.GetSqlConnection(job)
            da = New SqlClient.SqlDataAdapter(job.SQLStatement, xconn)
            If Not Vars.Inst.Vals.IsSqlCmdTimeoutSecondsNull() Then da.SelectCommand.CommandTimeout = Vars.Inst.Vals.SqlCmdTimeoutSeconds
            ' FillSchema with Mapped applies the adapter's table mappings, and the DataSet keeps
            ' the schema after the Using block closes the connection.
            da.FillSchema(ds, SchemaType.Mapped)
        End Using

        If ds.Tables.Count > 0 Then
            Dim dc As DataColumn
            For Each dc In ds.Tables(0).Columns
                fields.Add("@" & dc.ColumnName)
            Next
        End If

        Return fields
    End Function

    ''' <summary>
    ''' MySQL version of the same schema read; no command timeout is applied.
    ''' </summary>
    Public Shared Function GetMySqlFields(job As JobDataSet.JobRow) As List(Of String)
        Dim ds As New DataSet
        Dim da As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim fields As New List(Of String)

        Using xconn As MySql.Data.MySqlClient.MySqlConnection = ConnectionLocal.GetMySqlConnection(job)
            da = New MySql.Data.MySqlClient.MySqlDataAdapter(job.SQLStatement, xconn)
            da.FillSchema(ds, SchemaType.Mapped)
        End Using

        If ds.Tables.Count > 0 Then
            Dim dc As DataColumn
            For Each dc In ds.Tables(0).Columns
                fields.Add("@" & dc.ColumnName)
            Next
        End If

        Return fields
    End Function

    ''' <summary>
    ''' Oracle version; names get the ':' prefix to match Oracle placeholders.
    ''' </summary>
    Public Shared Function GetOracleFields(job As JobDataSet.JobRow) As List(Of String)
        Dim ds As New DataSet
        Dim da As OracleDataAdapter

        Dim fields As New List(Of String)

        Using xconn As OracleConnection = ConnectionLocal.GetOracleConnection(job)
            da = New OracleDataAdapter(job.SQLStatement, xconn)
            da.FillSchema(ds, SchemaType.Mapped)
        End Using

        If ds.Tables.Count > 0 Then
            Dim dc As DataColumn
            For Each dc In ds.Tables(0).Columns
                fields.Add(":" & dc.ColumnName)
            Next
        End If

        Return fields
    End Function

    ''' <summary>
    ''' ASE version; names get the @ prefix.
    ''' </summary>
    Public Shared Function GetAseFields(job As JobDataSet.JobRow) As List(Of String)
        Dim ds As New DataSet
        Dim da As AseDataAdapter

        Dim fields As New List(Of String)

        Using xconn As AseConnection = ConnectionLocal.GetAseConnection(job)
            da = New AseDataAdapter(job.SQLStatement, xconn)
            da.FillSchema(ds, SchemaType.Mapped)
        End Using

        If ds.Tables.Count > 0 Then
            Dim dc As DataColumn
            For Each dc In ds.Tables(0).Columns
                fields.Add("@" & dc.ColumnName)
            Next
        End If

        Return fields
    End Function

    ''' <summary>
    ''' Access version; only the text before the first ';' is used for the schema query.
    ''' </summary>
    Public Shared Function GetAccessFields(job As JobDataSet.JobRow) As List(Of String)
        Dim ds As New DataSet
        Dim da As OleDbDataAdapter

        Dim fields As New List(Of String)

        Dim sql As String()

        Using xconn As OleDbConnection = ConnectionLocal.GetAccessConnection(job, False)
            ' Split returns at least one element, so sql(0) is the whole statement when it
            ' contains no semicolon.
            sql = job.SQLStatement.Split(";"c)
            If sql.Count > 0 Then
                da = New OleDbDataAdapter(sql(0), xconn)
                da.FillSchema(ds, SchemaType.Mapped)
            End If
            If Vars.Inst.Debug Then LogHelper.Log("Closing...", "Access Connection", job.JobID, TraceEventType.Information)
        End Using

        If ds.Tables.Count > 0 Then
            Dim dc As DataColumn
            For Each dc In ds.Tables(0).Columns
                fields.Add("@" & dc.ColumnName)
            Next
        End If

        Return fields
    End Function

    ''' <summary>
    ''' ODBC version; names get the @ prefix even though the command later runs with ? markers.
    ''' </summary>
    Public Shared Function GetOdbcFields(job As JobDataSet.JobRow) As List(Of String)
        Dim ds As New DataSet
        Dim da As OdbcDataAdapter

        Dim fields As New List(Of String)

        Using xconn As OdbcConnection = ConnectionLocal.GetOdbcConnection(job)
            da = New OdbcDataAdapter(job.SQLStatement, xconn)
            da.FillSchema(ds, SchemaType.Mapped)
        End Using

        If ds.Tables.Count > 0 Then
            Dim dc As DataColumn
            For Each dc In ds.Tables(0).Columns
                fields.Add("@" & dc.ColumnName)
            Next
        End If

        Return fields
    End Function

    ''' <summary>
    ''' Column names come from the data set InLocal.GetImportDataSet returns for the job, with no
    ''' connection opened here; res starts as Nothing and is passed along.
    ''' </summary>
    Public Shared Function GetSalesforceFields(job As JobDataSet.JobRow) As List(Of String)
        Dim ds As DataSet

        Dim fields As New List(Of String)

        Dim res As JobResult = Nothing
        ds = InLocal.GetImportDataSet(job, Nothing, res)
        If ds.Tables.Count > 0 Then
            Dim dc As DataColumn
            For Each dc In ds.Tables(0).Columns
                fields.Add("@" & dc.ColumnName)
            Next
        End If

        Return fields
    End Function

    ''' <summary>
    ''' Executes the job's statement through CustomSqlCommandMethod and reads the columns of the
    ''' returned table; a Nothing table gives an empty list. Unlike the FillSchema methods, this
    ''' runs the query itself.
    ''' </summary>
    Public Shared Function GetMethodFields(job As JobDataSet.JobRow) As List(Of String)
        Dim fields As New List(Of String)

        Using xconn As ConnectionMethod = ConnectionLocal.GetMethodConnection(job)
            Using cm As New CustomSqlCommandMethod(job.SQLStatement, xconn, job)
                Dim dt As DataTable = cm.ExecuteQuery()
                If dt IsNot Nothing Then
                    Dim dc As DataColumn
                    For Each dc In dt.Columns
                        fields.Add("@" & dc.ColumnName)
                    Next
                End If
            End Using
        End Using

        Return fields
    End Function

    ''' <summary>
    ''' Builds a SQL Server connection string from the job: servers whose name contains
    ''' database.windows.net use Server/Database with either Active Directory Integrated or a user
    ''' and an encrypted connection, while others use Data Source/Initial Catalog with SSPI or a
    ''' user. The database name is taken from Job.ExportFile.
    ''' </summary>
    Public Shared Function GetSqlConnectionString(ByVal Job As JobDataSet.JobRow) As String
        Dim temp As String
        If Job.DatabaseServer.Contains("database.windows.net") Then
            If Job.DatabaseIntegratedAuth Then
                temp = "Server=" & Job.DatabaseServer & ";Database=" & Job.ExportFile & ";Authentication=Active Directory Integrated;"
                If Vars.Inst.Debug Then LogHelper.Log(temp, "SQL Connection", Job.JobID, TraceEventType.Information)
            Else
                temp = "Server=" & Job.DatabaseServer & ";Database=" & Job.ExportFile & ";User ID=" & Job.DatabaseUsername & ";Trusted_Connection=False;Encrypt=True"
                ' Logged before the password is appended and with a masked placeholder, so the
                ' real password does not reach the debug log.
                If Vars.Inst.Debug Then LogHelper.Log(temp & ";Password=...;", "SQL Connection", Job.JobID, TraceEventType.Information)
                ' DatabasePassword is stored encrypted and is decrypted only to build this string.
                temp = temp & ";Password=" & New Utilities.Encryption().Decrypt(Job.DatabasePassword) & ";"
            End If
        Else
            If Job.DatabaseIntegratedAuth Then
                temp = "Data Source=" & Job.DatabaseServer & ";Initial Catalog=" & Job.ExportFile & ";Integrated Security=SSPI;"
                If Vars.Inst.Debug Then LogHelper.Log(temp, "SQL Connection", Job.JobID, TraceEventType.Information)
            Else
                temp = "Data Source=" & Job.DatabaseServer & ";Initial Catalog=" & Job.ExportFile & ";User Id=" & Job.DatabaseUsername
                ' Same masking order as the other branch: log first, then append the decrypted
                ' password.
                If Vars.Inst.Debug Then LogHelper.Log(temp & ";Password=...;", "SQL Connection", Job.JobID, TraceEventType.Information)
                temp = temp & ";Password=" & New Utilities.Encryption().Decrypt(Job.DatabasePassword) & ";"
            End If
        End If
        Return temp
    End Function

    ''' <summary>
    ''' Splits on delimiter outside text qualifiers and yields each piece, with qualifiers kept in
    ''' the output. With ';' and a single quote, a;'b;c';d yields a, 'b;c', d. Empty pieces are kept
    ''' (a;;b gives a, empty, b), a trailing delimiter yields a final empty string, and null or
    ''' whitespace input yields nothing.
    ''' </summary>
    Public Shared Iterator Function SplitStatement(statement As String, delimiter As Char, textQualifier As Char) As IEnumerable(Of String)
        If String.IsNullOrWhiteSpace(statement) Then Return

        Dim currentChar As Char = Nothing
        Dim nextChar As Char = Nothing
        Dim prevChar As Char = Nothing
        Dim inQuote As Boolean = False
        Dim builder As New Text.StringBuilder

        For index As Integer = 0 To statement.Length - 1
            currentChar = statement(index)

            If index > 0 Then
                'get the previous character if there is one
                prevChar = statement(index - 1)
            End If

            If index + 1 < statement.Length Then
                'get the next character if there is one
                nextChar = statement(index + 1)
            End If

            'handle string qualifiers
            If currentChar = textQualifier AndAlso Not inQuote Then
                ' A qualifier toggles inQuote, so a doubled qualifier inside a quoted run toggles
                ' twice and the text stays in the same piece.
                inQuote = True
                builder = builder.Append(currentChar)
            ElseIf currentChar = textQualifier AndAlso inQuote Then
                inQuote = False
                builder = builder.Append(currentChar)
            ElseIf currentChar = delimiter AndAlso Not inQuote Then
                ' A delimiter outside quotes ends the current piece; the builder is then cleared
                ' and reused for the next one.
                Yield builder.ToString()
                builder = builder.Remove(0, builder.Length)
            Else
                builder = builder.Append(currentChar)
            End If
        Next

        ' The last piece is always yielded, even when empty.
        Yield builder.ToString()
    End Function

#End Region

End Class
