' Writes an already-built result DataTable to the destination chosen by the job. Relational
' targets (Oracle, ASE, ODBC) are written one row at a time. Spreadsheet targets are written cell
' by cell at the row cursor the connection holds. Accounting and service connectors receive whole
' tables or per-group tables. Every routine takes the same JobResult counters, edit flag and ByRef
' PreviousError, so success counts and error reporting accumulate across calls for one job.
' Failures are routed to HandleError instead of propagating, so one bad row or group does not end
' the export.
Imports System.Data.SqlClient
Imports dalreVex.Sync.Utilities
Imports System.Data.Odbc
Imports dalreVex.Sync.Model.SharedConstants
Imports System.IO
Imports System.Xml.XPath
Imports System.Web
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Globalization
Imports Google.Apis.Drive.v2
Imports Google.Apis.Drive.v2.Data
Imports dalreVex.Sync.Model
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports NPOI.SS.UserModel

Partial Public Class OutLocal
#Region "Export"
    ''' <summary>
    ''' Each row gets its own Try, so a failing row is reported and the loop continues with the next
    ''' one. A counter is incremented only after the database call returns, so the counts reflect
    ''' rows that did not throw. For edits the row is run through EditSQLStatement and counted as a
    ''' submission edit. Otherwise, an empty SQLStatement selects a generic insert into TableName,
    ''' and any other statement is run per row.
    ''' </summary>
    Private Shared Sub ExportOracle(ByVal ResultTable As DataTable, ByRef Job As JobDataSet.JobRow, ErrorTitle As String, ByRef cn As Oracle.DataAccess.Client.OracleConnection, ByRef Result As JobResult, ByVal IsEdit As Boolean, ByRef PreviousError As Exception)
        For Each row As DataRow In ResultTable.Rows
            Try
                If IsEdit Then
                    OracleExecute(cn, Job.EditSQLStatement, row, Job, , Result, IsEdit)
                    Result.IncrementSubmissionEditExport()
                Else
                    If Job.SQLStatement = "" Then
                        ' With no custom statement, the insert is built from the table's own
                        ' columns, the job's column-header flag and its null-export setting.
                        OracleInsert(ResultTable, row, cn, Job.TableName, Job.IncludeColumnHeaders, , Job.ExportNulls, Job.JobID)
                    Else
                        OracleExecute(cn, Job.SQLStatement, row, Job, , Result, IsEdit)
                    End If
                    Result.IncrementRecordExport()
                End If

            Catch ex As Exception
                ' PreviousError is passed ByRef, so HandleError can see and replace the error
                ' carried over from earlier rows of the same job.
                HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Follows the same per-row pattern as the Oracle path for an ASE connection. Edits use
    ''' EditSQLStatement, an empty SQLStatement falls back to a table insert, and each row is
    ''' counted only when its call does not throw.
    ''' </summary>
    Private Shared Sub ExportAse(ByVal ResultTable As DataTable, ByRef Job As JobDataSet.JobRow, ErrorTitle As String, ByRef cn As Sybase.Data.AseClient.AseConnection, ByRef Result As JobResult, ByVal IsEdit As Boolean, ByRef PreviousError As Exception)
        For Each row As DataRow In ResultTable.Rows
            Try
                If IsEdit Then
                    AseExecute(cn, Job.EditSQLStatement, row, Job, , Result, IsEdit)
                    Result.IncrementSubmissionEditExport()
                Else
                    If Job.SQLStatement = "" Then
                        AseInsert(ResultTable, row, cn, Job.TableName, Job.IncludeColumnHeaders, , Job.ExportNulls, Job.JobID)
                    Else
                        AseExecute(cn, Job.SQLStatement, row, Job, , Result, IsEdit)
                    End If
                    Result.IncrementRecordExport()
                End If
            Catch ex As Exception
                HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Unlike the Oracle and ASE paths, there is no table-insert fallback here. Non-edit rows
    ''' always go through SQLStatement, even when it is empty. Counting and error handling are still
    ''' per row.
    ''' </summary>
    Private Shared Sub ExportOdbc(ByVal ResultTable As DataTable, Job As JobDataSet.JobRow, ErrorTitle As String, ByRef cn As Odbc.OdbcConnection, ByRef Result As JobResult, ByVal IsEdit As Boolean, ByRef PreviousError As Exception)
        For Each row As DataRow In ResultTable.Rows
            Try
                If IsEdit Then
                    OdbcExecute(cn, Job.EditSQLStatement, row, Job, Nothing, Result, IsEdit)
                    Result.IncrementSubmissionEditExport()
                Else
                    OdbcExecute(cn, Job.SQLStatement, row, Job, , Result, IsEdit)
                    Result.IncrementRecordExport()
                End If
            Catch ex As Exception
                HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Writes each record as one sheet row at cn.NextRow, so the caller must have positioned the
    ''' cursor and created the sheet and styles on cn. Columns before index 9 are not written, and
    ''' column f lands in cell f - 9: with 12 columns, source columns 9, 10 and 11 fill cells 0, 1
    ''' and 2. Empty values leave the cell uncreated-blank.
    ''' </summary>
    Private Shared Sub ExportXls(ByVal ResultTable As DataTable, ByVal ErrorTitle As String, ByRef cn As OutConnectionLocal, ByRef Result As JobResult, Job As JobDataSet.JobRow, ByVal IsEdit As Boolean, ByRef PreviousError As Exception)
        Dim sheet As ISheet = cn.XlsSheet
        For r As Integer = 0 To ResultTable.Rows.Count - 1
            Try
                ' NextRow advances only after the whole row succeeds. If a cell throws, the next
                ' record is created at the same row index.
                Dim row As IRow = sheet.CreateRow(cn.NextRow)
                For f As Integer = 9 To ResultTable.Columns.Count - 1
                    Dim cell As ICell = row.CreateCell(f - 9)
                    Dim t As SchemaHelper.DataTypes = SchemaHelper.GetDataType(ResultTable.Columns(f))
                    Dim fieldValueString = ResultTable(r)(f).ToString
                    'Value exists, try to set cell value.
                    If fieldValueString <> "" Then
                        Select Case t
                            Case SchemaHelper.DataTypes.int
                                Dim fieldvalueInt As Integer
                                ' Integer.TryParse uses the current culture. A value such as
                                ' "12.0" fails to parse and is stored as text, not a number.
                                If Integer.TryParse(fieldValueString, fieldvalueInt) Then
                                    cell.SetCellValue(fieldvalueInt)
                                Else
                                    cell.SetCellValue(fieldValueString)
                                End If
                                Exit Select
                            Case SchemaHelper.DataTypes.float
                                Dim fieldValueDouble As Double
                                ' The float path parses with the invariant culture and
                                ' NumberStyles.Any. So "1.5" becomes the number 1.5 whatever the
                                ' machine's culture, and a value that still fails to parse is kept
                                ' as text.
                                If Double.TryParse(fieldValueString, NumberStyles.Any, CultureInfo.InvariantCulture, fieldValueDouble) Then
                                    cell.SetCellValue(fieldValueDouble)
                                Else
                                    cell.SetCellValue(fieldValueString)
                                End If
                                Exit Select
                            Case SchemaHelper.DataTypes.url
                                Dim tempURI As Uri = Nothing
                                ' A hyperlink is attached only for absolute URIs. Relative or
                                ' malformed values are still written as plain text on the next
                                ' line.
                                If Uri.TryCreate(fieldValueString, UriKind.Absolute, tempURI) Then
                                    Dim link As New HSSFHyperlink(NPOI.SS.UserModel.HyperlinkType.Url)
                                    link.Address = fieldValueString
                                    cell.Hyperlink = link
                                End If
                                cell.SetCellValue(fieldValueString)
                                Exit Select
                            Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                                Dim firstConversion As DateTime
                                ' The style is chosen from the raw text, not from the parsed
                                ' value. Text containing "T" gets the date-time style, text
                                ' containing "-" gets the date style, and anything else is treated
                                ' as a time of day.
                                If DateTime.TryParse(fieldValueString, firstConversion) Then
                                    If InStr(fieldValueString, "T") > 0 Then
                                        cell.CellStyle = cn.XlsDateTimeCellStyle
                                        cell.SetCellValue(firstConversion)
                                    ElseIf InStr(fieldValueString, "-") > 0 Then
                                        cell.CellStyle = cn.XlsDateCellStyle
                                        cell.SetCellValue(firstConversion)
                                    Else
                                        ' A time-only value such as "14:30" has no date part, so
                                        ' it is prefixed with the fixed date to form a full
                                        ' DateTime. It is then displayed through the time-only
                                        ' style.
                                        Dim finalConversion As Date = CType("1900-01-01 " & fieldValueString, Date)
                                        cell.CellStyle = cn.XlsTimeCellStyle
                                        cell.SetCellValue(finalConversion)
                                    End If
                                Else
                                    ' Text that does not parse as a date is kept as a string
                                    ' instead of being dropped.
                                    cell.SetCellValue(fieldValueString)
                                End If
                                Exit Select ' DateTime
                            Case Else
                                cell.SetCellValue(fieldValueString)
                                Exit Select
                        End Select
                    End If
                Next
                cn.NextRow += 1
                If IsEdit Then
                    Result.IncrementSubmissionEditExport()
                Else
                    Result.IncrementRecordExport()
                End If
            Catch ex As Exception
                HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' The whole table goes to the Google Sheets connection in one call. Per-record counting is
    ''' left to ExportRecord, which receives Result. A failure is reported once for the table
    ''' through the HandleError overload that also takes ResultTable.
    ''' </summary>
    Private Shared Sub ExportGSheet(ByVal ResultTable As DataTable, ByVal ErrorTitle As String, ByRef cn As OutConnectionLocal, ByRef Result As JobResult, ByRef Job As JobDataSet.JobRow, ByVal IsEdit As Boolean, ByRef PreviousError As Exception)
        Try
            cn.GSheetConnection.ExportRecord(ResultTable, Result, IsEdit, Job.AttachmentBytes)
        Catch ex As Exception
            HandleError(ResultTable, ex, ErrorTitle, Result, Job.JobID, PreviousError)
        End Try
    End Sub

    ''' <summary>
    ''' Same row-cursor and column-offset scheme as ExportXls, but cells here are addressed from 1.
    ''' FieldIndex = f + 1 - 9, so source column 9 goes to column 1. Each value first passes through
    ''' GetNulledField, and a Nothing result leaves the cell untouched.
    ''' </summary>
    Private Shared Sub ExportXlsx(ByVal ResultTable As DataTable, ByVal ErrorTitle As String, ByRef cn As OutConnectionLocal, ByRef Result As JobResult, ByRef Job As JobDataSet.JobRow, ByVal IsEdit As Boolean, ByRef PreviousError As Exception)
        For r As Integer = 0 To ResultTable.Rows.Count - 1
            Try
                For f As Integer = 9 To ResultTable.Columns.Count - 1
                    Dim t As SchemaHelper.DataTypes = SchemaHelper.GetDataType(ResultTable.Columns(f))
                    Dim origValue As Object = ResultTable(r)(f)
                    Dim fieldValueString As String = ResultTable(r)(f).ToString
                    Dim IsUnicode As Boolean = False
                    ' GetNulledField decides the value to write for this export type. For
                    ' attachment columns, it produces the byte array used below. It also receives
                    ' Result, the edit flag and the job's attachment setting.
                    Dim fieldValue As Object = SchemaHelper.GetNulledField(origValue, fieldValueString, IsUnicode, t, SharedConstants.ExportType.Xlsx, Job, Result, IsEdit, Job.AttachmentBytes, "/")
                    Dim RowIndex = cn.NextRow, FieldIndex = f + 1 - 9
                    If fieldValue IsNot Nothing Then
                        Select Case t
                            Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                                Dim firstConversion As Date
                                ' The parsed date is written as the cell value. The number format
                                ' is then picked by inspecting the original column text, not the
                                ' converted value.
                                If DateTime.TryParse(fieldValue, firstConversion) Then
                                    cn.XlsxSheet.Cells(RowIndex, FieldIndex).Value = firstConversion
                                    If InStr(ResultTable(r)(f), "T") > 0 Then
                                        Dim customFormat As String = DateTimeFormatInfo.CurrentInfo.ShortDatePattern & " " & DateTimeFormatInfo.CurrentInfo.ShortTimePattern
                                        ' .NET short patterns use "tt" for the AM/PM designator,
                                        ' while the spreadsheet format needs "AM/PM". So "h:mm tt"
                                        ' becomes "h:mm AM/PM". Patterns without "tt" pass through
                                        ' unchanged.
                                        customFormat = customFormat.Replace("tt", "AM/PM")
                                        cn.XlsxSheet.Cells(RowIndex, FieldIndex).Style.Numberformat.Format = customFormat
                                    ElseIf InStr(ResultTable(r)(f), "-") > 0 Then
                                        Dim customFormat As String = DateTimeFormatInfo.CurrentInfo.ShortDatePattern
                                        cn.XlsxSheet.Cells(RowIndex, FieldIndex).Style.Numberformat.Format = customFormat
                                    Else
                                        Dim customFormat As String = DateTimeFormatInfo.CurrentInfo.ShortTimePattern
                                        customFormat = customFormat.Replace("tt", "AM/PM")
                                        cn.XlsxSheet.Cells(RowIndex, FieldIndex).Style.Numberformat.Format = customFormat
                                    End If
                                Else
                                    cn.XlsxSheet.Cells(RowIndex, FieldIndex).Value = fieldValue
                                End If
                                Exit Select ' DateTime
                            Case SchemaHelper.DataTypes.attachment
                                Try
                                    ' The attachment value must already be a Byte array here. A
                                    ' failed cast or an unreadable image is caught by the inner
                                    ' Try, logged, and leaves the rest of the row to be written.
                                    Dim bstream() = DirectCast(fieldValue, Byte())
                                    Using Ms As System.IO.MemoryStream = New System.IO.MemoryStream(bstream)
                                        Dim returnImage As System.Drawing.Image = System.Drawing.Image.FromStream(Ms)
                                        ' The picture is named by the original cell text.
                                        ' SetPosition takes zero-based offsets, so the 1-based
                                        ' RowIndex and FieldIndex are reduced by one to anchor the
                                        ' image at the same cell.
                                        cn.XlsxSheet.Drawings.AddPicture(ResultTable(r)(f).ToString, returnImage).SetPosition(RowIndex - 1, 0, FieldIndex - 1, 0)
                                    End Using
                                Catch ex As Exception
                                    LogHelper.Log(ex, "Xlsx Image", Job.JobID)
                                End Try
                                Exit Select
                            Case SchemaHelper.DataTypes.url
                                'If URL is a hyperlink, set it as such in Excel
                                Dim tempURI As Uri = Nothing
                                If Uri.TryCreate(fieldValue, UriKind.Absolute, tempURI) Then
                                    cn.XlsxSheet.Cells(RowIndex, FieldIndex).Hyperlink = tempURI

                                End If
                                cn.XlsxSheet.Cells(RowIndex, FieldIndex).Value = fieldValue
                                Exit Select
                            Case Else
                                ' Empty strings are skipped so the cell stays blank instead of
                                ' holding an empty text value.
                                If fieldValue.ToString <> "" Then cn.XlsxSheet.Cells(RowIndex, FieldIndex).Value = fieldValue
                                Exit Select
                        End Select
                    End If
                Next
                With cn
                    ' The cursor moves and the counter increments only when every column of the
                    ' row was written without an uncaught exception.
                    .NextRow += 1
                    If IsEdit Then
                        Result.IncrementSubmissionEditExport()
                    Else
                        Result.IncrementRecordExport()
                    End If
                End With
            Catch ex As Exception
                HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' The result table is first split into one table per customer or vendor, and each resulting
    ''' table is sent to the Sage 100 record type that matches the job's export type. The record
    ''' counter rises once per split table, not once per source row. An export type not listed still
    ''' counts each table.
    ''' </summary>
    Private Shared Sub ExportSage100(ResultTable As DataTable, ByVal Job As JobDataSet.JobRow, ByVal ErrorTitle As String, ByRef Cn As OutConnectionLocal, ByRef Result As JobResult, ByVal IsEdit As Boolean, ByRef PreviousError As Exception)
        Try
            '2109 CRUD - Change*
            Dim dtList As List(Of DataTable) = SplitResultTableByCustomerOrVendor(Job, ResultTable)

            For Each dt As DataTable In dtList
                Select Case CType(Job.ExportType, ExportType)
                    Case ExportType.Sage100ARInvoice
                        SG100ARInvoice.AddRecord(Cn.Sage100Connection, dt, Job.JobID)
                        Exit Select
                    Case ExportType.Sage100SOInvoice
                        SG100SOInvoice.AddRecord(Cn.Sage100Connection, dt, Job.JobID)
                        Exit Select
                    Case ExportType.Sage100SalesOrder
                        SG100SalesOrder.AddRecord(Cn.Sage100Connection, dt, Job.JobID)
                        Exit Select
                End Select
                Result.IncrementRecordExport()
            Next
        Catch ex As Exception
            ' A single exception ends the loop, so the remaining split tables are not sent. The
            ' error is reported against the whole ResultTable.
            HandleError(ResultTable, ex, ErrorTitle, Result, Job.JobID, PreviousError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Each split table is processed by the Sage 50 interface method for the job's export type,
    ''' which returns a success flag. On success, the interface's log lines are written as
    ''' information and one record is counted. On failure, the same log lines are joined into the
    ''' error message.
    ''' </summary>
    Private Shared Sub ExportSage50(ResultTable As DataTable, ByVal Job As JobDataSet.JobRow, ByVal ErrorTitle As String, ByRef Cn As Interfaces.ISage50, ByRef Result As JobResult, ByVal IsEdit As Boolean, ByRef PreviousError As Exception)
        Dim Success As Boolean
        Try
            '2109 CRUD - Change*
            Dim dtList As List(Of DataTable) = SplitResultTableByCustomerOrVendor(Job, ResultTable)

            For Each dt As DataTable In dtList
                Select Case Job.ExportType
                    Case ExportType.Sage50Customer
                        ' Success is assigned only in the matched cases and is not reset per
                        ' iteration. For an unlisted export type, it keeps whatever value the
                        ' previous table left.
                        Success = Cn.ProcessCustomer(dt)
                        Exit Select
                    Case ExportType.Sage50Quote
                        Success = Cn.ProcessQuote(dt)
                        Exit Select
                    Case ExportType.Sage50SalesOrder
                        Success = Cn.ProcessSalesOrder(dt)
                        Exit Select
                    Case ExportType.Sage50SalesInvoice
                        Success = Cn.ProcessSalesInvoice(dt)
                        Exit Select
                End Select
                If Success Then
                    For Each log As String In Cn.ReturnLogData()
                        LogHelper.Log(log, "Sage 50 Export", Job.JobID, TraceEventType.Information)
                    Next
                    Result.IncrementRecordExport()
                Else
                    Dim sErr = ""
                    For Each message As String In Cn.ReturnLogData()
                        sErr &= message & vbNewLine
                    Next
                    ' A reported failure does not stop the loop, so later split tables are still
                    ' attempted. An exception thrown by the interface goes to the outer Catch,
                    ' which passes False as the last HandleError argument instead of True.
                    HandleError(ResultTable, New ApplicationException(sErr), ErrorTitle, Result, Job.JobID, PreviousError, True)
                End If
            Next
        Catch ex As Exception
            HandleError(ResultTable, ex, ErrorTitle, Result, Job.JobID, PreviousError, False)
        End Try
    End Sub

    ''' <summary>
    ''' Makes sure the QuickBooks connection is open, splits the table per customer or vendor, and
    ''' hands each part to the record class for the job's export type. Counting is left to each
    ''' AddRecord call, which receives Result. No counter is incremented here.
    ''' </summary>
    Private Shared Sub ExportQB(ByVal ResultTable As DataTable, ByVal Job As JobDataSet.JobRow, ByVal ErrorTitle As String, ByRef Cn As OutConnectionLocal, ByRef Result As JobResult, ByVal IsEdit As Boolean, ByRef PreviousError As Exception)
        Try

            ' The connection is reopened only when it reports as disconnected, so a connection
            ' closed by an earlier failure is restored on the next call.
            If Not Cn.QBConnection.IsConnected Then Cn.QBConnection.Reconnect()
            '2109 CRUD - Change*
            Dim dtList As List(Of DataTable) = SplitResultTableByCustomerOrVendor(Job, ResultTable)

            For Each dt As DataTable In dtList
                Select Case CType(Job.ExportType, ExportType)
                    Case ExportType.QBInvoice
                        QBInvoice.AddRecord(Cn.QBConnection, dt, Job.JobID, Result)
                        Exit Select
                    Case ExportType.QBSalesOrder
                        QBSalesOrder.AddRecord(Cn.QBConnection, dt, Job.JobID, Result)
                        Exit Select
                    Case ExportType.QBEstimate
                        QBEstimate.AddRecord(Cn.QBConnection, dt, Job.JobID, Result)
                        Exit Select
                    Case ExportType.QBTimeCard
                        QBTimeCard.AddRecord(Cn.QBConnection, dt, Job.JobID, Result)
                        Exit Select
                    Case ExportType.QBCustomer
                        QBCustomer.AddRecord(Cn.QBConnection, dt, Job.JobID, Result)
                        Exit Select
                    Case ExportType.QBSalesReceipt
                        QBSalesReceipt.AddRecord(Cn.QBConnection, dt, Job.JobID, Result)
                        Exit Select
                    Case ExportType.QBVendor
                        QBVendor.AddRecord(Cn.QBConnection, dt, Job.JobID, Result)
                        Exit Select
                    Case ExportType.QBPurchaseOrder
                        QBPurchaseOrder.AddRecord(Cn.QBConnection, dt, Job.JobID, Result)
                        Exit Select
                    Case ExportType.QBItemReceipt
                        QBItemReceipt.AddRecord(Cn.QBConnection, dt, Job.JobID, Result)
                        Exit Select
                    Case ExportType.QBBill
                        QBBill.AddRecord(Cn.QBConnection, dt, Job.JobID, Result)
                        Exit Select
                    Case ExportType.QBReceivePayment
                        QBReceivePayment.AddRecord(Cn.QBConnection, dt, Job.JobID, Result)
                        Exit Select
                    ' QBTimeActivity is accepted but writes nothing. Any type not listed falls
                    ' through the Select without any action.
                    Case ExportType.QBTimeActivity
                        Exit Select
                End Select
            Next
        Catch ex As Exception
            ' The connection is closed before the error is reported, so the next export reconnects
            ' through the IsConnected check at the top.
            Cn.QBConnection.Disconnect()
            HandleError(ResultTable, ex, ErrorTitle, Result, Job.JobID, PreviousError, True)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the whole table to the ServiceCEO connection in one request and counts it as a single
    ''' record on success. On failure, the connection's log lines become the error message. The logs
    ''' are read after the request in both branches, so they describe that request.
    ''' </summary>
    Private Shared Sub ExportServiceCEO(ResultTable As DataTable, ByVal Job As JobDataSet.JobRow, ByVal ErrorTitle As String, ByRef Cn As OutConnectionLocal, ByRef Result As JobResult, ByVal IsEdit As Boolean, ByRef PreviousError As Exception)
        Try
            If Cn.ServiceCEOCn.ProcessRequest(ResultTable) Then
                For Each log As String In Cn.ServiceCEOCn.ReturnLogData()
                    LogHelper.Log(log, "ServiceCEO Export", Job.JobID, TraceEventType.Information)
                Next
                Result.IncrementRecordExport()
            Else
                Dim sErr = ""
                For Each message As String In Cn.ServiceCEOCn.ReturnLogData()
                    sErr &= message & vbNewLine
                Next
                HandleError(ResultTable, New ApplicationException(sErr), ErrorTitle, Result, Job.JobID, PreviousError, True)
            End If
        Catch ex As Exception
            HandleError(ResultTable, ex, ErrorTitle, Result, Job.JobID, PreviousError)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a Byte-array column, fills it with each row's downloaded image, then swaps it in for
    ''' the source column before sending the table. The new column is appended and then moved to
    ''' ordinal 47, which shifts the former column 47 to 48. That is why rw(48) is read as the
    ''' source value and rw(47) receives the bytes.
    ''' </summary>
    Private Shared Sub ExportCalvalinOneTM(ByVal ResultTable As DataTable, ByRef Job As JobDataSet.JobRow, ByVal ErrorTitle As String, ByRef Cn As OutConnectionLocal, ByRef Result As JobResult, ByVal IsEdit As Boolean, ByRef PreviousError As Exception)
        Try
            Dim newColumn As DataColumn = New DataColumn("Attachment", System.Type.GetType("System.Byte[]"))
            ResultTable.Columns.Add(newColumn)
            newColumn.SetOrdinal(47)
            For Each rw As DataRow In ResultTable.Rows
                ' Rows whose source text is empty keep a null attachment. GetImageResponse
                ' receives the source value, the first column's value and the job's archive, edit,
                ' attachment-size and template settings.
                If rw(48) <> "" Then
                    rw(47) = DFRequest.GetImageResponse(rw(48), rw(0), Job.ArchiveSubmissions, Job.JobID, IsEdit, Job.AttachmentBytes, Job.ReportTemplateKey).ToArray
                End If
            Next
            ' The source column is dropped and the byte column is renamed, so the request sees
            ' the attachment under the name ICalvalinOneTM expects. ResultTable is changed in
            ' place, and the caller keeps the altered schema.
            ResultTable.Columns.RemoveAt(48)
            ' After the source column at 48 is removed, the byte column at 47 takes the attachment
            ' column name the OneTM request schema uses.
            ResultTable.Columns(47).ColumnName = Interfaces.ICalvalinOneTM.RequestColumns.Attachment.ToString
            ' As with the other connectors, one successful request counts as one record regardless
            ' of the number of rows sent.
            If Cn.CalvalinOneTMCn.ProcessRequest(ResultTable) Then
                For Each log As String In Cn.CalvalinOneTMCn.ReturnLogData()
                    LogHelper.Log(log, "OneTM Export", Job.JobID, TraceEventType.Information)
                Next
                Result.IncrementRecordExport()
            Else
                Dim sErr As String = ""
                For Each message As String In Cn.CalvalinOneTMCn.ReturnLogData()
                    sErr &= message & vbNewLine
                Next
                HandleError(ResultTable, New ApplicationException(sErr), ErrorTitle, Result, Job.JobID, PreviousError, True)
            End If
        Catch ex As Exception
            HandleError(ResultTable, ex, ErrorTitle, Result, Job.JobID, PreviousError)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the whole table to the Dravario connection in one request. On success, its log lines
    ''' are recorded as information and one record is counted. On failure, those log lines are
    ''' joined into an ApplicationException for HandleError. Unexpected exceptions are reported
    ''' without the final flag used on the failure path.
    ''' </summary>
    Private Shared Sub ExportDravario(ByVal ResultTable As DataTable, ByVal Job As JobDataSet.JobRow, ByVal ErrorTitle As String, ByRef Cn As OutConnectionLocal, ByRef Result As JobResult, ByVal IsEdit As Boolean, ByRef PreviousError As Exception)
        Try
            If Cn.DravarioCn.ProcessRequest(ResultTable) Then
                For Each log As String In Cn.DravarioCn.ReturnLogData()
                    LogHelper.Log(log, "Dravario Export", Job.JobID, TraceEventType.Information)
                Next
                Result.IncrementRecordExport()
            Else
                Dim sErr = ""
                For Each message As String In Cn.DravarioCn.ReturnLogData()
                    sErr &= message & vbNewLine
                Next
                HandleError(ResultTable, New ApplicationException(sErr), ErrorTitle, Result, Job.JobID, PreviousError, True)
            End If
        Catch ex As Exception
            HandleError(ResultTable, ex, ErrorTitle, Result, Job.JobID, PreviousError)
        End Try
    End Sub

#End Region

End Class
