' Copies, moves, deletes, lists and locates files on the local disk and on Dropbox, Box, Google
' Drive and SFTP through one set of shared methods that branch on FileSystemType. A caller gets a
' service client from GetClient, passes it untyped into every call, and releases it with
' DisconnectClient, which also saves a changed Box token. Most remote operations first turn a
' slash-separated path into a WebFile or WebFolder through FindItem. FindItem walks the remote
' tree one folder at a time with the GetWebFolder listers and can create missing folders while
' holding a per-service lock. The Path helpers split, combine and convert paths between the
' backslash form and the slash form, and the OAuth members let a UI request authorisation when no
' token is stored.
Imports System.IO
Imports Renci.SshNet
Imports Dropbox.Api
Imports Dropbox.Api.Files
Imports Renci.SshNet.Sftp
Imports Box.V2.Config
Imports Box.V2.Auth
Imports Box.V2
Imports Google.Apis.Drive.v2
Imports dalreVex.Sync.Model.SharedConstants
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports System.Net.Http

Public Class FileSystemHelper
    ''' <summary>
    ''' Source name passed to LogHelper for the log entries this class writes.
    ''' </summary>
    Private Const Title As String = "FileSystemHelper"
    ''' <summary>
    ''' Prefix on every ApplicationException that wraps a Dropbox error, so callers can tell which
    ''' service failed.
    ''' </summary>
    Private Const DropboxException As String = "Dropbox exception: "

    ''' <summary>
    ''' The constructor keeps no state and ignores its argument; every other member is Shared and
    ''' works only on the client passed to it.
    ''' </summary>
    Public Sub New(Type As FileSystemType)
    End Sub

    ''' <summary>
    ''' FindItem runs with creation off and files excluded, so a True result needs a folder item to
    ''' come back. A file item or Nothing gives False.
    ''' </summary>
    Public Shared Function DirectoryExists(Type As FileSystemType, Path As String, JobID As Guid, Client As Object) As Boolean
        Dim Item As WebItem = FindItem(Type, Client, Path, False, False, JobID)
        If Not Item Is Nothing AndAlso Item.Type = WebItem.WebItemType.Folder Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The type check matters because the remote FindItem variants can return the containing folder
    ''' when the last path part is missing. For example, "/Docs/a.txt" with no a.txt can resolve to
    ''' the Docs folder, and that must not count as the file.
    ''' </summary>
    Public Shared Function FileExists(Type As FileSystemType, Path As String, JobID As Guid, Client As Object) As Boolean
        Dim Item As WebItem = FindItem(Type, Client, Path, False, True, JobID)
        If Not Item Is Nothing AndAlso Item.Type = WebItem.WebItemType.File Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Dispatches on the source type, then the target type. Only pairs with a matching Case do
    ''' anything; the listed unsupported pairs throw NotSupportedException. Errors from a service
    ''' call are either wrapped (Dropbox) or left to propagate. A caller that already holds the
    ''' listed source item passes it as SourceItem, which skips the existence check and the remote
    ''' lookup of the source.
    ''' </summary>
    Public Shared Sub FileCopy(SourceType As FileSystemType, SourcePath As String, TargetType As FileSystemType, TargetPath As String, SupressFileNotFound As Boolean, JobID As Guid, MimeType As String, Client As Object, Optional SourceItem As WebItem = Nothing)
        ' Copying an item onto itself would at best rewrite it and at worst truncate it, so the
        ' same type with the same path returns at once without logging.
        If SourceType = TargetType And SourcePath = TargetPath Then
            'do nothing
        Else
            ' With SourceItem given, the source is taken to exist; otherwise a missing source is
            ' logged and skipped when SupressFileNotFound is set, or raised as
            ' FileNotFoundException.
            If SourceItem Is Nothing Then
                If Not FileExists(SourceType, SourcePath, JobID, Client) Then
                    If SupressFileNotFound Then
                        LogHelper.Log(String.Format(My.Resources.General.FileNotFound, SourcePath), Title, JobID, TraceEventType.Information)
                        Return
                    Else
                        Throw New System.IO.FileNotFoundException(String.Format(My.Resources.General.FileNotFound, SourcePath), SourcePath)
                    End If
                End If
            End If

            LogHelper.Log("Copying " & SourceType.ToString & " " & SourcePath & " to " & TargetType.ToString & " " & TargetPath, Title, JobID, TraceEventType.Information)

            Select Case SourceType
                Case FileSystemType.Local
                    Select Case TargetType
                        Case FileSystemType.Local
                            ' File.Copy does not create folders, so the target's parent directory
                            ' is made first.
                            If Not Directory.Exists(Path.GetDirectoryName(TargetPath)) Then
                                Directory.CreateDirectory(Path.GetDirectoryName(TargetPath))
                            End If
                            ' The third argument overwrites an existing target file instead of
                            ' throwing.
                            File.Copy(SourcePath, TargetPath, True)
                        Case FileSystemType.Dropbox
                            Try
                                ' Upload is waited on synchronously. Any failure, including one
                                ' inside the task, is rewrapped with the Dropbox prefix and
                                ' DropboxHelper's message.
                                Dim Client_ As DropboxClient = Client
                                With New DropboxHelper(Client_)
                                    .Upload(SourcePath, TargetPath).Wait()
                                End With
                            Catch ex As Exception
                                Throw New ApplicationException(DropboxException & DropboxHelper.GetErrorMessage(ex))
                            End Try
                        Case FileSystemType.Box
                            ' The Box file name is the last path segment;
                            ' System.IO.Path.GetFileName accepts '/' as a separator.
                            Dim NewFileName As String = PathGetFileName(TargetType, TargetPath)
                            Dim Client_ As BoxClient = Client
                            ' With creation on, FindItem returns the existing file, which gets a
                            ' new version, or the deepest folder it found or created, which
                            ' receives a new upload with that name.
                            Dim Item As WebItem = FindItem(FileSystemType.Box, Client_, TargetPath, True, True, JobID)
                            ' When FindItem returns Nothing, nothing is uploaded and no error is
                            ' raised.
                            If Not Item Is Nothing Then
                                Using FileStream As New FileStream(SourcePath, FileMode.Open)
                                    If Item.Type = WebItem.WebItemType.File Then
                                        Client_.FilesManager.UploadNewVersionAsync(NewFileName, Item.Id, FileStream).Wait()
                                    Else
                                        Dim Parent As New Box.V2.Models.BoxRequestEntity
                                        Parent.Id = Item.Id
                                        Dim request As New Box.V2.Models.BoxFileRequest() With {.Name = NewFileName, .Parent = Parent}
                                        Client_.FilesManager.UploadAsync(request, FileStream).Wait()
                                    End If
                                End Using
                            End If
                        Case FileSystemType.GoogleDrive
                            Dim NewFileName As String = PathGetFileName(TargetType, TargetPath)
                            Dim Client_ As DriveService = Client
                            ' Resolved as for Box: an existing file is updated in place, and
                            ' otherwise the returned folder becomes the parent of a newly inserted
                            ' file.
                            Dim Item As WebItem = FindItem(FileSystemType.GoogleDrive, Client_, TargetPath, True, True, JobID)
                            If Not Item Is Nothing Then
                                Using FileStream As New FileStream(SourcePath, FileMode.Open)
                                    Dim file As New Google.Apis.Drive.v2.Data.File()
                                    If Item.Type = WebItem.WebItemType.File Then
                                        file.Title = NewFileName
                                        file.Id = Item.Id
                                        ' An update sends an empty content type; only the insert
                                        ' branch uses the MimeType argument.
                                        Dim request As Google.Apis.Drive.v2.FilesResource.UpdateMediaUpload = Client_.Files.Update(file, Item.Id, FileStream, "")
                                        request.Upload()
                                        file = request.ResponseBody
                                    Else
                                        Dim Parent As New Google.Apis.Drive.v2.Data.ParentReference
                                        Parent.Id = Item.Id
                                        file = New Google.Apis.Drive.v2.Data.File() With {.Title = NewFileName, .Parents = New List(Of Google.Apis.Drive.v2.Data.ParentReference) From {Parent}}

                                        ' The new file's parent is the found folder's Id, and
                                        ' MimeType is the caller's value; FileCopyToTemp passes
                                        ' "".
                                        Dim request As Google.Apis.Drive.v2.FilesResource.InsertMediaUpload = Client_.Files.Insert(file, FileStream, MimeType)
                                        request.Upload()
                                        file = request.ResponseBody
                                    End If
                                End Using
                            End If
                        Case FileSystemType.SFTP
                            Dim Client_ As SftpClient = Client
                            ' FindItem is used here only so missing folders on the target path get
                            ' created. The upload itself goes to TargetPath directly.
                            Dim Item As WebItem = FindItem(FileSystemType.SFTP, Client_, TargetPath, True, True, JobID)
                            If Not Item Is Nothing Then
                                Using FileStream As New FileStream(SourcePath, FileMode.Open)
                                    ' The True argument lets UploadFile replace an existing remote
                                    ' file.
                                    Client_.UploadFile(FileStream, TargetPath, True)
                                End Using
                            End If
                    End Select
                Case FileSystemType.Dropbox
                    Select Case TargetType
                        Case FileSystemType.Local
                            Try
                                ' The whole download is read into a byte array before anything is
                                ' written, so memory use grows with file size.
                                Dim Task As Task(Of Stone.IDownloadResponse(Of Files.FileMetadata)) = CType(Client, DropboxClient).Files.DownloadAsync(SourcePath)
                                Task.Wait()
                                Dim Task2 As Task(Of Byte()) = Task.Result.GetContentAsByteArrayAsync()
                                Task2.Wait()
                                File.WriteAllBytes(TargetPath, Task2.Result)
                            Catch ex As Exception
                                Throw New ApplicationException(DropboxException & DropboxHelper.GetErrorMessage(ex))
                            End Try
                        Case FileSystemType.Dropbox
                            Try
                                ' A server-side copy; no file data passes through this machine.
                                CType(Client, DropboxClient).Files.CopyV2Async(SourcePath, TargetPath, False, False, False).Wait()
                            Catch ex As Exception
                                Throw New ApplicationException(DropboxException & DropboxHelper.GetErrorMessage(ex))
                            End Try
                        Case Else
                            Throw New NotSupportedException("Copying from Dropbox to Box, Google Drive, SFTP is not supported.")
                    End Select
                Case FileSystemType.Box
                    Select Case TargetType
                        Case FileSystemType.Local
                            Dim File As WebItem
                            Dim Client_ As BoxClient = Client
                            ' Box needs an Id to download, so the path is resolved unless the
                            ' caller already supplied the listed item.
                            If SourceItem Is Nothing Then
                                File = FindItem(FileSystemType.Box, Client_, SourcePath, False, True, JobID)
                            Else
                                File = SourceItem
                            End If
                            If Not File Is Nothing Then
                                If File.Type = WebItem.WebItemType.File Then
                                    ' The response stream is buffered fully through
                                    ' GetStreamAsByteArray and then written, replacing any
                                    ' existing local file.
                                    Dim Task As Task(Of Stream) = Client_.FilesManager.DownloadStreamAsync(File.Id)
                                    Task.Wait()
                                    System.IO.File.WriteAllBytes(TargetPath, GetStreamAsByteArray(Task.Result))
                                Else
                                    Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, SourcePath), SourcePath)
                                End If
                            Else
                                Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, SourcePath), SourcePath)
                            End If
                        Case FileSystemType.Box
                            Dim Client_ As BoxClient = Client
                            Dim NewFileName As String = PathGetFileName(TargetType, TargetPath)
                            Dim File As WebItem
                            If SourceItem Is Nothing Then
                                File = FindItem(FileSystemType.Box, Client_, SourcePath, False, True, JobID)
                            Else
                                File = SourceItem
                            End If
                            ' The target is looked up with files excluded and creation on, so
                            ' FindItemBox stops at the folder that holds the new name. It creates
                            ' missing folders along the way but not the file name itself. For
                            ' example, "/Out/a.txt" resolves to Out.
                            Dim Folder As WebItem = FindItem(FileSystemType.Box, Client_, TargetPath, True, False, JobID)
                            If Not File Is Nothing Then
                                If File.Type = WebItem.WebItemType.File Then
                                    If Not Folder Is Nothing Then
                                        If Folder.Type = WebItem.WebItemType.Folder Then
                                            Dim Parent As New Box.V2.Models.BoxRequestEntity
                                            Parent.Id = Folder.Id
                                            ' Box copies by Id into the target folder's Id under
                                            ' NewFileName, so the copy can be renamed.
                                            Dim request As New Box.V2.Models.BoxFileRequest() With {.Id = File.Id, .Name = NewFileName, .Parent = Parent}
                                            Client_.FilesManager.CopyAsync(request).Wait()
                                        Else
                                            Throw New DirectoryNotFoundException(String.Format(My.Resources.General.DirectoryNotFound, TargetPath))
                                        End If
                                    Else
                                        Throw New DirectoryNotFoundException(String.Format(My.Resources.General.DirectoryNotFound, TargetPath))
                                    End If
                                Else
                                    Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, SourcePath), SourcePath)
                                End If
                            Else
                                Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, SourcePath), SourcePath)
                            End If
                        Case Else
                            Throw New NotSupportedException("Copying from Box to Dropbox, Google Drive, SFTP is not supported.")
                    End Select
                Case FileSystemType.GoogleDrive
                    Select Case TargetType
                        Case FileSystemType.Local
                            Dim Client_ As DriveService = Client
                            Dim File As WebItem
                            If SourceItem Is Nothing Then
                                File = FindItem(FileSystemType.GoogleDrive, Client_, SourcePath, False, True, JobID)
                            Else
                                File = SourceItem
                            End If
                            If Not File Is Nothing Then
                                If File.Type = WebItem.WebItemType.File Then
                                    ' Fetches the file's metadata to learn its download or export
                                    ' links.
                                    Dim DriveFile As Google.Apis.Drive.v2.Data.File = Client_.Files.Get(File.Id).Execute
                                    Dim Url As String = ""
                                    ' Files without a direct DownloadUrl are exported instead, and
                                    ' the export format follows the source path's extension:
                                    ' ".xlsx" picks the spreadsheet export and ".docx" the
                                    ' document export.
                                    If DriveFile.DownloadUrl Is Nothing Then
                                        Select Case PathGetExtension(FileSystemType.GoogleDrive, SourcePath)
                                            Case ".xlsx"
                                                Url = DriveFile.ExportLinks("application/vnd.openxmlformats-officedocument.spreadsheetml.sheet")
                                            Case ".docx"
                                                Url = DriveFile.ExportLinks("application/vnd.openxmlformats-officedocument.wordprocessingml.document")
                                        End Select
                                    Else
                                        Url = DriveFile.DownloadUrl
                                    End If
                                    ' The service's own HttpClient is used because the credential
                                    ' initializer sets it up to authorise requests to Drive.
                                    Dim Task As Task(Of Stream) = Client_.HttpClient.GetStreamAsync(Url)
                                    Task.Wait()
                                    System.IO.File.WriteAllBytes(TargetPath, GetStreamAsByteArray(Task.Result))
                                Else
                                    Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, SourcePath), SourcePath)
                                End If
                            Else
                                Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, SourcePath), SourcePath)
                            End If

                        Case FileSystemType.GoogleDrive
                            Dim Client_ As DriveService = Client
                            Dim NewFileName As String = PathGetFileName(TargetType, TargetPath)
                            Dim File As WebItem
                            If SourceItem Is Nothing Then
                                File = FindItem(FileSystemType.GoogleDrive, Client_, SourcePath, False, True, JobID)
                            Else
                                File = SourceItem
                            End If
                            ' The target path is looked up as a folder with creation on, and the
                            ' copy is placed under the folder that comes back.
                            Dim Folder As WebItem = FindItem(FileSystemType.GoogleDrive, Client_, TargetPath, True, False, JobID)
                            If Not File Is Nothing Then
                                If File.Type = WebItem.WebItemType.File Then
                                    If Not Folder Is Nothing Then
                                        If Folder.Type = WebItem.WebItemType.Folder Then
                                            Dim Parent As New Google.Apis.Drive.v2.Data.ParentReference
                                            Parent.Id = Folder.Id
                                            Dim TargetFile As New Google.Apis.Drive.v2.Data.File() With {.Title = NewFileName, .Parents = New List(Of Google.Apis.Drive.v2.Data.ParentReference) From {Parent}}
                                            ' Drive copies on the server, setting the new title
                                            ' and parent in the same request.
                                            Client_.Files.Copy(TargetFile, File.Id).Execute()
                                        Else
                                            Throw New DirectoryNotFoundException(String.Format(My.Resources.General.DirectoryNotFound, TargetPath))
                                        End If
                                    Else
                                        Throw New DirectoryNotFoundException(String.Format(My.Resources.General.DirectoryNotFound, TargetPath))
                                    End If
                                Else
                                    Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, SourcePath), SourcePath)
                                End If
                            Else
                                Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, SourcePath), SourcePath)
                            End If
                        Case Else
                            Throw New NotSupportedException("Copying from Google Drive to Dropbox, Box, SFTP is not supported.")
                    End Select
                Case FileSystemType.SFTP
                    Select Case TargetType
                        Case FileSystemType.Local
                            Dim Client_ As SftpClient = Client
                            Dim File As WebItem
                            If SourceItem Is Nothing Then
                                File = FindItem(FileSystemType.SFTP, Client_, SourcePath, False, True, JobID)
                            Else
                                File = SourceItem
                            End If
                            If Not File Is Nothing Then
                                If File.Type = WebItem.WebItemType.File Then
                                    ' Downloads by SourcePath rather than by the item's Id; the
                                    ' lookup above only confirms a file is there.
                                    Using FileStream As FileStream = System.IO.File.OpenWrite(TargetPath)
                                        Client_.DownloadFile(SourcePath, FileStream)
                                    End Using
                                Else
                                    Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, SourcePath), SourcePath)
                                End If
                            Else
                                Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, SourcePath), SourcePath)
                            End If
                        Case FileSystemType.SFTP
                            Dim Client_ As SftpClient = Client
                            Dim File As WebItem
                            If SourceItem Is Nothing Then
                                File = FindItem(FileSystemType.SFTP, Client_, SourcePath, False, True, JobID)
                            Else
                                File = SourceItem
                            End If
                            If Not File Is Nothing Then
                                If File.Type = WebItem.WebItemType.File Then
                                    ' Copies one SFTP path to another by downloading to a local
                                    ' temp file and uploading it again.
                                    Dim TempPath As String = Path.GetTempFileName()
                                    Using FileStream As FileStream = System.IO.File.OpenWrite(TempPath)
                                        Client_.DownloadFile(SourcePath, FileStream)
                                    End Using
                                    ' The write stream is closed before the temp file is reopened
                                    ' for reading, so the upload sees the complete download.
                                    Using FileStream As New FileStream(TempPath, FileMode.Open)
                                        Client_.UploadFile(FileStream, TargetPath, True)
                                    End Using
                                    ' The temp file is removed once the upload has finished.
                                    System.IO.File.Delete(TempPath)
                                Else
                                    Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, SourcePath), SourcePath)
                                End If
                            Else
                                Throw New FileNotFoundException(String.Format(My.Resources.General.FileNotFound, SourcePath), SourcePath)
                            End If
                        Case Else
                            Throw New NotSupportedException("Copying from SFTP to Dropbox, Box, Google Drive is not supported.")
                    End Select
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Uses a native move on the local disk and within Dropbox. For the other supported pairs it
    ''' copies, then deletes the source, so a failed copy leaves the source in place. Unsupported
    ''' pairs throw NotSupportedException.
    ''' </summary>
    Public Shared Sub FileMove(SourceType As FileSystemType, SourcePath As String, TargetType As FileSystemType, TargetPath As String, SupressFileNotFound As Boolean, JobID As Guid, MimeType As String, Client As Object)
        If SourceType = TargetType And SourcePath = TargetPath Then
            'do nothing
        Else
            ' Unlike FileCopy there is no SourceItem parameter, so the source is always checked.
            ' FileCopy checks it again on the copy-then-delete paths.
            If Not FileExists(SourceType, SourcePath, JobID, Client) Then
                If SupressFileNotFound Then
                    LogHelper.Log(String.Format(My.Resources.General.FileNotFound, SourcePath), Title, JobID, TraceEventType.Information)
                    Return
                Else
                    Throw New System.IO.FileNotFoundException(String.Format(My.Resources.General.FileNotFound, SourcePath), SourcePath)
                End If
            End If

            LogHelper.Log("Moving " & SourceType.ToString & " " & SourcePath & " to " & TargetType.ToString & " " & TargetPath, Title, JobID, TraceEventType.Information)

            Select Case SourceType
                Case FileSystemType.Local
                    Select Case TargetType
                        Case FileSystemType.Local
                            If Not Directory.Exists(Path.GetDirectoryName(TargetPath)) Then
                                Directory.CreateDirectory(Path.GetDirectoryName(TargetPath))
                            End If
                            ' File.Move throws when the target exists, so an existing target is
                            ' deleted first, which makes the move overwrite it.
                            If (File.Exists(TargetPath)) Then
                                File.Delete(TargetPath)
                            End If
                            File.Move(SourcePath, TargetPath)
                        Case Else
                            ' Local to any remote type copies, then deletes the local file with
                            ' File.Delete. FileCopy throws for remote types it cannot handle, and
                            ' the delete is then skipped.
                            FileCopy(SourceType, SourcePath, TargetType, TargetPath, SupressFileNotFound, JobID, MimeType, Client)
                            File.Delete(SourcePath)
                    End Select
                Case FileSystemType.Dropbox
                    Select Case TargetType
                        Case FileSystemType.Local
                            ' Dropbox to Local downloads, then deletes the Dropbox original
                            ' through FileDelete.
                            FileCopy(SourceType, SourcePath, TargetType, TargetPath, SupressFileNotFound, JobID, MimeType, Client)
                            FileDelete(SourceType, SourcePath, JobID, Client)
                        Case FileSystemType.Dropbox
                            Try
                                ' A server-side move; the autorename and ownership flags are all
                                ' off.
                                CType(Client, DropboxClient).Files.MoveV2Async(SourcePath, TargetPath, False, False, False).Wait()
                            Catch ex As Exception
                                Throw New ApplicationException(DropboxException & DropboxHelper.GetErrorMessage(ex))
                            End Try
                        Case Else
                            Throw New NotSupportedException("Moving from Dropbox to Box, Google Drive, SFTP is not supported.")
                    End Select
                Case FileSystemType.Box
                    Select Case TargetType
                        ' Box, Google Drive and SFTP move to Local or within the same service by
                        ' copy then FileDelete.
                        Case FileSystemType.Local, FileSystemType.Box
                            FileCopy(SourceType, SourcePath, TargetType, TargetPath, SupressFileNotFound, JobID, MimeType, Client)
                            FileDelete(SourceType, SourcePath, JobID, Client)
                        Case Else
                            Throw New NotSupportedException("Moving from Box to Dropbox, Google Drive, SFTP is not supported.")
                    End Select
                Case FileSystemType.GoogleDrive
                    Select Case TargetType
                        Case FileSystemType.Local, FileSystemType.GoogleDrive
                            FileCopy(SourceType, SourcePath, TargetType, TargetPath, SupressFileNotFound, JobID, MimeType, Client)
                            FileDelete(SourceType, SourcePath, JobID, Client)
                        Case Else
                            Throw New NotSupportedException("Moving from Google Drive to Dropbox, Box, SFTP is not supported.")
                    End Select
                Case FileSystemType.SFTP
                    Select Case TargetType
                        Case FileSystemType.Local, FileSystemType.SFTP
                            FileCopy(SourceType, SourcePath, TargetType, TargetPath, SupressFileNotFound, JobID, MimeType, Client)
                            FileDelete(SourceType, SourcePath, JobID, Client)
                        Case Else
                            Throw New NotSupportedException("Moving from SFTP to Dropbox, Box, Google Drive is not supported.")
                    End Select
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Each deletion is tried on its own, so one locked or missing temp file is logged and does not
    ''' stop the others.
    ''' </summary>
    Public Shared Sub ClearTempFiles(Files As List(Of TempFileInfo))
        For Each File As TempFileInfo In Files
            Try
                System.IO.File.Delete(File.TempPath)
            Catch ex As Exception
                LogHelper.Log(ex, "ClearTempFiles")
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Copies one file or a folder's matching files into temp files and returns one TempFileInfo
    ''' per copy, recording the file name, the source path and the temp path. ClearTempFiles removes
    ''' them. MaxReadCount of 0 or less means no limit; otherwise the loop stops after that many
    ''' files.
    ''' </summary>
    Public Shared Function FileCopyToTemp(Type As FileSystemType, stPath As String, Extension As String, JobID As Guid, Client As Object, Optional SortByName As Boolean = False, Optional MaxReadCount As Integer = 0) As List(Of TempFileInfo)
        Dim Files As New List(Of TempFileInfo)
        Dim Count As Integer = 0

        Select Case Type
            Case FileSystemType.Local
                ' A path without an extension is taken as a directory. If no such directory
                ' exists, it is copied as a single file with no recorded name.
                If Not Path.HasExtension(stPath) Then
                    If Directory.Exists(stPath) Then
                        Dim DirInfo As New System.IO.DirectoryInfo(stPath)
                        ' Files are ordered ascending, by full name when SortByName is set and by
                        ' last write time otherwise.
                        Dim Compare = Function(fi As FileInfo)
                                          If SortByName Then
                                              Return fi.FullName
                                          Else
                                              Return fi.LastWriteTime
                                          End If
                                      End Function

                        For Each File As FileInfo In DirInfo.GetFiles().OrderBy(Compare)
                            ' The match is an exact string comparison with FileInfo.Extension, so
                            ' Extension must include the dot and the same case. For example,
                            ' ".csv" matches "a.csv" but not "a.CSV".
                            If File.Extension = Extension Then
                                ' GetTempFileName creates an empty file, which the overwrite in
                                ' the Local-to-Local copy then replaces.
                                Dim tempPath As String = Path.GetTempFileName()
                                FileCopy(FileSystemType.Local, File.FullName, FileSystemType.Local, tempPath, True, JobID, "", Client)
                                Files.Add(New TempFileInfo(File.Name, File.FullName, tempPath))

                                Count += 1
                                ' With MaxReadCount = 2 and five matching files, Count reaches 2
                                ' after the second copy and the loop ends.
                                If MaxReadCount > 0 And Count >= MaxReadCount Then Exit For
                            End If
                        Next
                    Else
                        Dim tempPath As String = Path.GetTempFileName()
                        FileCopy(FileSystemType.Local, stPath, FileSystemType.Local, tempPath, True, JobID, "", Client)
                        Files.Add(New TempFileInfo("", stPath, tempPath))
                    End If
                Else
                    Dim tempPath As String = Path.GetTempFileName()
                    Dim FileName As String = Path.GetFileName(stPath)
                    FileCopy(FileSystemType.Local, stPath, FileSystemType.Local, tempPath, True, JobID, "", Client)
                    Files.Add(New TempFileInfo(FileName, stPath, tempPath))
                End If

            Case FileSystemType.Dropbox, FileSystemType.Box, FileSystemType.GoogleDrive, FileSystemType.SFTP
                If Not PathHasExtension(Type, stPath) Then
                    ' A remote path without an extension is resolved as a folder, and only the
                    ' Files collection on the returned WebFolder is scanned. A result that is not
                    ' a folder yields an empty list.
                    Dim Folder As WebItem = FindItem(Type, Client, stPath, False, True, JobID)
                    If Not Folder Is Nothing AndAlso Folder.Type = WebItem.WebItemType.Folder Then
                        Dim WebFolder As WebFolder = Folder
                        For Each file As WebFile In WebFolder.Files
                            If file.Extension = Extension Then
                                Dim tempPath As String = Path.GetTempFileName()
                                ' Each listed file is passed as SourceItem so FileCopy skips its
                                ' own existence check and source lookup.
                                FileCopy(Type, stPath, FileSystemType.Local, tempPath, True, JobID, "", Client, file)
                                Files.Add(New TempFileInfo(file.Name, stPath, tempPath))

                                Count += 1
                                If MaxReadCount > 0 And Count >= MaxReadCount Then Exit For
                            End If
                        Next
                    End If
                Else
                    ' A remote path with an extension is copied as a single file, named by its
                    ' last segment.
                    Dim tempPath As String = Path.GetTempFileName()
                    Dim FileName As String = PathGetFileName(Type, stPath)
                    FileCopy(Type, stPath, FileSystemType.Local, tempPath, True, JobID, "", Client)
                    Files.Add(New TempFileInfo(FileName, stPath, tempPath))
                End If
        End Select

        Return Files
    End Function

    ''' <summary>
    ''' A missing file is not an error for any type. Local checks existence first, Dropbox ignores
    ''' its not-found error, and Box, Google Drive and SFTP delete only when FindItem returns a
    ''' file.
    ''' </summary>
    Public Shared Sub FileDelete(Type As FileSystemType, FilePath As String, JobID As Guid, Client As Object)
        LogHelper.Log("Deleting " & Type.ToString & " " & FilePath, Title, JobID, TraceEventType.Information)

        Select Case Type
            Case FileSystemType.Local
                If File.Exists(FilePath) Then File.Delete(FilePath)
            Case FileSystemType.Dropbox
                Try
                    CType(Client, DropboxClient).Files.DeleteV2Async(FilePath).Wait()
                Catch ex As Exception
                    ' Only a not-found error is swallowed; every other Dropbox error is rewrapped
                    ' and thrown.
                    If Not DropboxHelper.CheckIsNotFound(ex) Then
                        Throw New ApplicationException(DropboxException & DropboxHelper.GetErrorMessage(ex))
                    End If
                End Try
            Case FileSystemType.Box
                Dim Client_ As BoxClient = Client
                Dim File As WebItem = FindItem(FileSystemType.Box, Client_, FilePath, False, True, JobID)
                If Not File Is Nothing AndAlso File.Type = WebItem.WebItemType.File Then
                    Client_.FilesManager.DeleteAsync(File.Id).Wait()
                End If
            Case FileSystemType.GoogleDrive
                Dim Client_ As DriveService = Client
                Dim File As WebItem = FindItem(FileSystemType.GoogleDrive, Client_, FilePath, False, True, JobID)
                If Not File Is Nothing AndAlso File.Type = WebItem.WebItemType.File Then
                    ' Google Drive items are moved to the trash rather than deleted permanently.
                    Client_.Files.Trash(File.Id).Execute()
                End If
            Case FileSystemType.SFTP
                Dim Client_ As SftpClient = Client
                Dim File As WebItem = FindItem(FileSystemType.SFTP, Client_, FilePath, False, True, JobID)
                If Not File Is Nothing AndAlso File.Type = WebItem.WebItemType.File Then
                    ' SFTP item Ids are full remote paths taken from the listing, so the Id serves
                    ' as the path to delete.
                    Client_.DeleteFile(File.Id)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Local paths use IO.Path.Combine. Remote paths are joined with exactly one '/': "/a/" and
    ''' "/b" give "/a/b". A Path2 that is empty or only slashes returns Path1 unchanged.
    ''' </summary>
    Public Shared Function PathCombine(Type As FileSystemType, Path1 As String, Path2 As String) As String
        Dim Sep As String = ""
        Select Case Type
            Case FileSystemType.Local
                Return IO.Path.Combine(Path1, Path2)
            Case FileSystemType.Dropbox, FileSystemType.Box, FileSystemType.GoogleDrive, FileSystemType.SFTP
                Sep = "/"
                If Not Path2.Trim(Sep) = "" Then
                    Return Path1.TrimEnd(Sep) & Sep & Path2.TrimStart(Sep)
                Else
                    Return Path1
                End If
            Case Else
                ' Any other type is joined by plain concatenation with no separator.
                Return Path1 & Path2
        End Select
    End Function

    ''' <summary>
    ''' Returns Path unchanged when both types are the same, and between two remote types, since
    ''' those already share the slash form. A conversion error is logged and whatever Path held at
    ''' that point is returned.
    ''' </summary>
    Public Shared Function PathConvert(FromType As FileSystemType, ToType As FileSystemType, Path As String, IncludeRoot As Boolean, JobID As Guid) As String
        If FromType = ToType Then
            Return Path
        End If
        Try
            Select Case FromType
                Case FileSystemType.Local
                    ' Local to remote strips the drive root, swaps separators and adds a leading
                    ' slash: "C:\Data\x.txt" loses "C:\" (3 characters) and becomes "/Data/x.txt".
                    Path = Path.Substring(IO.Path.GetPathRoot(Path).Length)
                    Path = Path.Replace("\", "/")
                    Path = "/" & Path
                Case Else
                    Select Case ToType
                        Case FileSystemType.Local
                            Path = Path.Replace("/", "\")
                            ' Remote to local swaps '/' for '\'; IncludeRoot then prefixes the
                            ' fixed drive "C:", so "/Data/x.txt" becomes "C:\Data\x.txt".
                            If IncludeRoot Then
                                Path = "C:" & Path
                            End If
                    End Select
            End Select
        Catch ex As Exception
            LogHelper.Log(ex, "PathConvert", JobID)
        End Try
        Return Path
    End Function

    ''' <summary>
    ''' Returns the folder part of a path. A remote path without an extension is taken to be a
    ''' folder already and comes back whole.
    ''' </summary>
    Public Shared Function PathGetDirectoryName(Type As FileSystemType, stPath As String) As String
        Dim retVal As String
        Select Case Type
            Case FileSystemType.Local
                retVal = IO.Path.GetDirectoryName(stPath)
            Case FileSystemType.Dropbox, FileSystemType.Box, FileSystemType.GoogleDrive, FileSystemType.SFTP
                ' With an extension the path is cut at the last '/': "/a/b.txt" gives "/a". For
                ' "/b.txt" the slash is at index 0, so the result is "".
                If PathHasExtension(Type, stPath) Then
                    If stPath.LastIndexOf("/") > 0 Then
                        retVal = stPath.Substring(0, stPath.LastIndexOf("/"))
                    Else
                        retVal = ""
                    End If
                Else
                    retVal = stPath
                End If
        End Select
        Return retVal
    End Function

    ''' <summary>
    ''' Type is not used; System.IO.Path handles both the '\' and the '/' form.
    ''' </summary>
    Public Shared Function PathGetFileName(Type As FileSystemType, stPath As String) As String
        Return IO.Path.GetFileName(stPath)
    End Function

    ''' <summary>
    ''' Type is not used. A folder name such as "v1.2" also counts as having an extension, which the
    ''' FindItem variants rely on when deciding whether a path names a file.
    ''' </summary>
    Public Shared Function PathHasExtension(Type As FileSystemType, stPath As String) As Boolean
        Return IO.Path.HasExtension(stPath)
    End Function

    ''' <summary>
    ''' Remote extensions are read only from a dot among the last five characters. "/a/b.docx" has
    ''' length 9 and its dot at index 4; 4 &gt; 3, so the result is ".docx". "/a/report" has no dot,
    ''' and -1 is not greater than 3, so the result is "".
    ''' </summary>
    Public Shared Function PathGetExtension(Type As FileSystemType, stPath As String) As String
        Dim retVal As String
        Select Case Type
            Case FileSystemType.Local
                retVal = System.IO.Path.GetExtension(stPath)
            Case FileSystemType.Dropbox, FileSystemType.Box, FileSystemType.GoogleDrive, FileSystemType.SFTP
                If stPath.LastIndexOf(".") > stPath.Length - 6 Then
                    retVal = stPath.Substring(stPath.LastIndexOf("."))
                Else
                    retVal = ""
                End If
        End Select
        Return retVal
    End Function

    ''' <summary>
    ''' Inserts ValueToAppend just before the extension; local paths rebuild the name through
    ''' IO.Path.
    ''' </summary>
    Public Shared Function PathAppendToFileName(Type As FileSystemType, stPath As String, ValueToAppend As String) As String
        Dim retVal As String
        Select Case Type
            Case FileSystemType.Local
                retVal = IO.Path.Combine(IO.Path.GetDirectoryName(stPath), _
                    IO.Path.GetFileNameWithoutExtension(stPath) & ValueToAppend & IO.Path.GetExtension(stPath))
            Case FileSystemType.Dropbox, FileSystemType.Box, FileSystemType.GoogleDrive, FileSystemType.SFTP
                Dim Dot As Integer = stPath.LastIndexOf(".")
                ' Mid is 1-based, so Mid(stPath, Dot + 1) starts at the dot itself. For
                ' "/x/a.txt", Dot = 4 gives "/x/a" & "_1" & ".txt", which is "/x/a_1.txt".
                retVal = Left(stPath, Dot) & ValueToAppend & Mid(stPath, Dot + 1)
        End Select
        Return retVal
    End Function

    ''' <summary>
    ''' Builds a slash path from a stack whose bottom item is the root. Nameless items such as an
    ''' unnamed root add no segment.
    ''' </summary>
    Public Shared Function PathFromItemStack(ItemStack As Stack(Of WebItem), SelectedItem As String) As String
        Dim RootPath As String = ""
        ' ElementAtOrDefault counts from the top of the stack, so walking i down from Count - 1
        ' goes from root to leaf. Pushing "", "Docs" and "Reports" gives "/Docs/Reports", and
        ' SelectedItem "x.pdf" makes it "/Docs/Reports/x.pdf".
        For i As Integer = ItemStack.Count - 1 To 0 Step -1
            If ItemStack.ElementAtOrDefault(i).Name <> "" Then
                RootPath = RootPath & "/" & ItemStack.ElementAtOrDefault(i).Name
            End If
        Next
        If SelectedItem <> "" Then
            RootPath = RootPath & "/" & SelectedItem
        End If
        Return RootPath
    End Function

    ''' <summary>
    ''' Strips BasePath when FullPath starts with it: base "/a" and full "/a/b.txt" give "/b.txt".
    ''' An empty base or a full path that does not start with it is returned unchanged.
    ''' </summary>
    Public Shared Function PathGetDetail(BasePath As String, FullPath As String) As String
        If BasePath = "" Then
            Return FullPath
        Else
            If FullPath.IndexOf(BasePath) = 0 Then
                Return FullPath.Remove(0, BasePath.Length)
            Else
                Return FullPath
            End If
        End If

    End Function

    ''' <summary>
    ''' The local disk needs no client, so Local returns Nothing unless Type2 names the remote side
    ''' of the job, whose client is then returned instead.
    ''' </summary>
    Public Shared Function GetClient(Type As FileSystemType, JobID As Guid, Optional Type2 As FileSystemType = FileSystemType.Local) As Object
        Select Case Type
            Case FileSystemType.Local
                If Type2 <> FileSystemType.Local Then
                    Return GetClient(Type2, JobID)
                End If
            Case FileSystemType.Dropbox
                Return GetClientDropbox(JobID)
            Case FileSystemType.Box
                Return GetClientBox(JobID)
            Case FileSystemType.GoogleDrive
                Return GetClientGoogle(JobID)
            Case FileSystemType.SFTP
                Return GetClientSftp(JobID)
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Releases a client made by GetClient. SFTP is disconnected and disposed, and Drive is
    ''' disposed. A Dropbox client gets no handling here.
    ''' </summary>
    Public Shared Sub DisconnectClient(ByRef Client As Object)
        If Not Client Is Nothing Then
            If Client.GetType Is GetType(SftpClient) Then
                With CType(Client, SftpClient)
                    .Disconnect()
                    .Dispose()
                End With
            ElseIf Client.GetType Is GetType(DriveService) Then
                DirectCast(Client, DriveService).Dispose()
            ElseIf Client.GetType Is GetType(BoxClient) Then
                Dim Client_ As BoxClient = Client
                ' A Box client is not disposed. If its session now holds an access token different
                ' from the stored one, both access and refresh tokens are saved so the next
                ' GetClientBox starts from the latest pair.
                If Client_.Auth.Session.AccessToken <> Vars.Inst.BoxToken_Clear Then
                    LogHelper.Log("Received new Box token.", Title, Nothing, TraceEventType.Information)
                    Vars.Inst.BoxToken_Clear = Client_.Auth.Session.AccessToken
                    Vars.Inst.BoxRefreshToken_Clear = Client_.Auth.Session.RefreshToken
                    Vars.Inst.Save()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The check reads the stored token value, while the client is built from its cleartext form.
    ''' With no stored token the auth error message is thrown.
    ''' </summary>
    Private Shared Function GetClientDropbox(JobID As Guid) As DropboxClient
        If Vars.Inst.Vals.DropBoxToken = "" Then Throw New ApplicationException(My.Resources.General.ErrorDropboxAuth)
        Return New DropboxClient(Vars.Inst.DropboxToken_Clear)
    End Function

    ''' <summary>
    ''' Builds a Box client from the stored access and refresh tokens; with no stored token it
    ''' throws the Box auth error.
    ''' </summary>
    Private Shared Function GetClientBox(JobID As Guid) As BoxClient
        If Vars.Inst.Vals.BoxToken = "" Then Throw New ApplicationException(My.Resources.General.ErrorBoxAuth)
        Dim Config As New BoxConfig("YOUR_BOX_CLIENT_ID", "YOUR_BOX_CLIENT_SECRET", New Uri("https://app.box.com/"))
        ' The session is created with a 3600-second lifetime and the "bearer" token type.
        Dim AuthSession As New OAuthSession(Vars.Inst.BoxToken_Clear, Vars.Inst.BoxRefreshToken_Clear, 3600, "bearer")
        Dim Client As New BoxClient(Config, AuthSession)
        Return Client
    End Function

    ''' <summary>
    ''' Builds a Drive client from the stored token pair; with no stored Google token it throws the
    ''' Google auth error.
    ''' </summary>
    Private Shared Function GetClientGoogle(JobID As Guid) As DriveService
        If Vars.Inst.Vals.GoogleToken = "" Then Throw New ApplicationException(My.Resources.General.ErrorGoogleAuth)
        Dim clientSecrets As New ClientSecrets() With {.ClientId = "YOUR_GOOGLE_CLIENT_ID", .ClientSecret = "YOUR_GOOGLE_CLIENT_SECRET"}
        Dim codeFlow As New Flows.GoogleAuthorizationCodeFlow(New Flows.GoogleAuthorizationCodeFlow.Initializer() With {.ClientSecrets = clientSecrets, .Scopes = {DriveService.Scope.Drive, DriveService.Scope.DriveMetadataReadonly}})

        ' The issue time and lifetime are restored with the tokens so the credential can judge
        ' expiry and use the refresh token.
        Dim token As New Responses.TokenResponse() With {.AccessToken = Vars.Inst.GoogleToken_Clear, .RefreshToken = Vars.Inst.GoogleRefreshToken_Clear, .ExpiresInSeconds = Vars.Inst.Vals.GoogleTokenExpiresInSeconds, .Issued = Vars.Inst.Vals.GoogleTokenIssued}
        Dim credential As New UserCredential(codeFlow, "user", token)
        Dim initializer As New BaseClientService.Initializer() With {.HttpClientInitializer = credential, .ApplicationName = "Sync And Save"}

        Dim Client As New DriveService(initializer)
        Return Client
    End Function

    ''' <summary>
    ''' Connects a new SFTP client with the stored host, user and password. An empty host throws the
    ''' SFTP auth error, and the caller must release the client with DisconnectClient.
    ''' </summary>
    Private Shared Function GetClientSftp(JobID As Guid) As SftpClient
        If Vars.Inst.Vals.SftpHost = "" Then Throw New ApplicationException(My.Resources.General.ErrorSftpAuth)
        Dim Client As SftpClient
        ' A stored port of 0 means no port was set, so the constructor without a port is used.
        If Vars.Inst.Vals.SftpPort = 0 Then
            Client = New SftpClient(Vars.Inst.Vals.SftpHost, Vars.Inst.Vals.SftpUsername, Vars.Inst.SftpPassword_Clear)
        Else
            Client = New SftpClient(Vars.Inst.Vals.SftpHost, Vars.Inst.Vals.SftpPort, Vars.Inst.Vals.SftpUsername, Vars.Inst.SftpPassword_Clear)
        End If
        ' Connects before returning, so every SftpClient handed out is live.
        Client.Connect()
        Return Client
    End Function

    ''' <summary>
    ''' Fills the given WebFolder in place with its children and returns it. Google calls list
    ''' folders without a title filter, and Local or any other type returns Nothing.
    ''' </summary>
    Public Shared Function GetWebFolder(Client As Object, Type As FileSystemType, Folder As WebFolder, IncludeFiles As Boolean, JobID As Guid) As WebFolder
        Select Case Type
            Case FileSystemType.Dropbox
                Return GetWebFolderDropbox(Client, Folder, IncludeFiles, JobID)
            Case FileSystemType.Box
                Return GetWebFolderBox(Client, Folder, IncludeFiles, JobID)
            Case FileSystemType.GoogleDrive
                Return GetWebFolderGoogle(Client, Folder, IncludeFiles, True, "", JobID)
            Case FileSystemType.SFTP
                Return GetWebFolderSftp(Client, Folder, IncludeFiles, JobID)
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Lists the Dropbox folder whose Id is its path. Subfolders are always added; files are added
    ''' only when IncludeFiles is set.
    ''' </summary>
    Private Shared Function GetWebFolderDropbox(Client As DropboxClient, Folder As WebFolder, IncludeFiles As Boolean, JobID As Guid) As WebFolder
        Try
            Dim Task = Client.Files.ListFolderAsync(Folder.Id)
            Task.Wait()
            If Not Task.Result Is Nothing Then
                Dim Items As List(Of Metadata) = Task.Result.Entries
                For Each Item As Metadata In Items
                    If Item.IsFolder Then
                        ' Child Ids are lower-cased Dropbox paths, so they can be listed again
                        ' directly by Id.
                        Folder.AddFolder(New WebFolder(Item.PathLower, Item.Name))
                    Else
                        If IncludeFiles Then
                            Folder.AddFile(New WebFile(Item.PathLower, Item.Name))
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ' The failing folder Id is logged before the original exception is rethrown.
            LogHelper.Log(Folder.Id, "GetWebFolderDropbox", JobID)
            Throw
        End Try
        Return Folder
    End Function

    ''' <summary>
    ''' Builds a Drive v2 search query for the folder's children. Title, when given, narrows the
    ''' listing to entries with that exact title.
    ''' </summary>
    Private Shared Function GetWebFolderGoogle(Client As DriveService, Folder As WebFolder, IncludeFiles As Boolean, OnLastFolder As Boolean, Title As String, JobID As Guid) As WebFolder
        Dim Request As Google.Apis.Drive.v2.FilesResource.ListRequest = Client.Files.List()
        ' Trashed items are always excluded. An Id of "" or "root" selects the root folder, giving
        ' "trashed=false and 'root' in parents".
        Dim strQuery As String = "trashed=false"
        If Folder.Id = "" Then
            strQuery = strQuery & " and 'root' in parents"
        Else
            strQuery = strQuery & " and '" & Folder.Id & "' in parents"
        End If
        If Title <> "" Then
            ' Backslashes and quotes are escaped for the query string, so the title "it's" becomes
            ' title='it\'s'.
            strQuery = strQuery & " and title='" & Title.Replace("\", "\\").Replace("'", "\'") & "'"
        End If
        If OnLastFolder Then
            If IncludeFiles = False Then
                strQuery = strQuery & " and mimeType='application/vnd.google-apps.folder'"
            End If
        Else
            If IncludeFiles = False Then
                strQuery = strQuery & " and mimeType='application/vnd.google-apps.folder'"
            End If
        End If

        ' Results arrive in pages; each page's NextPageToken is fed back into the request, and
        ' every page's items are added to the same folder.
        Request.Q = strQuery
        Dim googleItems As Google.Apis.Drive.v2.Data.FileList
        Do
            Try
                googleItems = Request.Execute()
                For Each Item As Google.Apis.Drive.v2.Data.File In googleItems.Items
                    If Item.MimeType = "application/vnd.google-apps.folder" Then
                        Folder.AddFolder(New WebFolder(Item.Id, Item.Title))
                    Else
                        If IncludeFiles Then Folder.AddFile(New WebFile(Item.Id, Item.Title))
                    End If
                Next
            Catch ex As Exception
                LogHelper.Log("ListRequest.Q = " & strQuery, "GetWebFolderGoogle", JobID, TraceEventType.Error)
                Throw
            End Try
            Request.PageToken = googleItems.NextPageToken

        Loop While googleItems.NextLink <> ""
        Return Folder
    End Function

    ''' <summary>
    ''' Lists a Box folder by Id, adding subfolders always and files only when IncludeFiles is set.
    ''' </summary>
    Private Shared Function GetWebFolderBox(Client As BoxClient, Folder As WebFolder, IncludeFiles As Boolean, JobID As Guid) As WebFolder
        ' An empty Id is replaced by "0", the Id of the Box root folder.
        If Folder.Id = "" Then
            Folder.Id = "0"
        End If

        Dim BoxFields As New List(Of String) From {"name", "parent", "item_collection"}
        Dim offset As Integer = 0, limit As Integer = 100
        ' Pages of 100 are requested until a page comes back short. 250 items take pages of 100,
        ' 100 and 50. 200 items take 100, 100 and an empty third page.
        Do While limit >= 100
            Try
                Dim Task = Client.FoldersManager.GetFolderItemsAsync(Folder.Id, 100, offset, BoxFields)
                Task.Wait()
                limit = Task.Result.Entries.Count
                offset += limit
                For Each Item In Task.Result.Entries
                    ' An unnamed folder, such as the root, takes its name from the parent recorded
                    ' on its first child, so an empty folder stays unnamed.
                    If Folder.Name = "" Then
                        If Not Item.Parent Is Nothing Then
                            Folder.Name = Item.Parent.Name
                        End If
                    End If
                    ' Any entry whose type is not "file" is added as a folder.
                    If Item.Type = "file" Then
                        If IncludeFiles Then Folder.AddFile(New WebFile(Item.Id, Item.Name))
                    Else
                        Folder.AddFolder(New WebFolder(Item.Id, Item.Name))
                    End If
                Next
            Catch ex As Exception
                LogHelper.Log("Folder id: " & Folder.Id, "GetWebFolderBox", JobID)
                Throw
            End Try
        Loop
        Return Folder
    End Function

    ''' <summary>
    ''' Lists an SFTP directory by path, with "/" standing in for an empty Id. Children get their
    ''' full remote paths as Ids.
    ''' </summary>
    Private Shared Function GetWebFolderSftp(Client As SftpClient, Folder As WebFolder, IncludeFiles As Boolean, JobID As Guid) As WebFolder
        If Folder.Id = "" Then
            Folder.Id = "/"
        End If

        Try
            For Each Item As Renci.SshNet.Sftp.SftpFile In Client.ListDirectory(Folder.Id)
                If Item.IsDirectory Then
                    ' The "." and ".." entries are skipped so the tree walk never loops back on
                    ' itself.
                    If Item.Name <> "." And Item.Name <> ".." Then
                        Folder.AddFolder(New WebFolder(Item.FullName, Item.Name))
                    End If
                Else
                    ' Symbolic links that are not directories are left out of the file list.
                    If IncludeFiles AndAlso Not Item.IsSymbolicLink Then
                        Folder.AddFile(New WebFile(Item.FullName, Item.Name))
                    End If
                End If
            Next
        Catch ex As Exception
            LogHelper.Log("Folder: " & Folder.Id, "GetWebFolderSftp", JobID)
            Throw
        End Try
        Return Folder
    End Function

    ''' <summary>
    ''' Resolves a slash path into the chain of items from the root down: the listed root first,
    ''' then each listed folder, and a matching file at the end. The walk stops at the first segment
    ''' it cannot match, so the top of the stack is the deepest item found.
    ''' </summary>
    Public Shared Function GetItemStack(Client As Object, Type As FileSystemType, Path As String, IncludeFiles As Boolean, JobID As Guid) As Stack(Of WebItem)
        Dim ItemStack As New Stack(Of WebItem)
        Dim PathParts As String() = Path.Split(New String() {"/"}, StringSplitOptions.RemoveEmptyEntries)
        Dim WebFolder As WebFolder = GetWebFolder(Client, Type, New WebFolder("", ""), IncludeFiles, JobID)
        ItemStack.Push(WebFolder)
        For i As Integer = 0 To PathParts.Count - 1
            Dim PathPart As String = PathParts(i)
            ' A first segment equal to the root's own name is skipped, so a path may start with
            ' the root name or leave it out.
            If Not (i = 0 And WebFolder.Name = PathPart) Then

                Dim Found As Boolean = False
                ' Files are matched only for the last segment; a file name in the middle of a path
                ' is never followed.
                If i = PathParts.Count - 1 Then
                    For ii As Integer = 0 To WebFolder.Files.Count - 1
                        If WebFolder.Files(ii).Name = PathPart Then

                            ItemStack.Push(WebFolder.Files(ii))
                            Found = True
                            Exit For

                        End If
                    Next
                End If

                If Not Found Then
                    For ii As Integer = 0 To WebFolder.Folders.Count - 1
                        If WebFolder.Folders(ii).Name = PathPart Then

                            ' A matched folder is listed before it is pushed, so the next segment
                            ' can be matched against its children.
                            WebFolder = GetWebFolder(Client, Type, WebFolder.Folders(ii), IncludeFiles, JobID)

                            ItemStack.Push(WebFolder)

                            Found = True
                            Exit For

                        End If
                    Next
                End If

                If Not Found Then
                    Exit For
                End If

            End If
        Next
        Return ItemStack

    End Function

    ''' <summary>
    ''' Lists Folder, pushes it onto the caller's stack and returns that same stack.
    ''' </summary>
    Public Shared Function AddFolderToItemStack(Client As Object, Type As FileSystemType, Folder As WebFolder, IncludeFiles As Boolean, ItemStack As Stack(Of WebItem), JobID As Guid) As Stack(Of WebItem)
        ItemStack.Push(GetWebFolder(Client, Type, Folder, IncludeFiles, JobID))
        Return ItemStack
    End Function


    ''' <summary>
    ''' Resolves a path with a plain lookup first. Only when that returns Nothing and creation is
    ''' wanted does it take the service's named lock and look up again with creation on. Under the
    ''' lock, a folder another run created between the two calls is found rather than created twice.
    ''' The lock's timeout argument is CloudTimeoutSeconds × 1000.
    ''' </summary>
    Public Shared Function FindItem(Type As FileSystemType, Client As Object, Path As String, CreateDirectory As Boolean, IncludeFiles As Boolean, JobID As Guid) As WebItem
        Select Case Type
            Case FileSystemType.Local
                Dim Item As WebItem = FindItemLocal(Path, False, IncludeFiles, JobID)
                If Item Is Nothing And CreateDirectory Then
                    If Vars.Inst.Debug Then
                        LogHelper.Log("Finding (create) " & Path, "Local", JobID, TraceEventType.Information)
                    End If
                    Using SystemLock As New dalreVex.Sync.Utilities.SystemLock("Global\SyncAndSave_LocalDrive", My.Settings.CloudTimeoutSeconds * 1000)
                        Item = FindItemLocal(Path, True, IncludeFiles, JobID)
                    End Using
                End If
                Return Item
            Case FileSystemType.Dropbox
                Dim Item As WebItem = FindItemDropbox(Client, Path, False, IncludeFiles, JobID)
                If Item Is Nothing And CreateDirectory Then
                    If Vars.Inst.Debug Then
                        LogHelper.Log("Finding (create) " & Path, "Dropbox", JobID, TraceEventType.Information)
                    End If
                    Using SystemLock As New dalreVex.Sync.Utilities.SystemLock("Global\SyncAndSave_Dropbox", My.Settings.CloudTimeoutSeconds * 1000)
                        Item = FindItemDropbox(Client, Path, True, IncludeFiles, JobID)
                    End Using
                End If
                Return Item
            Case FileSystemType.Box
                ' Box holds its lock on every call, including plain lookups, and does its lookup
                ' and creation in one pass.
                If Vars.Inst.Debug Then
                    LogHelper.Log("Finding (create = " & CreateDirectory.ToString & ") " & Path, "Box", JobID, TraceEventType.Information)
                End If
                Using SystemLock As New dalreVex.Sync.Utilities.SystemLock("Global\SyncAndSave_Box", My.Settings.CloudTimeoutSeconds * 1000)
                    Return FindItemBox(Client, Path, CreateDirectory, IncludeFiles, JobID)
                End Using
            Case FileSystemType.GoogleDrive
                Dim Item As WebItem = FindItemGoogle(Client, Path, False, IncludeFiles, JobID)
                If Item Is Nothing And CreateDirectory Then
                    If Vars.Inst.Debug Then LogHelper.Log("Finding (create) " & Path, "Google", JobID, TraceEventType.Information)
                    Using SystemLock As New dalreVex.Sync.Utilities.SystemLock("Global\SyncAndSave_GoogleDrive", My.Settings.CloudTimeoutSeconds * 1000)
                        Item = FindItemGoogle(Client, Path, True, IncludeFiles, JobID)
                    End Using
                End If
                Return Item
            Case FileSystemType.SFTP
                Dim Item As WebItem = FindItemSftp(Client, Path, False, IncludeFiles, JobID)
                If Item Is Nothing And CreateDirectory Then
                    If Vars.Inst.Debug Then LogHelper.Log("Finding (create) " & Path, "SFTP", JobID, TraceEventType.Information)
                    Using SystemLock As New dalreVex.Sync.Utilities.SystemLock("Global\SyncAndSave_Sftp", My.Settings.CloudTimeoutSeconds * 1000)
                        Item = FindItemSftp(Client, Path, True, IncludeFiles, JobID)
                    End Using
                End If
                Return Item
        End Select
        ' A type with no Case returns Nothing.
        Return Nothing
    End Function

    ''' <summary>
    ''' Resolves a local path to a WebFile or WebFolder and can create the folder part.
    ''' </summary>
    Public Shared Function FindItemLocal(Path As String, CreateDirectory As Boolean, IncludeFiles As Boolean, JobID As Guid) As WebItem

        ' A path with an extension is taken as a file. If it does not exist or files are excluded,
        ' its directory is used instead, so "C:\x\a.txt" without a.txt resolves to the folder
        ' "C:\x".
        If System.IO.Path.HasExtension(Path) Then
            If IncludeFiles AndAlso File.Exists(Path) Then
                Return New WebFile(Path, IO.Path.GetFileName(Path))
            Else
                Path = System.IO.Path.GetDirectoryName(Path)
            End If
        End If

        Dim Folder As New DirectoryInfo(Path)
        If Folder.Exists Then
            Return New WebFolder(Path, Folder.Name)
        Else
            ' With creation on, the whole folder chain is created and a WebFolder is returned for
            ' it.
            If CreateDirectory Then
                LogHelper.Log("Adding folder " & Path, "Local", JobID, TraceEventType.Information)
                Directory.CreateDirectory(Path)
                Return New WebFolder(Path, Folder.Name)
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Resolves a Dropbox path with a single metadata request instead of a tree walk. The returned
    ''' items take Dropbox's lower-cased path as Id.
    ''' </summary>
    Private Shared Function FindItemDropbox(Client As DropboxClient, Path As String, CreateDirectory As Boolean, IncludeFiles As Boolean, JobID As Guid) As WebItem
        Try
            Dim Task As Task(Of Metadata) = Client.Files.GetMetadataAsync(Path)
            Task.Wait()
            Dim Result As Metadata = Task.Result
            If Not Result Is Nothing Then
                If Result.IsFolder Then
                    Return New WebFolder(Result.PathLower, Result.Name)
                Else
                    ' A file is returned only when IncludeFiles is set; otherwise the method falls
                    ' through to Nothing.
                    If IncludeFiles Then
                        Return New WebFile(Result.PathLower, Result.Name)
                    End If
                End If
            Else
                If CreateDirectory Then
                    LogHelper.Log("Adding folder " & Path, "Dropbox", JobID, TraceEventType.Information)
                    Dim Task2 As Task(Of CreateFolderResult) = Client.Files.CreateFolderV2Async(Path)
                    Task2.Wait()
                    Return New WebFolder(Task2.Result.Metadata.PathLower, Task2.Result.Metadata.Name)
                End If
            End If
        Catch ex As Exception
            ' A not-found error is logged at information level and gives Nothing; any other error
            ' is rethrown wrapped.
            If DropboxHelper.CheckIsNotFound(ex) Then
                LogHelper.Log(DropboxException & Path & " not found.", "Dropbox", JobID, TraceEventType.Information)
            Else
                Throw New ApplicationException(DropboxException & DropboxHelper.GetErrorMessage(ex))
            End If
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Walks the Box tree from root "0", listing each folder on the way. It returns the matched
    ''' file or folder. When the last segment is missing it returns the containing folder, and when
    ''' a middle segment is missing without creation it returns Nothing.
    ''' </summary>
    Private Shared Function FindItemBox(Client As BoxClient, Path As String, CreateDirectory As Boolean, IncludeFiles As Boolean, JobID As Guid) As WebItem
        Dim PathParts As String() = Path.Split(New String() {"/"}, StringSplitOptions.RemoveEmptyEntries)
        Dim WebFolder As WebFolder = GetWebFolderBox(Client, New WebFolder("0", ""), IncludeFiles, JobID)
        Dim FoundItem As WebItem
        Dim FoundLastItem As Boolean = False
        ' An empty or slash-only path resolves to the listed root itself.
        If PathParts.Count = 0 Then FoundItem = WebFolder
        For i As Integer = 0 To PathParts.Count - 1
            Dim PathPart As String = PathParts(i)
            If Not (i = 0 And WebFolder.Name = PathPart) Then
                If i = PathParts.Count - 1 Then
                    FoundLastItem = True
                End If

                Dim Found As Boolean = False
                ' Files are checked only on the last segment and only when IncludeFiles is set;
                ' otherwise a last segment can match only a folder.
                If FoundLastItem And IncludeFiles Then
                    For ii As Integer = 0 To WebFolder.Files.Count - 1
                        If WebFolder.Files(ii).Name = PathPart Then

                            FoundItem = WebFolder.Files(ii)
                            Found = True
                            Exit For

                        End If
                    Next
                End If

                If Not Found Then
                    For ii As Integer = 0 To WebFolder.Folders.Count - 1
                        If WebFolder.Folders(ii).Name = PathPart Then
                            ' A folder matched on the last segment is returned as listed by its
                            ' parent, without being listed itself.
                            If FoundLastItem Then
                                FoundItem = WebFolder.Folders(ii)
                            Else
                                WebFolder = GetWebFolderBox(Client, WebFolder.Folders(ii), IncludeFiles, JobID)
                            End If

                            Found = True
                            Exit For

                        End If
                    Next
                End If

                If Not Found Then
                    If CreateDirectory Then
                        ' A missing segment becomes a new folder unless it is the last one and has
                        ' an extension. With "/Docs/new.txt" and creation on, no folder is made
                        ' for new.txt, and the Docs folder is returned for the upload.
                        If Not (FoundLastItem And PathHasExtension(FileSystemType.Box, PathPart)) Then
                            Dim request As New Box.V2.Models.BoxFolderRequest() With {.Name = PathPart, .Parent = New Box.V2.Models.BoxRequestEntity}
                            request.Parent.Id = WebFolder.Id
                            LogHelper.Log("Adding folder " & PathPart & " to " & WebFolder.Name, "Box", JobID, TraceEventType.Information)
                            Dim Task = Client.FoldersManager.CreateAsync(request)
                            Task.Wait()
                            ' A freshly created folder has no listed children, so every later
                            ' segment also misses and is created in turn.
                            WebFolder = New WebFolder(Task.Result.Id, Task.Result.Name)
                        End If
                        FoundItem = WebFolder
                    Else
                        ' Without creation, a missing last segment returns its parent folder,
                        ' which is why callers check the item's Type; a missing middle segment
                        ' leaves FoundItem as Nothing.
                        If FoundLastItem Then
                            FoundItem = WebFolder
                        End If
                        Exit For
                    End If

                End If

            End If

        Next

        Return FoundItem
    End Function

    ''' <summary>
    ''' Walks Drive from "root" like FindItemBox, but each listing is narrowed to the title of the
    ''' next segment. For "/A/B/c.txt", root is listed for 'A', A is listed for 'B' and B is listed
    ''' for 'c.txt'. Each request therefore returns only the child that matters.
    ''' </summary>
    Private Shared Function FindItemGoogle(Client As DriveService, Path As String, CreateDirectory As Boolean, IncludeFiles As Boolean, JobID As Guid) As WebItem
        Dim PathParts As String() = Path.Split(New String() {"/"}, StringSplitOptions.RemoveEmptyEntries)
        Dim FoundLastItem As Boolean = False
        Dim OnLastFolder As Boolean = False
        Dim Title As String = ""
        If PathParts.Count = 0 Then
            OnLastFolder = True
        Else
            Title = PathParts(0)
        End If
        Dim WebFolder As WebFolder = GetWebFolderGoogle(Client, New WebFolder("root", ""), IncludeFiles, OnLastFolder, Title, JobID)
        Dim FoundItem As WebItem
        If OnLastFolder Then FoundItem = WebFolder

        For i As Integer = 0 To PathParts.Count - 1
            Dim PathPart As String = PathParts(i)
            If i = PathParts.Count - 1 Then
                FoundLastItem = True
                Title = ""
            Else
                Title = PathParts(i + 1)
            End If
            ' OnLastFolder marks the listing of the folder that should hold the target; with files
            ' included that is the listing done at the second-to-last segment.
            If IncludeFiles Then
                If i = PathParts.Count - 2 Then OnLastFolder = True
            Else
                OnLastFolder = FoundLastItem
            End If

            Dim Found As Boolean = False
            If FoundLastItem And IncludeFiles Then
                For ii As Integer = 0 To WebFolder.Files.Count - 1
                    If WebFolder.Files(ii).Name = PathPart Then

                        FoundItem = WebFolder.Files(ii)
                        Found = True
                        Exit For

                    End If
                Next
            End If

            If Not Found Then
                For ii As Integer = 0 To WebFolder.Folders.Count - 1
                    If WebFolder.Folders(ii).Name = PathPart Then

                        If FoundLastItem Then
                            FoundItem = WebFolder.Folders(ii)
                        Else
                            WebFolder = GetWebFolderGoogle(Client, WebFolder.Folders(ii), IncludeFiles, OnLastFolder, Title, JobID)
                        End If

                        Found = True
                        Exit For

                    End If
                Next
            End If

            If Not Found Then
                If CreateDirectory Then
                    ' With files included, a missing last segment is taken to be a file and no
                    ' folder is created. In every other case a missing segment becomes a new
                    ' folder under the current one.
                    If Not (FoundLastItem And IncludeFiles) Then
                        Dim Parent As New Google.Apis.Drive.v2.Data.ParentReference
                        Parent.Id = WebFolder.Id
                        Dim file As New Google.Apis.Drive.v2.Data.File() With {.Title = PathPart, .MimeType = "application/vnd.google-apps.folder", .Parents = New List(Of Google.Apis.Drive.v2.Data.ParentReference) From {Parent}}
                        LogHelper.Log("Adding folder " & PathPart, "Google", JobID, TraceEventType.Information)
                        Dim newFile As Google.Apis.Drive.v2.Data.File = Client.Files.Insert(file).Execute
                        WebFolder = New WebFolder(newFile.Id, newFile.Title)
                    End If

                    FoundItem = WebFolder
                Else
                    ' Without creation, a missing last segment returns its parent folder and a
                    ' missing middle segment returns Nothing.
                    If FoundLastItem Then
                        FoundItem = WebFolder
                    End If
                    Exit For
                End If

            End If
        Next

        Return FoundItem
    End Function

    ''' <summary>
    ''' Walks the SFTP tree from "/" with the same matching and creation rules as FindItemBox,
    ''' except there is no root-name skip. Folder Ids are full remote paths.
    ''' </summary>
    Private Shared Function FindItemSftp(Client As SftpClient, Path As String, CreateDirectory As Boolean, IncludeFiles As Boolean, JobID As Guid) As WebItem
        Dim PathParts As String() = Path.Split(New String() {"/"}, StringSplitOptions.RemoveEmptyEntries)
        Dim WebFolder As WebFolder = GetWebFolderSftp(Client, New WebFolder("", ""), IncludeFiles, JobID)
        Dim FoundItem As WebItem
        Dim FoundLastItem As Boolean = False
        If PathParts.Count = 0 Then FoundItem = WebFolder
        For i As Integer = 0 To PathParts.Count - 1
            Dim PathPart As String = PathParts(i)
            If i = PathParts.Count - 1 Then
                FoundLastItem = True
            End If

            Dim Found As Boolean = False
            If FoundLastItem And IncludeFiles Then
                For ii As Integer = 0 To WebFolder.Files.Count - 1
                    If WebFolder.Files(ii).Name = PathPart Then

                        FoundItem = WebFolder.Files(ii)
                        Found = True
                        Exit For

                    End If
                Next
            End If

            If Not Found Then
                For ii As Integer = 0 To WebFolder.Folders.Count - 1
                    If WebFolder.Folders(ii).Name = PathPart Then
                        If FoundLastItem Then
                            FoundItem = WebFolder.Folders(ii)
                        Else
                            WebFolder = GetWebFolderSftp(Client, WebFolder.Folders(ii), IncludeFiles, JobID)
                        End If

                        Found = True
                        Exit For

                    End If
                Next
            End If

            If Not Found Then
                If CreateDirectory Then
                    If Not (FoundLastItem And PathHasExtension(FileSystemType.SFTP, PathPart)) Then
                        ' The new folder's path is the parent's Id plus the segment: under an
                        ' existing "/data", the segment "new" gives "/data/new".
                        Client.CreateDirectory(WebFolder.Id & "/" & PathPart)
                        WebFolder = New WebFolder(WebFolder.Id & "/" & PathPart, PathPart)
                    End If
                    FoundItem = WebFolder
                Else
                    If FoundLastItem Then
                        FoundItem = WebFolder
                    End If
                    Exit For
                End If

            End If

        Next

        Return FoundItem
    End Function


    ''' <summary>
    ''' Returns FilePath when nothing exists there or it is a folder. Otherwise it inserts "_1",
    ''' "_2" and so on before the last dot, up to UniqueFileNameTries times, and returns the first
    ''' free name.
    ''' </summary>
    Public Shared Function GetUniqueFileName(Type As FileSystemType, FileClient As Object, FilePath As String, JobID As Guid) As String
        Dim Target As WebItem = FindItem(Type, FileClient, FilePath, False, True, JobID)
        If Target Is Nothing Then
            'file does not exist
            Return FilePath
        End If
        If Target.Type = WebItem.WebItemType.Folder Then
            'path is a directory
            Return FilePath
        End If
        LogHelper.Log(FilePath & " exists. Getting unique file name...", Type.ToString(), JobID, TraceEventType.Information)
        Dim Dot As Integer = FilePath.LastIndexOf(".")
        ' For an existing "/in/r.csv" with "/in/r_1.csv" also taken, i = 2 gives "/in/r_2.csv",
        ' which is returned if nothing is there.
        If Dot >= 0 Then
            For i As Integer = 1 To Vars.Inst.Vals.UniqueFileNameTries
                Dim NewFilePath As String = FilePath.Insert(Dot, "_" & i)
                Target = FindItem(Type, FileClient, NewFilePath, False, True, JobID)
                If Target Is Nothing Then
                    'file does not exist
                    Return NewFilePath
                End If
                If Target.Type = WebItem.WebItemType.Folder Then
                    'path is a directory
                    Return NewFilePath
                End If
            Next
        End If
        ' Reached when the path has no dot or every try is taken, so the original, existing path
        ' comes back.
        Return FilePath
    End Function

    ''' <summary>
    ''' Writes a whole in-memory stream to any supported store. Without Overwrite, the target is
    ''' first swapped for a free name through GetUniqueFileName.
    ''' </summary>
    Public Shared Sub MemoryStreamSave(Type As FileSystemType, FileClient As Object, Path As String, Stream As MemoryStream, JobID As Guid, Overwrite As Boolean)
        If Not Overwrite Then
            Dim PathOld As String = Path
            Path = GetUniqueFileName(Type, FileClient, Path, JobID)
            If Path <> PathOld Then
                LogHelper.Log("Got unique file name: " & Path, Type.ToString, JobID, TraceEventType.Information)
            End If
        End If
        If Vars.Inst.Debug Then LogHelper.Log("Saving stream to " + Path, Type.ToString, JobID, TraceEventType.Information)
        Select Case Type
            Case FileSystemType.Local
                Dim NewFile As New FileInfo(Path)
                If Not NewFile.Directory.Exists Then
                    LogHelper.Log("Create directory: " & Path, Type.ToString, JobID, TraceEventType.Information)
                    NewFile.Directory.Create()
                End If
                If Vars.Inst.Debug Then LogHelper.Log("Write " & Path, Type.ToString, JobID, TraceEventType.Information)
                ' FileMode.Create truncates an existing file. WriteTo writes the stream's entire
                ' buffer whatever its Position.
                Using outstream = New FileStream(Path, FileMode.Create)
                    Stream.WriteTo(outstream)
                End Using

            Case FileSystemType.Dropbox
                Dim Client As DropboxClient = CType(FileClient, DropboxClient)
                If Vars.Inst.Debug Then LogHelper.Log("Upload " & Path, Type.ToString, JobID, TraceEventType.Information)
                Dim WriteMode As Files.WriteMode
                ' Overwrite replaces an existing Dropbox file; otherwise the upload uses add mode
                ' with autorename off.
                If Overwrite Then WriteMode = Files.WriteMode.Overwrite.Instance Else WriteMode = Files.WriteMode.Add.Instance
                Client.Files.UploadAsync(Path, WriteMode, False, Nothing, False, Nothing, Stream).Wait()

            Case FileSystemType.Box
                Dim Client As BoxClient = CType(FileClient, BoxClient)
                Dim NewFileName As String = PathGetFileName(Type, Path)
                ' With creation on, FindItem returns the existing file, which gets a new version,
                ' or the folder to upload into, creating missing folders; Nothing becomes an
                ' error.
                Dim TargetItem As WebItem = FindItem(Type, Client, Path, True, True, JobID)
                If Not TargetItem Is Nothing Then
                    ' The stream was usually just written and sits at its end, so it is rewound
                    ' before uploading.
                    Stream.Position = 0
                    If TargetItem.Type = WebItem.WebItemType.File Then
                        If Vars.Inst.Debug Then LogHelper.Log("Update " & Path, Type.ToString, JobID, TraceEventType.Information)
                        Client.FilesManager.UploadNewVersionAsync(NewFileName, TargetItem.Id, Stream, Nothing, Nothing, New TimeSpan(0, 0, My.Settings.CloudTimeoutSeconds), Nothing, True, Nothing).Wait()
                    Else
                        Dim Parent As New Box.V2.Models.BoxRequestEntity
                        Parent.Id = TargetItem.Id
                        Dim request As New Box.V2.Models.BoxFileRequest() With {.Name = NewFileName, .Parent = Parent}
                        If Vars.Inst.Debug Then LogHelper.Log("Add " & Path, Type.ToString, JobID, TraceEventType.Information)
                        Client.FilesManager.UploadAsync(request, Stream, Nothing, New TimeSpan(0, 0, My.Settings.CloudTimeoutSeconds)).Wait()
                    End If
                Else
                    Throw New Exception(Type.ToString & " " & String.Format(My.Resources.General.DirectoryNotFound, Path))
                End If

            Case FileSystemType.GoogleDrive
                Dim Client As DriveService = CType(FileClient, DriveService)
                Dim NewFileName As String = PathGetFileName(Type, Path)
                ' Same resolution as Box: an existing file is updated, and otherwise a new file is
                ' inserted under the found folder with an empty content type.
                Dim TargetItem As WebItem = FindItem(Type, Client, Path, True, True, JobID)
                If Not TargetItem Is Nothing Then
                    Stream.Position = 0
                    If TargetItem.Type = WebItem.WebItemType.File Then
                        Dim file As New Google.Apis.Drive.v2.Data.File() With {.Title = NewFileName, .Id = TargetItem.Id}

                        If Vars.Inst.Debug Then LogHelper.Log("Update " & Path, Type.ToString, JobID, TraceEventType.Information)
                        Dim request As Google.Apis.Drive.v2.FilesResource.UpdateMediaUpload = Client.Files.Update(file, TargetItem.Id, Stream, "")
                        request.Upload()
                        file = request.ResponseBody
                    Else
                        Dim Parent As New Google.Apis.Drive.v2.Data.ParentReference
                        Parent.Id = TargetItem.Id
                        Dim file As New Google.Apis.Drive.v2.Data.File() With {.Title = NewFileName, .Parents = New List(Of Google.Apis.Drive.v2.Data.ParentReference) From {Parent}}

                        If Vars.Inst.Debug Then LogHelper.Log("Add " & Path, Type.ToString, JobID, TraceEventType.Information)
                        Dim request As Google.Apis.Drive.v2.FilesResource.InsertMediaUpload = Client.Files.Insert(file, Stream, "")
                        request.Upload()
                        file = request.ResponseBody
                    End If
                Else
                    Throw New Exception(Type.ToString & " " & String.Format(My.Resources.General.DirectoryNotFound, Path))
                End If

            Case FileSystemType.SFTP
                Dim Client As SftpClient = CType(FileClient, SftpClient)
                ' The lookup creates any missing folders; the stream is then uploaded to Path
                ' itself.
                If FindItem(Type, Client, Path, True, True, JobID) IsNot Nothing Then
                    Stream.Position = 0
                    Client.UploadFile(Stream, Path)
                Else
                    Throw New Exception(Type.ToString & " " & String.Format(My.Resources.General.DirectoryNotFound, Path))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Reads the rest of the stream into memory and returns it as one array, so memory use grows
    ''' with content size.
    ''' </summary>
    Private Shared Function GetStreamAsByteArray(stream As Stream) As Byte()
        Using memoryStream = New MemoryStream()
            stream.CopyTo(memoryStream)
            Return memoryStream.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Set by the program that can ask the user to authorise a service (the UI's OAuth.CheckOAuth).
    ''' </summary>
    Public Shared OAuthHandler As Func(Of OAuthType, Boolean)

    ''' <summary>
    ''' True when the type needs no authorisation or its token is stored; otherwise the OAuthHandler,
    ''' if one is set, is asked to authorise it.
    ''' </summary>
    Public Shared Function CheckFileSystemAuth(Type As FileSystemType) As Boolean
        ' Local and SFTP always return True here; SFTP settings are checked only when
        ' GetClientSftp builds a client.
        Select Case Type
            Case FileSystemType.Dropbox
                Return Vars.Inst.Vals.DropBoxToken <> "" OrElse RequestOAuth(OAuthType.Dropbox)
            Case FileSystemType.Box
                Return Vars.Inst.Vals.BoxToken <> "" OrElse RequestOAuth(OAuthType.Box)
            Case FileSystemType.GoogleDrive
                Return Vars.Inst.Vals.GoogleToken <> "" OrElse RequestOAuth(OAuthType.GoogleDrive)
        End Select
        Return True
    End Function

    Friend Shared Function RequestOAuth(Type As OAuthType) As Boolean
        ' Without a registered handler, authorisation cannot be requested and the result is False.
        Return OAuthHandler IsNot Nothing AndAlso OAuthHandler(Type)
    End Function

    ''' <summary>
    ''' Win32 call that reports the network path behind a local drive name; it returns 0 on success
    ''' and writes the path into remoteName.
    ''' </summary>
    <Runtime.InteropServices.DllImport("mpr.dll", CharSet:=Runtime.InteropServices.CharSet.Unicode)>
    Private Shared Function WNetGetConnection(localName As String, remoteName As StringBuilder, ByRef length As Integer) As Integer
    End Function

    ''' <summary>
    ''' A path on a mapped drive ("Z:\x") becomes its UNC path ("\\server\share\x"), so that the
    ''' service, which does not see the user's mapped drives, can reach it. Any other path is returned as it is.
    ''' </summary>
    Public Shared Function ConvertFilePathToUnc(FilePath As String) As String
        ' Only strings whose second character is ':' can be drive paths, so everything else,
        ' including Nothing and UNC paths, is returned as it is.
        If FilePath Is Nothing OrElse FilePath.Length < 2 OrElse FilePath(1) <> ":"c Then Return FilePath
        Try
            Dim Remote As New StringBuilder(512)
            ' The 512-character buffer receives the share path. Any trailing '\' is trimmed so
            ' "\\srv\share\" plus "\in\a.txt" gives "\\srv\share\in\a.txt". A non-zero result, as
            ' for an unmapped or local drive, leaves the path unchanged.
            If WNetGetConnection(FilePath.Substring(0, 2), Remote, Remote.Capacity) = 0 Then
                Return Remote.ToString().TrimEnd("\"c) & FilePath.Substring(2)
            End If
        Catch ex As Exception When TypeOf ex Is DllNotFoundException OrElse TypeOf ex Is EntryPointNotFoundException
            ' No mapped drives off Windows.
        End Try
        Return FilePath
    End Function

End Class
