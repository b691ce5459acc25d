Imports dalreVex.Sync.Utilities
Imports KBCsv


Public Class InCsv
    ''' <summary>
    ''' Reads every file into one table. Later files are merged into the first one's table, and any
    ''' columns they add are appended. It stops early when jobs are ending and returns what was read
    ''' so far.
    ''' </summary>
    Public Shared Function ReadCsv(ByVal Files As List(Of TempFileInfo), ByVal HasHeader As Boolean, ByVal Delimiter As String, ByRef Result As JobResult, ByVal JobID As Guid) As DataTable
		Dim dtImport As DataTable
		Dim msg As String
		Dim Failed As Integer = 0
		For Each file As TempFileInfo In Files
			If Vars.Inst.EndJobs Then Exit For
			Try
				If dtImport Is Nothing Then
					dtImport = ReadCsvFile(file.TempPath, HasHeader, Delimiter)
				Else
					Dim dtTemp As DataTable = ReadCsvFile(file.TempPath, HasHeader, Delimiter)
					dtImport.Merge(dtTemp, True, MissingSchemaAction.Add)
				End If
				If Result IsNot Nothing Then Result.AddSourceFile(file.SourcePath)
			Catch ex As Exception
				' A failing file is logged and skipped. Failed only reaches Files.Count when every
				' file failed, and the last error is then thrown.
				Failed += 1
				msg = ex.Message & "  " & file.SourcePath
				If Files.Count > Failed Then
					LogHelper.Log(msg, "ReadCsv", JobID, TraceEventType.Information)
				Else
					Throw New Exception(msg, ex)
				End If
			End Try
		Next
		' With no files, or when jobs end before the first file, callers still get an empty table
		' named "Import".
		If dtImport Is Nothing Then dtImport = New DataTable("Import")
		Return dtImport
	End Function

    Private Shared Function ReadCsvFile(ByVal stPath As String, ByVal HasHeader As Boolean, ByVal Delimiter As String) As DataTable
		Dim dsImport As New DataSet
		Dim csvIn As KBCsv.CsvReader
		Using ioIn As New IO.StreamReader(stPath)
			csvIn = New KBCsv.CsvReader(ioIn)
			' Only the first character of Delimiter is used.
			csvIn.ValueSeparator = CType(Delimiter, Char)

			If HasHeader Then
				'Read the first line as the header record
				csvIn.ReadHeaderRecord()
			Else
				' The file is opened a second time just to count the fields of the first record,
				' so the main reader still starts at line one and keeps that record as data. For
				' example, "a,b,c" gives columns "0", "1", "2".
				Using tmpin As New IO.StreamReader(stPath)
					Dim tmpcsv As New KBCsv.CsvReader(tmpin)
					tmpcsv.ValueSeparator = CType(Delimiter, Char)
					'Read the first line as a data record to count its fields
					Dim dataRec As DataRecord = tmpcsv.ReadDataRecord()
					tmpcsv.Close()

					'If there were data fields then create a header record 1, 2, 3,...
					If (dataRec.Count > 0) Then
						Dim fields(dataRec.Count - 1) As String
						For i As Integer = 0 To dataRec.Count - 1
							'KBCsv requires unique column names
							ReDim Preserve fields(i)
							fields(i) = i.ToString
						Next

						'We reset the reader with the predefined columns to prevent trying to 
						'both read the first record as header record and the data
						'KBCsv internally saves the column names in a data column HeaderRecord
						csvIn.HeaderRecord = New KBCsv.HeaderRecord(fields)
					End If
				End Using
			End If

			' Use the KBCsv.DataExtensions.Fill(DataSet, KBCsv.IDataReader, string tableName) extension 
			' method to copy the records from the CsvReader into a table named "Import"
			'
			' If tableName is not passed then the default table name = "Table" 
			KBCsv.DataExtensions.Fill(dsImport, csvIn, "Import")

			'Close the CsvReader to clean up resources.
			'CsvReader is IDisposable so you could place the CsvReader in a 
			'Using or Try...Finally block instead of manually closing it.
			csvIn.Close()
		End Using

		If dsImport.Tables.Count = 1 Then
			Return dsImport.Tables(0)
		Else
			Return New DataTable
		End If
	End Function
End Class
