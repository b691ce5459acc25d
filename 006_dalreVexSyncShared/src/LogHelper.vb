' Provides static shortcuts into the shared Utilities.Log singleton, plus a routine that copies
' recent log files to Dropbox. The Log overloads and LogMajor all forward to the same logger and
' differ only in the flag they pass last. GetLog reads logged entries back as a LogDataSet.
' UploadLogs flushes the log and lists the log file's folder newest first. It then creates a
' time-stamped Dropbox folder and uploads files one by one, reporting the running count through
' the given MessageSender, until about 20 MB have gone or Vars.Inst.EndJobs is set.
Imports System.IO
Imports Dropbox.Api
Imports Dropbox.Api.Files
Imports dalreVex.Sync.Shared

Public Class LogHelper

    Public Shared Sub Log(ByVal ex As Exception, ByVal Title As String, Optional ByVal JobID As Guid = Nothing)
        Utilities.Log.Instance.Log(ex, Title, JobID)
    End Sub
    ''' <summary>
    ''' Passes False as the last flag where LogMajor passes True, so these entries follow the normal
    ''' debug setting.
    ''' </summary>
    Public Shared Sub Log(ByVal Message As String, ByVal Title As String, Optional ByVal JobID As Guid = Nothing, Optional ByVal Severity As System.Diagnostics.TraceEventType = TraceEventType.Information)
        Utilities.Log.Instance.Log(Message, Title, JobID, Severity, False)
    End Sub
    ''' <summary>
    ''' A job's result line: always written, whatever the debug setting.
    ''' </summary>
    Public Shared Sub LogMajor(ByVal Message As String, ByVal Title As String, ByVal JobID As Guid)
        Utilities.Log.Instance.Log(Message, Title, JobID, TraceEventType.Information, True)
    End Sub
    Public Shared Function GetLog(Optional ByVal JobID As Guid = Nothing) As LogDataSet
        Return Utilities.Log.Instance.ParseLog(False, JobID, Vars.Inst.Vals.ParseLogFiles)
    End Function

    Public Shared Function UploadLogs(ByVal MsgSender As MessageSender) As Integer
        Dim LogPath As String = Utilities.Log.Instance.FullLogFileName
        Dim logFolder As String = My.Computer.FileSystem.GetParentPath(LogPath)

        Dim destFolder As String = ""
        Dim size As Long = 0
        Dim fileCount As Integer = 0
        LogHelper.Log("Uploading logs to Dropbox", "Log", Nothing, TraceEventType.Information)
        ' Flushing first puts buffered entries into the current log file before it is read.
        Utilities.Log.Instance.Flush()

        ' Posts a count of 0 up front, so the status shows a start even if nothing is uploaded.
        MsgSender.PostStatus(String.Format([Shared].My.Resources.Main.LogFilesSent, fileCount), Nothing)
        If Directory.Exists(logFolder) Then
            'Collect the latest log files
            Dim di As New IO.DirectoryInfo(logFolder)
            Dim aryFi As IO.FileInfo() = di.GetFiles()
            ' Newest first, so the size limit below leaves out the oldest files.
            Dim fiOrdered = aryFi.OrderByDescending(Function(f) f.LastWriteTime)

            If fiOrdered.Count > 0 Then
                ' The folder is named after the checked name, or "DEMO" when the check is not
                ' valid.
                Dim checkResult = ApplicationHelper.Check(True)
                destFolder = "/Sync And Save Logs/"
                If checkResult.Valid Then
                    destFolder &= checkResult.Name
                Else
                    destFolder &= "DEMO"
                End If
                If Vars.Inst.EndJobs Then Return fileCount
                ' Appends _yyyyMMdd_HHmm, with Right("0" & n, 2) padding each part: month 3 gives
                ' Right("03", 2) = "03", and month 11 gives Right("011", 2) = "11".
                destFolder &= "_" & Now.Year.ToString & Right("0" & Now.Month.ToString, 2) & Right("0" & Now.Day.ToString, 2) & "_" & Right("0" & Now.Hour.ToString, 2) & Right("0" & Now.Minute.ToString, 2)
                LogHelper.Log(destFolder, "Log", Nothing, TraceEventType.Information)
                Dim dbx As New DropboxClient("YOUR_DROPBOX_ACCESS_TOKEN")
                Dim res As Task(Of Dropbox.Api.Files.CreateFolderResult) = dbx.Files.CreateFolderV2Async(destFolder, False)
                ' Blocks until the folder exists; a failure is thrown from Wait as an
                ' AggregateException and is not caught in this method.
                res.Wait()
                If res.Result IsNot Nothing Then
                    Dim folder As FolderMetadata = res.Result.Metadata

                    For Each fi In fiOrdered
                        If Vars.Inst.EndJobs Then Return fileCount
                        'Stop once about 20 MB have been uploaded
                        If size >= 20000000 Then Exit For
                        ' Only IOException is caught, so a file that cannot be read is skipped
                        ' without being counted; exceptions from the upload's Wait are not
                        ' IOException and pass out.
                        Try
                            ' FileShare.ReadWrite lets a file still open for writing by the logger
                            ' be read.
                            Using Stream As New FileStream(fi.FullName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                                Using Ms As New MemoryStream()
                                    Stream.CopyTo(Ms)
                                    ' Rewinds after the copy so the upload starts at the first
                                    ' byte.
                                    Ms.Position = 0
                                    dbx.Files.UploadAsync(destFolder & "/" & fi.Name, Nothing, False, Nothing, False, Nothing, Ms).Wait()
                                    size += fi.Length
                                    fileCount += 1
                                    MsgSender.PostStatus(String.Format([Shared].My.Resources.Main.LogFilesSent, fileCount), Nothing)
                                End Using
                            End Using
                        Catch ioex As IO.IOException

                        End Try
                    Next
                    ' The final count is posted with both message-box flags set.
                    MsgSender.PostStatus(String.Format([Shared].My.Resources.Main.LogFilesSent, fileCount), Nothing, True, True)
                    LogHelper.Log(fileCount.ToString & " files uploaded to " & destFolder, "Log", Nothing, TraceEventType.Information)
                End If
            End If
        End If
        Return fileCount
    End Function
End Class
