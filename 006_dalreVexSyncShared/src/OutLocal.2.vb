' Writes a batch of result rows to one export target: XML, JSON, CSV, delimited text, fixed-width
' text, a Word document, Salesforce, a method connection, Access (automation or OleDb), SQL Server
' or MySQL. Each routine walks the rows of the result table. It formats or sends each value
' through SchemaHelper.GetNulledField or a per-target execute/insert helper, then bumps either the
' edit or the record counter on the shared JobResult. Failures go to HandleError with the job ID
' and the ByRef PreviousError, so that state carries across rows and calls. The text writers and
' the file-based XML, JSON and Word routines expect the caller to own and open the writer,
' document or connection.
Imports dalreVex.Sync.Utilities
Imports System.IO
Imports dalreVex.Sync.Model
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Diagnostics
Imports PELTANIX.DalreVex
Imports dalreVex.Sync.Interfaces
Imports System.Xml
Imports Newtonsoft.Json.Linq
Imports Novacode

Partial Public Class OutLocal

    ''' <summary>
    ''' Builds one element per row, named after the table, with one CDATA child per column. The
    ''' document is saved to stPath only after all rows succeed. The whole loop sits inside a single
    ''' Try, so one failing row stops the remaining rows and skips the save. The table itself is
    ''' passed to HandleError.
    ''' </summary>
    Private Shared Sub ExportXml(ResultTable As DataTable, ErrorTitle As String, oXmlDoc As XmlDocument, stPath As String, IncludeColumnHeaders As Boolean, ByRef Result As JobResult, ByRef Job As JobDataSet.JobRow, IsEdit As Boolean, ByRef PreviousError As Exception)
        Try
            For Each Row As DataRow In ResultTable.Rows
                Dim xnRow As XmlNode = oXmlDoc.CreateNode(XmlNodeType.Element, ResultTable.TableName, "")
                ' Columns 0 to 8 are never exported. Every text and database writer in this class
                ' except ExportWord starts at index 9.
                For iColumn As Integer = 9 To Row.Table.Columns.Count - 1
                    Dim stColumnName As String = SchemaHelper.GetColumnName(Row.Table.Columns(iColumn), False, Nothing)
                    ' A column whose resolved name is empty gets no element at all, so that value
                    ' is dropped from this row's node.
                    If stColumnName <> "" Then
                        ' Parentheses are stripped so the name can serve as an element name; for
                        ' example "Total(USD)" becomes "TotalUSD".
                        stColumnName = stColumnName.Replace("(", "").Replace(")", "")
                        Dim oDataType As SchemaHelper.DataTypes = SchemaHelper.GetDataType(Row.Table.Columns(iColumn))
                        Dim xnFieldNode As XmlNode = oXmlDoc.CreateNode(XmlNodeType.Element, stColumnName, "")
                        xnFieldNode.AppendChild(oXmlDoc.CreateCDataSection(SchemaHelper.GetNulledField(Row(iColumn), "", False, oDataType, SharedConstants.ExportType.Xml, Job, Result, IsEdit, Job.AttachmentBytes, "/")))
                        xnRow.AppendChild(xnFieldNode)
                    End If
                Next
                ' DocumentElement must already exist in oXmlDoc, so the caller has to create the
                ' root element before the first call.
                oXmlDoc.DocumentElement.AppendChild(xnRow)
                If IsEdit Then
                    Result.IncrementSubmissionEditExport()
                Else
                    Result.IncrementRecordExport()
                End If
            Next
            ' Saving the whole document rewrites the file, so any rows the caller added in earlier
            ' calls are written out again together with this batch.
            oXmlDoc.Save(stPath)
        Catch ex As Exception
            HandleError(ResultTable, ex, ErrorTitle, Result, Job.JobID, PreviousError, False)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors ExportXml but builds one JObject per row and serialises the whole JArray to stPath
    ''' once at the end. As with the XML writer, a single failure aborts the rest of the batch and
    ''' skips the file write.
    ''' </summary>
    Private Shared Sub ExportJson(ResultTable As DataTable, ErrorTitle As String, JsonDoc As JArray, stPath As String, IncludeColumnHeaders As Boolean, ByRef Result As JobResult, ByRef Job As JobDataSet.JobRow, IsEdit As Boolean, ByRef PreviousError As Exception)
        Try
            For Each Row As DataRow In ResultTable.Rows
                Dim jRow As JObject = New JObject()
                For iColumn As Integer = 9 To Row.Table.Columns.Count - 1
                    Dim stColumnName As String = SchemaHelper.GetColumnName(Row.Table.Columns(iColumn), False, Nothing)
                    If stColumnName <> "" Then
                        Dim oDataType As SchemaHelper.DataTypes = SchemaHelper.GetDataType(Row.Table.Columns(iColumn))
                        Dim jType As JToken = JToken.FromObject(SchemaHelper.GetNulledField(Row(iColumn), "", False, oDataType, SharedConstants.ExportType.Xml, Job, Result, IsEdit, Job.AttachmentBytes, "/"))
                        ' JObject.Add throws when two columns resolve to the same name. Inside
                        ' this single Try, that one clash aborts the whole batch.
                        jRow.Add(stColumnName, jType)
                    End If
                Next
                JsonDoc.Add(jRow)
                If IsEdit Then
                    Result.IncrementSubmissionEditExport()
                Else
                    Result.IncrementRecordExport()
                End If
            Next
            ' WriteAllText replaces the file, so the JArray passed in is expected to hold every
            ' row written so far, not just this batch.
            System.IO.File.WriteAllText(stPath, JsonDoc.ToString)
        Catch ex As Exception
            HandleError(ResultTable, ex, ErrorTitle, Result, Job.JobID, PreviousError, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one comma-separated line per row. Each row has its own Try, so a failing row is
    ''' reported and skipped while later rows continue. The counter only moves for rows actually
    ''' written.
    ''' </summary>
    Private Shared Sub ExportCSV(ResultTable As DataTable, ErrorTitle As String, oStreamWriter As StreamWriter, ByRef Result As JobResult, ByRef Job As JobDataSet.JobRow, IsEdit As Boolean, ByRef PreviousError As Exception)
        Dim Delimiter As String = ","
        For Each ResultRow As DataRow In ResultTable.Rows
            Dim stLine As String = ""
            Dim stField As String = ""
            Try
                For iColIndex As Integer = 9 To ResultRow.ItemArray.Count() - 1
                    Dim oDataType As SchemaHelper.DataTypes = SchemaHelper.GetDataType(ResultTable.Columns(iColIndex))
                    stField = SchemaHelper.GetNulledField(ResultRow(iColIndex), "", False, oDataType, SharedConstants.ExportType.CSV, Job, Result, IsEdit, Job.AttachmentBytes, "/")

                    Select Case oDataType
                        ' Binary, attachment and local date-time values are written unquoted, so
                        ' commas are removed from them to keep the column count intact.
                        Case SchemaHelper.DataTypes.varbinary,
                            SchemaHelper.DataTypes.attachment,
                            SchemaHelper.DataTypes.lvarbinary,
                            SchemaHelper.DataTypes.image,
                            SchemaHelper.DataTypes.dateandtimelocal
                            stField = stField.Replace(",", "")
                        Case Else
                            ' Other values are quoted, and embedded quotes are doubled. For
                            ' example, He said "hi" is written as "He said ""hi""".
                            stField = stField.Replace("""", """""")
                            stField = """" & stField & """"
                    End Select

                    ' The first exported column (index 9) starts the line, and every later column
                    ' is prefixed with the delimiter.
                    If iColIndex = 9 Then
                        stLine = stField
                    Else
                        stLine = stLine & Delimiter & stField
                    End If
                Next
                oStreamWriter.WriteLine(stLine)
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
    ''' Writes rows separated by a configurable delimiter and line ending. Unlike the CSV writer, it
    ''' neither quotes nor escapes values. Instead it removes every occurrence of the delimiter from
    ''' each field.
    ''' </summary>
    Private Shared Sub ExportDelimited(ResultTable As DataTable, ErrorTitle As String, oStreamWriter As StreamWriter, ByRef Result As JobResult, ByRef Job As JobDataSet.JobRow, IsEdit As Boolean, Delimiter As String, DelimiterUseUnicode As Boolean, LineEnding As SharedConstants.LineEnding, ByRef PreviousError As Exception)
        Dim stDelimiter As String
        ' With DelimiterUseUnicode, Delimiter holds a hex code point rather than the character
        ' itself; for example "7C" parses to 124 and yields "|". A non-hex string makes
        ' Integer.Parse throw before any row is written.
        If DelimiterUseUnicode Then
            stDelimiter = Convert.ToChar(Integer.Parse(Delimiter, System.Globalization.NumberStyles.HexNumber))
        Else
            stDelimiter = Delimiter
        End If

        Dim LineEndingValue As String
        Select Case LineEnding
            Case SharedConstants.LineEnding.Windows
                LineEndingValue = vbCrLf
            Case SharedConstants.LineEnding.Mac
                LineEndingValue = vbCr
            ' For a custom ending, rows are separated by the delimiter character itself, so rows
            ' and fields share one separator.
            Case SharedConstants.LineEnding.Custom
                LineEndingValue = stDelimiter
        End Select

        For iRowIndex As Integer = 0 To ResultTable.Rows.Count - 1
            Dim stLine As String = ""
            Dim stField As String = ""
            Try
                For iColIndex As Integer = 9 To ResultTable.Rows(iRowIndex).ItemArray.Count() - 1
                    Dim oDataType As SchemaHelper.DataTypes = SchemaHelper.GetDataType(ResultTable.Columns(iColIndex))
                    stField = SchemaHelper.GetNulledField(ResultTable.Rows(iRowIndex)(iColIndex), "", False, oDataType, SharedConstants.ExportType.Delimited, Job, Result, IsEdit, Job.AttachmentBytes, "/")
                    ' Removing the delimiter from the value keeps fields from splitting; with "|"
                    ' as delimiter, "a|b" is written as "ab".
                    stField = stField.Replace(stDelimiter, "")

                    If iColIndex = 9 Then
                        stLine = stField
                    Else
                        stLine = stLine & stDelimiter & stField
                    End If
                Next
                ' The ending goes only between rows, not after the last one. With 3 rows, rows 0
                ' and 1 get it and row 2 does not. That is why Write is used instead of WriteLine.
                If iRowIndex < ResultTable.Rows.Count - 1 Then
                    stLine &= LineEndingValue
                End If
                oStreamWriter.Write(stLine)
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
    ''' Writes each row as fixed-width columns. The width and justification of each column come from
    ''' its ExtendedProperties "N" and "L", so every exported column must carry both or the
    ''' conversion throws inside the row's Try.
    ''' </summary>
    Private Shared Sub ExportFixed(ResultTable As DataTable, ErrorTitle As String, oStreamWriter As StreamWriter, ByRef Result As JobResult, ByRef Job As JobDataSet.JobRow, IsEdit As Boolean, ByRef PreviousError As Exception)
        For Each ResultRow As DataRow In ResultTable.Rows
            Dim stLine As String = ""
            Dim stField As String = ""
            Try
                For iColIndex As Integer = 9 To ResultRow.ItemArray.Count() - 1
                    Dim oDataType As SchemaHelper.DataTypes = SchemaHelper.GetDataType(ResultTable.Columns(iColIndex))
                    stField = SchemaHelper.GetNulledField(ResultRow(iColIndex), "", False, oDataType, SharedConstants.ExportType.Fixed, Job, Result, IsEdit, Job.AttachmentBytes, "/")
                    Dim iLength As Integer = CInt(ResultTable.Columns(iColIndex).ExtendedProperties("N"))
                    Dim bJustifyLeft As Boolean = CBool(ResultTable.Columns(iColIndex).ExtendedProperties("L"))
                    ' Values longer than the width are cut and shorter ones padded. With width 5,
                    ' "abcdefg" becomes "abcde"; "ab" becomes "ab   " left-justified or "   ab"
                    ' right-justified.
                    stField = Strings.Left(stField, iLength)
                    If bJustifyLeft Then
                        stLine &= stField.PadRight(iLength)
                    Else
                        stLine &= stField.PadLeft(iLength)
                    End If
                Next
                oStreamWriter.WriteLine(stLine)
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
    ''' Fills a fresh copy of the template at Cn.LocalTemplatePath for this batch. With a blank
    ''' template it appends one "name&lt;TAB&gt;value" paragraph per column. Otherwise it replaces
    ''' {Name} and row-indexed {Name__i} placeholders. The filled document becomes Cn.DocxCn on the
    ''' first call and is appended to it on later calls.
    ''' </summary>
    Private Shared Sub ExportWord(ResultTable As DataTable, ErrorTitle As String, Cn As OutConnectionLocal, ByRef Result As JobResult, ByRef Job As JobDataSet.JobRow, IsEdit As Boolean, ByRef PreviousError As Exception)
        Dim document As DocX = DocX.Load(Cn.LocalTemplatePath)
        ' Repeating sections are expanded to the row count before any replacement, so the
        ' row-indexed placeholders exist for every row.
        DocXHelper.PrepareRepeatingSections(document, ResultTable.Rows.Count)
        For iRowIndex As Integer = 0 To ResultTable.Rows.Count - 1
            Dim ResultRow As DataRow = ResultTable.Rows(iRowIndex)
            Try
                ' Unlike the other writers, every column is used here starting at index 0, so all
                ' table columns are available as placeholders.
                For iColIndex As Integer = 0 To ResultRow.ItemArray.Count() - 1
                    Dim oDataType As SchemaHelper.DataTypes = SchemaHelper.GetDataType(ResultTable.Columns(iColIndex))
                    Dim ResultColumnValue As Object = SchemaHelper.GetNulledField(ResultRow(iColIndex), Nothing, False, oDataType, SharedConstants.ExportType.Word, Job, Result, IsEdit, Job.AttachmentBytes, "/")
                    Dim stName As String = SchemaHelper.GetColumnName(ResultTable.Columns(iColIndex), False, "")
                    If oDataType = SchemaHelper.DataTypes.attachment Then
                        If ResultColumnValue Is Nothing Then
                            If Cn.BlankTemplate Then
                                document.InsertParagraph(stName & vbTab & "")
                            Else
                                ' Both the plain and the row-indexed placeholder are tried. A
                                ' plain {Name} is filled by the first row that reaches it, and
                                ' later rows find no {Name} left to match. Row 2 fills {Name__2}.
                                document.ReplaceText(("{" & stName & "}"),
                                 "")
                                document.ReplaceText("{" & stName & "__" & iRowIndex & "}",
                                "")
                            End If
                        Else
                            If (Cn.BlankTemplate) Then
                                Dim oParagraph As Paragraph = document.InsertParagraph(stName & vbTab)
                                ' Attachment values come back as a byte array and are placed as an
                                ' image rather than as text.
                                DocXHelper.AddImageToParagraph(document, oParagraph, CType(ResultColumnValue, Byte()))
                            Else
                                DocXHelper.ReplaceTextWithImage(document, "{" & stName & "}", CType(ResultColumnValue, Byte()))
                                DocXHelper.ReplaceTextWithImage(document, "{" & stName & "__" & iRowIndex & "}", CType(ResultColumnValue, Byte()))
                            End If
                            ResultColumnValue = Nothing
                        End If

                    Else
                        If ResultColumnValue Is Nothing Then
                            ResultColumnValue = ""
                        End If
                        If Cn.BlankTemplate Then
                            document.InsertParagraph(stName & vbTab & ResultColumnValue.ToString)
                        Else
                            document.ReplaceText(("{" & stName & "}"), ResultColumnValue.ToString)
                            document.ReplaceText("{" & stName & "__" & iRowIndex & "}", ResultColumnValue.ToString)
                        End If

                    End If
                Next
            Catch ex As Exception
                HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
            End Try
            ' The counter sits outside the row's Try, so a row that failed partway is still
            ' counted as exported.
            If IsEdit Then
                Result.IncrementSubmissionEditExport()
            Else
                Result.IncrementRecordExport()
            End If
        Next

        'Delete unused extra sections
        Try
            ' Sections left over after filling (those still holding placeholders) are removed. A
            ' failure here is reported but does not stop the document from being kept.
            DocXHelper.RemoveBlankRepeatingSections(document)
        Catch ex As Exception
            HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
        End Try

        ' NewFile marks the first batch for this connection. Later batches are appended after a
        ' section page break, so each batch starts on its own section.
        If Cn.NewFile Then
            Cn.DocxCn = document
            Cn.NewFile = False
        Else
            Cn.DocxCn.InsertSectionPageBreak()
            Cn.DocxCn.InsertDocument(document)
        End If

    End Sub

    ''' <summary>
    ''' Sends each row to Salesforce through SalesforceExecute. Edits use the job's edit statement
    ''' and new records use its main statement. Failures are handled per row.
    ''' </summary>
    Private Shared Sub ExportSalesforce(ResultTable As DataTable, ByRef Job As JobDataSet.JobRow, ErrorTitle As String, ByRef cn As ConnectionSF, ByRef Result As JobResult, IsEdit As Boolean, ByRef PreviousError As Exception)
        For Each ResultRow As DataRow In ResultTable.Rows
            Try
                If IsEdit Then
                    SalesforceExecute(cn, Job.EditSQLStatement, ResultRow, Job, Result, IsEdit)
                    Result.IncrementSubmissionEditExport()
                Else
                    SalesforceExecute(cn, Job.SQLStatement, ResultRow, Job, Result, IsEdit)
                    Result.IncrementRecordExport()
                End If
            Catch ex As Exception
                HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Runs each row through MethodExecute in the same per-row pattern as the Salesforce writer.
    ''' FinalizeTransaction is called once after the loop, even when some rows failed and were only
    ''' reported, so the successful rows are still finalised.
    ''' </summary>
    Private Shared Sub ExportMethod(ResultTable As DataTable, ByRef Job As JobDataSet.JobRow, ErrorTitle As String, ByRef cn As ConnectionMethod, ByRef Result As JobResult, IsEdit As Boolean, ByRef PreviousError As Exception)
        For Each ResultRow As DataRow In ResultTable.Rows
            Try
                If IsEdit Then
                    MethodExecute(cn, Job.EditSQLStatement, ResultRow, Job, Result, IsEdit)
                    Result.IncrementSubmissionEditExport()
                Else
                    MethodExecute(cn, Job.SQLStatement, ResultRow, Job, Result, IsEdit)
                    Result.IncrementRecordExport()
                End If
            Catch ex As Exception
                HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
            End Try
        Next
        cn.FinalizeTransaction()
    End Sub

    ''' <summary>
    ''' Runs each row through the Access automation connection, choosing the edit or main statement,
    ''' with 0 passed as the fixed integer argument.
    ''' </summary>
    Private Shared Sub ExportAccessAutomation(ResultTable As DataTable, Job As JobDataSet.JobRow, ErrorTitle As String, ByRef cn As IAccessAutomation, ByRef Result As JobResult, IsEdit As Boolean, ByRef PreviousError As Exception)
        For Each ResultRow As DataRow In ResultTable.Rows
            Try
                If IsEdit Then
                    AccessAutomationExecute(cn, Job.EditSQLStatement, ResultRow, Job, 0, Result)
                    Result.IncrementSubmissionEditExport()
                Else
                    AccessAutomationExecute(cn, Job.SQLStatement, ResultRow, Job, 0, Result)
                    Result.IncrementRecordExport()
                End If
            Catch ex As Exception
                HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Writes rows to an OleDb Access connection. Edits always run the edit statement. New records
    ''' are inserted straight into Job.TableName when no SQL statement is configured, and otherwise
    ''' run the configured statement.
    ''' </summary>
    Private Shared Sub ExportAccess(ResultTable As DataTable, Job As JobDataSet.JobRow, ErrorTitle As String, ByRef cn As OleDbConnection, ByRef Result As JobResult, IsEdit As Boolean, ByRef PreviousError As Exception)
        ' The row count is logged only when debug mode is on, before any row is attempted.
        If Vars.Inst.Debug Then
            LogHelper.Log("Received " & ResultTable.Rows.Count & " rows to export.", ErrorTitle, Job.JobID, TraceEventType.Information)
        End If
        For Each ResultRow As DataRow In ResultTable.Rows
            Try
                If IsEdit Then
                    AccessExecute(cn, Job.EditSQLStatement, ResultRow, Job, 0, Result, IsEdit)
                    Result.IncrementSubmissionEditExport()
                Else
                    ' An empty SQLStatement switches from running a statement to a plain insert
                    ' into the job's table. The edit path has no such fallback.
                    If Job.SQLStatement = "" Then
                        AccessInsert(ResultTable, ResultRow, cn, Job.TableName, Job.IncludeColumnHeaders, 0, Job.ExportNulls, Job.JobID)
                    Else
                        AccessExecute(cn, Job.SQLStatement, ResultRow, Job, 0, Result, IsEdit)
                    End If
                    Result.IncrementRecordExport()
                End If
            Catch ex As Exception
                HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Same pattern as ExportAccess on a SqlClient connection. The direct insert additionally
    ''' receives the job's export type.
    ''' </summary>
    Private Shared Sub ExportSql(ResultTable As DataTable, ByRef Job As JobDataSet.JobRow, ErrorTitle As String, ByRef cn As SqlConnection, ByRef Result As JobResult, IsEdit As Boolean, ByRef PreviousError As Exception)
        For Each ResultRow As DataRow In ResultTable.Rows
            Try
                If IsEdit Then
                    SqlExecute(cn, Job.EditSQLStatement, ResultRow, Job, 0, Result, IsEdit)
                    Result.IncrementSubmissionEditExport()
                Else
                    If Job.SQLStatement = "" Then
                        ' When no statement is set, SqlInsert gets the whole table as well as the
                        ' row and uses the job's header, export-type and null settings.
                        SqlInsert(ResultTable, ResultRow, cn, Job.TableName, Job.IncludeColumnHeaders, Job.ExportType, 0, Job.ExportNulls, Job.JobID)
                    Else
                        SqlExecute(cn, Job.SQLStatement, ResultRow, Job, 0, Result, IsEdit)
                    End If
                    Result.IncrementRecordExport()
                End If
            Catch ex As Exception
                HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Same pattern on a MySQL connection: edits run the edit statement, and new records use either
    ''' MySqlInsert into Job.TableName or the configured statement.
    ''' </summary>
    Private Shared Sub ExportMySql(ResultTable As DataTable, Job As JobDataSet.JobRow, ErrorTitle As String, ByRef cn As MySql.Data.MySqlClient.MySqlConnection, ByRef Result As JobResult, IsEdit As Boolean, ByRef PreviousError As Exception)
        For Each ResultRow As DataRow In ResultTable.Rows
            Try
                If IsEdit Then
                    MySqlExecute(cn, Job.EditSQLStatement, ResultRow, Job, 0, Result, IsEdit)
                    Result.IncrementSubmissionEditExport()
                Else
                    If Job.SQLStatement = "" Then
                        MySqlInsert(ResultTable, ResultRow, cn, Job.TableName, Job.IncludeColumnHeaders, 0, Job.ExportNulls, Job.JobID)
                    Else
                        MySqlExecute(cn, Job.SQLStatement, ResultRow, Job, 0, Result, IsEdit)
                    End If
                    ' The record counter moves only after the insert or statement returns without
                    ' throwing. A failed row skips it and goes to HandleError.
                    Result.IncrementRecordExport()
                End If
            Catch ex As Exception
                HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
            End Try
        Next
    End Sub

End Class
