' Pushes a job's result table to external services and prepares file and database output for it.
' ExportGP, ExportQBO and ExportLanraZo send the table, per-customer or per-vendor slices of it,
' or single rows to a connection object. They count successes on the JobResult and route failures
' through the HandleError overloads. Those overloads share the caller's PreviousError, so a run of
' matching errors is logged in full only once. The table helpers stamp file names with date and
' time, copy an existing file to a backup, infer column types and widths, and write header lines
' from column 9 on. The Drop and Backup methods issue DROP TABLE and CREATE TABLE copies and
' tolerate selected provider errors.
Imports System.Data.SqlClient
Imports dalreVex.Sync.Utilities
Imports System.IO
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Interfaces

Partial Public Class OutLocal

#Region " GreatPlains Interop "

    ''' <summary>
    ''' Sends the whole table to Great Plains in one AddInvoice call, so a success adds a single
    ''' record to the export count however many rows the table has. Only the AR invoice export type
    ''' has a Case. For any other type Ret stays False and the table goes down the failure branch,
    ''' so a new Great Plains type needs its own Case here.
    ''' </summary>
    Private Shared Sub ExportGP(ResultTable As DataTable, Job As Model.JobDataSet.JobRow, ErrorTitle As String, ByRef Cn As PELTANIX.DalreVex.IGreatPlains, ByRef Result As Utilities.JobResult, IsEdit As Boolean, ByRef PreviousError As Exception)
        Try
            Dim Ret As Boolean
            Select Case Job.ExportType
                'Sales
                Case Model.SharedConstants.ExportType.GreatPlains_AR_Invoices
                    Ret = Cn.AddInvoice(ResultTable)
            End Select
            ' On success the connection's log lines are copied to the job log as information. On
            ' failure they are joined, one per line, into the text of the error.
            If Ret Then
                For Each sRet As String In Cn.GetLogMessages
                    LogHelper.Log(sRet, My.Resources.General.FeatureGreatPlains, Job.JobID, Global.System.Diagnostics.TraceEventType.Information)
                Next
                Result.IncrementRecordExport()
            Else
                Dim sSingleError As String = ""
                For Each sRet As String In Cn.GetLogMessages
                    sSingleError += sRet & vbNewLine
                Next
                ' OneRecordPerSubmission is True, so a rejected submission counts as one error
                ' rather than one per row.
                HandleError(ResultTable, New ApplicationException(sSingleError), ErrorTitle, Result, Job.JobID, PreviousError, True)
            End If
        Catch iE As Exception
            ' An exception thrown by the connection is counted against every row of ResultTable,
            ' because this call leaves OneRecordPerSubmission at False.
            HandleError(ResultTable, iE, ErrorTitle, Result, Job.JobID, PreviousError)
        End Try
    End Sub


#End Region


