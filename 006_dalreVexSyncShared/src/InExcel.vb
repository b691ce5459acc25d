' Loads one or more spreadsheet temp files into a single DataTable. ReadExcel picks a reader per
' file from ImportType: .xls goes through NPOI, walking cells by hand. .xlsx and .xlsm go through
' an ACE OLE DB query. Worksheet is passed ByRef down to the readers, so the sheet name found for
' the first file is reused for every later one. Vars.Inst.EndJobs is polled in the loops so a
' running job can be cancelled between files, cells and rows.
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports System.IO
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model.SharedConstants

Public Class InExcel
#Region " Methods "
	''' <summary>
	''' Reads a file into a DataTable
	''' </summary>
	Public Shared Function ReadExcel(ByVal Files As List(Of TempFileInfo), ByRef Result As JobResult, ByRef Worksheet As String, ByVal HasHeader As Boolean, ByVal ImportType As ExportType, ByVal JobID As Guid) As DataTable
		Dim dtImport As DataTable
		Dim msg As String
		Dim Failed As Integer = 0
		' The first successful read becomes dtImport. Later tables are merged in with
		' MissingSchemaAction.Add, so columns found only in later files are appended, and earlier
		' rows get DBNull in them.
		For Each file As TempFileInfo In Files
			If Vars.Inst.EndJobs Then Exit For
			Try
				If dtImport Is Nothing Then
					Select Case ImportType
						Case ExportType.UXls
							dtImport = ReadXlsFile(file.TempPath, Worksheet, HasHeader, JobID)
						Case ExportType.UXlsx
							dtImport = ReadXlsxFile(file.TempPath, Worksheet, HasHeader, JobID)
						' .xlsm files go through the same ACE path as .xlsx.
						Case ExportType.UXlsm
							dtImport = ReadXlsxFile(file.TempPath, Worksheet, HasHeader, JobID)
					End Select
				Else
					Dim dtTemp As New DataTable
					Select Case ImportType
						Case ExportType.UXls
							dtTemp = ReadXlsFile(file.TempPath, Worksheet, HasHeader, JobID)
						Case ExportType.UXlsx
							dtTemp = ReadXlsxFile(file.TempPath, Worksheet, HasHeader, JobID)
						Case ExportType.UXlsm
							dtTemp = ReadXlsxFile(file.TempPath, Worksheet, HasHeader, JobID)
					End Select
					dtImport.Merge(dtTemp, True, MissingSchemaAction.Add)
				End If
				If Result IsNot Nothing Then Result.AddSourceFile(file.SourcePath)
			Catch ex As Exception
				Failed += 1
				msg = ex.Message & "  " & file.SourcePath
				' Failed counts failures so far, so an exception escapes only when every file has
				' failed. With 3 files, failures on the first two are logged (3>1, 3>2) and a
				' third failure throws (3>3 is false). Any earlier success means later failures
				' are only logged.
				If Files.Count > Failed Then
					LogHelper.Log(msg, "ReadExcel", JobID, TraceEventType.Information)
				Else
					Throw New Exception(msg, ex)
				End If
			End Try
		Next
		' An empty file list, all reads cancelled, or a missing first file leaves an empty table
		' named "Import" instead of Nothing.
		If dtImport Is Nothing Then dtImport = New DataTable("Import")
		Return dtImport
	End Function


	''' <summary>
	''' Returns a plain empty DataTable when stPath does not exist, because then no table is added
	''' to dsImport.
	''' </summary>
	Private Shared Function ReadXlsFile(ByVal stPath As String, ByRef stWorksheet As String, ByVal HasHeader As Boolean, ByVal JobID As Guid) As DataTable
		'This is a .xls file
		Dim dsImport As New DataSet

		' Make sure the file exists
		If IO.File.Exists(stPath) Then
			' A zero-length file is rejected before NPOI tries to parse it.
			If FileLen(stPath) = 0 Then Throw New ApplicationException("File not found.")

			' ...setup the import table in advance
			Dim dtImport As DataTable = dsImport.Tables.Add("Import")

			' Open the excel file for reading
			Dim fileIn As New FileStream(stPath, FileMode.Open, FileAccess.Read)
			' The workbook is built from the stream in the constructor, which is why the stream
			' can be closed straight after.
			Dim wbHSSF As New HSSFWorkbook(fileIn, True)

			' Done with the file, so close it
			fileIn.Close()

			'
			' Extract the data from the workbook into the datatable
			Dim xFmtr As New HSSFDataFormatter()

			Dim shtData As ISheet
			' With no sheet named, the first sheet is used and its name is written back through
			' the ByRef parameter to ReadExcel.
			If stWorksheet = "" Then
				shtData = wbHSSF.GetSheetAt(0)
				stWorksheet = shtData.SheetName
				LogHelper.Log("Worksheet not specified. Found worksheet " & stWorksheet, "Xls Connection", JobID, TraceEventType.Information)
			Else
				shtData = wbHSSF.GetSheet(stWorksheet)
			End If
			dsImport.Tables(0).TableName = stWorksheet
			If shtData IsNot Nothing Then
				'
				' Extract the column names from the first row
				Dim dRow As IRow = shtData.GetRow(shtData.FirstRowNum)
				' Column count comes from the first row's physical cells. With a header, their
				' text becomes the column names; otherwise the names are "0", "1", and so on.
				For intCell As Integer = 0 To dRow.Cells.Count - 1
					If Vars.Inst.EndJobs Then Exit For
					If HasHeader Then
						dtImport.Columns.Add(New DataColumn(dRow.Cells(intCell).StringCellValue))
					Else
						dtImport.Columns.Add(New DataColumn(intCell.ToString))
					End If
				Next
				' Extract the row data, starting with second row
				For intRow As Integer = shtData.FirstRowNum To shtData.LastRowNum
					If Vars.Inst.EndJobs Then Exit For
					' The header row was already consumed for column names, so it is not imported
					' as data.
					If HasHeader And intRow = shtData.FirstRowNum Then Continue For
					' Get the current row
					Dim dGRow As IRow = shtData.GetRow(intRow)

					If dGRow IsNot Nothing Then
						' Create a new data row
						Dim dDatarow As DataRow = dtImport.NewRow
						Dim cellCount As Integer = 0
						Dim rowHasData As Boolean = False

						' Extract the individual cells from the current row
						For intGCell As Integer = 0 To dRow.Cells.Count - 1

							' NPOI's Cells holds only cells that exist, so cellCount walks those
							' while intGCell walks columns. For example, with header columns 0–3
							' and data cells at columns 0 and 2: column 0 matches the first cell;
							' column 1 sees a cell at column 2 and is left blank (Continue For
							' skips the increment); column 2 matches; then cellCount 2 exceeds the
							' last index 1 and the loop exits.
							If cellCount > dGRow.Cells.Count - 1 Then Exit For
							'Checks that data is in correct column
							Dim dCell As ICell = dGRow.Cells(cellCount)
							If (dCell.ColumnIndex - dRow.FirstCellNum) <> intGCell Then Continue For

							' Only boolean, numeric and string cells are copied. Formula, blank
							' and error cells leave DBNull but still advance cellCount.
							Select Case dCell.CellType
								Case CellType.Boolean
									dDatarow(intGCell) = dCell.BooleanCellValue
									rowHasData = True
								Case CellType.Numeric
									' Date-formatted numbers become DateTime values. Other numbers
									' become the formatted display text, not a Double.
									If DateUtil.IsCellDateFormatted(dCell) Then
										dDatarow(intGCell) = dCell.DateCellValue
										rowHasData = True
									Else
										dDatarow(intGCell) = xFmtr.FormatCellValue(dCell)
										rowHasData = True
									End If
								Case CellType.String
									dDatarow(intGCell) = dCell.StringCellValue
									rowHasData = True
							End Select
							cellCount += 1
						Next
						' Rows in which no cell produced a value are dropped.
						If rowHasData Then dtImport.Rows.Add(dDatarow)
					End If
				Next
			Else
				Throw New ApplicationException(String.Format(My.Resources.General.ErrorWorksheet, stWorksheet))
			End If
		End If

		If dsImport.Tables.Count = 1 Then
			Return dsImport.Tables(0)
		Else
			Return New DataTable
		End If
	End Function

	''' <summary>
	''' Reads .xlsx/.xlsm through the ACE OLE DB provider. IMEX=1 is set, and HDR follows HasHeader,
	''' so the provider decides the header handling and column types.
	''' </summary>
	Private Shared Function ReadXlsxFile(ByVal stPath As String, ByRef stWorksheet As String, ByVal HasHeader As Boolean, ByVal JobID As Guid) As DataTable
		'This is a .xlsx file
		Dim dsImport As New DataSet
		' Make sure the file exists
		If IO.File.Exists(stPath) Then
			If FileLen(stPath) = 0 Then Throw New ApplicationException("File not found.")

			' ...setup the import table in advance
			Dim dtImport As DataTable = dsImport.Tables.Add("Import")
			' Open the excel file for reading
			Dim connString As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & stPath &
					";Persist Security Info=False;Extended Properties=""Excel 12.0 Xml;IMEX=1;"
			If HasHeader Then
				' This also closes the quote opened around Extended Properties.
				connString &= "HDR=YES"""
			Else
				connString &= "HDR=NO"""
			End If

			Dim oleConn As OleDb.OleDbConnection
			Dim oleReader As OleDb.OleDbDataReader
			Try
				If Vars.Inst.Debug Then LogHelper.Log(connString, "Xlsx Connection", JobID, TraceEventType.Information)

				'Open connection to worksheet
				oleConn = New OleDb.OleDbConnection(connString)
				oleConn.Open()
				'Get worksheet if not supplied
				If stWorksheet = "" Then
					' The first row of the provider's table list is taken. Its name carries a
					' trailing $ and may be quoted, so both are stripped before storing it.
					Dim dtTemp = oleConn.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, Nothing)
					If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
						stWorksheet = CStr(dtTemp.Rows(0).Item("TABLE_NAME"))
						LogHelper.Log("Worksheet not specified. Found worksheet: " & stWorksheet, "Xlsx Connection", JobID, TraceEventType.Information)
						stWorksheet = stWorksheet.Replace("$", "")
						stWorksheet = stWorksheet.Replace("'", "")
					End If
				End If
				dsImport.Tables(0).TableName = stWorksheet
				'Get worksheet
				connString = "SELECT * FROM [" & Replace(stWorksheet, "]", "") & "$]"

				If Vars.Inst.Debug Then LogHelper.Log(connString, "Xlsx Connection", JobID, TraceEventType.Information)

				Dim oleCmd As New OleDb.OleDbCommand(connString, oleConn)
				oleReader = oleCmd.ExecuteReader
				dtImport.Load(oleReader)
			Catch ioe As InvalidOperationException
				' Only InvalidOperationException is handed off. Other errors propagate to
				' ReadExcel's per-file catch after Finally has closed the reader and connection.
				ConnectionLocal.HandleInvalidOperationException(ioe)
			Finally
				If oleReader IsNot Nothing Then oleReader.Close()
				If oleConn IsNot Nothing Then oleConn.Close()
			End Try
		End If
		If dsImport.Tables.Count = 1 Then
			Return dsImport.Tables(0)
		Else
			Return New DataTable
		End If
	End Function
#End Region
End Class
