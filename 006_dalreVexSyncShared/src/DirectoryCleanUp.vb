''' <summary>
''' Removes archived submissions (files and folders) under a folder that were last written more than
''' DaysToKeep days ago. Zero or less keeps everything.
''' </summary>
Public Class DirectoryCleanUp
    Public Shared Sub CleanUpDirectory(ByVal JobID As Guid, ByVal Path As String, ByVal DaysToKeep As Integer)
        If DaysToKeep <= 0 OrElse Not Directory.Exists(Path) Then Exit Sub
        Dim Limit As Date = Now.AddDays(-DaysToKeep)
        For Each Entry As FileSystemInfo In New DirectoryInfo(Path).GetFileSystemInfos
            If Entry.LastWriteTime < Limit Then
                Try
                    If TypeOf Entry Is DirectoryInfo Then CType(Entry, DirectoryInfo).Delete(True) Else Entry.Delete()
                Catch ex As IOException
                    LogHelper.Log(ex, "CleanUpDirectory", JobID)
                End Try
            End If
        Next
    End Sub
End Class