#Region "Intuit QBO"

    ''' <summary>
    ''' Unlike the Great Plains path, SplitResultTableByCustomerOrVendor splits the table into one
    ''' DataTable per customer or vendor. Each piece is a separate QBO submission, so the export
    ''' count grows by one per piece.
    ''' </summary>
    Private Shared Sub ExportQBO(ResultTable As DataTable, Job As Model.JobDataSet.JobRow, ErrorTitle As String, ByRef Cn As IQBO, ByRef Result As Utilities.JobResult, IsEdit As Boolean, ByRef PreviousError As Exception)
        Dim Ret As Boolean
        Try
            ' The Try encloses the whole loop, so an exception for one piece stops the loop and
            ' later pieces are not sent. The matching Catch below then counts the error against
            ' all rows of the original ResultTable.
            For Each dt As DataTable In SplitResultTableByCustomerOrVendor(Job, ResultTable)
                Select Case Job.ExportType
                    'Sales
                    Case Model.SharedConstants.ExportType.QBOInvoice
                        Ret = Cn.ProcessInvoice(dt)
                    Case Model.SharedConstants.ExportType.QBOEstimate
                        Ret = Cn.ProcessEstimate(dt)
                    Case Model.SharedConstants.ExportType.QBOSalesReceipt
                        Ret = Cn.ProcessSalesReceipt(dt)
                    Case Model.SharedConstants.ExportType.QOCustomer
                        Ret = Cn.ProcessCustomer(dt)
                    Case Model.SharedConstants.ExportType.QOVendor
                        Ret = Cn.ProcessVendor(dt)
                    Case Model.SharedConstants.ExportType.QBOPurchaseOrder
                        Ret = Cn.ProcessPurchaseOrder(dt)
                    Case Model.SharedConstants.ExportType.QBOBill
                        Ret = Cn.ProcessBill(dt)
                    Case Model.SharedConstants.ExportType.QBOTimeActivity
                        Ret = Cn.ProcessTimeActivity(dt)
                End Select
                ' Success and failure are handled as in ExportGP, with messages taken from
                ' ReturnLogData. The failure passes the full ResultTable with
                ' OneRecordPerSubmission True, so it still counts as one error.
                If Ret Then
                    For Each sRet As String In Cn.ReturnLogData
                        LogHelper.Log(sRet, "QBO Export", Job.JobID, Global.System.Diagnostics.TraceEventType.Information)
                    Next
                    Result.IncrementRecordExport()
                Else
                    Dim sSingleError As String = ""
                    For Each sRet As String In Cn.ReturnLogData
                        sSingleError += sRet & vbNewLine
                    Next
                    HandleError(ResultTable, New ApplicationException(sSingleError), ErrorTitle, Result, Job.JobID, PreviousError, True)
                End If
            Next
        Catch vex As Intuit.Ipp.Exception.InvalidTokenException
            ' Catch clauses are tested in order, so a rejected token is handled here before the
            ' general IdsException clause. Clearing QBOToken means the stored value no longer
            ' holds the rejected token.
            Vars.Inst.Vals.QBOToken = ""
            HandleError(ResultTable, vex, ErrorTitle, Result, Job.JobID, PreviousError)
        Catch iex As Intuit.Ipp.Exception.IdsException
            ' The Intuit exception's message is replaced only when its inner exception is a
            ' ValidationException with at least one inner error. In that case the first error's
            ' Detail, followed by the connection's log lines, becomes the message.
            Dim sIError As String = ""
            If iex.InnerException IsNot Nothing Then
                'Enhance Error Detail 
                Dim vali As Intuit.Ipp.Exception.ValidationException = TryCast(iex.InnerException, Intuit.Ipp.Exception.ValidationException)
                If vali IsNot Nothing AndAlso vali.InnerExceptions IsNot Nothing Then
                    Dim IError = vali.InnerExceptions
                    If IError.Count > 0 Then
                        sIError = IError(0).Detail + vbNewLine
                        For Each sRet As String In Cn.ReturnLogData
                            sIError += sRet + vbNewLine
                        Next
                    End If
                End If
            End If
            ' When no validation detail was found, sIError stays empty and the original
            ' IdsException is reported unchanged.
            If sIError <> "" Then
                HandleError(ResultTable, New ApplicationException(sIError), ErrorTitle, Result, Job.JobID, PreviousError)
            Else
                HandleError(ResultTable, iex, ErrorTitle, Result, Job.JobID, PreviousError)
            End If

        Catch ex As Exception
            HandleError(ResultTable, ex, ErrorTitle, Result, Job.JobID, PreviousError)
        End Try
    End Sub

#End Region

#Region "LanraZo"

    ''' <summary>
    ''' Each row is sent on its own inside its own Try. A failing row is therefore logged and
    ''' counted as a single error, and the remaining rows are still sent.
    ''' </summary>
    Private Shared Sub ExportLanraZo(ResultTable As DataTable, Job As JobDataSet.JobRow, ErrorTitle As String, ByRef Cn As ConnectionLanraZo, ByRef Result As Utilities.JobResult, IsEdit As Boolean, ByRef PreviousError As Exception)
        'ResultTable is assumed to have 1 record per table

        For Each drJob As DataRow In ResultTable.Rows
            Try
                ' Export types other than the two LanraZo cases do nothing and count nothing for
                ' the row.
                Select Case Job.ExportType
                    Case Model.SharedConstants.ExportType.LanraZoPerformance
                        Cn.SendPerformance(drJob, Job.JobID)
                        Result.IncrementRecordExport()
                    Case Model.SharedConstants.ExportType.LanraZoTracking
                        Cn.SendTracking(drJob, Job.JobID)
                        Result.IncrementRecordExport()
                End Select
            Catch iE As Exception
                ' Uses the row overload, whose repeat check compares only the first 10 characters
                ' of the messages.
                HandleError(iE, ErrorTitle, Result, Job.JobID, PreviousError)
            End Try
        Next

    End Sub

#End Region

    ''' <summary>
    ''' Counts one error per call. An error is a repeat of PreviousError when both have the same
    ''' exact type and their messages share the first 10 characters. A repeat is logged as
    ''' information under ErrorTitle plus " RepeatError" instead of as a full exception, but it is
    ''' still added to Result.
    ''' </summary>
    Public Shared Sub HandleError(ByRef ex As Exception, ErrorTitle As String, ByRef Result As Utilities.JobResult, JobID As Guid, ByRef PreviousError As Exception)
        Dim WriteError As Boolean = True
        If PreviousError IsNot Nothing AndAlso (ex.GetType = PreviousError.GetType _
            And Left(ex.Message, 10) = Left(PreviousError.Message, 10)) Then
            WriteError = False
        End If
        If WriteError Then
            LogHelper.Log(ex, ErrorTitle, JobID)
        Else
            LogHelper.Log(ex.Message, ErrorTitle & " RepeatError", JobID, Global.System.Diagnostics.TraceEventType.Information)
        End If
        ' PreviousError is updated on every call, repeat or not, so the check compares against the
        ' most recent error rather than the first of a run.
        PreviousError = ex
        ' A failure while recording the error is rethrown wrapped, with the title and original
        ' message in the text and the recording failure as inner exception.
        Try
            Result.AddSubmissionError(ex, 1)
        Catch iE As Exception
            Throw New ApplicationException("Handle Error Row: " & ErrorTitle & vbNewLine & ex.Message, iE)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same repeat test as the table overload: same type and the first 100 characters of
    ''' the message. Here a repeat is only logged and is not added to Result's submission errors.
    ''' IncrementAttachmentError runs on every call, so the attachment error count includes repeats.
    ''' </summary>
    Public Shared Sub HandleAttachmentError(ex As Exception, ByRef Result As Utilities.JobResult, ExportPath As String, JobID As Guid, ByRef PreviousError As Exception)
        Dim WriteError As Boolean = True
        If PreviousError IsNot Nothing AndAlso ex.GetType = PreviousError.GetType _
            AndAlso Left(ex.Message, 100) = Left(PreviousError.Message, 100) Then
            WriteError = False
        End If
        If WriteError Then
            LogHelper.Log(ex, "SaveAttachment", JobID)
            ' The exception is wrapped with ExportPath as its message, so the recorded error names
            ' the file that failed.
            Result.AddSubmissionError(New ApplicationException(ExportPath, ex), 1)
        Else
            LogHelper.Log(ex.Message, "SaveAttachment RepeatError", JobID, Global.System.Diagnostics.TraceEventType.Information)
        End If
        PreviousError = ex
        Result.IncrementAttachmentError()
    End Sub

    ''' <summary>
    ''' Table-level counterpart of the row overload: messages must match in their first 100
    ''' characters to count as a repeat. The error counts against dt.Rows.Count rows unless
    ''' OneRecordPerSubmission is True, in which case it counts as one. dt is read only for that row
    ''' count.
    ''' </summary>
    Public Shared Sub HandleError(dt As DataTable, ex As Exception, ErrorTitle As String, ByRef Result As Utilities.JobResult, JobID As Guid, ByRef PreviousError As Exception, Optional OneRecordPerSubmission As Boolean = False)
        Dim WriteError As Boolean = True
        If PreviousError IsNot Nothing AndAlso ex.GetType = PreviousError.GetType _
            AndAlso Left(ex.Message, 100) = Left(PreviousError.Message, 100) Then
            WriteError = False
        End If
        If WriteError Then
            LogHelper.Log(ex, ErrorTitle, JobID)
        Else
            LogHelper.Log(ex.Message, ErrorTitle & " RepeatError", JobID, Global.System.Diagnostics.TraceEventType.Information)
        End If
        PreviousError = ex
        ' Failures in AddSubmissionError are wrapped as "Handle Error Table:", which tells them
        ' apart from the row overload's "Handle Error Row:".
        Try
            If OneRecordPerSubmission Then
                Result.AddSubmissionError(ex, 1)
            Else
                Result.AddSubmissionError(ex, dt.Rows.Count)
            End If
        Catch iE As Exception
            Throw New ApplicationException("Handle Error Table: " & ErrorTitle & vbNewLine & ex.Message, iE)
        End Try
    End Sub


