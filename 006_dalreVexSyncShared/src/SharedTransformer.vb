' Builds a table of output rows from a schema whose cells hold text with {Key} placeholders,
' filling those placeholders as values arrive and then post-processing the rows. StartGroup must
' run first, with Level 0, to create the current Row, because every SetValue call writes into that
' Row. The other group levels either snapshot or re-seed it from HeaderTable, according to the
' job's detail process type. After the values are in, the report population methods,
' ClearUnsetValues and EvaluateExpressions work over every ResultTable row, and GetResultsTable
' prunes the rows and, for NewPeerTableRows, combines the groups. Columns 3, 4 and 5 are addressed
' by position: a running index, a count of meaningful detail values, and the group name.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.SchemaDataSet
Imports dalreVex.Sync.Model.SharedConstants

Public Class SharedTransformer

    ''' <summary>
    ''' Keys for which a non-header SetValue found no placeholder in the current row. Later
    ''' non-header calls with these keys are skipped entirely, while header calls ignore this list.
    ''' </summary>
    Private FailedKeys As List(Of String)
    ''' <summary>
    ''' Its Count sets how many columns SetValue and the report methods scan. In attachment mode
    ''' GetAttachmentTable replaces it with a three-row schema.
    ''' </summary>
    Private Schema As SchemaDataSet.SchemaDataTable
    ''' <summary>
    ''' Holds one snapshot row per nesting level, where row Level-1 belongs to Level. It re-seeds
    ''' new result rows when a sibling or shallower group starts, and it is cleared at every Level 0
    ''' group.
    ''' </summary>
    Private HeaderTable As DataTable
    Private ResultTable As DataTable
    Private MultiplyDataSet As DataSet

    ''' <summary>
    ''' The row currently being filled. SetValue writes only here, so it is Nothing until the first
    ''' StartGroup call.
    ''' </summary>
    Private Row As DataRow
    ''' <summary>
    ''' Level of the previous StartGroup call. Comparing against it tells a deeper group, which is
    ''' snapshotted, from a sibling or shallower one, which gets a new row.
    ''' </summary>
    Private PreviousLevel As Integer
    ''' <summary>
    ''' Running counter written to column 3 of each row added to ResultTable.
    ''' </summary>
    Private Index As Integer
    Private GroupIndex As Integer
    Private DetailProcessType As DetailProcessType
    ''' <summary>
    ''' Minutes taken from a "timezone" value. ConvertLocalTime uses it when a value carries no
    ''' offset of its own.
    ''' </summary>
    Private TimezoneOffset As Integer
    Private Job As JobDataSet.JobRow
    ''' <summary>
    ''' Field definitions by key, which drive date reformatting, percentage and calculated
    ''' conversions, and the default-value check. They may be Nothing, in which case every non-empty
    ''' matched detail value counts.
    ''' </summary>
    Private Fields As Dictionary(Of String, CustomField)

    ''' <summary>
    ''' An empty format string disables the matching date, time or date-time reformatting in
    ''' SetValue.
    ''' </summary>
    Private DateFormat As String
    Private TimeFormat As String
    Private DateTimeFormat As String
    Private CalculatedDateFormat As String


    ''' <summary>
    ''' ResultTable is a Clone of the header table, so it shares the columns but starts with no
    ''' rows.
    ''' </summary>
    Public Sub New(_Schema As SchemaDataSet, Job As JobDataSet.JobRow, Fields As Dictionary(Of String, CustomField))
        Me.Job = Job
        Schema = _Schema.Schema
        FailedKeys = New List(Of String)
        HeaderTable = SchemaHelper.GetResultTable(Schema, Job)
        ResultTable = HeaderTable.Clone
        Index = 0
        GroupIndex = 0
        DetailProcessType = Job.DetailProcessType
        Dim MakeDataFlat As Boolean = JobHelper.GetMakeDataFlat(Job)

        Me.Fields = Fields

        ' The formats are read once here, so changes to the global values after construction do
        ' not affect this instance.
        DateFormat = Vars.Inst.Vals.DateFormat
        TimeFormat = Vars.Inst.Vals.TimeFormat
        DateTimeFormat = Vars.Inst.Vals.DateTimeFormat
        CalculatedDateFormat = Vars.Inst.Vals.CalculatedDateFormat
    End Sub
    ''' <summary>
    ''' Attachment mode leaves Fields and the format strings as Nothing. VB compares Nothing equal
    ''' to "", so SetValue does no date reformatting here.
    ''' </summary>
    Public Sub New(ImageKey As String, ExportPath As String, ByRef Job As JobDataSet.JobRow)
        Me.Job = Job
        FailedKeys = New List(Of String)
        HeaderTable = GetAttachmentTable(ImageKey, ExportPath, Job)
        ResultTable = HeaderTable.Clone
    End Sub
    ''' <summary>
    ''' On Level 0, clears the snapshots and adds a fresh row with the table's column defaults. For
    ''' Detail_MultipliedInOutput and NewPeerTableRows, a group at the same or a shallower level
    ''' imports the snapshot for its level as a new row. A deeper group stores the current row as
    ''' that level's snapshot with a zero count. For example, StartGroup(0), then (1,"A"), then
    ''' (1,"B") gives a parent row that is filled and snapshotted at A, and B gets a copy of that
    ''' snapshot with its group name set to B.
    ''' </summary>
    Public Sub StartGroup(Level As Integer, DetailIndex As Integer, GroupName As String)
        If Level = 0 Then
            HeaderTable.Clear()
            Row = ResultTable.NewRow
            Row(3) = Index
            Index += 1
            ResultTable.Rows.Add(Row)
        Else
            Select Case Job.DetailProcessType
                Case DetailProcessType.Detail_MultipliedInOutput, DetailProcessType.NewPeerTableRows
                    If Level <= PreviousLevel Then
                        ' The copied snapshot holds the parent's values and a zero count in column
                        ' 4, so the new row counts only its own detail values.
                        ResultTable.ImportRow(HeaderTable(Level - 1))
                        Row = ResultTable.Rows(ResultTable.Rows.Count - 1)
                        Row(3) = Index
                        Row(5) = GroupName
                        Index += 1
                    Else
                        Row(5) = GroupName
                        ' Appends a snapshot the first time this depth is reached. Otherwise it
                        ' overwrites the existing snapshot for the level, column by column, across
                        ' the Schema.Count columns.
                        If HeaderTable.Rows.Count < Level Then
                            HeaderTable.ImportRow(Row)
                        Else
                            For i As Integer = 0 To Schema.Count - 1
                                HeaderTable(Level - 1)(i) = Row(i)
                            Next
                        End If
                        HeaderTable(HeaderTable.Rows.Count - 1)(4) = 0
                    End If
                ' The parent row is snapshotted once, on the first detail group. Each DetailIndex
                ' then maps to the ResultTable row at that position, and the row is created from
                ' the snapshot if it does not exist yet. With only the parent row present,
                ' DetailIndex 0 reuses the parent row itself and DetailIndex 1 appends a copy.
                Case DetailProcessType.DuplicateParent
                    If HeaderTable.Rows.Count = 0 Then
                        HeaderTable.ImportRow(Row)
                        HeaderTable(0)(4) = 0
                    End If
                    If ResultTable.Rows.Count <= DetailIndex Then
                        ResultTable.ImportRow(HeaderTable(0))
                        Row = ResultTable.Rows(ResultTable.Rows.Count - 1)
                        Row(3) = Index
                        Index += 1
                    Else
                        Row = ResultTable.Rows(DetailIndex)
                    End If

            End Select
        End If
        ' Recorded after the branch so the next call compares against this level.
        PreviousLevel = Level
    End Sub

    ''' <summary>
    ''' Replaces {Key} in every column of the current row, converts the value according to the
    ''' column type and field template type, and updates the meaningful-value count in column 4 for
    ''' detail values.
    ''' </summary>
    Public Sub SetValue(Key As String, Value As String, IsHeader As Boolean)
        If Key = "timezone" Then
            ' The string is converted implicitly to Integer here, outside the Try, so a
            ' non-numeric timezone value raises a cast exception instead of the wrapped SetValue
            ' error.
            TimezoneOffset = Value
        End If
        If IsHeader OrElse FailedKeys.IndexOf(Key) <= -1 Then
            ' Stays True until some column's placeholder is replaced. If it is still True
            ' afterwards, the key goes into FailedKeys.
            Dim Found As Boolean = True
            Try
                For i As Integer = 0 To Schema.Count - 1
                    Dim RowValue As String = Row(i)
                    ' InStr is 1-based and returns 0 when the placeholder is absent, so only cells
                    ' containing {Key} are touched.
                    If InStr(RowValue, "{" & Key & "}") > 0 Then
                        Dim FinalValue As String = Value
                        ' Reformatting applies only to text columns and to keys whose field
                        ' template is date-time, then date, then time, in that order of
                        ' precedence. A value that does not parse with the current culture is left
                        ' unchanged.
                        If DateFormat <> "" Or TimeFormat <> "" Or DateTimeFormat <> "" Then
                            If SchemaHelper.GetDataType(Row.Table.Columns(i)) = SchemaHelper.DataTypes.text Then
                                If Fields IsNot Nothing AndAlso Fields.ContainsKey(Key) Then
                                    If TemplateItem.GetIsDateTime(Fields(Key).TemplateType) Then
                                        Dim DateTimeValue As Date
                                        If DateTimeFormat <> "" AndAlso DateTime.TryParse(Value, DateTimeValue) Then
                                            FinalValue = DateTimeValue.ToString(DateTimeFormat)
                                        End If
                                    Else
                                        If TemplateItem.GetIsDate(Fields(Key).TemplateType) Then
                                            Dim DateValue As Date
                                            If DateFormat <> "" AndAlso DateTime.TryParse(Value, DateValue) Then
                                                FinalValue = DateValue.ToString(DateFormat)
                                            End If
                                        Else
                                            If TemplateItem.GetIsTime(Fields(Key).TemplateType) Then
                                                Dim TimeValue As Date
                                                If TimeFormat <> "" AndAlso DateTime.TryParse(Value, TimeValue) Then
                                                    FinalValue = TimeValue.ToString(TimeFormat)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' For dateandtime columns, a calculated field value containing "/" is
                        ' parsed exactly with CalculatedDateFormat plus a time suffix inferred
                        ' from the value and rewritten as yyyy-MM-ddTHH:mm:ss.fff. If the parse
                        ' fails, the value keeps any rewrite made below.
                        If SchemaHelper.GetDataType(Row.Table.Columns(i)) = SchemaHelper.DataTypes.dateandtime Then

                            If Fields IsNot Nothing AndAlso Fields.ContainsKey(Key) Then
                                If Fields(Key).TemplateType = TemplateItemType.Calculated AndAlso Value.Contains("/") Then
                                    'Handle Calculated Date field
                                    Dim CalculatedDateTimeFormat As String = CalculatedDateFormat
                                    Dim DateTimeValue As Date
                                    ' A decimal hour part is turned into H:m:s. For example,
                                    ' "3/4/2021 13.5" splits into two parts, and FromHours(13.5)
                                    ' gives 13:30:00, so the value becomes "3/4/2021 13:30:0". Any
                                    ' other number of space-separated parts leaves the value and a
                                    ' date-only format.
                                    If Value.Contains(".") Then
                                        Dim ValueArray As String() = Value.Split(" ")
                                        If ValueArray.Count = 2 Then
                                            CalculatedDateTimeFormat = CalculatedDateTimeFormat & " H:m:s"
                                            Try
                                                Dim TSpan As TimeSpan = TimeSpan.FromHours(CType(ValueArray(1), Double))
                                                FinalValue = ValueArray(0) & " " & TSpan.Hours & ":" & TSpan.Minutes & ":" & TSpan.Seconds
                                            Catch ex As Exception
                                                LogHelper.Log($"Could not parse '{Value}' to timepsan", "SetValue")
                                            End Try
                                        End If
                                    Else
                                        ' Counts the colons. One colon means hours and minutes,
                                        ' and two means seconds too, with a 12-hour pattern and tt
                                        ' when the text contains "M". For example, "3/4/2021 01:05
                                        ' PM" gets " hh:mm tt". With zero or three or more colons,
                                        ' the format stays date-only.
                                        Select Case Value.Length - Value.Replace(":", "").Length
                                            Case 1
                                                If Value.Contains("M") Then
                                                    CalculatedDateTimeFormat = CalculatedDateTimeFormat & " hh:mm tt"
                                                Else
                                                    CalculatedDateTimeFormat = CalculatedDateTimeFormat & " HH:mm"
                                                End If
                                            Case 2
                                                If Value.Contains("M") Then
                                                    CalculatedDateTimeFormat = CalculatedDateTimeFormat & " hh:mm:ss tt"
                                                Else
                                                    CalculatedDateTimeFormat = CalculatedDateTimeFormat & " HH:mm:ss"
                                                End If
                                        End Select
                                    End If

                                    If DateTime.TryParseExact(FinalValue, CalculatedDateTimeFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, DateTimeValue) Then
                                        FinalValue = DateTimeValue.ToString("yyyy-MM-ddTHH:mm:ss.fff")
                                    End If
                                End If
                            End If

                        ElseIf SchemaHelper.GetDataType(Row.Table.Columns(i)) = SchemaHelper.DataTypes.float Then

                            If Fields IsNot Nothing AndAlso Fields.ContainsKey(Key) Then
                                ' For example, "12.5%" becomes 12.5 and then 0.125. Value itself
                                ' loses the percent sign, so later columns in this loop and the
                                ' default-value check below see the stripped text.
                                If Fields(Key).TemplateType = TemplateItemType.Percentage AndAlso Value.Contains("%") Then
                                    'Handle Percentage field
                                    Value = Value.Replace("%", "")
                                    If IsNumeric(Value) Then
                                        FinalValue = Decimal.Parse(Value)
                                        FinalValue = CDbl(FinalValue) / 100
                                    End If
                                End If
                            End If

                        End If
                        ' Replaces every occurrence in the cell. Other placeholders in the same
                        ' cell remain for later calls or for ClearUnsetValues.
                        Row(i) = RowValue.Replace("{" & Key & "}", FinalValue)
                        If Not IsHeader Then
                            ' The flag is set on the column, not the row, so once any detail value
                            ' lands in a column it stays False for every row.
                            Row.Table.Columns(i).ExtendedProperties("H") = False
                        End If
                        Found = False
                    End If
                Next
            Catch ex As Exception
                ' Wraps any failure during substitution with the key and value, and keeps the
                ' original exception as the inner exception.
                Throw New ApplicationException("SetValue error: Key: " & Key & "  Value: " & Value, ex)
            End Try

            ' Column 4 counts detail values that differ from the field's default. GetResultsTable
            ' later drops rows whose count is 0. Empty values and keys containing "__" never
            ' count. For numeric fields with numeric defaults, "5.0" against the default "5"
            ' compares equal as decimals and does not count. Non-numeric text counts only if it
            ' matches neither the currency nor the default.
            If Not IsHeader Then
                If Found Then
                    FailedKeys.Add(Key)
                Else
                    If Value <> "" AndAlso Not Key.Contains("__") Then
                        If Fields IsNot Nothing Then
                            If Fields.ContainsKey(Key) Then
                                If SchemaHelper.GetIsNumeric(Fields(Key).Type) Then
                                    If IsNumeric(Value) And IsNumeric(Fields(Key).DefaultValue) Then
                                        If CDec(Value) <> CDec(Fields(Key).DefaultValue) Then
                                            Row(4) += 1
                                        End If
                                    ElseIf Not Fields(Key).Currency = Value AndAlso Not Fields(Key).DefaultValue = Value Then
                                        Row(4) += 1
                                    End If
                                Else
                                    If Fields(Key).DefaultValue <> Value Then
                                        Row(4) += 1
                                    End If
                                End If
                            Else
                                Row(4) += 1
                            End If
                        Else
                            Row(4) += 1
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Strips leftover placeholders from every non-empty cell of every result row. Calling it
    ''' before EvaluateExpressions keeps unfilled placeholders out of the formulas.
    ''' </summary>
    Public Sub ClearUnsetValues(Fields As Dictionary(Of String, CustomField), RequireFieldMatch As Boolean)

        For Each Row As DataRow In ResultTable.Rows
            For i As Integer = 0 To ResultTable.Columns.Count - 1
                If Row(i) <> "" Then
                    Row(i) = RemoveUnsetFields(Job.JobID, Row(i), Fields, RequireFieldMatch)
                End If
            Next
        Next


    End Sub
    ''' <summary>
    ''' Walks the string with 1-based InStr positions. Because Start points at "{" in 1-based terms,
    ''' Substring(Start, …) begins just after the brace. For example, with "a{x}b" Start is 2 and
    ''' _End is 4, so Value is "x" and Remove(1,3) leaves "ab". When RequireFieldMatch is set, only
    ''' names found in Fields are removed, and the search skips past the others.
    ''' </summary>
    Public Shared Function RemoveUnsetFields(JobID As System.Guid, Input As String, Fields As Dictionary(Of String, CustomField), RequireFieldMatch As Boolean) As String
        Dim Start As Integer = InStr(Input, "{")
        Try
            Do While Start > 0
                Dim _End As Integer = InStr(Start, Input, "}")
                ' A "{" with no later "}" ends the scan and leaves the rest of the text untouched.
                If _End <= Start Then Exit Do
                Dim Value As String = Input.Substring(Start, _End - Start - 1)
                If RequireFieldMatch Then
                    If Fields.ContainsKey(Value) Then
                        Input = Input.Remove(Start - 1, _End - Start + 1)
                        Start = InStr(Start, Input, "{")
                    Else
                        ' An unknown placeholder stays in place, so the search resumes from its
                        ' closing brace to avoid matching the same "{" again.
                        Start = InStr(_End, Input, "{")
                    End If
                Else
                    Input = Input.Remove(Start - 1, _End - Start + 1)
                    Start = InStr(Start, Input, "{")
                End If
            Loop
        Catch ex As Exception
            ' On any exception, such as Fields being Nothing while RequireFieldMatch is set, the
            ' partly cleaned text is returned.
            LogHelper.Log("Could not clear placeholder: " & Input, "ClearUnsetValues", JobID)
        End Try
        Return Input
    End Function

    ''' <summary>
    ''' Replaces {Excel_Report} and {Excel_Report_FileName} in the result cells. The report is
    ''' requested only when both ByRef outputs are empty, so a caller that passes earlier results
    ''' back avoids a second request. Once the request returns False, no further request is made in
    ''' this call, and the placeholders stay in place while the outputs remain empty.
    ''' </summary>
    Public Sub PopulateExcelReport(Submission As DFObjects.Submission, ByRef ExcelUrl As String,
                                   ByRef ExcelFileName As String, ForAttachmentTable As Boolean, MsgSender As MessageSender, JobID As Guid, JobName As String, IsEdit As Boolean)
        Dim MatchString As String = "Excel_Report"
        Dim MatchStringFileName As String = "Excel_Report_FileName"
        Dim CreateExcel As Boolean = True
        For Each Row As DataRow In ResultTable.Rows
            For i As Integer = 0 To Schema.Count - 1
                Dim Value As String = Row(i)
                Dim Match As Integer = InStr(Value, "{" & MatchString & "}")
                Dim MatchFileName As Integer = InStr(Value, "{" & MatchStringFileName & "}")
                If Match > 0 Or MatchFileName > 0 Then
                    If ExcelUrl = "" And ExcelFileName = "" And CreateExcel Then
                        MsgSender.PostStatus(String.Format(My.Resources.General.StatusRequestingXls, JobName), JobID)
                        CreateExcel = DFImport.PopulateExcelValues(Job, Submission.RecordKey, Submission.RecordID, Submission.RecordNumber,
                                                           MsgSender, ExcelUrl, ExcelFileName, IsEdit, 1)
                    End If
                    If ExcelUrl <> "" Then
                        Value = Value.Replace("{" & MatchString & "}", ExcelUrl)
                    End If
                    If ExcelFileName <> "" Then
                        Value = Value.Replace("{" & MatchStringFileName & "}", ExcelFileName)
                    End If
                    Row(i) = Value
                    If ForAttachmentTable Then
                        'add the filename to the export path column for R2R to attach
                        Row(11) = ExcelFileName
                    End If
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Works the same way as PopulateExcelReport but for {Pdf_Report} and {Pdf_Report_FileName},
    ''' with an extra empty argument passed to the PDF request.
    ''' </summary>
    Public Sub PopulatePdfReport(Submission As DFObjects.Submission, ByRef PdfUrl As String,
                                   ByRef PdfFileName As String, ForAttachmentTable As Boolean, MsgSender As MessageSender, JobID As Guid, JobName As String, IsEdit As Boolean)
        Dim MatchString As String = "Pdf_Report"
        Dim MatchStringFileName As String = "Pdf_Report_FileName"
        Dim CreatePdf As Boolean = True
        For Each Row As DataRow In ResultTable.Rows
            For i As Integer = 0 To Schema.Count - 1
                Dim Value As String = Row(i)
                Dim Match As Integer = InStr(Value, "{" & MatchString & "}")
                Dim MatchFileName As Integer = InStr(Value, "{" & MatchStringFileName & "}")
                If Match > 0 Or MatchFileName > 0 Then
                    If PdfUrl = "" And PdfFileName = "" And CreatePdf Then
                        MsgSender.PostStatus(String.Format(My.Resources.General.StatusRequestingPdf, JobName), JobID)
                        CreatePdf = DFImport.PopulatePdfValues(Job, Submission.RecordKey, Submission.RecordID, Submission.RecordNumber,
                                                           MsgSender, PdfUrl, PdfFileName, IsEdit, "", 1)
                    End If
                    If PdfUrl <> "" Then
                        Value = Value.Replace("{" & MatchString & "}", PdfUrl)
                    End If
                    If PdfFileName <> "" Then
                        Value = Value.Replace("{" & MatchStringFileName & "}", PdfFileName)
                    End If
                    Row(i) = Value
                    If ForAttachmentTable Then
                        'add the filename to the export path column for R2R to attach
                        Row(11) = PdfFileName
                    End If
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Evaluates formula columns, flagged by "C" in ExtendedProperties, with either CalcEngine or
    ''' NCalc according to the global setting. It then normalises each cell by its column type "T".
    ''' It must run after the values are substituted, because the cell text is the formula.
    ''' </summary>
    Public Sub EvaluateExpressions(JobID As System.Guid)
        Dim ExpressionCache As New Dictionary(Of String, String)
        Dim MyCalcEngine As New CalcEngine.CalcEngine
        Dim useExcelStyleCalcs As Boolean = Vars.Inst.Vals.UseExcelStyleCalcs
        Dim functionName As String

        If useExcelStyleCalcs Then
            functionName = "CalcEngine"
        Else
            functionName = "NCalc"
        End If

        For Each Row As DataRow In ResultTable.Rows

            For ColumnNumber As Integer = 0 To ResultTable.Columns.Count - 1

                ' CType of a missing property, which is Nothing, gives False, so columns without
                ' the flag are skipped.
                If CType(ResultTable.Columns.Item(ColumnNumber).ExtendedProperties("C"), Boolean) Then

                    Dim FormulaString As String = Row(ColumnNumber).ToString

                    If FormulaString <> "" Then
                        Try


                            If useExcelStyleCalcs Then
                                ' Use the Calc Engine to evaluate
                                Dim evaluatedString As String = CStr(MyCalcEngine.Parse(FormulaString).Evaluate())
                                Row(ColumnNumber) = evaluatedString

                            Else
                                ' Use NCalc to evaluate string

                                If ExpressionCache.ContainsKey(FormulaString) Then
                                    ' NCalc results are memoised per call by formula text, so
                                    ' identical formulas across rows are evaluated only once. The
                                    ' CalcEngine path has no such cache.
                                    Row(ColumnNumber) = ExpressionCache(FormulaString)
                                Else
                                    Dim MyExpression As New NCalc.Expression(FormulaString, NCalc.EvaluateOptions.NoCache)
                                    Dim EvalResult As String = MyExpression.Evaluate().ToString
                                    ExpressionCache.Add(FormulaString, EvalResult)
                                    Row(ColumnNumber) = EvalResult

                                End If
                            End If
                        Catch ex As Exception
                            ' A failed evaluation is logged under the engine name and blanks the
                            ' cell, so the type normalisation below sees an empty string.
                            LogHelper.Log(ex.Message + " " + FormulaString, functionName, JobID)
                            Row(ColumnNumber) = ""
                        End Try
                    End If
                End If

                ' This runs for every cell, including formula results, so a calculated float
                ' column also has its currency symbols stripped.
                Select Case ResultTable.Columns.Item(ColumnNumber).ExtendedProperties("T")
                    Case SchemaHelper.DataTypes.float, SchemaHelper.DataTypes.int
                        Row(ColumnNumber) = RemoveCurrencySymbols(Row(ColumnNumber))

                    Case SchemaHelper.DataTypes.dateandtimelocal
                        Row(ColumnNumber) = ConvertLocalTime(Row(ColumnNumber))

                    Case SchemaHelper.DataTypes.textnounderscore
                        Row(ColumnNumber) = Row(ColumnNumber).ToString.Replace("_", " ")

                End Select

            Next
        Next
    End Sub

    ''' <summary>
    ''' Splits on spaces and the listed symbol characters, then rejoins the pieces. The result is
    ''' kept only if it parses as a Decimal in the current culture. For example, "$ 1,234.50"
    ''' becomes "1,234.50", "1 000" becomes "1000", and "Free" becomes "ree", which fails to parse,
    ''' so "Free" is returned unchanged.
    ''' </summary>
    Public Shared Function RemoveCurrencySymbols(stInput As String) As String
        Dim ReturnString As String
        Dim stSymbols As String = "" 'symbols that must be removed from decimal number values

        Dim chSymbolsArray() As Char = {" "c, "$"c, "£"c, "¥"c, "€"c,
                                        "¢"c, "ƒ"c, "P"c, "Q"c, "L"c,
                                        "k"c, "p"c, "R"c, "F"c, "R"c,
                                        "J"c, "L"c, "C"c, "$"c, "Z"c,
                                        "T"c, "R"c}

        Dim stValueArray As String() = stInput.Split(chSymbolsArray, System.StringSplitOptions.RemoveEmptyEntries)

        stSymbols = String.Join("", stValueArray)

        Dim dbOutput As Decimal
        If Decimal.TryParse(stSymbols, dbOutput) Then
            ReturnString = stSymbols
        Else
            ReturnString = stInput
        End If

        Return ReturnString
    End Function

    Private Function ConvertLocalTime(stInput As String) As String

        'local time (dateandtimelocal) is stored as a
        'string in this format: "Time, Timezone"
        '9/2/2011 5:29:53 PM,-240

        Dim cultInv As New Globalization.CultureInfo("en-US")
        ' A value with more than one comma leaves dtSubmissionTime empty and the offset at 0, and
        ' that ends in an empty result.
        Dim ValueArray As String() = stInput.Split(",")
        Dim ReturnString As String = ""


        Dim MinuteDifference As Integer
        Dim dtSubmissionTime As String = ""

        If ValueArray.Count = 1 Then
            'value of run in date and time local before we added timezone
            dtSubmissionTime = ValueArray(0)
            MinuteDifference = Me.TimezoneOffset
        ElseIf ValueArray.Count = 2 Then
            'local time (dateandtimelocal) is stored as a
            'string in this format: "Time, Timezone"
            '9/2/2011 5:29:53 PM,-240
            dtSubmissionTime = ValueArray(0)
            If Not Integer.TryParse(ValueArray(1), MinuteDifference) Then
                MinuteDifference = 0
            End If
        End If

        ' Subtracts the server's UTC offset at the current moment, not at the value's date. For
        ' example, -240 with a server at UTC+60 gives -300.
        If Vars.Inst.Vals.SubmissionUseLocalTime Then
            Dim tz As TimeSpan = TimeZone.CurrentTimeZone.GetUtcOffset(Date.Now)
            MinuteDifference = MinuteDifference - tz.TotalMinutes
        End If
        Dim FinalDate As Date

        ' For ISO-style text, a trailing Z is parsed into local time and converted back to UTC
        ' before the offset is added. For example, "2011-09-02T21:29:53Z" with -240 gives
        ' 2011-09-02T17:29:53.000. Text that does not parse gives "".
        If InStr(dtSubmissionTime, "T") > 0 Then
            Dim TempDate As Date
            If Date.TryParse(dtSubmissionTime, cultInv, DateTimeStyles.None, TempDate) Then
                If InStr(dtSubmissionTime, "Z") > 0 Then
                    Dim TempFinalDate As Date
                    TempFinalDate = TempDate.ToUniversalTime
                    FinalDate = TempFinalDate.AddMinutes(MinuteDifference)
                    ReturnString = FinalDate.ToString("yyyy-MM-ddTHH:mm:ss.fff")
                Else
                    FinalDate = TempDate.AddMinutes(MinuteDifference)
                    ReturnString = FinalDate.ToString("yyyy-MM-ddTHH:mm:ss.fff")
                End If
            End If
        ElseIf InStr(dtSubmissionTime, "-") > 0 Or InStr(dtSubmissionTime, "/") > 0 Then 'If this is already in a date type format do nothing
            ReturnString = dtSubmissionTime
        Else
            ' For time-only text, the parsed time falls on the current date. Adding the offset may
            ' cross midnight, but only TimeFormat output is returned.
            Dim TempDate As Date
            If Date.TryParse(dtSubmissionTime, cultInv, DateTimeStyles.None, TempDate) Then
                If InStr(dtSubmissionTime, "Z") > 0 Then
                    Dim TempFinalDate As Date
                    TempFinalDate = TempDate.ToUniversalTime
                    Dim FinalDate2 As Date = TempFinalDate.AddMinutes(MinuteDifference)
                    ReturnString = FinalDate2.ToString(TimeFormat)
                Else
                    ReturnString = TempDate.AddMinutes(MinuteDifference).ToString(TimeFormat)
                End If
            End If
        End If

        Return ReturnString
    End Function

    ''' <summary>
    ''' Deletes rows with a zero count in column 4, scanning from the end so the indexes of
    ''' unvisited rows stay valid. If every other row has already been deleted, row 0 is kept. For
    ''' example, with three zero-count rows, rows 2 and 1 go, and row 0 stays because RunRowCounter
    ''' equals 2.
    ''' </summary>
    Public Function GetResultsTable() As DataTable
        'delete rows that the level above is the same because it won't show up as a detail line
        Dim RunRowCounter As Integer = 0
        Dim TotalRows As Integer = ResultTable.Rows.Count

        For i = TotalRows - 1 To 0 Step -1
            If ResultTable(i)(4) = 0 Then
                If i = 0 And RunRowCounter = TotalRows - 1 Then
                    'Keep the last remaining row.

                Else
                    ResultTable.Rows(i).Delete()
                    RunRowCounter = RunRowCounter + 1
                End If
            End If
        Next
        ResultTable.AcceptChanges()

        ' For NewPeerTableRows, builds the product of the groups in column 5 in order of first
        ' appearance. Each accumulated row is combined with each row of the next group, where the
        ' accumulated row's non-empty cells win and its empty cells are filled from the group row.
        ' For example, group A with rows a1 and a2 and group B with row b1 gives a1+b1 and a2+b1.
        If DetailProcessType = Model.SharedConstants.DetailProcessType.NewPeerTableRows Then
            Dim ParentGroupValue As String
            Dim FinalResultsTable As DataTable = ResultTable.Clone 'table with the final results.
            Dim ResultsTable As DataTable = ResultTable.Clone 'table with the detail lines of the same parent group
            Dim ParentGroupsList As New HashSet(Of String)

            If ResultTable.Rows.Count > 0 Then
                ParentGroupValue = ResultTable(0)(5) 'Set the parent group value to the first row's parent group value

                For iRow = 0 To ResultTable.Rows.Count - 1
                    If ResultTable(iRow)(5) = ParentGroupValue Then 'if parent group is the same
                        ResultsTable.ImportRow(ResultTable(iRow)) 'add the current row in the ResultsTable
                    End If
                Next

                ParentGroupsList.Add(ParentGroupValue)
                Do
                    ' The empty string serves as the end marker, so a group whose column 5 value
                    ' is "" is never combined after the first group.
                    ParentGroupValue = ""
                    For iRow = 0 To ResultTable.Rows.Count - 1
                        If Not ParentGroupsList.Contains(ResultTable(iRow)(5)) Then
                            ParentGroupValue = ResultTable(iRow)(5)
                            Exit For
                        End If
                    Next
                    If ParentGroupValue <> "" Then
                        ' Moves the combinations built so far into FinalResultsTable, so
                        ' ResultsTable can be rebuilt with the next group folded in.
                        FinalResultsTable.Merge(ResultsTable)
                        ResultsTable.Clear()
                        For iRowFinal = 0 To FinalResultsTable.Rows.Count - 1
                            For iRow = 0 To ResultTable.Rows.Count - 1
                                If ResultTable(iRow)(5) = ParentGroupValue Then 'if parent group is the same
                                    Dim NewRow As DataRow = ResultsTable.NewRow
                                    For iColumn = 0 To FinalResultsTable.Columns.Count - 1
                                        If FinalResultsTable(iRowFinal)(iColumn) <> "" Then
                                            NewRow(iColumn) = FinalResultsTable(iRowFinal)(iColumn)
                                        Else
                                            NewRow(iColumn) = ResultTable(iRow)(iColumn)
                                        End If
                                    Next
                                    ResultsTable.Rows.Add(NewRow)
                                End If
                            Next
                        Next

                        ParentGroupsList.Add(ParentGroupValue)
                        FinalResultsTable.Clear()
                    End If
                Loop Until ParentGroupValue = ""
            End If

            ' Returns the combined table. ResultTable keeps its pruned but uncombined rows.
            Return ResultsTable
        Else
            Return ResultTable
        End If
    End Function

    ''' <summary>
    ''' Builds a three-column schema for the image source, the export path, and an initially empty
    ''' system file name. It also replaces the instance's Schema, so the column loops elsewhere
    ''' cover exactly these three columns.
    ''' </summary>
    Private Function GetAttachmentTable(stImageKey As String, stExportPath As String, Job As JobDataSet.JobRow) As DataTable
        Dim Schema As New SchemaDataSet.SchemaDataTable

        Schema.AddSchemaRow(stImageKey, 0, False, 9, False, "Source Url", 4)
        Schema.AddSchemaRow(stExportPath, 0, False, 10, False, "Export Path", 4)
        Schema.AddSchemaRow("", 0, False, 11, False, "System File Name", 4)
        Me.Schema = Schema
        Return SchemaHelper.GetResultTable(Me.Schema, Job)
    End Function
End Class
