Imports System.Xml

''' <summary>
''' Loads XML import files into a DataSet, tolerating failures in a batch as long as not every file
''' fails.
''' </summary>
Public Class InXml
    Public Shared Function ReadXml(ByVal Files As List(Of TempFileInfo), ByRef Result As JobResult, ByVal JobID As Guid) As DataSet

        Dim DataSet As New DataSet
        Dim ErrorCount As Integer = 0

        For Each File As TempFileInfo In Files

            ' Cancellation stops reading, and the tables loaded so far are still returned.
            If Vars.Inst.EndJobs Then
                Exit For
            End If

            Try
                ' DTDs are ignored and no resolver is set, so external entities and DTD references
                ' in import files are not fetched.
                Using Reader As XmlReader = XmlReader.Create(File.TempPath, New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Ignore, .XmlResolver = Nothing})
                    ' Every file is read into the same DataSet, so rows from later files are added
                    ' to tables loaded earlier.
                    DataSet.ReadXml(Reader)
                End Using
                If Not Result Is Nothing Then
                    Result.AddSourceFile(File.SourcePath)
                End If
            Catch Ex As Exception
                ErrorCount += 1
                Dim Msg As String
                Msg = Ex.Message & "  " & File.SourcePath
                '###############################################################################################################
                ' The import may be part of a batch file.  If there is more than one source file and not all files fail
                ' the process continues.  If all files fail, or there is only a single file then the process will terminate 
                ' with an error
                '###############################################################################################################
                If Files.Count > ErrorCount Then
                    LogHelper.Log(Msg, "ReadXml", JobID, TraceEventType.Information)
                Else
                    Throw New Exception(Msg, Ex)
                End If
            End Try

        Next

        ' Guarantees at least one table, so callers can index Tables(0) after every file was
        ' skipped.
        If DataSet.Tables.Count = 0 Then DataSet.Tables.Add("Import")

        Return DataSet

    End Function
    Public Shared Function ReadXml(ByVal Files As List(Of TempFileInfo), ByRef Result As JobResult, ByVal TableName As String, ByVal JobID As Guid) As DataTable

        Dim DataTable As DataTable
        Dim DataSet As New DataSet
        Dim ErrorCount As Integer = 0

        For Each File As TempFileInfo In Files

            If Vars.Inst.EndJobs Then
                Exit For
            End If

            Try
                Using Reader As XmlReader = XmlReader.Create(File.TempPath, New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Ignore, .XmlResolver = Nothing})
                    DataSet.ReadXml(Reader)
                End Using
                If Not Result Is Nothing Then
                    Result.AddSourceFile(File.SourcePath)
                End If
            Catch Ex As Exception
                ErrorCount += 1
                Dim Msg As String
                Msg = Ex.Message & "  " & File.SourcePath
                '###############################################################################################################
                ' The import may be part of a batch file.  If there is more than one source file and not all files fail
                ' the process continues.  If all files fail, or there is only a single file then the process will terminate 
                ' with an error
                '###############################################################################################################
                If Files.Count > ErrorCount Then
                    LogHelper.Log(Msg, "ReadXml", JobID, TraceEventType.Information)
                Else
                    Throw New Exception(Msg, Ex)
                End If
            End Try

        Next

        If DataSet.Tables.Count = 0 Then DataSet.Tables.Add("Import")

        If TableName = "" Then
            ' An empty name selects the first table.
            DataTable = DataSet.Tables(0)
        Else
            ' The name indexer returns Nothing when no table has that name.
            DataTable = DataSet.Tables(TableName)
        End If

        Return DataTable

    End Function

End Class