#Region "Table Work"

    ''' <summary>
    ''' Builds the final export path and, when the job asks for it, copies the file already at that
    ''' path to a timestamped backup. The date and time stamps are applied to ExportFile first. The
    ''' backup name therefore carries those stamps plus a second date and time added for the backup
    ''' itself.
    ''' </summary>
    Public Shared Function BackupAndGetPath(Job As JobDataSet.JobRow, FileSystemClient As Object, ExportPath As String, ExportFile As String) As String
        If Job.IncludeDateInFileName Then ExportFile = AddDateToFile(ExportFile)
        If Job.IncludeTimeInFileName Then ExportFile = AddTimeToFile(ExportFile)

        ' FileSystemType selects how PathCombine joins the parts, and the same type is passed for
        ' both ends of the backup copy.
        Dim ExportFullPath As String = FileSystemHelper.PathCombine(CType(Job.FileSystemType, Model.SharedConstants.FileSystemType), ExportPath, ExportFile)
        If Job.BackUpPreviousFiles Then
            Try
                Dim BackupFullPath As String = FileSystemHelper.PathCombine(CType(Job.FileSystemType, Model.SharedConstants.FileSystemType), ExportPath, "Backup_" & AddTimeToFile(OutLocal.AddDateToFile(ExportFile)))
                ' The True argument lets the copy overwrite an existing backup of the same name.
                ' Any failure is wrapped as "Backup File" and propagates to the caller, so no path
                ' is returned.
                FileSystemHelper.FileCopy(CType(Job.FileSystemType, Model.SharedConstants.FileSystemType), ExportFullPath, CType(Job.FileSystemType, Model.SharedConstants.FileSystemType), BackupFullPath, True, Job.JobID, "", FileSystemClient, Nothing)
            Catch iE As Exception
                Throw New ApplicationException("Backup File", iE)
            End Try
        End If
        Return ExportFullPath
    End Function

    ''' <summary>
    ''' Inserts an underscore, a four-digit year and a two-digit month and day before each dot in
    ''' the name. Right("0" &amp; n, 2) pads the parts, so month 3 becomes 03. Every dot is
    ''' replaced, so a name with two dots gets two stamps, and a name with no dot comes back
    ''' unchanged.
    ''' </summary>
    Public Shared Function AddDateToFile(stFile As String) As String
        Return stFile.Replace(".", "_" & Now.Year.ToString & Right("0" & Now.Month.ToString, 2) & Right("0" & Now.Day.ToString, 2) & ".")
    End Function
    ''' <summary>
    ''' Uses the same technique with hour and minute: at 9:05, "data.csv" becomes "data_0905.csv".
    ''' </summary>
    Public Shared Function AddTimeToFile(stFile As String) As String
        Return stFile.Replace(".", "_" & Right("0" & Now.Hour.ToString, 2) & Right("0" & Now.Minute.ToString, 2) & ".")
    End Function

    ''' <summary>
    ''' Infers a type code for each column from column 9 on and stores it in the column's
    ''' ExtendedProperties("T"). The code is "bit", "int", "float", "datetime", or a text length
    ''' written as a number. Only the first 100 rows are sampled. For the file formats listed below,
    ''' empty values are skipped so they cannot widen a column; for other export types they are
    ''' tested too.
    ''' </summary>
    Private Shared Sub SetColumnTypes(ResultTable As DataTable, ExportType As Model.SharedConstants.ExportType)
        Dim SetLength As Boolean = True
        Select Case ExportType
            Case Model.SharedConstants.ExportType.CSV,
             Model.SharedConstants.ExportType.Delimited,
             Model.SharedConstants.ExportType.Fixed,
             Model.SharedConstants.ExportType.Excel,
             Model.SharedConstants.ExportType.Xml,
             Model.SharedConstants.ExportType.Json
                SetLength = False
        End Select

        Dim MaxRow As Integer
        MaxRow = ResultTable.Rows.Count
        If MaxRow > 100 Then MaxRow = 100
        For iCol As Integer = 9 To ResultTable.Columns.Count - 1
            ' CurrentType is the rung to try next and PreviousType the last rung reached. A column
            ' with no tested value, for example an empty table, keeps the initial "255".
            Dim CurrentType As String = "bit" 'int,datetime,0-255
            Dim PreviousType As String = "255"
            For iRow As Integer = 0 To MaxRow - 1
                Dim sValue As String = ""
                If Not IsDBNull(ResultTable(iRow)(iCol)) Then sValue = ResultTable(iRow)(iCol)
                If SetLength Or sValue <> "" Then
                    ' Climbs the ladder bit, int, float, datetime, length until TestData returns
                    ' "", which means the value fits PreviousType. Example: "1" fails bit and
                    ' passes int, and a later "2.5" fails int and passes float, so the column ends
                    ' as "float". Text "abc" ends at length "3", and a later "abcdef" raises it to
                    ' "6".
                    Do While CurrentType <> ""
                        PreviousType = CurrentType
                        CurrentType = TestData(CurrentType, sValue)
                    Loop
                    ' Each row starts from the widest rung reached so far, so a column's type can
                    ' only widen.
                    CurrentType = PreviousType
                End If
            Next
            ResultTable.Columns(iCol).ExtendedProperties("T") = PreviousType
        Next
    End Sub
    ''' <summary>
    ''' Returns "" when Value fits CurrentType, otherwise the next type to try. Boolean.TryParse
    ''' accepts only true/false text, so "1" and "0" move on to int. Past datetime, the value's
    ''' length is returned as text, and the Case Else branch then compares lengths as integers, so
    ''' "9" ranks below "12".
    ''' </summary>
    Private Shared Function TestData(CurrentType As String, Value As String) As String
        Select Case CurrentType
            Case "bit"
                Dim b As Boolean
                If Boolean.TryParse(Value, b) Then Return ""
                Return "int"
            Case "int"
                Dim i As Integer
                If Integer.TryParse(Value, i) Then Return ""
                Return "float"
            Case "float"
                Dim d As Decimal
                If Decimal.TryParse(Value, d) Then Return ""
                Return "datetime"
            Case "datetime"
                Dim dtValue As DateTime
                ' NoCurrentDateDefault gives a time-only string the date of DateTime.MinValue.
                ' Values earlier than one day past MinValue are therefore sized by length instead
                ' of typed as datetime.
                If DateTime.TryParse(Value, Nothing, Globalization.DateTimeStyles.NoCurrentDateDefault, dtValue) Then
                    If dtValue >= DateTime.MinValue.AddDays(1) Then Return ""
                    Return Len(Value)
                Else
                    Return Len(Value)
                End If
            ' Here CurrentType holds a length. A longer value returns its own length as the new
            ' rung; an equal or shorter one ends the climb.
            Case Else
                Dim y As Integer = Len(Value)
                If y > Integer.Parse(CurrentType) Then
                    Return y
                Else
                    Return ""
                End If
        End Select
    End Function

    ''' <summary>
    ''' Writes one header line for CSV, fixed-width and delimited exports. Other export types get no
    ''' header from here.
    ''' </summary>
    Public Shared Sub TextSetColumnHeaders(ResultTable As DataTable, oStreamWriter As StreamWriter, ExportType As Model.SharedConstants.ExportType, Delimiter As String, DelimiterUseUnicode As Boolean)
        Select Case ExportType
            Case Model.SharedConstants.ExportType.CSV
                ColumnHeadersCsv(ResultTable, oStreamWriter)
            Case Model.SharedConstants.ExportType.Fixed
                ColumnHeadersFixed(ResultTable, oStreamWriter)
            Case Model.SharedConstants.ExportType.Delimited
                ColumnHeadersDelimited(ResultTable, oStreamWriter, Delimiter, DelimiterUseUnicode)
        End Select
    End Sub

    ''' <summary>
    ''' Column names from column 9 on are wrapped in double quotes, with embedded quotes doubled, so
    ''' Net "Q1" is written as "Net ""Q1""". Columns whose name resolves to empty are left out of
    ''' the header.
    ''' </summary>
    Private Shared Sub ColumnHeadersCsv(ResultTable As DataTable, oStreamWriter As StreamWriter)
        Dim Delimiter As String = ","

        Dim sHeader As String = ""
        For iCol As Integer = 9 To ResultTable.Columns.Count - 1
            Dim sName As String = SchemaHelper.GetColumnName(ResultTable.Columns(iCol), False, Nothing)
            If sName <> "" Then
                sName = sName.Replace("""", """""")
                sName = """" & sName & """"
                If iCol = 9 Then
                    sHeader = sName
                Else
                    sHeader += Delimiter & sName
                End If
            End If
        Next
        oStreamWriter.WriteLine(sHeader)
    End Sub

    Private Shared Sub ColumnHeadersDelimited(ResultTable As DataTable, oStreamWriter As StreamWriter, Delimiter As String, DelimiterUseUnicode As Boolean)
        Dim DelimiterActual As String
        ' With DelimiterUseUnicode, the Delimiter setting is a hexadecimal character code, so "09"
        ' yields a tab. Integer.Parse throws on text that is not hex.
        If DelimiterUseUnicode Then
            DelimiterActual = Convert.ToChar(Integer.Parse(Delimiter, Globalization.NumberStyles.HexNumber))
        Else
            DelimiterActual = Delimiter
        End If

        Dim sHeader As String = ""
        For iCol As Integer = 9 To ResultTable.Columns.Count - 1
            Dim sName As String = SchemaHelper.GetColumnName(ResultTable.Columns(iCol), False, Nothing)
            If sName <> "" Then
                ' Instead of quoting, delimiter characters are removed from the name so each name
                ' stays a single field.
                sName = sName.Replace(DelimiterActual, "")
                If iCol = 9 Then
                    sHeader = sName
                Else
                    sHeader += DelimiterActual & sName
                End If
            End If
        Next
        oStreamWriter.WriteLine(sHeader)
    End Sub
    ''' <summary>
    ''' Each header cell uses the width in ExtendedProperties("N") and the alignment flag in ("L"),
    ''' and names longer than the width are cut. Example: width 5 turns "Customer" into "Custo", and
    ''' "Id" becomes "Id   " when L is True or "   Id" when it is False. No separator is written
    ''' between cells.
    ''' </summary>
    Private Shared Sub ColumnHeadersFixed(ResultTable As DataTable, oStreamWriter As StreamWriter)
        Dim sHeader As String = ""
        For iCol As Integer = 9 To ResultTable.Columns.Count - 1
            Dim sName As String = SchemaHelper.GetColumnName(ResultTable.Columns(iCol), False, Nothing)
            If sName <> "" Then
                ' If "N" is missing, CType turns Nothing into 0, and the column contributes an
                ' empty cell.
                Dim L As Integer = CType(ResultTable.Columns(iCol).ExtendedProperties.Item("N"), Integer)
                Dim ExcessChar As Boolean = CType(ResultTable.Columns(iCol).ExtendedProperties.Item("L"), Boolean)
                sName = Left(sName, L)
                If ExcessChar Then 'Left
                    sHeader += sName.PadRight(L)
                Else 'Right
                    sHeader += sName.PadLeft(L)
                End If
            End If
        Next
        oStreamWriter.WriteLine(sHeader)
    End Sub

    ''' <summary>
    ''' Only the Oracle error with ErrorCode &amp;H80004005 and Number 942 is logged and ignored;
    ''' other Oracle errors are rethrown unchanged. With Debug on, the statement is logged before it
    ''' runs, so it appears even when execution fails.
    ''' </summary>
    Public Shared Sub OracleDrop(cn As Oracle.DataAccess.Client.OracleConnection, TableName As String, JobID As Guid)
        Dim SQL As String = ""
        Try
            SQL = "DROP TABLE " & TableName
            If Vars.Inst.Debug Then LogHelper.Log(SQL, "Oracle Drop", JobID, Global.System.Diagnostics.TraceEventType.Information)
            Dim cmd As New Oracle.DataAccess.Client.OracleCommand(SQL, cn)
            cmd.ExecuteNonQuery()
        Catch iEx As Oracle.DataAccess.Client.OracleException
            If iEx.ErrorCode = &H80004005 And iEx.Number = 942 Then 'Swallow create when exists
                LogHelper.Log(SQL & " " & iEx.Message, "IGNORE - OracleDrop", JobID, Global.System.Diagnostics.TraceEventType.Information)
            Else
                Throw
            End If
        End Try
    End Sub

    ''' <summary>
    ''' IF EXISTS makes a missing table a no-op, so no MySQL error is ignored and the Catch simply
    ''' rethrows. Backticks inside the name are doubled so it stays one quoted identifier.
    ''' </summary>
    Public Shared Sub MySqlDrop(cn As MySql.Data.MySqlClient.MySqlConnection, TableName As String, JobID As Guid)
        Dim SQL As String = ""
        Try
            SQL = "DROP TABLE IF EXISTS `" & TableName.Replace("`", "``") & "`"
            If Vars.Inst.Debug Then LogHelper.Log(SQL, "MySQL Drop", JobID, Global.System.Diagnostics.TraceEventType.Information)
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(SQL, cn)
            cmd.ExecuteNonQuery()
        Catch iEx As MySql.Data.MySqlClient.MySqlException
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' ASE errors whose message contains "Cannot drop the table" are logged and ignored. The match
    ''' is on message text, not on an error number.
    ''' </summary>
    Public Shared Sub AseDrop(cn As Sybase.Data.AseClient.AseConnection, TableName As String, JobID As Guid)
        Dim SQL As String = ""
        Try
            SQL = "drop table [" & TableName & "]"
            If Vars.Inst.Debug Then LogHelper.Log(SQL, "ASE Drop", JobID, Global.System.Diagnostics.TraceEventType.Information)
            Dim cmd As New Sybase.Data.AseClient.AseCommand(SQL, cn)
            cmd.ExecuteNonQuery()
        Catch iEx As Sybase.Data.AseClient.AseException
            If iEx.Message.Contains("Cannot drop the table") Then
                LogHelper.Log(iEx.Message, "Ase Drop", JobID, Global.System.Diagnostics.TraceEventType.Information)
            Else
                Throw
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Closing brackets in the name are doubled so it stays one bracketed identifier.
    ''' SqlCmdTimeoutSeconds overrides the command's default timeout only when that setting is
    ''' present.
    ''' </summary>
    Public Shared Sub SqlDrop(cn As SqlConnection, TableName As String, JobID As Guid)
        Dim SQL As String = ""
        Try
            SQL = "DROP TABLE [" & TableName.Replace("]", "]]") & "]"
            If Vars.Inst.Debug Then LogHelper.Log(SQL, "SQL Drop", JobID, Global.System.Diagnostics.TraceEventType.Information)
            Dim cmd As New SqlCommand(SQL, cn)
            If Not Vars.Inst.Vals.IsSqlCmdTimeoutSecondsNull Then cmd.CommandTimeout = Vars.Inst.Vals.SqlCmdTimeoutSeconds
            cmd.ExecuteNonQuery()
        Catch iEx As SqlClient.SqlException
            ' A SqlException whose ErrorCode equals &H80131904 is logged with the statement and
            ' ignored; any other is rethrown.
            If iEx.ErrorCode = &H80131904 Then 'Swallow create when exists
                LogHelper.Log(SQL & " " & iEx.Message, "IGNORE - SqlDrop", JobID, Global.System.Diagnostics.TraceEventType.Information)
            Else
                Throw
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Follows the same pattern over OleDb, with the name placed in brackets as given.
    ''' </summary>
    Public Shared Sub AccessDrop(cn As Data.OleDb.OleDbConnection, TableName As String, JobID As Guid)
        Dim SQL As String = ""
        Try
            SQL = "DROP TABLE [" & TableName & "]"
            If Vars.Inst.Debug Then LogHelper.Log(SQL, "Access Drop", JobID, Global.System.Diagnostics.TraceEventType.Information)
            Dim cmd As New System.Data.OleDb.OleDbCommand(SQL, cn)
            cmd.ExecuteNonQuery()
        Catch iEx As Data.OleDb.OleDbException
            If iEx.ErrorCode = &H80040E37 Then 'Table Does Not Exist
                LogHelper.Log(SQL & " " & iEx.Message, "IGNORE - AccessDrop", JobID, Global.System.Diagnostics.TraceEventType.Information)
            Else
                Throw
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs the DROP through the Access automation object, so failures arrive as COMException. Two
    ''' codes are logged and ignored. &amp;H800A09C5 is rethrown with a hint to enable content in
    ''' the database, and any other code propagates unchanged.
    ''' </summary>
    Public Shared Sub AccessAutomationDrop(cn As IAccessAutomation, TableName As String, JobID As Guid)
        Dim SQL As String = ""
        Try
            SQL = "DROP TABLE [" & TableName & "]"
            If Vars.Inst.Debug Then LogHelper.Log(SQL, "Access Automation Drop", JobID, Global.System.Diagnostics.TraceEventType.Information)
            cn.ExecuteSql(SQL)
        Catch iEx As Runtime.InteropServices.COMException
            If iEx.ErrorCode = &H800A0C06 Then 'Table Does Not Exist
                LogHelper.Log(SQL & " " & iEx.ErrorCode & " " & iEx.Message, "IGNORE - AccessAutomationDrop", JobID, Global.System.Diagnostics.TraceEventType.Information)
            ElseIf iEx.ErrorCode = &H800A0D30 Then
                LogHelper.Log(SQL & " " & iEx.ErrorCode & " " & iEx.Message, "IGNORE - AccessAutomationDrop", JobID, Global.System.Diagnostics.TraceEventType.Information)
            ElseIf iEx.ErrorCode = &H800A09C5 Then
                Throw New Exception("Command canceled. You may need to click Enable Content in the database.", iEx)
            Else
                Throw
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies the table into a new one named with a _YYYYMMDD_HHMM suffix, so Orders at 9:05 gives
    ''' Orders_YYYYMMDD_0905, using CREATE TABLE AS SELECT. The ErrorCode and Number pair also
    ''' tested in OracleDrop is logged and ignored. Other errors are wrapped with the statement
    ''' text.
    ''' </summary>
    Public Shared Sub OracleBackup(cn As Oracle.DataAccess.Client.OracleConnection, TableName As String, JobID As Guid)
        Dim BackupTableName As String = TableName & "_" & Now.Year.ToString & Right("0" & Now.Month.ToString, 2) & Right("0" & Now.Day.ToString, 2) & "_" & Right("0" & Now.Hour.ToString, 2) & Right("0" & Now.Minute.ToString, 2)
        Dim SQL As String = ""
        Try
            SQL = "CREATE TABLE " & BackupTableName & " AS SELECT * FROM " & TableName
            If Vars.Inst.Debug Then LogHelper.Log(SQL, "Oracle Backup", JobID, Global.System.Diagnostics.TraceEventType.Information)
            Dim cmd As New Oracle.DataAccess.Client.OracleCommand(SQL, cn)
            cmd.ExecuteNonQuery()
        Catch iEx As Oracle.DataAccess.Client.OracleException
            If iEx.ErrorCode = &H80004005 And iEx.Number = 942 Then 'Swallow create when exists
                LogHelper.Log(SQL & " " & iEx.Message, "IGNORE - OracleBackup", JobID, Global.System.Diagnostics.TraceEventType.Information)
            Else
                Throw New ApplicationException("Export Table: " & SQL, iEx)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same suffix as the Oracle version, with both names backtick-quoted and embedded
    ''' backticks doubled. Only ErrorCode &amp;H80004005 with Number 1146 is logged and ignored; any
    ''' other error is rethrown unchanged.
    ''' </summary>
    Public Shared Sub MySqlBackup(cn As MySql.Data.MySqlClient.MySqlConnection, TableName As String, JobID As Guid)
        Dim BackupTableName As String = TableName & "_" & Now.Year.ToString & Right("0" & Now.Month.ToString, 2) & Right("0" & Now.Day.ToString, 2) & "_" & Right("0" & Now.Hour.ToString, 2) & Right("0" & Now.Minute.ToString, 2)
        Dim SQL As String = ""
        Try
            SQL = "CREATE TABLE `" & BackupTableName.Replace("`", "``") & "` (SELECT * FROM `" & TableName.Replace("`", "``") & "`)"
            If Vars.Inst.Debug Then LogHelper.Log(SQL, "MySQL Backup", JobID, Global.System.Diagnostics.TraceEventType.Information)
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(SQL, cn)
            cmd.ExecuteNonQuery()
        Catch iEx As MySql.Data.MySqlClient.MySqlException
            If iEx.ErrorCode = &H80004005 And iEx.Number = 1146 Then 'Swallow create when exists
                LogHelper.Log(SQL & " " & iEx.Message, "IGNORE - MySQL Backup", JobID, Global.System.Diagnostics.TraceEventType.Information)
            Else
                Throw
            End If
        End Try
    End Sub


#End Region


End Class
