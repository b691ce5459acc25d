Imports OfficeOpenXml

''' <summary>
''' A spreadsheet at a path of the job's file system (a Google Drive sheet is exported as xlsx).
''' It is read and written as a local xlsx copy, and each export is copied back at once.
''' </summary>
Public Class GSheetConnection
    Private Const SheetMimeType As String = "application/vnd.google-apps.spreadsheet"
    Private _Job As JobDataSet.JobRow
    Private _TargetPath, _Worksheet, _LocalPath As String
    Private _ResultTable As DataTable
    Private _Client As Object
    Private _Package As ExcelPackage
    Private _Sheet As ExcelWorksheet
    Private _NextRow As Integer

    Public Sub New(ByVal Job As JobDataSet.JobRow, ByVal TargetPath As String, ByVal Worksheet As String, ByVal ResultTable As DataTable)
        _Job = Job
        _TargetPath = TargetPath
        _Worksheet = Worksheet
        _ResultTable = ResultTable
    End Sub

    Public Sub Connect(ByVal IsReadOnly As Boolean)
        _Client = FileSystemHelper.GetClient(_Job.FileSystemType, _Job.JobID)
        If IsReadOnly Then
            _LocalPath = FileSystemHelper.FileCopyToTemp(_Job.FileSystemType, _TargetPath, "", _Job.JobID, _Client)(0).ToString
        Else
            ConnectionLocal.OpenXlsxConnection(_Job, _Package, _Sheet, _TargetPath, _Worksheet, _ResultTable, _NextRow, _LocalPath, _Client)
        End If
    End Sub

    ''' <summary>The worksheet (or the first one when it has no name) as text; the first row gives the column names when the job includes headers.</summary>
    Public Function ReadWorksheet() As DataTable
        Dim Table As New DataTable(_Worksheet)
        Using Package As New ExcelPackage(New IO.FileInfo(_LocalPath))
            Dim Sheet As ExcelWorksheet = If(_Worksheet = "", Package.Workbook.Worksheets.FirstOrDefault(), Package.Workbook.Worksheets(_Worksheet))
            If Sheet Is Nothing OrElse Sheet.Dimension Is Nothing Then Return Table
            For c As Integer = 1 To Sheet.Dimension.End.Column
                Table.Columns.Add(If(_Job.IncludeColumnHeaders, Sheet.Cells(1, c).Text, (c - 1).ToString))
            Next
            For r As Integer = If(_Job.IncludeColumnHeaders, 2, 1) To Sheet.Dimension.End.Row
                Dim Row As DataRow = Table.NewRow()
                For c As Integer = 1 To Table.Columns.Count
                    Row(c - 1) = Sheet.Cells(r, c).Text
                Next
                Table.Rows.Add(Row)
            Next
        End Using
        Return Table
    End Function

    ''' <summary>Appends the rows' columns 9 and up, counts each record, and copies the sheet back.</summary>
    Public Sub ExportRecord(ByVal ResultTable As DataTable, ByRef Result As JobResult, ByVal IsEdit As Boolean, ByRef AttachmentBytes As Double)
        For Each dr As DataRow In ResultTable.Rows
            For f As Integer = 9 To ResultTable.Columns.Count - 1
                Dim t As SchemaHelper.DataTypes = SchemaHelper.GetDataType(ResultTable.Columns(f))
                Dim Value As Object = SchemaHelper.GetNulledField(dr(f), "", False, t, SharedConstants.ExportType.GoogleSheets, _Job, Result, IsEdit, AttachmentBytes, "/")
                If Value IsNot Nothing AndAlso Not TypeOf Value Is Byte() Then _Sheet.Cells(_NextRow, f + 1 - 9).Value = Value
            Next
            _NextRow += 1
            If IsEdit Then Result.IncrementSubmissionEditExport() Else Result.IncrementRecordExport()
        Next
        _Package.Save()
        FileSystemHelper.FileCopy(SharedConstants.FileSystemType.Local, _LocalPath, _Job.FileSystemType, _TargetPath, False, _Job.JobID, SheetMimeType, _Client)
    End Sub
End Class
