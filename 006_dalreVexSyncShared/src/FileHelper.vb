' Stores and reads the sync engine's per-job and global data as XML files under the all-users
' application data folder, and keeps archived submissions, GPS tracks, reports and attachments
' under an archive folder. The dataset loaders mostly follow one pattern: clear the target,
' resolve the file through FindFile (which copies it forward from an older install folder when
' needed), read with BeginLoadData/EndLoadData, call AcceptChanges, then pass copied data to
' UpgradeHelper. The private save helpers mostly write to a temp file and copy it over the target,
' creating the folder on DirectoryNotFoundException, and many public savers also mirror the data
' to Db. Submission XML moves between the Sub, SubEdit and SubDel queue folders, their Err
' counterparts, a Preview folder and per-record archive folders or zips.
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.DFObjects
Imports Ionic
Imports Ionic.Zip
Imports dalreVex.Sync.Model.SharedConstants

Public Class FileHelper

    ''' <summary>
    ''' Name fragments for folders and files. Folder names such as Sub, SubEdit, SubDel, the Err
    ''' family, Preview and Gps sit under AllUsersApplicationData\&lt;JobID&gt;. Per-job file names
    ''' get a "&lt;JobID&gt;_" prefix and global ones a leading backslash, because every path is
    ''' built by plain concatenation onto a folder string that has no trailing separator.
    ''' </summary>
    Private Shared stSub As String = "Sub"
    Private Shared stSubEdit As String = "SubEdit"
    Private Shared stSubDel As String = "SubDel"
    Private Shared stErr As String = "Err"
    Private Shared stErrEdit As String = "ErrEdit"
    Private Shared stErrDel As String = "ErrDel"
    Private Shared stPreview As String = "Preview"
    Private Shared stGpsPreview As String = "GpsPreview"
    Private Shared stGpsErr As String = "GpsErr"
    Private Shared stGps As String = "Gps"
    Private Shared stInput As String = "Input"
    Private Shared stPlugins As String = "Plugins"
    Private Shared stJob As String = "Job.xml"
    Private Shared stJob2 As String = "Job2.xml"
    Private Shared stId As String = "Id.xml"
    Private Shared stLog As String = "Log.xml"
    Private Shared stForm As String = "ProjectForm.xml"
    Private Shared stAccounts As String = "Accounts.xml"
    Private Shared stAccountsSummary As String = "AccountsSummary.xml"
    Private Shared stAuthenticate As String = "Authenticate.xml"
    Private Shared stError As String = "Error.xml"
    Private Shared stImage As String = "Image.xml"
    Private Shared stSchema As String = "Schema.xml"
    Private Shared stDevice As String = "Device.xml"
    Private Shared stDispatch As String = "Dispatch.xml"
    Private Shared stSnapshot As String = "Snapshot.zip"
    Private Shared stSubmissionKey As String = "SubmissionKey.xml"
    Private Shared stResults As String = "Results.xml"
    Private Shared stTemplate As String = "Template.xml"
    Private Shared stLookupTables As String = "LookupTables.xml"
    Private Shared stChainGroup As String = "ChainGroup.xml"
    Private Shared stDownloadList As String = "DownloadList.xml"
    Private Shared stDownloadDeleteList As String = "DownloadDelList.xml"
    Private Shared stSettings As String = "Settings.xml"
    ''' <summary>
    ''' GetHistoryPath and GetLinkPath append these suffixes to a record id, so each record gets its
    ''' own history file and its own link file in the History folder.
    ''' </summary>
    Private Shared stHistory As String = "$$Hist.xml"
    Private Shared stLink As String = "$$Link.xml"
    Private Shared stReportTemplate As String = "ReportTemplates.xml"
    ''' <summary>
    ''' Prefixes for informational log lines. A missing file is logged with stNotFound rather than
    ''' raised as an error.
    ''' </summary>
    Private Shared stNotFound As String = "Not found: "
    Private Shared stLoading As String = "Loading "
    Private Shared stSaving As String = "Saving "
    Private Shared stErrors As String = "Errors"
    ''' <summary>
    ''' Password for the AES-256 encrypted snapshot zips. SaveDataSetToZip sets it when writing and
    ''' LoadSnapshotDataSet sets it when reading, so both must keep the same value or existing
    ''' snapshots can no longer be extracted.
    ''' </summary>
    Private Shared p As String = "YOUR_ARCHIVE_PASSWORD"

    ''' <summary>
    ''' Returns sibling folders of CurrentVersionPath whose names parse as a Version lower than its
    ''' own, as full paths, newest first. AllUsersApplicationData ends in a version-numbered folder,
    ''' so these are the data folders of older installs. Example: with siblings 1.2.0, 1.10.0, 2.0.0
    ''' and logs and a current folder of 2.0.0, the result is ...\1.10.0 then ...\1.2.0. Version
    ''' compares numerically, and "logs" fails to parse.
    ''' </summary>
    Public Shared Function GetPreviousVersionPaths(CurrentVersionPath As String) As List(Of String)

        Dim dir As New System.IO.DirectoryInfo(CurrentVersionPath)
        Dim currentVersion As Version = Nothing : Version.TryParse(dir.Name, currentVersion)
        Dim previousVersions = New List(Of Version)
        Dim previousVersionDirs = New List(Of String)

        ' The Try around each parse is what filters out non-version folder names: the Version
        ' constructor throws for them and the empty Catch skips the entry.
        For Each d In dir.Parent.GetDirectories()
            Try
                Dim v = New Version(d.Name)
                If v < currentVersion Then
                    previousVersions.Add(v)
                End If
            Catch ex As Exception

            End Try
        Next

        ' Sorting ascending and then reversing gives newest first, so FindFile and FindDirectory
        ' copy from the most recent older install that has the item.
        previousVersions.Sort()
        previousVersions.Reverse()

        For Each v In previousVersions
            previousVersionDirs.Add(IO.Path.Combine(dir.Parent.FullName, v.ToString).ToString)
        Next

        Return previousVersionDirs

    End Function

    ''' <summary>
    ''' Returns the path of the highest sibling version below the current folder's version. Unlike
    ''' GetPreviousVersionPaths, New Version(dir.Name) here throws when the current folder name is
    ''' not a version.
    ''' </summary>
    Public Shared Function GetPreviousVersionPath(CurrentVersionPath As String) As String

        Dim dir As New System.IO.DirectoryInfo(CurrentVersionPath)
        Dim currentVersion = New Version(dir.Name)
        Dim previousVersions = New List(Of Version)
        ' This is a floor: any qualifying sibling above 0.0.1 replaces it in the loop below. When
        ' no sibling qualifies, the result names a "0.0.1" folder beside the current one, whether
        ' or not that folder exists.
        Dim latestPrevVersion = New Version("0.0.1")

        For Each d In dir.Parent.GetDirectories()
            Try
                Dim v = New Version(d.Name)
                If v < currentVersion Then
                    previousVersions.Add(v)
                End If
            Catch ex As Exception

            End Try
        Next

        For Each v As Version In previousVersions
            If v > latestPrevVersion Then latestPrevVersion = v
        Next

        Return IO.Path.Combine(dir.Parent.FullName, latestPrevVersion.ToString).ToString

    End Function

    ''' <summary>
    ''' Resolves a folder relative to AllUsersApplicationData, and DirName must start with a
    ''' separator because it is concatenated directly. If the folder is missing, the newest older
    ''' version folder that has it is copied whole into the current version folder. The result is
    ''' then flagged Upgrade, with UpgradeFrom set to that version's folder name. When nothing
    ''' matches, Found stays False.
    ''' </summary>
    Private Shared Function FindDirectory(DirName As String) As FileFindResult

        Dim ad As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim prevDir As String = ""
        Dim res As New FileFindResult

        Try
            If System.IO.Directory.Exists(ad & DirName) Then
                res.Path = ad & DirName
                res.Found = True
            Else
                Dim prevPaths = GetPreviousVersionPaths(ad)
                For Each prevDir In prevPaths
                    If IO.Directory.Exists(prevDir & DirName) Then
                        LogHelper.Log("Copying " & prevDir & DirName & " to " & ad & DirName, "Upgrade", Nothing, TraceEventType.Information)
                        My.Computer.FileSystem.CopyDirectory(prevDir & DirName, ad & DirName)
                        res.Path = ad & DirName
                        res.Found = True
                        res.Upgrade = True
                        Dim di As New IO.DirectoryInfo(prevDir)
                        res.UpgradeFrom = di.Name
                        Exit For
                    End If
                Next
            End If
        Catch ex As UnauthorizedAccessException
            ' HandleUnauthorizedAccessException always throws, so this branch never reaches Return
            ' res.
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New ApplicationException("FindDirectory: " & ad & DirName & "  " & prevDir, ex)
        End Try

        Return res

    End Function

    ''' <summary>
    ''' Finds FileName, which must begin with a separator, in the current version data folder, or
    ''' copies it there from an older install. In the copy case it reports Upgrade and UpgradeFrom
    ''' so loaders can migrate the content. Three searches run in order and stop at the first hit:
    ''' numbered older versions of this product, then the version folders of every sibling product
    ''' folder, then a fixed legacy data folder in the common data root. Every hit copies the file,
    ''' so later calls find it in the current folder directly.
    ''' </summary>
    Public Shared Function FindFile(FileName As String) As FileFindResult

        Dim ad As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim prevDir As String = ""
        Dim res As New FileFindResult

        Try
            If System.IO.File.Exists(ad & FileName) Then
                res.Path = ad & FileName
                res.Found = True
            Else
                'Check in previous versions of install folder
                Dim prevPaths = GetPreviousVersionPaths(ad)
                For Each prevDir In prevPaths
                    If IO.File.Exists(prevDir & FileName) Then
                        LogHelper.Log("Copying " & prevDir & FileName & " to " & ad & FileName, "Upgrade", Nothing, TraceEventType.Information)
                        ' Nested names such as "\<JobID>\Sub\x.xml" need their subfolder created
                        ' first, because File.Copy does not create directories.
                        If Not Directory.Exists(Path.GetDirectoryName(ad & FileName)) Then Directory.CreateDirectory(Path.GetDirectoryName(ad & FileName))
                        IO.File.Copy(prevDir & FileName, ad & FileName)
                        res.Path = ad & FileName
                        res.Found = True
                        res.Upgrade = True
                        Dim di As New IO.DirectoryInfo(prevDir)
                        res.UpgradeFrom = di.Name
                        Exit For
                    End If
                Next

            End If

            ' Second pass: walks the product folders under the company-level parent, newest first
            ' by last write time, and the version folders inside each one in the same order.
            If Not res.Found Then
                'Check current Install folder versions sorted by lastwritetime descending
                For Each d In System.IO.Directory.GetParent(ad).Parent.GetDirectories().OrderByDescending(Function(f) f.LastWriteTime)
                    Dim ff = d.GetDirectories.OrderByDescending(Function(f) f.LastWriteTime)
                    For Each fd In ff
                        prevDir = fd.FullName
                        ' Comparing full names keeps the current folder from being treated as its
                        ' own source.
                        If prevDir <> ad Then
                            If IO.File.Exists(prevDir & FileName) Then
                                LogHelper.Log("Copying " & prevDir & FileName & " to " & ad & FileName, "Upgrade", Nothing, TraceEventType.Information)
                                System.IO.File.Copy(prevDir & FileName, ad & FileName)
                                res.Path = ad & FileName
                                res.Found = True
                                res.Upgrade = True
                                res.UpgradeFrom = fd.Name
                                ' Exit For leaves only the inner loop; the res.Found test just
                                ' below is what stops the outer loop.
                                Exit For
                            End If
                        End If
                    Next
                    If res.Found Then
                        Exit For
                    End If
                Next

                ' Third pass: looks in the common application data root, beside the company
                ' folder, for a fixed legacy data folder. It scans that folder's subfolders and
                ' their subfolders, newest first.
                If Not res.Found Then

                    'Checking older Pine Street install folder versions sorted by lastwritetime descending
                    Dim dir As System.IO.DirectoryInfo = System.IO.Directory.GetParent(ad)
                    Dim pineName As String = dir.Name
                    Dim d1 As System.IO.DirectoryInfo = dir.Parent.Parent
                    If System.IO.Directory.Exists(d1.FullName & "\Pine Street Data") Then
                        Dim d As New System.IO.DirectoryInfo(d1.FullName & "\Pine Street Data")
                        For Each pd In d.GetDirectories().OrderByDescending(Function(f) f.LastWriteTime)
                            Dim dParent As New System.IO.DirectoryInfo(pd.FullName)
                            For Each fd In dParent.GetDirectories().OrderByDescending(Function(f) f.LastWriteTime)
                                prevDir = fd.FullName
                                If prevDir <> ad Then
                                    If IO.File.Exists(prevDir & FileName) Then
                                        LogHelper.Log("Copying " & prevDir & FileName & " to " & ad & FileName, "Upgrade", Nothing, TraceEventType.Information)
                                        System.IO.File.Copy(prevDir & FileName, ad & FileName)
                                        res.Path = ad & FileName
                                        res.Found = True
                                        res.Upgrade = True
                                        res.UpgradeFrom = fd.Name
                                        Exit For
                                    End If
                                End If
                            Next
                            If res.Found Then
                                Exit For
                            End If
                        Next
                    End If

                End If

            End If

        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            ' Other failures are wrapped with both the current target and the last source folder
            ' tried, so the message shows which copy failed.
            Throw New ApplicationException("FindFile: " & ad & FileName & "  " & prevDir, ex)

        End Try

        Return res

    End Function

    ''' <summary>
    ''' Copies the whole &lt;JobID&gt; folder from the FromVersion sibling of the current version
    ''' folder into the current one. Every failure, including a copy that collides with files
    ''' already present, is only logged, so the caller continues with whatever was copied.
    ''' </summary>
    Public Shared Sub UpgradeJobFolder(JobID As Guid, FromVersion As String)

        Try
            Dim ad As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim fromDir = IO.Path.Combine(IO.Directory.GetParent(ad).FullName, FromVersion, JobID.ToString)
            Dim toDir = IO.Path.Combine(ad, JobID.ToString)

            If Directory.Exists(fromDir) Then
                LogHelper.Log("Copying " & fromDir & " to " & toDir, "UpgradeJobFolder", JobID, TraceEventType.Information)
                My.Computer.FileSystem.CopyDirectory(fromDir, toDir)
            Else
                LogHelper.Log(fromDir & " not found.", "UpgradeJobFolder", JobID, TraceEventType.Information)

            End If
        Catch ex As Exception
            LogHelper.Log(ex, "UpgradeJobFolder", JobID)

        End Try

    End Sub

    ''' <summary>
    ''' Returns those names from a fixed list of three plugin assemblies that are present in the
    ''' Plugins folder beside the entry assembly; other files there are ignored. The list is empty
    ''' when the folder is missing, and its order follows the directory listing.
    ''' </summary>
    Public Shared Function GetPlugins() As List(Of String)

        Dim plugins = New List(Of String)

        ' GetEntryAssembly gives the launching executable, so the Plugins folder follows the host
        ' process rather than this library's location.
        Dim pluginFolderName As String = System.IO.Path.Combine(System.IO.Path.GetFullPath(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetEntryAssembly.Location)), stPlugins)
        Dim pluginFiles = {"CalvalinOneTM.dll", "dalreVex.Sync.Dravario.dll", "dalreVex.Sync.HL7.dll"}

        If IO.Directory.Exists(pluginFolderName) Then

            Dim d As New System.IO.DirectoryInfo(pluginFolderName)

            For Each fd In d.GetFiles
                If pluginFiles.Contains(fd.Name) Then
                    plugins.Add(fd.Name)
                End If
            Next

        End If

        Return plugins

    End Function

    ''' <summary>
    ''' Fills ds from "&lt;JobID&gt;_Snapshot.zip", the AES-256 zip written by SaveSnapshotDataSet.
    ''' Only the first entry is read, so the entry name inside the archive does not matter. An empty
    ''' JobID leaves ds cleared. A file with no root element is logged and treated as empty; other
    ''' XML errors are rethrown with the file path.
    ''' </summary>
    Public Shared Sub LoadSnapshotDataSet(JobID As Guid, ds As DataSet)
        ds.Clear()
        Dim stName As String = stSnapshot
        Dim stCalc As String = "LoadSnapshot"
        Try
            If JobID <> Nothing Then
                stName = "\" & JobID.ToString & "_" & stSnapshot
                Dim res = FindFile(stName)
                If res.Found Then
                    stName = res.Path
                    ' Load settings
                    If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, JobID, TraceEventType.Information)
                    ' Load mode is switched only when ds has exactly one table, and EndLoadData
                    ' below uses the same test, so the two calls stay paired.
                    If ds.Tables.Count = 1 Then ds.Tables(0).BeginLoadData()
                    Using zip1 As Zip.ZipFile = Zip.ZipFile.Read(res.Path)
                        zip1.Encryption = EncryptionAlgorithm.WinZipAes256
                        ' On read, the password is what lets Extract decrypt the entry; it must
                        ' match the one SaveDataSetToZip used.
                        zip1.Password = p
                        Dim zipEntry = zip1.Entries.First
                        Using s1 As New MemoryStream
                            zipEntry.Extract(s1)
                            ' Extract leaves the MemoryStream positioned at its end, so it must be
                            ' rewound or ReadXml would read nothing.
                            s1.Position = 0
                            ds.ReadXml(s1)
                        End Using
                    End Using
                    If ds.Tables.Count = 1 Then ds.Tables(0).EndLoadData()
                    ' AcceptChanges marks the freshly loaded rows Unchanged, so HasChanges reports
                    ' only later edits.
                    ds.AcceptChanges()
                Else
                    ' File not present.
                    ' Not an error
                    LogHelper.Log(stNotFound & stName, stCalc, JobID, TraceEventType.Information)
                End If
            End If
        Catch ex As System.Xml.XmlException
            ' Matching the message against the resource text singles out an empty or rootless
            ' file. That case is logged instead of failing the caller.
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, JobID, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads "&lt;JobID&gt;_Error.xml" into ds, ignoring any inline schema, and logs the row count.
    ''' When the file is missing, an extra empty table named Errors is added to ds. The empty-JobID,
    ''' root-element and access-error rules match the other per-job loaders.
    ''' </summary>
    Public Shared Sub LoadErrorDataSet(JobID As Guid, ds As ErrorDataSet)
        ds.Clear()
        Dim stName As String = stError
        Dim stCalc As String = "LoadError"
        Try
            If JobID <> Nothing Then
                stName = "\" & JobID.ToString & "_" & stError
                Dim res = FindFile(stName)
                If res.Found Then
                    stName = res.Path
                    ' Load settings
                    If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, JobID, TraceEventType.Information)
                    ds.ErrorTable.BeginLoadData()
                    ds.ReadXml(res.Path, XmlReadMode.IgnoreSchema)
                    ds.ErrorTable.EndLoadData()
                    ds.AcceptChanges()
                    LogHelper.Log(ds.ErrorTable.Rows.Count & " rows", stCalc, JobID, TraceEventType.Information)
                Else
                    ' File not present.
                    ' Not an error
                    LogHelper.Log(stNotFound & stName, stCalc, JobID, TraceEventType.Information)
                    ds.Tables.Add(stErrors)
                End If
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, JobID, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads "&lt;JobID&gt;_Image.xml". When FindFile copied it from an older install, the loaded
    ''' data and source version go to UpgradeHelper.UpgradeImage after AcceptChanges, so any changes
    ''' the upgrade makes are not accepted here.
    ''' </summary>
    Public Shared Sub LoadImageDataSet(JobID As Guid, ds As ImageDataSet)
        ds.Clear()
        Dim stName As String = stImage
        Dim stCalc As String = "LoadImage"
        Try
            If JobID <> Nothing Then
                stName = "\" & JobID.ToString & "_" & stImage
                Dim res = FindFile(stName)
                If res.Found Then
                    stName = res.Path
                    ' Load Image
                    If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, JobID, TraceEventType.Information)
                    ds.Image.BeginLoadData()
                    ds.ReadXml(res.Path, XmlReadMode.IgnoreSchema)
                    ds.Image.EndLoadData()
                    ds.AcceptChanges()
                    If res.Upgrade Then UpgradeHelper.UpgradeImage(ds, res.UpgradeFrom, JobID)
                Else
                    ' File not present.
                    ' Not an error
                    LogHelper.Log(stNotFound & stName, stCalc, JobID, TraceEventType.Information)
                End If
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, JobID, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Schema loader with the same flow as LoadImageDataSet, using UpgradeSchema as the migration
    ''' step for copied files.
    ''' </summary>
    Public Shared Sub LoadSchemaDataSet(JobID As Guid, ds As SchemaDataSet)
        ds.Clear()
        Dim stName As String = stSchema
        Dim stCalc As String = "LoadSchema"
        Try
            If JobID <> Nothing Then
                stName = "\" & JobID.ToString & "_" & stSchema
                Dim res = FindFile(stName)
                If res.Found Then
                    stName = res.Path
                    ' Load settings
                    If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, JobID, TraceEventType.Information)
                    ds.Schema.BeginLoadData()
                    ds.ReadXml(res.Path, XmlReadMode.IgnoreSchema)
                    ds.Schema.EndLoadData()
                    ds.AcceptChanges()
                    If res.Upgrade Then UpgradeHelper.UpgradeSchema(ds, res.UpgradeFrom, JobID)
                Else
                    ' File not present.
                    ' Not an error
                    LogHelper.Log(stNotFound & stName, stCalc, JobID, TraceEventType.Information)
                End If
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, JobID, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Dispatch loader with the same flow as LoadImageDataSet, using UpgradeDispatch as the
    ''' migration step for copied files.
    ''' </summary>
    Public Shared Sub LoadDispatchDataSet(JobID As Guid, ds As DispatchDataSet)
        ds.Clear()
        Dim stName As String = stDispatch
        Dim stCalc As String = "LoadDispatch"
        Try
            If JobID <> Nothing Then
                stName = "\" & JobID.ToString & "_" & stDispatch
                Dim res = FindFile(stName)
                If res.Found Then
                    stName = res.Path
                    ' Load settings
                    If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, JobID, TraceEventType.Information)
                    ds.Dispatch.BeginLoadData()
                    ds.ReadXml(res.Path, XmlReadMode.IgnoreSchema)
                    ds.Dispatch.EndLoadData()
                    ds.AcceptChanges()
                    If res.Upgrade Then UpgradeHelper.UpgradeDispatch(ds, res.UpgradeFrom, JobID)
                Else
                    ' File not present.
                    ' Not an error
                    LogHelper.Log(stNotFound & stName, stCalc, JobID, TraceEventType.Information)
                End If
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, JobID, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Device list loader. No upgrade step runs for this file, even when FindFile copied it from an
    ''' older install.
    ''' </summary>
    Public Shared Sub LoadDeviceDataSet(JobID As Guid, ds As DeviceDataSet)
        ds.Clear()
        Dim stName As String = stDevice
        Dim stCalc As String = "LoadDevice"
        Try
            If JobID <> Nothing Then
                stName = "\" & JobID.ToString & "_" & stDevice
                Dim res = FindFile(stName)
                If res.Found Then
                    stName = res.Path
                    ' Load settings
                    If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, JobID, TraceEventType.Information)
                    ds.Devices.BeginLoadData()
                    ds.ReadXml(res.Path, XmlReadMode.IgnoreSchema)
                    ds.Devices.EndLoadData()
                    ds.AcceptChanges()
                Else
                    ' File not present.
                    ' Not an error
                    LogHelper.Log(stNotFound & stName, stCalc, JobID, TraceEventType.Information)
                End If
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, JobID, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Submission key loader. UpgradeSubmissionKeyPreLoad receives the file path before ReadXml, so
    ''' unlike the other upgrade steps it works on the file rather than on loaded rows.
    ''' </summary>
    Public Shared Sub LoadSubmissionKeyDataSet(JobID As Guid, ds As SubmissionKeyDataSet)
        ds.Clear()
        Dim stName As String = stSubmissionKey
        Dim stCalc As String = "LoadSubmissionKey"
        Try
            If JobID <> Nothing Then
                stName = "\" & JobID.ToString & "_" & stSubmissionKey
                Dim res = FindFile(stName)
                If res.Found Then
                    stName = res.Path
                    If res.Upgrade Then UpgradeHelper.UpgradeSubmissionKeyPreLoad(JobID, res.Path, res.UpgradeFrom)
                    ' Load settings
                    If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, JobID, TraceEventType.Information)
                    ds.SubmissionKey.BeginLoadData()
                    ds.ReadXml(res.Path, XmlReadMode.IgnoreSchema)
                    ds.SubmissionKey.EndLoadData()
                    ds.AcceptChanges()

                Else
                    ' File not present.
                    ' Not an error
                    LogHelper.Log(stNotFound & stName, stCalc, JobID, TraceEventType.Information)
                End If
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, JobID, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one month's submission list for a webservice from the History folder, or rebuilds it
    ''' from archived submissions when Rebuild is set. On every non-failing path, including a
    ''' ConstraintException, a Boolean SelectColumn is added and reset to False for each row.
    ''' SaveSubmissionListDataSet strips that column before writing. ds is ByRef, but the same
    ''' object is filled rather than replaced.
    ''' </summary>
    Public Shared Sub LoadSubmissionListDataSet(JobID As Guid, ByRef ds As SubmissionListDataSet, WebserviceID As String, Date_Received As Date, Rebuild As Boolean)
        ds.Clear()
        Dim stCalc As String = "LoadSubmissionList"
        Dim stName As String = ""
        Dim stPath As String = ""
        Try
            If Rebuild Then
                RebuildSubmissionListDataSet(JobID, ds, WebserviceID, Date_Received)
            Else
                Dim fullPath As String = GetHistoryFolder()
                ' GetSubmissionListFileName returns "" when the id has fewer than three
                ' $-separated parts. stPath then names the History folder itself, File.Exists
                ' returns False, and the not-found branch runs.
                stName = GetSubmissionListFileName(WebserviceID, Date_Received)
                stPath = fullPath & "\" & stName
                If System.IO.File.Exists(stPath) Then
                    ' Load submission list
                    If Vars.Inst.Debug Then LogHelper.Log(stLoading & stPath, stCalc, JobID, TraceEventType.Information)
                    ds.Rec.BeginLoadData()
                    ds.ReadXml(stPath, XmlReadMode.IgnoreSchema)
                    ds.Rec.EndLoadData()
                    ds.AcceptChanges()
                Else
                    ' File not present.
                    ' Not an error
                    LogHelper.Log(stNotFound & stPath, stCalc, JobID, TraceEventType.Information)
                End If
            End If
            AddSubmissionSelectColumn(ds)
        Catch ex As ConstraintException
            LogHelper.Log(ex, stCalc, JobID)
            AddSubmissionSelectColumn(ds)
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, JobID, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stPath), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds one month of the list from the archive folder for WebserviceID. Each file name
    ''' without extension is taken as a record id, and the "&lt;RecordId&gt;.xml" entry is read from
    ''' that file and parsed. A record is kept only if its receive year and month match
    ''' Date_Received. Records the SubmissionListManager does not yet know are added to it and its
    ''' data merged into ds. Rows from other months are then removed, and the list is saved only if
    ''' something was added or removed.
    ''' </summary>
    Private Shared Sub RebuildSubmissionListDataSet(JobID As Guid, ByRef ds As SubmissionListDataSet, WebserviceID As String, Date_Received As Date)
        Dim stCalc As String = "RebuildSubmissionList"
        Dim stName As String = ""
        Dim doSave As Boolean = False
        Try
            LogHelper.Log("Rebuilding " & WebserviceID & " " & Date_Received.Year & " " & Date_Received.Month, stCalc, JobID, TraceEventType.Information)
            Dim stPath As String = GetArchiveFolder(WebserviceID)
            If System.IO.Directory.Exists(stPath) Then
                Using d1 As New SubmissionListManager(JobID, WebserviceID, Date_Received)
                    ' Directory.GetFiles lists files only, so each entry here is a file in the
                    ' form folder, such as a record's zip kept beside its folder.
                    Dim stFiles = System.IO.Directory.GetFiles(stPath)
                    For Each filePath As String In stFiles
                        stName = System.IO.Path.GetFileNameWithoutExtension(filePath)
                        Dim xDoc = GetSubmission(JobID, stName, False, False, False, True, filePath, False)
                        If Not xDoc Is Nothing Then
                            Dim xSub As Submission = DFParser.ParseSubmissionDocument(xDoc, False, False, False, False, Nothing, WebserviceID, False, False)
                            If Not xSub Is Nothing Then
                                ' Year and month must both match: a Date_Received in month 3 of
                                ' one year rejects a record received in month 3 of any other year.
                                If Date_Received.Year = xSub.ReceiveDate.Year And Date_Received.Month = xSub.ReceiveDate.Month Then
                                    ' The lookup passes ReceiveDate as both bounds. A Nothing
                                    ' result is treated as "not listed", so Receive registers the
                                    ' record and doSave marks the list for writing.
                                    Dim row As SubmissionListDataSet.RecRow = d1.GetSubmissionInfo(xSub.RecordKey, xSub.ReceiveDate, xSub.ReceiveDate)
                                    If row Is Nothing Then
                                        d1.Receive(JobID, xSub.RecordKey, xSub.RecordID, xSub.ReceiveDate, "", False, xSub.Title, False)
                                        doSave = True
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ds.Merge(d1.SubmissionListDataSet)
                End Using
            End If
            ' Walks backwards so removing a row does not shift the indexes still to be visited.
            For rCtr = ds.Rec.Rows.Count - 1 To 0 Step -1
                If ds.Rec(rCtr).Dt.Month <> Date_Received.Month Or ds.Rec(rCtr).Dt.Year <> Date_Received.Year Then
                    ds.Rec.RemoveRecRow(ds.Rec(rCtr))
                    doSave = True
                End If
            Next
            ' Saving only on change avoids rewriting the month file and its Db copy when the
            ' rebuild found nothing new or stale.
            If doSave Then
                SaveSubmissionListDataSet(JobID, WebserviceID, Date_Received, ds)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the record's link file from the History folder (record id plus the $$Link suffix).
    ''' There is no FindFile lookup, so nothing is copied from older installs.
    ''' UnauthorizedAccessException is wrapped like any other error instead of going through
    ''' HandleUnauthorizedAccessException.
    ''' </summary>
    Public Shared Sub LoadSubmissionLinkDataSet(JobID As Guid, RecordId As String, ByRef ds As SubmissionLinkDataSet)
        ds.Clear()
        Dim stCalc As String = "LoadSubmissionLink"
        Dim stPath As String = ""
        Try
            stPath = GetLinkPath(RecordId)
            If System.IO.File.Exists(stPath) Then
                ' Load submission list
                If Vars.Inst.Debug Then LogHelper.Log(stLoading & stPath, stCalc, JobID, TraceEventType.Information)
                ds.Link.BeginLoadData()
                ds.ReadXml(stPath, XmlReadMode.IgnoreSchema)
                ds.Link.EndLoadData()
                ds.AcceptChanges()
            Else
                ' File not present.
                ' Not an error
                LogHelper.Log(stNotFound & stPath, stCalc, JobID, TraceEventType.Information)
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, JobID, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stPath), ex)
            End If
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the record's $$Hist history file from the History folder, with no older-install
    ''' lookup. Access errors go through HandleUnauthorizedAccessException.
    ''' </summary>
    Public Shared Sub LoadSubmissionRecDataSet(JobID As Guid, RecordID As String, ByRef ds As SubmissionRecDataSet)
        ds.Clear()
        Dim stCalc As String = "LoadSubmissionRec"
        Dim stPath As String = ""
        Try
            stPath = GetHistoryPath(RecordID)
            If System.IO.File.Exists(stPath) Then
                ' Load submission list
                If Vars.Inst.Debug Then LogHelper.Log(stLoading & stPath, stCalc, JobID, TraceEventType.Information)
                ds.Rec.BeginLoadData()
                ds.ReadXml(stPath, XmlReadMode.IgnoreSchema)
                ds.Rec.EndLoadData()
                ds.AcceptChanges()
            Else
                ' File not present.
                ' Not an error
                LogHelper.Log(stNotFound & stPath, stCalc, JobID, TraceEventType.Information)
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, JobID, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stPath), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a new JobDataSet from the global Job.xml; JobID only labels the log entries.
    ''' IOExceptions are retried. Attempt 1 fails and sleeps 1 s, attempt 2 fails and sleeps 1 s,
    ''' and an attempt 3 failure is rethrown, so at most about 2 s are spent waiting. An XML parse
    ''' error falls back to Job2.xml, loaded into the same dataset.
    ''' </summary>
    Public Shared Function GetJobDataSet(JobID As Guid, Optional AttemptNumber As Integer = 1) As JobDataSet
        Dim ds As New JobDataSet
        Dim stName As String = "\" & stJob
        Dim stCalc As String = "LoadJob"
        Try
            Dim res As FileFindResult = FindFile(stName)
            If res.Found Then
                stName = res.Path
                ' Load Job
                If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, JobID, TraceEventType.Information)
                ds.Job.BeginLoadData()
                ds.ReadXml(res.Path, XmlReadMode.IgnoreSchema)
                ds.Job.EndLoadData()
                ds.AcceptChanges()
                ' On upgrade, the migrated jobs are saved to the current folder before
                ' UpgradeJobFolders runs. SaveJobDataSet writes nothing if there are no job rows.
                If res.Upgrade Then UpgradeHelper.UpgradeJob(ds, res.UpgradeFrom) : SaveJobDataSet(Nothing, ds) : UpgradeHelper.UpgradeJobFolders(ds, res.UpgradeFrom)
            Else
                ' File not present.
                ' Not an error
                LogHelper.Log(stNotFound & stName, stCalc, JobID, TraceEventType.Information)
            End If
        Catch ex As IO.IOException
            If AttemptNumber < 3 Then
                Threading.Thread.Sleep(1000)
                AttemptNumber += 1
                ' The retry builds a fresh dataset in the recursive call, and its result replaces
                ' this call's partially filled ds.
                Return GetJobDataSet(JobID, AttemptNumber)
            Else
                Throw
            End If
        Catch ex As System.Xml.XmlException
            ' Job2.xml, written by SaveJob2DataSet, is the fallback copy. LoadJob2DataSet clears
            ' ds first, discarding any rows read before the parse error.
            LoadJob2DataSet(ds)
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As System.Data.ConstraintException
            ' DetailedConstraintException receives the first table alongside the original error.
            Throw New DetailedConstraintException("Error loading Job", ds.Tables(0), ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Loads the single global settings row under a named system lock whose name is also used by
    ''' SaveSettingsDataSet. If no row is present afterwards, a row of defaults is added.
    ''' UpgradeSettings then runs when the file was copied from an older install or not found at
    ''' all. AcceptChanges comes last, so defaults and upgrade edits count as the loaded state.
    ''' </summary>
    Public Shared Function GetSettingsDataSet() As SettingsDataSet
        Dim ds As New SettingsDataSet
        Dim stName As String = "\" & stSettings
        Dim stCalc As String = "GetSettingsRow"
        Try
            Dim res As FileFindResult = FindFile(stName)
            If res.Found Then
                stName = res.Path
                ' Load settings
                LogHelper.Log(stLoading & res.Path, stCalc, Nothing, TraceEventType.Information)
                Using lock As New Utilities.SystemLock("Global\SyncAndSave_Settings", 1000)
                    ds.Settings.BeginLoadData()
                    ds.ReadXml(res.Path, XmlReadMode.IgnoreSchema)
                    ds.Settings.EndLoadData()
                End Using
            Else
                ' File not present.
                ' Not an error
                LogHelper.Log(stNotFound & stName, stCalc, Nothing, TraceEventType.Information)
            End If
            ' Zero rows covers both a missing file and a file that held no settings.
            If ds.Settings.Rows.Count = 0 Then
                LogHelper.Log("Received zero settings rows from " & res.Path, stCalc, Nothing, TraceEventType.Information)
                Dim StartupChoice = SchedulerType.Dispatch
                ' The typed AddSettingsRow takes one argument per Settings column, in column
                ' order. Adding, removing or reordering a column needs the same change in this
                ' argument list. StartupChoice supplies the scheduler type default.
                ds.Settings.AddSettingsRow(False, "", "", False, False, "", True, "en", "", "", "", "", "", "", Nothing, "", "", "", Nothing, 0, False, Nothing, "", "", "", "", "bit",
                                           "int", "float", "datetime", "nvarchar(1000)", "nvarchar(max)", "ntext", "varbinary(max)", "image", "bit", "int", "float", "datetime",
                                           "varchar(255)", "text", "image", "VARCHAR2(10)", "INT", "FLOAT", "DATE", "NVARCHAR2(1000)", "NCLOB", "BLOB", "BIT", "INT", "FLOAT", "DATETIME",
                                           "VARCHAR(1000)", "TEXT", "MEDIUMBLOB", "bit", "int", "float", "datetime", "univarchar(1000)", "univarchar(1000)", True, "", 0, "", "", "time.nist.gov",
                                           10, 2, True, 5, "https://wss.example/wss", "https://wssbe.example/wss", True, True, "", "", "", "", 3,
                                           False, "", "", "", "", "", "", False, False, True, "", "", False, "", 200, False, False, "", "", "", Now, 0, 0, False, "", "", Nothing, "", "", "",
                                           0, "", "", 0, "", "", 12, "ExecuteQuery", "", "", 0, "", StartupChoice, "", True, "", 10, "MM/dd/yyyy",
                                           25, "", "", 0, "", 30, "", "", "")
            End If
            If res.Upgrade Or Not res.Found Then UpgradeHelper.UpgradeSettings(ds, res.UpgradeFrom)
            ds.AcceptChanges()
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, Nothing, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As System.Data.ConstraintException
            Throw New DetailedConstraintException("Error loading Settings", ds.Tables(0), ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Loads the fallback Job2.xml into an existing JobDataSet. Unlike the other loaders, every
    ''' XmlException is rethrown, including a rootless file; since GetJobDataSet calls this after
    ''' Job.xml failed to parse, a bad Job2.xml surfaces as an error there. A copied file is
    ''' migrated with UpgradeJob but, unlike in GetJobDataSet, not saved back.
    ''' </summary>
    Public Shared Sub LoadJob2DataSet(ds As JobDataSet)
        ds.Clear()
        Dim stName As String = "\" & stJob2
        Dim stCalc As String = "LoadJob2"
        Try
            Dim res As FileFindResult = FindFile(stName)
            If res.Found Then
                stName = res.Path
                ' Load Job
                If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, Nothing, TraceEventType.Information)
                ds.Job.BeginLoadData()
                ds.ReadXml(res.Path, XmlReadMode.IgnoreSchema)
                ds.Job.EndLoadData()
                ds.AcceptChanges()
                'If the previous version is being retrieved, add/change the jobs version here
                If res.Upgrade Then UpgradeHelper.UpgradeJob(ds, res.UpgradeFrom)
            Else
                ' File not present.
                ' Not an error
                LogHelper.Log(stNotFound & stName, stCalc, Nothing, TraceEventType.Information)
            End If
        Catch ex As System.Xml.XmlException
            Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a new dataset from the global Log.xml. There is no upgrade step, and JobID only
    ''' labels the log entries.
    ''' </summary>
    Public Shared Function GetLogDataSet(JobID As Guid) As LogDataSet
        Dim ds As New LogDataSet
        Dim stName As String = "\" & stLog
        Dim stCalc As String = "LoadLog"
        Try
            Dim res As FileFindResult = FindFile(stName)
            If res.Found Then
                stName = res.Path
                ' Load log
                If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, JobID, TraceEventType.Information)
                ds.Log.BeginLoadData()
                ds.ReadXml(res.Path, XmlReadMode.IgnoreSchema)
                ds.Log.EndLoadData()
                ds.AcceptChanges()
            Else
                ' File not present.
                ' Not an error
                LogHelper.Log(stNotFound & stName, stCalc, JobID, TraceEventType.Information)
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, JobID, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Reads ProjectForm.xml from the account folder given by GetAccountFolder. The file is not
    ''' searched for in older installs. ReadXml runs in its default mode, so an inline schema in the
    ''' file is applied.
    ''' </summary>
    Public Shared Sub LoadProjectFormDataSet(ds As ProjectFormDataSet, AccountCode As String)
        ds.Clear()
        Dim stName As String = GetAccountFolder(AccountCode) & "\" & stForm
        Dim stCalc As String = "LoadProjectForm"
        Try
            If System.IO.File.Exists(stName) Then
                ' Load settings
                If Vars.Inst.Debug Then LogHelper.Log(stLoading & stName, stCalc, Nothing, TraceEventType.Information)
                ds.ReadXml(stName)
                ds.AcceptChanges()
            Else
                ' File not present.
                ' Not an error
                LogHelper.Log(stNotFound & stName, stCalc, Nothing, TraceEventType.Information)
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, Nothing, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads Accounts.xml and sets SeatUse to True on every account before AcceptChanges. The flag
    ''' therefore belongs to the accepted state rather than being a pending edit.
    ''' </summary>
    Public Shared Sub LoadAccountsDataSet(ds As AccountsDataSet)
        ds.Clear()
        Dim stName As String = "\" & stAccounts
        Dim stCalc As String = "LoadAccounts"
        Try
            Dim res As FileFindResult = FindFile(stName)
            If res.Found Then
                stName = res.Path
                ' Load data
                If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, Nothing, TraceEventType.Information)
                ds.Account.BeginLoadData()
                ds.ReadXml(res.Path, XmlReadMode.IgnoreSchema)
                ds.Account.EndLoadData()
                For Each a In ds.Account
                    a.SeatUse = True
                Next
                ds.AcceptChanges()
            Else
                ' File not present.
                ' Not an error
                LogHelper.Log(stNotFound & stName, stCalc, Nothing, TraceEventType.Information)
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, Nothing, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same as LoadAccountsDataSet but for AccountsSummary.xml, and SeatUse is left as read from
    ''' the file.
    ''' </summary>
    Public Shared Sub LoadAccountsSummaryDataSet(ds As AccountsDataSet)
        ds.Clear()
        Dim stName As String = "\" & stAccountsSummary
        Dim stCalc As String = "LoadAccountsSummary"
        Try
            Dim res As FileFindResult = FindFile(stName)
            If res.Found Then
                stName = res.Path
                ' Load data
                If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, Nothing, TraceEventType.Information)
                ds.Account.BeginLoadData()
                ds.ReadXml(res.Path, XmlReadMode.IgnoreSchema)
                ds.Account.EndLoadData()
                ds.AcceptChanges()
            Else
                ' File not present.
                ' Not an error
                LogHelper.Log(stNotFound & stName, stCalc, Nothing, TraceEventType.Information)
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, Nothing, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads Authenticate.xml into the Account table of an AuthenticateDataSet, using the shared
    ''' loader flow.
    ''' </summary>
    Public Shared Sub LoadAuthenticateDataSet(ds As AuthenticateDataSet)
        ds.Clear()
        Dim stName As String = "\" & stAuthenticate
        Dim stCalc As String = "LoadAuthenticate"
        Try
            Dim res As FileFindResult = FindFile(stName)
            If res.Found Then
                stName = res.Path
                ' Load settings
                If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, Nothing, TraceEventType.Information)
                ds.Account.BeginLoadData()
                ds.ReadXml(res.Path, XmlReadMode.IgnoreSchema)
                ds.Account.EndLoadData()
                ds.AcceptChanges()
            Else
                ' File not present.
                ' Not an error
                LogHelper.Log(stNotFound & stName, stCalc, Nothing, TraceEventType.Information)
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, Nothing, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' IsDelete picks "&lt;JobID&gt;_DownloadDelList.xml" instead of
    ''' "&lt;JobID&gt;_DownloadList.xml"; otherwise the flow matches the other per-job loaders.
    ''' </summary>
    Public Shared Sub LoadDownloadListDataSet(JobID As Guid, ds As DownloadListDataSet, IsDelete As Boolean)
        ds.Clear()
        Dim stName As String = ""
        If IsDelete Then
            stName = stDownloadDeleteList
        Else
            stName = stDownloadList
        End If

        Dim stCalc As String = "LoadDownloadList"
        Try
            If JobID <> Nothing Then
                stName = "\" & JobID.ToString & "_" & stName
                Dim res = FindFile(stName)
                If res.Found Then
                    stName = res.Path
                    ' Load settings
                    If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, JobID, TraceEventType.Information)
                    ds.DownloadList.BeginLoadData()
                    ds.ReadXml(res.Path, XmlReadMode.IgnoreSchema)
                    ds.DownloadList.EndLoadData()
                    ds.AcceptChanges()
                Else
                    ' File not present.
                    ' Not an error
                    LogHelper.Log(stNotFound & stName, stCalc, JobID, TraceEventType.Information)
                End If
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, JobID, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a failed dispatch row that MoveDispatchToError saved as
    ''' &lt;JobID&gt;\Err\&lt;stName&gt;.xml. It reads straight from the current folder, with no
    ''' older-install lookup, so a missing file surfaces as a wrapped exception.
    ''' </summary>
    Public Shared Function GetDispatchError(JobID As Guid, stName As String) As DataSet
        Dim stCalc As String = "GetDispatchError"
        Try
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stErr
            Dim stFile As String = "\" & stName & ".xml"
            Dim ds As New DataSet
            ds.ReadXml(stPath & stFile)
            Return ds
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New ApplicationException(stCalc, ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Loads "&lt;account&gt;_ReportTemplates.xml", where the account comes from WebserviceID. A
    ''' "--Use Default--" row with an empty key is added in both branches. It is therefore the first
    ''' entry, and the only one when no file exists.
    ''' </summary>
    Public Shared Sub LoadReportTemplateDataSet(ds As ReportTemplateDataSet, WebserviceID As String)

        Dim ad As String = DFParser.GetAccountFromRecordIdOrWebserviceId(WebserviceID)
        ds.Clear()
        Dim stName As String = "\" & ad & "_" & stReportTemplate
        Dim stCalc As String = "LoadReportTemplate"
        Try
            Dim res As FileFindResult = FindFile(stName)
            If res.Found Then
                stName = res.Path
                ' Load settings
                If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, Nothing, TraceEventType.Information)
                ' Added before BeginLoadData and ReadXml so it precedes the file's rows;
                ' AcceptChanges then treats it as loaded data.
                ds.ReportTemplate.AddReportTemplateRow("", "--Use Default--")
                ds.ReportTemplate.BeginLoadData()
                ds.ReadXml(res.Path, XmlReadMode.IgnoreSchema)
                ds.ReportTemplate.EndLoadData()
                ds.AcceptChanges()
            Else
                ' File not present.
                ' Not an error
                LogHelper.Log(stNotFound & stName, stCalc, Nothing, TraceEventType.Information)
                ds.ReportTemplate.AddReportTemplateRow("", "--Use Default--")
                ds.AcceptChanges()
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, Nothing, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads Serial.xml and returns the trimmed serial only when the file holds exactly one row;
    ''' otherwise it returns "".
    ''' </summary>
    Public Shared Function GetSerialNumber() As String
        Dim stCalc As String = "GetSerialNumber"
        Dim SerialNumber As String = ""
        Try
            Dim ds As New Model.SerialNumber
            Dim stName As String = "\Serial.xml"
            Dim res As FileFindResult = FindFile(stName)
            If res.Found Then
                stName = res.Path
                ' Load settings
                If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, Nothing, TraceEventType.Information)
                ds.ReadXml(res.Path)
                ds.AcceptChanges()
                If ds.Serial.Rows.Count = 1 Then SerialNumber = Trim(ds.Serial(0).SerialNumber)
            Else
                ' File not present.
                ' Not an error
                LogHelper.Log(stNotFound & stName, stCalc, Nothing, TraceEventType.Information)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
        Return SerialNumber
    End Function

    ''' <summary>
    ''' Tries Serial.xml first. If that yields "", it climbs from the current user's config file
    ''' folder to a legacy settings folder and scans its subfolders, then their subfolders, newest
    ''' first. It looks for a user.config whose SerialNumber setting has a value. The first
    ''' non-empty value wins and is logged with the file it came from.
    ''' </summary>
    Private Shared Function GetSerialNumberFromPreviousSettings() As String

        Dim stCalc As String = "Serial Number"
        Dim serialNumber As String = ""

        serialNumber = GetSerialNumber()

        If serialNumber = "" Then

            LogHelper.Log("Attempting to read serial number from previous settings.", stCalc, Nothing, TraceEventType.Information)

            ' OpenExeConfiguration with PerUserRoamingAndLocal resolves the current user's local
            ' user.config path. Only its location is used, as the anchor for climbing the folder
            ' tree.
            Dim config = System.Configuration.ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.PerUserRoamingAndLocal)
            Dim info As IO.DirectoryInfo = IO.Directory.GetParent(config.FilePath)

            ' Each ancestor is checked for Nothing because a short path can run out of parents
            ' before the third level.
            If info.Parent IsNot Nothing Then
                Dim dpParent As IO.DirectoryInfo = info.Parent
                If dpParent.Parent IsNot Nothing Then
                    Dim dpGrandParent As IO.DirectoryInfo = dpParent.Parent
                    If dpGrandParent.Parent IsNot Nothing Then
                        Dim dpGreatGrandParent As IO.DirectoryInfo = dpGrandParent.Parent
                        Dim pineDir As New IO.DirectoryInfo(dpGreatGrandParent.FullName & "\Pine_Street_Data")
                        If pineDir.Exists Then
                            For Each dp As IO.DirectoryInfo In pineDir.GetDirectories().OrderByDescending(Function(f) f.LastWriteTime)
                                For Each di As IO.DirectoryInfo In dp.GetDirectories().OrderByDescending(Function(f) f.LastWriteTime)
                                    Dim configFile = di.FullName & "\user.config"
                                    If IO.File.Exists(configFile) Then
                                        ' The XPath picks the value element of the setting named
                                        ' SerialNumber under userSettings. A missing element
                                        ' leaves serialNumber as it was.
                                        Dim xe As XElement = Xml.Linq.XDocument.Load(configFile).XPathSelectElement("configuration/userSettings/Integrator.My.MySettings/setting[@name='SerialNumber']/value")
                                        If xe IsNot Nothing Then
                                            serialNumber = Trim(xe.Value)
                                        End If
                                    End If
                                    If serialNumber <> "" Then
                                        LogHelper.Log("Retrieved serial number from " & configFile, stCalc, Nothing, TraceEventType.Information)
                                        Exit For
                                    End If
                                Next
                                If serialNumber <> "" Then
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
            End If

        End If

        Return serialNumber

    End Function

    ''' <summary>
    ''' Returns the full path of the oldest track in &lt;JobID&gt;\Gps, by creation time, whose name
    ''' without extension differs from LastFileName, or "" when there is none. Passing the name just
    ''' processed lets a caller move on to another file even if that one has not been deleted yet.
    ''' </summary>
    Public Shared Function GetNextGpsTrackName(JobID As Guid, LastFileName As String) As String

        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stGps
        Dim d As New System.IO.DirectoryInfo(stPath)
        If d.Exists() Then
            For Each f In d.GetFiles.OrderBy(Function(f1) f1.CreationTime)
                If System.IO.Path.GetFileNameWithoutExtension(f.FullName) <> LastFileName Then
                    ' Return name of first file that isn't last file
                    Return f.FullName
                End If
            Next
        End If
        Return ""

    End Function

    ''' <summary>
    ''' Returns the newest file in &lt;JobID&gt;\GpsPreview by creation time, or "" when the folder
    ''' is empty or missing. ClearGpsPreview trims that folder down to one file.
    ''' </summary>
    Public Shared Function GetPreviewGpsTrackName(JobID As Guid) As String

        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stGpsPreview
        Dim d As New System.IO.DirectoryInfo(stPath)
        If d.Exists() Then
            For Each f In d.GetFiles.OrderByDescending(Function(f1) f1.CreationTime)
                ' Return name of first file
                Return f.FullName
            Next
        End If
        Return ""

    End Function

    ''' <summary>
    ''' Builds "\&lt;JobID&gt;\GpsErr\&lt;name&gt;.xml" or "\&lt;JobID&gt;\Gps\&lt;name&gt;.xml" and
    ''' resolves it through FindFile, which may copy it forward from an older install. When it is
    ''' not found, the current-folder path is still returned, so callers get a path that may not
    ''' exist and must handle the load failure.
    ''' </summary>
    Public Shared Function GetGpsTrackPath(JobID As Guid, stName As String, IsError As Boolean) As String
        Dim stPath As String = "\" & JobID.ToString
        If IsError Then
            stPath &= "\" & stGpsErr
        Else
            stPath &= "\" & stGps
        End If
        stPath &= "\" & stName & ".xml"

        Dim res As FileFindResult = FindFile(stPath)
        If res.Found Then
            Return res.Path
        Else
            LogHelper.Log(stNotFound & stPath, "GetGpsTrackPath", JobID, TraceEventType.Information)
            Return My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & stPath
        End If
    End Function

    ''' <summary>
    ''' Same as GetGpsTrackPath, for dispatch records in the Err or Sub folder.
    ''' </summary>
    Public Shared Function GetDispatchRecordPath(JobID As Guid, stName As String, IsError As Boolean) As String
        Dim stPath As String = "\" & JobID.ToString
        If IsError Then
            stPath &= "\" & stErr
        Else
            stPath &= "\" & stSub
        End If
        stPath &= "\" & stName & ".xml"

        Dim res As FileFindResult = FindFile(stPath)
        If res.Found Then
            Return res.Path
        Else
            LogHelper.Log(stNotFound & stPath, "GetDispatchRecordPath", JobID, TraceEventType.Information)
            Return My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & stPath
        End If
    End Function

    ''' <summary>
    ''' Returns the text of "&lt;JobID&gt;_Template.xml", or "" for an empty JobID or a missing
    ''' file.
    ''' </summary>
    Public Shared Function GetFormTemplate(JobID As Guid) As String
        Dim stName As String = stTemplate
        Dim stCalc As String = "GetFormTemplate"
        Try
            If JobID <> Nothing Then
                stName = "\" & JobID.ToString & "_" & stTemplate
                Dim res As FileFindResult = FindFile(stName)
                If res.Found Then
                    stName = res.Path
                    ' Load settings
                    If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, JobID, TraceEventType.Information)
                    Return IO.File.ReadAllText(stName)
                Else
                    ' File not present.
                    ' Not an error
                    LogHelper.Log(stNotFound & stName, stCalc, JobID, TraceEventType.Information)
                End If
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Reads LookupTables.xml from the account folder and returns "" when it is missing; there is
    ''' no older-install lookup.
    ''' </summary>
    Public Shared Function GetLookupTables(JobID As Guid, AccountCode As String) As String
        Dim stCalc As String = "GetLookupTables"
        Try
            Dim stPath As String = GetAccountFolder(AccountCode) & "\" & stLookupTables
            If System.IO.File.Exists(stPath) Then
                Return System.IO.File.ReadAllText(stPath)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Returns a named file of a record from its loose folder or its zip, as located by
    ''' GetArchivePath. The stream is empty when neither exists.
    ''' </summary>
    Public Shared Function GetFileFromArchive(JobID As Guid, RecordId As String, FileName As String) As System.IO.MemoryStream

        Dim FilePath As String = GetArchivePath(JobID, RecordId, FileName)
        Return GetStreamFromArchive(JobID, FilePath, FileName)

    End Function

    ''' <summary>
    ''' A submission is stored as "&lt;RecordId&gt;.xml" inside the record's folder or zip.
    ''' </summary>
    Public Shared Function GetSubmissionFromArchive(JobID As Guid, RecordId As String) As String

        Return GetStringFromArchive(JobID, RecordId, RecordId & ".xml")

    End Function

    Public Shared Function GetSubmissionFromArchivePath(JobID As Guid, RecordId As String, ArchiveFilePath As String) As String

        Return GetStringFromArchivePath(JobID, ArchiveFilePath, RecordId & ".xml")

    End Function

    ''' <summary>
    ''' PDF report naming: "&lt;RecordId&gt;$$Pdf.xml" when TemplateKey is blank, otherwise
    ''' "&lt;RecordId&gt;$$&lt;TemplateKey&gt;$$Pdf.xml". SavePdfReport writes the same names.
    ''' </summary>
    Public Shared Function GetPdfReportFromArchive(JobID As Guid, RecordId As String, TemplateKey As String) As String

        If String.IsNullOrWhiteSpace(TemplateKey) Then
            Return GetStringFromArchive(JobID, RecordId, RecordId & "$$Pdf.xml")
        Else
            Return GetStringFromArchive(JobID, RecordId, RecordId & "$$" & TemplateKey & "$$Pdf.xml")
        End If

    End Function

    Public Shared Function GetExcelReportFromArchive(JobID As Guid, RecordId As String) As String

        Return GetStringFromArchive(JobID, RecordId, RecordId & "$$Excel.xml")

    End Function

    Private Shared Function GetStringFromArchive(JobID As Guid, RecordId As String, FileName As String) As String

        Dim FilePath As String = GetArchivePath(JobID, RecordId, FileName)
        Return GetStringFromArchivePath(JobID, FilePath, FileName)

    End Function

    ''' <summary>
    ''' StreamReader detects the encoding from a byte order mark; an empty stream reads as "", which
    ''' GetSubmission treats as not found.
    ''' </summary>
    Private Shared Function GetStringFromArchivePath(JobID As Guid, FilePath As String, FileName As String) As String

        Using s As System.IO.MemoryStream = GetStreamFromArchive(JobID, FilePath, FileName)
            Using sr As New System.IO.StreamReader(s)
                Return sr.ReadToEnd()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Resolves where a record's FileName lives. The loose file in the record folder wins if
    ''' present. Otherwise the "&lt;folder&gt;.zip" beside it is returned whether or not it holds
    ''' the entry, and "" when neither exists. GetStreamFromArchive tells the two kinds of path
    ''' apart by the .zip extension.
    ''' </summary>
    Public Shared Function GetArchivePath(JobID As Guid, RecordId As String, FileName As String) As String

        Dim sFolder = GetSubmissionFolder(RecordId)
        Dim sFilePath As String = IO.Path.Combine(sFolder, FileName)

        If File.Exists(sFilePath) Then
            Return sFilePath
        Else

            Dim sZipFile As String = sFolder & ".zip"
            If File.Exists(sZipFile) Then
                Return sZipFile
            Else
                If Vars.Inst.Debug Then LogHelper.Log("Archive not found: " & sZipFile, "Archive", JobID, TraceEventType.Information)
                Return ""
            End If

        End If

    End Function

    ''' <summary>
    ''' Same lookup order as GetArchivePath, but it opens the zip to confirm the entry exists. The
    ''' loose-file check uses the \\?\ long-path prefix; the zip check does not.
    ''' </summary>
    Public Shared Function GetFileExistsInArchive(JobID As Guid, RecordId As String, FileName As String) As Boolean

        Dim sFolder = GetSubmissionFolder(RecordId)
        Dim sFilePath As String = IO.Path.Combine(sFolder, FileName)

        If File.Exists("\\?\" & sFilePath) Then
            Return True
        Else

            Dim sZipFile As String = sFolder & ".zip"
            If File.Exists(sZipFile) Then
                Using z As Zip.ZipFile = Zip.ZipFile.Read(sZipFile)
                    Dim e = z(FileName)
                    If Not e Is Nothing Then
                        Return True
                    End If
                End Using
            End If

            Return False

        End If

    End Function

    ''' <summary>
    ''' Returns an in-memory copy of a loose file or a zip entry. The stream is empty for an empty
    ''' path or name, or when the zip lacks the entry. Copying into memory lets the file or zip be
    ''' closed before the caller reads the stream.
    ''' </summary>
    Private Shared Function GetStreamFromArchive(JobID As Guid, FilePath As String, FileName As String) As System.IO.MemoryStream

        Dim s As MemoryStream
        If FilePath = "" Or FileName = "" Then
            Return New MemoryStream
        Else

#If MONO Then
#Else
            ' The \\?\ prefix lifts the classic Windows path-length limit for deep archive
            ' folders. MONO builds skip it.
            FilePath = "\\?\" & FilePath
#End If

            ' The extension test is an exact, case-sensitive match, so a ".ZIP" name takes the
            ' plain-file branch.
            If System.IO.Path.GetExtension(FilePath) = ".zip" Then
                s = New MemoryStream
                Try
                    Using z As Zip.ZipFile = Zip.ZipFile.Read(FilePath)
                        Dim e = z(FileName)
                        If Not e Is Nothing Then
                            If Vars.Inst.Debug Then LogHelper.Log("Loading " & FilePath & "\" & FileName, "Archive", JobID, TraceEventType.Information)
                            e.Extract(s)
                            ' Rewinds after Extract so the caller reads from the start.
                            s.Seek(0, IO.SeekOrigin.Begin)
                        Else
                            LogHelper.Log("File not found: " & FilePath & "\" & FileName, "Archive", JobID, TraceEventType.Information)
                        End If
                    End Using
                Catch ex As Exception
                    LogHelper.Log("Exception path: " & FilePath & "  Exception file: " & FileName, "Archive", JobID, TraceEventType.Information)
                    Throw
                End Try
            Else

                If Vars.Inst.Debug Then LogHelper.Log("Loading " & FilePath, "Archive", JobID, TraceEventType.Information)
                s = New MemoryStream(System.IO.File.ReadAllBytes(FilePath))

            End If

        End If

        Return s

    End Function

    ''' <summary>
    ''' Loads the global Id.xml into an XmlDocument, preserving whitespace, under a system lock
    ''' whose name matches SaveId's. A missing file returns an empty document.
    ''' </summary>
    Public Shared Function GetId() As XmlDocument
        Dim stCalc As String = "GetId"
        Dim xDoc As New XmlDocument
        xDoc.PreserveWhitespace = True
        Dim stName As String = "\" & stId
        Try
            Dim res As FileFindResult = FindFile(stName)
            If res.Found Then
                stName = res.Path
                ' When Id.xml was copied from an older install and the current values have no
                ' serial number, the serial is recovered from older settings. It is saved before
                ' the document is loaded.
                If res.Upgrade Then
                    If Vars.Inst.HasVals AndAlso Vars.Inst.Vals.SerialNumber = "" Then
                        Dim serialNumber = GetSerialNumberFromPreviousSettings()
                        If serialNumber <> "" AndAlso Vars.Inst.Vals.SerialNumber <> serialNumber Then
                            Vars.Inst.Vals.SerialNumber = serialNumber
                            Vars.Inst.Save()
                        End If
                    End If
                End If
                ' Load settings
                If Vars.Inst.Debug Then LogHelper.Log(stLoading & res.Path, stCalc, Nothing, TraceEventType.Information)
                Using lock As New Utilities.SystemLock("Global\SyncAndSave_Id", 1000)
                    xDoc.Load(res.Path)
                End Using
            Else
                ' File not present.
                ' Not an error
                LogHelper.Log(stId & " not found.", stCalc, Nothing, TraceEventType.Information)
            End If
        Catch ex As System.Xml.XmlException
            If ex.Message = My.Resources.General.ErrorRootElement Then
                LogHelper.Log(My.Resources.General.ErrorRootElement, stCalc, Nothing, TraceEventType.Information)
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.General.ErrorLoadFile, stName), ex)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException(stCalc, ex)
        End Try
        Return xDoc
    End Function

    ''' <summary>
    ''' Loads up to 25 preview submissions from &lt;JobID&gt;\Preview, in directory listing order
    ''' rather than any sort. A malformed file throws out of this method unwrapped.
    ''' </summary>
    Public Shared Function GetPreviewSubmissions(JobID As Guid) As List(Of XmlDocument)
        Dim l As New List(Of XmlDocument)
        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stPreview
        Dim d As New System.IO.DirectoryInfo(stPath)
        If d.Exists() Then
            Dim fds = d.GetFiles
            Dim count As Integer = 0
            For Each fd In fds
                Dim xDoc As New XmlDocument
                xDoc.PreserveWhitespace = False
                xDoc.Load(fd.FullName)
                l.Add(xDoc)
                count += 1
                If count = 25 Then
                    Exit For
                End If
            Next
        End If
        Return l
    End Function

    ''' <summary>
    ''' Loads a GPS track through GetGpsTrackPath. Any failure, including a missing file at the
    ''' default path, is wrapped as GetTrackError.
    ''' </summary>
    Public Shared Function GetGpsTrack(JobID As Guid, stName As String, IsError As Boolean, PreserveWhitespace As Boolean) As XmlDocument
        Dim stCalc As String = "GetTrack"
        Dim xDoc As XmlDocument
        Dim stFile As String = ""
        Try
            xDoc = New XmlDocument
            xDoc.PreserveWhitespace = PreserveWhitespace
            stFile = GetGpsTrackPath(JobID, stName, IsError)
            If Vars.Inst.Debug Then LogHelper.Log(stLoading & stFile, stCalc, JobID, TraceEventType.Information)
            xDoc.Load(stFile)
            Return xDoc
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException("GetTrackError", ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Loads a dispatch record through GetDispatchRecordPath. Failures, including a missing file,
    ''' are wrapped as GetDispatchRecordError.
    ''' </summary>
    Public Shared Function GetDispatchRecord(JobID As Guid, stName As String, IsError As Boolean, PreserveWhitespace As Boolean) As XmlDocument
        Dim stCalc As String = "GetDispatchRecord"
        Dim xDoc As XmlDocument
        Dim stFile As String = ""
        Try
            xDoc = New XmlDocument
            xDoc.PreserveWhitespace = PreserveWhitespace
            stFile = GetDispatchRecordPath(JobID, stName, IsError)
            If Vars.Inst.Debug Then LogHelper.Log(stLoading & stFile, stCalc, JobID, TraceEventType.Information)
            xDoc.Load(stFile)
            Return xDoc
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException("GetDispatchRecordError", ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Loads one submission. In archive mode it reads "&lt;RecordId&gt;.xml" from the record's
    ''' folder or zip, or from the file named in ArchiveFilePath, and returns Nothing when the text
    ''' is empty. Otherwise the path comes from GetSubmissionPath using the error, edit and delete
    ''' flags, and a missing file is logged as an error and yields Nothing.
    ''' </summary>
    Public Shared Function GetSubmission(JobID As Guid, RecordId As String, IsError As Boolean, PreserveWhitespace As Boolean, IsEdit As Boolean, IsArchive As Boolean, Optional ArchiveFilePath As String = "", Optional IsDelete As Boolean = False) As XmlDocument

        Try

            If IsArchive Then

                Dim xml As String
                If ArchiveFilePath <> "" Then
                    xml = GetSubmissionFromArchivePath(JobID, RecordId, ArchiveFilePath)
                Else
                    xml = GetSubmissionFromArchive(JobID, RecordId)
                End If

                If xml <> "" Then
                    Dim xDoc As New XmlDocument
                    xDoc.PreserveWhitespace = PreserveWhitespace
                    xDoc.LoadXml(xml)
                    Return xDoc
                End If

            Else

                Dim FilePath As String = GetSubmissionPath(JobID, RecordId, IsError, IsEdit, IsArchive, IsDelete)

                If System.IO.File.Exists(FilePath) Then

                    If Vars.Inst.Debug Then LogHelper.Log("Loading " & FilePath, "GetSubmission", JobID, TraceEventType.Information)

                    Dim xDoc As New XmlDocument
                    xDoc.PreserveWhitespace = PreserveWhitespace
                    xDoc.Load(FilePath)
                    Return xDoc

                Else

                    LogHelper.Log(stNotFound & FilePath, "GetSubmission", JobID, TraceEventType.Error)

                End If

            End If

        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException("GetSubmissionError", ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Deletes every file in the job's Sub, SubEdit and SubDel queue folders, oldest first. The Err
    ''' folders and Preview are left alone.
    ''' </summary>
    Public Shared Sub ClearSubmissionCache(JobID As Guid)

        'Clear the old cache of sent files before starting queue
        LogHelper.Log("Clearing submissions to be processed", "Submission", JobID, TraceEventType.Information)

        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stSub
        Dim dir As New System.IO.DirectoryInfo(stPath)
        If dir.Exists() Then
            For Each f In dir.GetFiles.OrderBy(Function(f1) f1.CreationTime)
                LogHelper.Log("Deleting " & f.FullName, "Submission", JobID, TraceEventType.Information)
                f.Delete()
            Next
        End If

        stPath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stSubEdit
        Dim dirEdit As New System.IO.DirectoryInfo(stPath)
        If dirEdit.Exists() Then
            For Each f In dirEdit.GetFiles.OrderBy(Function(f1) f1.CreationTime)
                LogHelper.Log("Deleting " & f.FullName, "Submission Edit", JobID, TraceEventType.Information)
                f.Delete()
            Next
        End If

        stPath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stSubDel
        Dim dirDel As New System.IO.DirectoryInfo(stPath)
        If dirDel.Exists() Then
            For Each f In dirDel.GetFiles.OrderBy(Function(f1) f1.CreationTime)
                LogHelper.Log("Deleting " & f.FullName, "Submission Delete", JobID, TraceEventType.Information)
                f.Delete()
            Next
        End If

    End Sub

    ''' <summary>
    ''' Returns the next queued submission without deleting it. It checks plain submissions in Sub
    ''' first, then SubEdit, then SubDel, oldest first by creation time in each, and skips
    ''' LastFileName. stName receives the chosen file's name, and IsEdit and IsDelete say which
    ''' queue it came from, which MoveSubmissionToError needs. When SubmissionExportFolder is set,
    ''' the file is first copied there, overwriting. Returns Nothing when no other file is queued.
    ''' </summary>
    Public Shared Function GetSubmissionNext(JobID As Guid, ByRef stName As String, SubmissionExportFolder As String, LastFileName As String, ByRef IsEdit As Boolean, ByRef IsDelete As Boolean) As XmlDocument
        Try
            Dim xDoc As New XmlDocument

            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stSub
            Dim d As New System.IO.DirectoryInfo(stPath)

            If d.Exists() Then
                For Each f In d.GetFiles.OrderBy(Function(f1) f1.CreationTime)
                    stName = System.IO.Path.GetFileNameWithoutExtension(f.Name)
                    If stName <> LastFileName Then
                        ' Return name of next file that isn't last file
                        If SubmissionExportFolder <> "" Then
                            ' The export copy is best effort: a failure is logged and the
                            ' submission is still loaded and returned.
                            Try
                                If Vars.Inst.Debug Then LogHelper.Log("Copying " & f.FullName & " to " & SubmissionExportFolder & "\" & stName & ".xml", "GetSubmissionNext", JobID, TraceEventType.Information)
                                System.IO.File.Copy(f.FullName, SubmissionExportFolder & "\" & stName & ".xml", True)
                            Catch ex As Exception
                                LogHelper.Log(ex.Message, "Save Submission Xml", JobID, TraceEventType.Information)
                            End Try
                        End If

                        If Vars.Inst.Debug Then LogHelper.Log("Loading " & f.FullName, "GetSubmissionNext", JobID, TraceEventType.Information)
                        xDoc.Load(f.FullName)
                        IsEdit = False
                        IsDelete = False

                        Return xDoc
                    End If
                Next
            End If

            stPath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stSubEdit
            d = New System.IO.DirectoryInfo(stPath)
            If d.Exists() Then
                For Each f In d.GetFiles.OrderBy(Function(f1) f1.CreationTime)
                    stName = System.IO.Path.GetFileNameWithoutExtension(f.Name)
                    If stName <> LastFileName Then
                        ' Return name of next file that isn't last file
                        If SubmissionExportFolder <> "" Then
                            Try
                                If Vars.Inst.Debug Then LogHelper.Log("Copying " & f.FullName & " to " & SubmissionExportFolder & "\" & stName & ".xml", "GetSubmissionNext", JobID, TraceEventType.Information)
                                System.IO.File.Copy(f.FullName, SubmissionExportFolder & "\" & stName & ".xml", True)
                            Catch ex As Exception
                                LogHelper.Log(ex.Message, "Save Submission Xml", JobID, TraceEventType.Information)
                            End Try
                        End If

                        If Vars.Inst.Debug Then LogHelper.Log("Loading " & f.FullName, "GetSubmissionNext", JobID, TraceEventType.Information)
                        xDoc.Load(f.FullName)
                        IsEdit = True
                        IsDelete = False

                        Return xDoc
                    End If
                Next
            End If

            stPath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stSubDel
            d = New System.IO.DirectoryInfo(stPath)
            If d.Exists() Then
                For Each f In d.GetFiles.OrderBy(Function(f1) f1.CreationTime)
                    stName = System.IO.Path.GetFileNameWithoutExtension(f.Name)
                    If stName <> LastFileName Then
                        ' Return name of next file that isn't last file
                        If SubmissionExportFolder <> "" Then
                            Try
                                If Vars.Inst.Debug Then LogHelper.Log("Copying " & f.FullName & " to " & SubmissionExportFolder & "\" & stName & ".xml", "GetSubmissionNext", JobID, TraceEventType.Information)
                                System.IO.File.Copy(f.FullName, SubmissionExportFolder & "\" & stName & ".xml", True)
                            Catch ex As Exception
                                LogHelper.Log(ex.Message, "Save Submission Xml", JobID, TraceEventType.Information)
                            End Try
                        End If

                        If Vars.Inst.Debug Then LogHelper.Log("Loading " & f.FullName, "GetSubmissionNext", JobID, TraceEventType.Information)
                        xDoc.Load(f.FullName)
                        IsEdit = False
                        IsDelete = True

                        Return xDoc
                    End If
                Next
            End If

            Return Nothing

        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException("GetSubmissionNext", ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Writes the dataset as the single entry "file.xml" of a new AES-256 zip saved to a temp file,
    ''' then copies that over FilePath and deletes the temp file. A failure while building the zip
    ''' leaves the previous file intact. If FilePath's folder is missing, it is created and the copy
    ''' is repeated. A Nothing dataset is only logged.
    ''' </summary>
    Private Shared Sub SaveDataSetToZip(JobID As Guid, Ds As DataSet, Title As String, FilePath As String, Optional WriteMode As XmlWriteMode = XmlWriteMode.IgnoreSchema)
        If Not Ds Is Nothing Then
            ' GetTempFileName creates an empty file with a unique name; z.Save then overwrites it.
            Dim stName As String = System.IO.Path.GetTempFileName
            Try
                If Vars.Inst.Debug Then LogHelper.Log("Saving " & FilePath, Title, JobID, TraceEventType.Information)
                Using z As Zip.ZipFile = New Zip.ZipFile
                    z.Encryption = EncryptionAlgorithm.WinZipAes256
                    z.Password = p
                    Using s As New MemoryStream
                        Ds.WriteXml(s, WriteMode)
                        s.Position = 0
                        z.AddEntry("file.xml", s)
                        z.Save(stName)
                    End Using
                End Using
                File.Copy(stName, FilePath, True)
                File.Delete(stName)
            Catch ex As UnauthorizedAccessException
                HandleUnauthorizedAccessException(ex)
            Catch ex As DirectoryNotFoundException
                Dim folder As String = IO.Path.GetDirectoryName(FilePath)
                LogHelper.Log("Creating " & folder, Title, JobID, TraceEventType.Information)
                IO.Directory.CreateDirectory(folder)
                File.Copy(stName, FilePath, True)
                File.Delete(stName)
            End Try
        Else
            LogHelper.Log("No dataset received.", Title, JobID, TraceEventType.Error)
        End If
    End Sub

    ''' <summary>
    ''' Same temp-file-then-copy scheme as SaveDataSetToZip, without zipping. Exceptions other than
    ''' access and missing-folder errors log the temp and target paths and are rethrown.
    ''' </summary>
    Private Shared Sub SaveDataSet(JobID As Guid, Ds As DataSet, Title As String, FilePath As String, Optional WriteMode As XmlWriteMode = XmlWriteMode.IgnoreSchema)
        If Not Ds Is Nothing Then
            Dim stName As String = System.IO.Path.GetTempFileName
            Try
                If Vars.Inst.Debug Then LogHelper.Log("Saving " & FilePath, Title, JobID, TraceEventType.Information)
                Ds.WriteXml(stName, WriteMode)
                File.Copy(stName, FilePath, True)
                File.Delete(stName)
            Catch ex As UnauthorizedAccessException
                HandleUnauthorizedAccessException(ex)
            Catch ex As DirectoryNotFoundException
                Dim folder As String = IO.Path.GetDirectoryName(FilePath)
                LogHelper.Log("Creating " & folder, Title, JobID, TraceEventType.Information)
                IO.Directory.CreateDirectory(folder)
                File.Copy(stName, FilePath, True)
                File.Delete(stName)
            Catch ex As Exception
                LogHelper.Log(stName, "SaveDataSet Tmp", JobID, TraceEventType.Information)
                LogHelper.Log(FilePath, "SaveDataSet Path", JobID, TraceEventType.Information)
                LogHelper.Log(ex, "SaveDataSet", JobID)
                Throw
            End Try
        Else
            LogHelper.Log("No dataset received.", Title, JobID, TraceEventType.Error)
        End If
    End Sub

    ''' <summary>
    ''' Writes the global Job.xml only when there is at least one job row, so an empty dataset never
    ''' replaces it. A backup named by day of month follows: on the 7th it is BackupJob7.xml, giving
    ''' up to 31 rolling copies, each overwritten a month later. Backup failures are only logged.
    ''' </summary>
    Public Shared Sub SaveJobDataSet(JobID As Guid, Job As JobDataSet)
        If Not Job Is Nothing AndAlso Job.Job.Rows.Count > 0 Then
            Dim stCalc As String = "SaveJob"
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim stName As String = "\" & stJob
            SaveDataSet(JobID, Job, stCalc, stPath & stName)

            'Save backup job, one file per day of the month
            Try
                ' The backup is written directly, without the temp-file step SaveDataSet uses.
                Job.WriteXml(stPath & "\BackupJob" & Now.Day & ".xml")
            Catch ex As Exception
                LogHelper.Log(ex, "SaveBackupJob", Nothing)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes Serial.xml with one row holding the trimmed serial, which is the single-row shape
    ''' GetSerialNumber requires.
    ''' </summary>
    Public Shared Sub SaveSerialNumber(SerialNumber As String)
        Dim stCalc As String = "SaveSerialNumber"

        Dim ds As New dalreVex.Sync.Model.SerialNumber
        ds.Serial.Rows.Add(New Object() {Trim(SerialNumber)})

        ' Write out data set
        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim stName As String = "\Serial.xml"
        SaveDataSet(Nothing, ds, stCalc, stPath & stName)
    End Sub

    ''' <summary>
    ''' Saves with WriteSchema so the file carries its own schema. The name "&lt;JobID&gt;_Preview"
    ''' has no extension.
    ''' </summary>
    Public Shared Sub SavePreviewDataSet(JobID As Guid, ds As DataSet)
        If Not ds Is Nothing Then
            Dim stCalc As String = "SavePreview"
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim stName As String = "\" & JobID.ToString & "_" & stPreview
            SaveDataSet(JobID, ds, stCalc, stPath & stName, XmlWriteMode.WriteSchema)
        End If
    End Sub

    ''' <summary>
    ''' The snapshot goes into the encrypted zip with its schema included; LoadSnapshotDataSet reads
    ''' it back with the same password.
    ''' </summary>
    Public Shared Sub SaveSnapshotDataSet(JobID As Guid, ds As DataSet)
        If Not ds Is Nothing Then
            Dim stCalc As String = "SaveSnapshot"
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim stName As String = "\" & JobID.ToString & "_" & stSnapshot
            SaveDataSetToZip(JobID, ds, stCalc, stPath & stName, XmlWriteMode.WriteSchema)
        End If
    End Sub

    ''' <summary>
    ''' Wraps the table in a new DataSet by Merge so it can go through SaveDataSet. The global
    ''' Results.xml is overwritten on every call.
    ''' </summary>
    Public Shared Sub SaveResultsTable(dt As DataTable, JobID As Guid)
        If Not dt Is Nothing Then
            Dim ds As New DataSet
            ds.Merge(dt)
            Dim stCalc As String = "SaveResultsTable"
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim stName As String = "\" & stResults
            SaveDataSet(JobID, ds, stCalc, stPath & stName, XmlWriteMode.IgnoreSchema)
        End If
    End Sub

    ''' <summary>
    ''' Logs the row count, writes "&lt;JobID&gt;_Error.xml", then mirrors the data to Db. The file
    ''' is written first, so it is already updated if the Db call fails.
    ''' </summary>
    Public Shared Sub SaveErrorDataSet(JobID As Guid, ds As ErrorDataSet)
        If Not ds Is Nothing Then
            Dim stCalc As String = "SaveError"
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim stName As String = "\" & JobID.ToString & "_" & stError
            LogHelper.Log(ds.ErrorTable.Rows.Count & " rows", stCalc, JobID, TraceEventType.Information)
            SaveDataSet(JobID, ds, stCalc, stPath & stName)
            Db.SaveError(ds, JobID)
        End If
    End Sub

    ''' <summary>
    ''' File first, then Db; the same order holds for the schema, dispatch, device and submission
    ''' key savers below.
    ''' </summary>
    Public Shared Sub SaveImageDataSet(JobID As Guid, Image As ImageDataSet)
        Dim stCalc As String = "SaveImage"
        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim stName As String = "\" & JobID.ToString & "_" & stImage
        SaveDataSet(JobID, Image, stCalc, stPath & stName)
        Db.SaveImage(Image, JobID)
    End Sub

    Public Shared Sub SaveSchemaDataSet(JobID As Guid, Schema As SchemaDataSet)
        Dim stCalc As String = "SaveSchema"
        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim stName As String = "\" & JobID.ToString & "_" & stSchema
        SaveDataSet(JobID, Schema, stCalc, stPath & stName)
        Db.SaveSchema(Schema, JobID)
    End Sub

    Public Shared Sub SaveDispatchDataSet(JobID As Guid, Dispatch As DispatchDataSet)
        Dim stCalc As String = "SaveDispatch"
        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim stName As String = "\" & JobID.ToString & "_" & stDispatch
        SaveDataSet(JobID, Dispatch, stCalc, stPath & stName)
        Db.SaveDispatch(Dispatch, JobID)
    End Sub

    Public Shared Sub SaveDeviceDataSet(JobID As Guid, Device As DeviceDataSet)
        Dim stCalc As String = "SaveDevice"
        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim stName As String = "\" & JobID.ToString & "_" & stDevice
        SaveDataSet(JobID, Device, stCalc, stPath & stName)
        Db.SaveDevice(Device, JobID)
    End Sub

    Public Shared Sub SaveSubmissionKeyDataSet(JobID As Guid, SubmissionKey As SubmissionKeyDataSet)
        Dim stCalc As String = "SaveSubmissionKey"
        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim stName As String = "\" & JobID.ToString & "_" & stSubmissionKey
        SaveDataSet(JobID, SubmissionKey, stCalc, stPath & stName)
        Db.SaveSubmissionKey(SubmissionKey, JobID)
    End Sub

    ''' <summary>
    ''' Writes Settings.xml only for exactly one row, under the lock name shared with
    ''' GetSettingsDataSet. The Db copy and a daily "BackupSettings&lt;day&gt;.xml" follow outside
    ''' the lock. Any other row count is logged as an error and nothing is written.
    ''' </summary>
    Public Shared Sub SaveSettingsDataSet(Settings As SettingsDataSet)
        If Not Settings Is Nothing Then
            ' Write out data set
            If Settings.Settings.Rows.Count = 1 Then
                Dim stCalc As String = "SaveSettingsRow"
                Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
                Dim stName As String = "\" & stSettings
                Using lock As New Utilities.SystemLock("Global\SyncAndSave_Settings", 1000)
                    SaveDataSet(JobID:=Nothing, Ds:=Settings, Title:=stCalc, FilePath:=stPath & stName)
                End Using
                Db.SaveSettings(Settings)

                'Save backup settings, one file per day of the month
                Try
                    ' The backup goes through SaveDataSet like the main file, and its failures are
                    ' only logged.
                    SaveDataSet(JobID:=Nothing, Ds:=Settings, Title:=stCalc, FilePath:=stPath & "\BackupSettings" & Now.Day & ".xml")
                Catch ex As Exception
                    LogHelper.Log(ex, "SaveBackupSettings", Nothing)
                End Try

            End If
            If Not Settings.Settings.Rows.Count = 1 Then
                LogHelper.Log("Settings dataset with " & Settings.Settings.Rows.Count.ToString & " rows received.", "SaveSettingsRow", Nothing, TraceEventType.Error)
            End If
        Else
            LogHelper.Log("No settings dataset received.", "SaveSettingsRow", Nothing, TraceEventType.Error)
        End If
    End Sub

    ''' <summary>
    ''' Writes the Job2.xml fallback that LoadJob2DataSet reads, with the same non-empty guard as
    ''' SaveJobDataSet.
    ''' </summary>
    Public Shared Sub SaveJob2DataSet(Job As JobDataSet)
        If Not Job Is Nothing AndAlso Job.Job.Rows.Count > 0 Then
            Dim stCalc As String = "SaveJob2"
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim stName As String = "\" & stJob2
            SaveDataSet(Nothing, Job, stCalc, stPath & stName)
        End If
    End Sub

    Public Shared Sub SaveLogDataSet(JobID As Guid, Log As LogDataSet)
        Dim stCalc As String = "SaveLog"
        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim stName As String = "\" & stLog
        SaveDataSet(JobID, Log, stCalc, stPath & stName)
        Db.SaveLog(Log)
    End Sub

    Public Shared Sub SaveProjectFormDataSet(Form As ProjectFormDataSet, AccountCode As String)
        Dim stCalc As String = "SaveProjectForm"
        Dim stName As String = GetAccountFolder(AccountCode) & "\" & stForm
        SaveDataSet(Nothing, Form, stCalc, stName)
    End Sub

    Public Shared Sub SaveAccountsDataSet(ds As AccountsDataSet)
        Dim stCalc As String = "SaveAccounts"
        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim stName As String = "\" & stAccounts
        SaveDataSet(Nothing, ds, stCalc, stPath & stName)
        Db.SaveAccounts(ds)
    End Sub

    Public Shared Sub SaveAccountsSummaryDataSet(ds As AccountsDataSet)
        Dim stCalc As String = "SaveAccountsSummary"
        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim stName As String = "\" & stAccountsSummary
        SaveDataSet(Nothing, ds, stCalc, stPath & stName)
        Db.SaveAccounts(ds)
    End Sub

    Public Shared Sub SaveAuthenticateDataSet(ds As AuthenticateDataSet)
        Dim stCalc As String = "SaveAuthenticate"
        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim stName As String = "\" & stAuthenticate
        SaveDataSet(Nothing, ds, stCalc, stPath & stName)
        Db.SaveAuthenticate(ds)
    End Sub

    Public Shared Sub SaveDownloadListDataSet(JobID As Guid, ds As DownloadListDataSet, IsDelete As Boolean)
        Dim stCalc As String = "SaveDownloadList"
        Dim stName As String

        If IsDelete Then
            stName = stDownloadDeleteList
        Else
            stName = stDownloadList
        End If

        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim stFile As String = "\" & JobID.ToString & "_" & stName
        SaveDataSet(JobID, ds, stCalc, stPath & stFile)
        Db.SaveDownloadList(ds, JobID)
    End Sub

    ''' <summary>
    ''' Saves a copy of the list with SelectColumn removed, so neither the month file nor the Db
    ''' copy carries that column, while the caller's dataset keeps it.
    ''' </summary>
    Public Shared Sub SaveSubmissionListDataSet(JobID As Guid, WebserviceID As String, Date_Created As DateTime, ds As SubmissionListDataSet)
        If Not ds Is Nothing Then
            Dim stCalc As String = "SaveSubmissionList"
            Dim stPath As String = GetHistoryFolder()
            Dim stName As String = "\" & GetSubmissionListFileName(WebserviceID, Date_Created)
            ' The copy is cast back to SubmissionListDataSet so RemoveSubmissionSelectColumn and
            ' Db.SaveSubmissionList get the typed dataset.
            Using d1 As SubmissionListDataSet = CType(ds.Copy, SubmissionListDataSet)
                RemoveSubmissionSelectColumn(d1)
                SaveDataSet(JobID, d1, stCalc, stPath & stName)
                Db.SaveSubmissionList(d1, JobID, WebserviceID, Date_Created)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Writes the record's history file to the History folder, then mirrors it to Db.
    ''' </summary>
    Public Shared Sub SaveSubmissionRecDataSet(JobID As Guid, RecordID As String, ds As SubmissionRecDataSet)

        Dim stCalc As String = "SaveSubmissionRec"
        Dim stPath As String = GetHistoryPath(RecordID)
        SaveDataSet(JobID, ds, stCalc, stPath)
        Db.SaveSubmissionRec(ds, JobID, RecordID)

    End Sub

    Public Shared Sub SaveSubmissionLinkDataSet(JobID As Guid, RecordID As String, ds As SubmissionLinkDataSet)

        Dim stCalc As String = "SaveSubmissionLink"
        Dim stPath As String = GetLinkPath(RecordID)
        SaveDataSet(JobID, ds, stCalc, stPath)

    End Sub

    ''' <summary>
    ''' Writes a result to &lt;JobID&gt;\Input\&lt;RecordID&gt;.xml with its schema. SaveDataSet's
    ''' missing-folder handling creates Input on first use.
    ''' </summary>
    Public Shared Sub SaveResultToJobInput(JobID As Guid, RecordID As String, ds As DataSet)
        If Not ds Is Nothing Then
            Dim stCalc As String = "SaveResultToInput"
            Dim stPath As String = System.IO.Path.Combine(GetJobResultDirectory(JobID), RecordID & ".xml")
            SaveDataSet(JobID, ds, stCalc, stPath, XmlWriteMode.WriteSchema)
        End If
    End Sub

    Public Shared Sub SaveReportTemplateDataSet(ds As ReportTemplateDataSet, WebserviceID As String)
        Dim stCalc As String = "SaveReportTemplate"
        Dim ad As String = DFParser.GetAccountFromRecordIdOrWebserviceId(WebserviceID)
        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim stName As String = "\" & ad & "_" & stReportTemplate
        SaveDataSet(Nothing, ds, stCalc, stPath & stName)
    End Sub

    ''' <summary>
    ''' XmlDocument counterpart of SaveDataSet: temp file, copy over the target, and create the
    ''' folder on a missing-directory error. The \\?\ prefix is applied to the target outside MONO
    ''' builds so long archive paths can be written.
    ''' </summary>
    Private Shared Sub SaveXmlDocument(JobID As Guid, xDoc As XmlDocument, Title As String, FilePath As String)
        If Not xDoc Is Nothing Then
            Dim stName As String = System.IO.Path.GetTempFileName
            Try
#If MONO Then
#Else
                FilePath = "\\?\" & FilePath
#End If
                If Vars.Inst.Debug Then LogHelper.Log("Saving " & FilePath, Title, JobID, TraceEventType.Information)
                xDoc.Save(stName)
                File.Copy(stName, FilePath, True)
                File.Delete(stName)
            Catch ex As UnauthorizedAccessException
                HandleUnauthorizedAccessException(ex)
            Catch ex As DirectoryNotFoundException
                Dim folder As String = IO.Path.GetDirectoryName(FilePath)
                LogHelper.Log("Creating " & folder, Title, JobID, TraceEventType.Information)
                IO.Directory.CreateDirectory(folder)
                File.Copy(stName, FilePath, True)
                File.Delete(stName)
            End Try
        Else
            LogHelper.Log("No xmlDocument received.", Title, JobID, TraceEventType.Error)
        End If
    End Sub

    ''' <summary>
    ''' Serializes the document into memory and stores it as FileName in the record's zip through
    ''' SaveStreamToZip.
    ''' </summary>
    Private Shared Sub SaveXmlDocumentToZip(JobID As Guid, xDoc As XmlDocument, Title As String, RecordId As String, FileName As String)

        If Not xDoc Is Nothing Then

            Using s As New MemoryStream
                xDoc.Save(s)
                SaveStreamToZip(JobID, Title, RecordId, FileName, s)
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Writes Id.xml under a lock name that matches the one in GetId.
    ''' </summary>
    Public Shared Sub SaveId(xDoc As XmlDocument)
        Dim stCalc As String = "SaveIdData"
        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim stName As String = "\" & stId
        Using lock As New Utilities.SystemLock("Global\SyncAndSave_Id", 1000)
            SaveXmlDocument(Nothing, xDoc, stCalc, stPath & stName)
        End Using
    End Sub

    ''' <summary>
    ''' Parses the string first, so malformed XML throws before anything is written. The file names
    ''' match those read by GetPdfReportFromArchive.
    ''' </summary>
    Public Shared Sub SavePdfReport(JobID As Guid, Recordid As String, XmlString As String, TemplateKey As String)

        Dim xDoc As New XmlDocument
        xDoc.LoadXml(XmlString)
        Dim sFolder As String = GetSubmissionFolder(Recordid)
        If String.IsNullOrWhiteSpace(TemplateKey) Then
            SaveXmlDocument(JobID, xDoc, "PDF Report", IO.Path.Combine(sFolder, Recordid & "$$Pdf.xml"))
        Else
            SaveXmlDocument(JobID, xDoc, "PDF Report", IO.Path.Combine(sFolder, Recordid & "$$" & TemplateKey & "$$Pdf.xml"))
        End If

    End Sub

    ''' <summary>
    ''' Parses and writes "&lt;Recordid&gt;$$Excel.xml" into the record folder, the name
    ''' GetExcelReportFromArchive reads.
    ''' </summary>
    Public Shared Sub SaveExcelReport(JobID As Guid, Recordid As String, XmlString As String)

        Dim xDoc As New XmlDocument
        xDoc.LoadXml(XmlString)
        Dim sFolder As String = GetSubmissionFolder(Recordid)
        SaveXmlDocument(JobID, xDoc, "Excel Report", IO.Path.Combine(sFolder, Recordid & "$$Excel.xml"))

    End Sub

    ''' <summary>
    ''' Writes one submission node to up to four places, each as "&lt;Recordid&gt;.xml": the queue
    ''' folder, Preview, the record's archive folder, and Err. Nothing is written for an empty JobID
    ''' or when none of SaveCache, SavePreview and SaveArchive is set, so SaveError alone writes
    ''' nothing.
    ''' </summary>
    Public Shared Sub SaveSubmission(JobID As Guid, Recordid As String, xNode As XmlNode, IsEdit As Boolean, SaveCache As Boolean, SavePreview As Boolean, SaveArchive As Boolean, SaveError As Boolean, IsDelete As Boolean)
        Dim xDoc As New XmlDocument
        Dim stFolder As String = ""
        Dim stName As String = ""
        If JobID <> Nothing And (SaveCache Or SavePreview Or SaveArchive) Then
            ' ImportNode with a deep copy lets a node owned by another document become this
            ' document's root without moving it from the caller's document.
            xDoc.AppendChild(xDoc.ImportNode(xNode, True))
            stName = "\" & Recordid & ".xml"
            If SaveCache Then
                ' Write out xml doc
                stFolder = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString
                ' IsEdit wins over IsDelete, and neither flag means the plain Sub queue;
                ' GetSubmissionNext and MoveSubmissionToError use the same three folders.
                If IsEdit Then
                    stFolder = stFolder & "\" & stSubEdit
                ElseIf IsDelete Then
                    stFolder = stFolder & "\" & stSubDel
                Else
                    stFolder = stFolder & "\" & stSub
                End If
                SaveXmlDocument(JobID, xDoc, "SaveSubmission", stFolder & stName)
            End If
            If SavePreview Then
                stFolder = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stPreview
                SaveXmlDocument(JobID, xDoc, "SavePreview", stFolder & stName)
            End If
            If SaveArchive Then
                stFolder = GetSubmissionFolder(Recordid)
                SaveXmlDocument(JobID, xDoc, "SaveArchive", stFolder & stName)
            End If
            If SaveError Then
                stFolder = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stErr
                SaveXmlDocument(JobID, xDoc, "SaveError", stFolder & stName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Text counterpart of SaveDataSet, following the same temp-file and missing-folder scheme.
    ''' File.WriteAllText writes UTF-8 without a byte order mark.
    ''' </summary>
    Private Shared Sub SaveText(JobID As Guid, Payload As String, Title As String, FilePath As String)
        Dim stName As String = System.IO.Path.GetTempFileName
        Try
#If MONO Then
#Else
            FilePath = "\\?\" & FilePath
#End If
            If Vars.Inst.Debug Then LogHelper.Log("Saving " & FilePath, Title, JobID, TraceEventType.Information)
            File.WriteAllText(stName, Payload)
            File.Copy(stName, FilePath, True)
            File.Delete(stName)
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As DirectoryNotFoundException
            Dim folder As String = IO.Path.GetDirectoryName(FilePath)
            LogHelper.Log("Creating " & folder, Title, JobID, TraceEventType.Information)
            IO.Directory.CreateDirectory(folder)
            File.Copy(stName, FilePath, True)
            File.Delete(stName)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the same track text to Gps, to GpsPreview, or to both. Each write stamps its own
    ''' time, so the two file names can differ by a second.
    ''' </summary>
    Public Shared Sub SaveGps(JobID As Guid, Device As String, Format As Integer, Tracks As String, SaveToDisk As Boolean, SavePreview As Boolean)
        If SaveToDisk Then SaveGps(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stGps, Device, Format, JobID, Tracks)
        If SavePreview Then SaveGps(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stGpsPreview, Device, Format, JobID, Tracks)
    End Sub
    ''' <summary>
    ''' Creates the folder up front and names the file "&lt;Device&gt; &lt;Format&gt;
    ''' &lt;yyyyMMdd&gt; &lt;HHmmss&gt;.xml". That gives four space-separated parts, which
    ''' GetDeviceKeyFromGpsFileName and GetFormatFromGpsFileName split back apart.
    ''' </summary>
    Private Shared Sub SaveGps(TargetPath As String, Device As String, Format As Integer, JobID As Guid, Tracks As String)
        Dim stCalc As String = "SaveGps"
        ' Write out xml doc
        Dim dt As DateTime = Now()
        System.IO.Directory.CreateDirectory(TargetPath)
        TargetPath &= "\" & Device & " " & Format.ToString()
        ' Right("0" & n, 2) zero-pads to two digits: month 3 gives "03" and month 12 gives "12".
        TargetPath &= " " & dt.Year.ToString() & Right("0" & dt.Month.ToString(), 2) & Right("0" & dt.Day.ToString(), 2)
        TargetPath &= " " & Right("0" & dt.Hour.ToString, 2) & Right("0" & dt.Minute.ToString, 2) & Right("0" & dt.Second.ToString, 2) & ".xml"

        'Write out track xml - no decoding
        SaveText(JobID, Tracks, stCalc, TargetPath)

    End Sub

    Public Shared Sub SaveFormTemplate(JobID As Guid, Template As String)
        Dim stCalc As String = "SaveFormTemplate"
        ' Write out xml doc
        Dim stName As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "_" & stTemplate
        SaveText(JobID, Template, stCalc, stName)
    End Sub

    Public Shared Sub SaveLookupTables(JobID As Guid, LookupTables As String, AccountCode As String)
        Dim stCalc As String = "SaveLookupTables"
        ' Write out lookup tables
        Dim stName As String = GetAccountFolder(AccountCode) & "\" & stLookupTables
        SaveText(JobID, LookupTables, stCalc, stName)
    End Sub

    ''' <summary>
    ''' Writes attachment bytes into the record's loose folder, creating it if missing, with the
    ''' long-path prefix. An existing file of the same name is replaced. CompressSubmission can
    ''' later fold that folder into the record's zip.
    ''' </summary>
    Public Shared Sub SaveAttachment(JobID As Guid, RecordId As String, Filename As String, Stream As IO.MemoryStream)

        Dim stPath As String = ""

        Try

            stPath = GetSubmissionFolder(RecordId)
            If Not IO.Directory.Exists(stPath) Then
                If Vars.Inst.Debug Then LogHelper.Log("Creating " & stPath, "Attachment", JobID, TraceEventType.Information)
                IO.Directory.CreateDirectory(stPath)
            End If

            Dim FilePath As String = "\\?\" & IO.Path.Combine(stPath, Filename)

            If Vars.Inst.Debug Then LogHelper.Log("Saving " & FilePath, "Attachment", JobID, TraceEventType.Information)
            Using fs As FileStream = New FileStream(FilePath, FileMode.Create)
                ' MemoryStream.WriteTo writes the whole buffer regardless of the stream's current
                ' Position.
                Stream.WriteTo(fs)
            End Using

        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New System.ApplicationException("SaveAttachment: " & stPath, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Adds or replaces FileName in the record's zip, creating the zip when absent. On a missing
    ''' folder it creates the folder and calls itself again with AttemptNumber 2. The zip object is
    ''' disposed on each path out.
    ''' </summary>
    Private Shared Sub SaveStreamToZip(JobID As Guid, Title As String, RecordId As String, FileName As String, Stream As IO.MemoryStream, Optional AttemptNumber As Integer = 1)

        Dim z As Zip.ZipFile = Nothing
        If AttemptNumber <= 2 Then
            Dim FilePath As String = "\\?\" & GetSubmissionZipFile(RecordId)
            Try
                If Vars.Inst.Debug Then LogHelper.Log("Saving " & FileName & " to " & FilePath, Title, JobID, TraceEventType.Information)
                If IO.File.Exists(FilePath) Then
                    z = Zip.ZipFile.Read(FilePath)
                Else
                    z = New Zip.ZipFile
                End If
                ' reset stream position to beginning - this allows it to be used again and again
                Stream.Seek(0L, SeekOrigin.Begin)
                ' UpdateEntry replaces an entry with the same name instead of adding a duplicate,
                ' so repeated saves keep one copy.
                z.UpdateEntry(FileName, Stream)
                z.Save(FilePath)
                z.Dispose()
            Catch ex As UnauthorizedAccessException
                If Not z Is Nothing Then z.Dispose()
                HandleUnauthorizedAccessException(ex)
            Catch ex As DirectoryNotFoundException
                If Not z Is Nothing Then z.Dispose()
                Dim folder As String = IO.Path.GetDirectoryName(FilePath)
                LogHelper.Log("Creating " & folder, Title, JobID, TraceEventType.Information)
                IO.Directory.CreateDirectory(folder)
                SaveStreamToZip(JobID, Title, RecordId, FileName, Stream, 2)
            Catch ex As Exception
                If Not z Is Nothing Then z.Dispose()
                Throw
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Keeps only the most recently written file in GpsPreview. With four files, indexes 1 to 3 of
    ''' the newest-first order are deleted.
    ''' </summary>
    Public Shared Sub ClearGpsPreview(JobID As Guid)
        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stGpsPreview
        Dim d As New System.IO.DirectoryInfo(stPath)
        If d.Exists() Then
            Dim fs = d.GetFiles.OrderByDescending(Function(f) f.LastWriteTime)
            If fs.Count > 1 Then
                For i = 1 To fs.Count - 1
                    System.IO.File.Delete(fs(i).FullName)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the PreviewCount most recently written files in Preview; -1 takes
    ''' My.Settings.PreviewCount. With 7 files and a count of 5, indexes 5 and 6, the two oldest,
    ''' are deleted. A count of 0 deletes them all.
    ''' </summary>
    Public Shared Sub ClearPreview(JobID As Guid, Optional PreviewCount As Integer = -1)
        Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stPreview
        Dim d As New System.IO.DirectoryInfo(stPath)
        If d.Exists() Then
            If PreviewCount = -1 Then PreviewCount = My.Settings.PreviewCount
            Dim fs = d.GetFiles.OrderByDescending(Function(f) f.LastWriteTime)
            If fs.Count > PreviewCount Then
                For i = PreviewCount To fs.Count - 1
                    System.IO.File.Delete(fs(i).FullName)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes "&lt;JobID&gt;_Template.xml" from the current folder if present; a missing file is
    ''' not an error.
    ''' </summary>
    Public Shared Sub DeleteFormTemplate(JobID As Guid)
        Dim stCalc As String = "DeleteTemplate"
        Dim stFile As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "_" & stTemplate
        Try
            If System.IO.File.Exists(stFile) Then
                If Vars.Inst.Debug Then LogHelper.Log("Deleting template " & stFile, stCalc, JobID, TraceEventType.Information)
                System.IO.File.Delete(stFile)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New ApplicationException(stCalc, ex)
        End Try
    End Sub

    ''' <summary>
    ''' In archive mode, removes the record's loose folder recursively and then its zip. Otherwise
    ''' it deletes the single file GetSubmissionPath resolves. An empty RecordId does nothing.
    ''' </summary>
    Public Shared Sub DeleteSubmission(JobID As Guid, RecordId As String, IsError As Boolean, IsEdit As Boolean, IsArchive As Boolean, IsDelete As Boolean)
        Try
            If RecordId <> "" Then
                If IsArchive Then

                    Dim FolderPath = GetSubmissionFolder(RecordId)
                    If System.IO.Directory.Exists(FolderPath) Then
                        LogHelper.Log("Deleting submission " & FolderPath, "DeleteArchiveSubmission", JobID, TraceEventType.Information)
                        System.IO.Directory.Delete(FolderPath, True)
                    End If

                    FolderPath = GetSubmissionZipFile(RecordId)
                    If System.IO.File.Exists(FolderPath) Then
                        LogHelper.Log("Deleting submission " & FolderPath, "DeleteArchiveSubmission", JobID, TraceEventType.Information)
                        System.IO.File.Delete(FolderPath)
                    End If

                Else

                    Dim FilePath As String = GetSubmissionPath(JobID, RecordId, IsError, IsEdit, IsArchive, IsDelete)
                    If System.IO.File.Exists(FilePath) Then
                        LogHelper.Log("Deleting submission " & FilePath, "DeleteSubmission", JobID, TraceEventType.Information)
                        System.IO.File.Delete(FilePath)
                    End If

                End If
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New ApplicationException("DeleteSubmission", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Skips deletion when any row of Errors has a DataPath equal to FileName, so a track
    ''' referenced by an error record stays on disk.
    ''' </summary>
    Public Shared Sub DeleteGpsTrackFile(JobID As Guid, FileName As String, IsError As Boolean, Optional Errors As ErrorDataSet = Nothing)
        Try
            If FileName <> "" Then
                ' Clean Errors table
                Dim IsInErrorDataSet As Boolean = False
                If Not Errors Is Nothing Then
                    For rCtr = 0 To Errors.ErrorTable.Rows.Count - 1
                        If Errors.ErrorTable.Item(rCtr).DataPath = FileName Then
                            IsInErrorDataSet = True
                            Exit For
                        End If
                    Next
                End If
                If Not IsInErrorDataSet Then

                    Dim FilePath As String
                    FilePath = GetGpsTrackPath(JobID, FileName, IsError)
                    If System.IO.File.Exists(FilePath) Then
                        If Vars.Inst.Debug Then LogHelper.Log("Deleting GpsTrack " & FilePath, "DeleteGpsTrack", JobID, TraceEventType.Information)
                        System.IO.File.Delete(FilePath)
                    End If
                End If
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New ApplicationException("DeleteGpsTrack", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every file in the job's Gps folder, or in GpsErr when IsError is set; the folder
    ''' itself is kept.
    ''' </summary>
    Public Shared Sub DeleteGpsTracks(JobID As Guid, IsError As Boolean)
        Try
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString
            Dim sFolder As String = ""
            If IsError Then
                sFolder = "\" & stGpsErr
            Else
                sFolder = "\" & stGps
            End If
            If IO.Directory.Exists(stPath & sFolder) Then
                Dim d As New System.IO.DirectoryInfo(stPath & sFolder)
                If Vars.Inst.Debug Then LogHelper.Log("Deleting gps tracks from " & stPath & sFolder, "DeleteGpsTracks", JobID, TraceEventType.Information)
                For Each fd In d.GetFiles
                    fd.Delete()
                Next
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New ApplicationException("DeleteGpsTracks", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the three folders of one family: Sub, SubEdit and SubDel, or Err, ErrEdit and ErrDel
    ''' when IsError is set.
    ''' </summary>
    Public Shared Sub DeleteSubmissions(JobID As Guid, IsError As Boolean)
        Try
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString
            Dim sFolder As String = ""
            If IsError Then
                sFolder = "\" & stErr
            Else
                sFolder = "\" & stSub
            End If
            If IO.Directory.Exists(stPath & sFolder) Then
                Dim d As New System.IO.DirectoryInfo(stPath & sFolder)
                LogHelper.Log("Deleting submissions from " & stPath & sFolder, "DeleteSubmissions", JobID, TraceEventType.Information)
                For Each fd In d.GetFiles
                    fd.Delete()
                Next
            End If

            If IsError Then
                sFolder = "\" & stErrEdit
            Else
                sFolder = "\" & stSubEdit
            End If
            If IO.Directory.Exists(stPath & sFolder) Then
                Dim d As New System.IO.DirectoryInfo(stPath & sFolder)
                LogHelper.Log("Deleting submissions from " & stPath & sFolder, "DeleteSubmissions", JobID, TraceEventType.Information)
                For Each fd In d.GetFiles
                    fd.Delete()
                Next
            End If

            If IsError Then
                sFolder = "\" & stErrDel
            Else
                sFolder = "\" & stSubDel
            End If
            If IO.Directory.Exists(stPath & sFolder) Then
                Dim d As New System.IO.DirectoryInfo(stPath & sFolder)
                LogHelper.Log("Deleting submissions from " & stPath & sFolder, "DeleteSubmissions", JobID, TraceEventType.Information)
                For Each fd In d.GetFiles
                    fd.Delete()
                Next
            End If

        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New ApplicationException("DeleteSubmissions", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the whole &lt;JobID&gt; folder recursively. A missing folder is only logged.
    ''' </summary>
    Public Shared Sub DeleteSubmissions(JobID As Guid)
        Dim sGE As String = "DeleteSubmissionsError"
        Dim stPath As String = ""
        Dim stFile As String = ""
        Try
            stPath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            stFile = "\" + JobID.ToString
            If IO.Directory.Exists(stPath & stFile) Then
                IO.Directory.Delete(stPath & stFile, True)
            Else
                LogHelper.Log(stPath & stFile & " not found.", sGE, JobID, TraceEventType.Information)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New ApplicationException(sGE, ex)
        End Try
    End Sub

    ''' <summary>
    ''' These Delete*DataSet methods remove "&lt;JobID&gt;_&lt;name&gt;" from the current version
    ''' folder only. Copies in older install folders are untouched, and FindFile can copy them
    ''' forward again on the next load.
    ''' </summary>
    Public Shared Sub DeleteErrorDataSet(JobID As Guid)
        Try
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim stName As String = "_" & stError
            If System.IO.File.Exists(stPath & "\" & JobID.ToString & stName) Then System.IO.File.Delete(stPath & "\" & JobID.ToString & stName)
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New ApplicationException("DeleteErrorData", ex)
        End Try
    End Sub

    Public Shared Sub DeleteImageDataSet(JobID As Guid)
        Try
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim stName As String = "_" & stImage
            If System.IO.File.Exists(stPath & "\" & JobID.ToString & stName) Then System.IO.File.Delete(stPath & "\" & JobID.ToString & stName)
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New ApplicationException("DeleteImageData", ex)
        End Try
    End Sub

    Public Shared Sub DeleteSchemaDataSet(JobID As Guid)
        Try
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim stName As String = "_" & stSchema
            If System.IO.File.Exists(stPath & "\" & JobID.ToString & stName) Then System.IO.File.Delete(stPath & "\" & JobID.ToString & stName)
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New ApplicationException("DeleteSchemaData", ex)
        End Try
    End Sub

    Public Shared Sub DeleteDeviceDataSet(JobID As Guid)
        Try
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim stName As String = "_" & stDevice
            If System.IO.File.Exists(stPath & "\" & JobID.ToString & stName) Then System.IO.File.Delete(stPath & "\" & JobID.ToString & stName)
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New ApplicationException("DeleteDeviceData", ex)
        End Try
    End Sub

    Public Shared Sub DeleteDispatchDataSet(JobID As Guid)
        Try
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim stName As String = "_" & stDispatch
            If System.IO.File.Exists(stPath & "\" & JobID.ToString & stName) Then System.IO.File.Delete(stPath & "\" & JobID.ToString & stName)
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New ApplicationException("DeleteDispatchData", ex)
        End Try
    End Sub

    Public Shared Sub DeleteSnapshotDataSet(JobID As Guid)
        Try
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim stName As String = "_" & stSnapshot
            If System.IO.File.Exists(stPath & "\" & JobID.ToString & stName) Then System.IO.File.Delete(stPath & "\" & JobID.ToString & stName)
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New ApplicationException("DeleteSnapshotData", ex)
        End Try
    End Sub

    Public Shared Sub DeleteSubmissionKeyDataSet(JobID As Guid)
        Try
            Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim stName As String = "_" & stSubmissionKey
            If System.IO.File.Exists(stPath & "\" & JobID.ToString & stName) Then System.IO.File.Delete(stPath & "\" & JobID.ToString & stName)
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            Throw New ApplicationException("DeleteSubmissionKeyData", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the record's history file. Errors other than access errors are only logged.
    ''' </summary>
    Public Shared Sub DeleteSubmissionRecDataSet(JobID As Guid, RecordId As String)
        Try
            Dim FilePath = GetHistoryPath(RecordId)
            If System.IO.File.Exists(FilePath) Then
                LogHelper.Log("Deleting submission history " & FilePath, "DeleteSubmissionRec", JobID, TraceEventType.Information)
                System.IO.File.Delete(FilePath)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As Exception
            LogHelper.Log(ex, "DeleteSubmissionRec", JobID)
        End Try
    End Sub

    ''' <summary>
    ''' With IsError, the local Err copy of the record is deleted. Otherwise each path in
    ''' Result.SourceFileList is deleted through FileSystemHelper for the given file-system type,
    ''' and the client is disconnected once the loop finishes. An exception ends the loop before the
    ''' disconnect.
    ''' </summary>
    Public Shared Sub DeleteInSource(JobID As Guid, Result As Utilities.JobResult, IsError As Boolean, FileSystemType As Model.SharedConstants.FileSystemType, FileSystemClient As Object)

        If IsError Then

            Try
                Dim stPath As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString
                Dim stName As String = "\" & stErr & "\" & Result.RecordId & ".xml"
                If System.IO.File.Exists(stPath & stName) Then
                    If Vars.Inst.Debug Then LogHelper.Log("Deleting source " & stPath & stName, "DeleteDispatchSource", JobID, TraceEventType.Information)
                    System.IO.File.Delete(stPath & stName)
                End If
            Catch ex As UnauthorizedAccessException
                HandleUnauthorizedAccessException(ex)
            Catch ex As Exception
                Throw New ApplicationException("DeleteSource", ex)
            End Try

        Else

            For Each FilePath In Result.SourceFileList
                Try
                    FileSystemHelper.FileDelete(FileSystemType, FilePath, JobID, FileSystemClient)
                Catch ex As UnauthorizedAccessException
                    HandleUnauthorizedAccessException(ex)
                Catch ex As Exception
                    Throw New ApplicationException("DeleteSource", ex)
                End Try
            Next

            FileSystemHelper.DisconnectClient(FileSystemClient)

        End If
    End Sub

    ''' <summary>
    ''' Returns the account folder under the configured ArchiveFolder. When no archive folder is
    ''' set, it uses the product folder, the parent of the version folder.
    ''' </summary>
    Public Shared Function GetAccountFolder(Account As String) As String

        Dim ad As String = Vars.Inst.Vals.ArchiveFolder
        If ad = "" Then
            Try
                ad = System.IO.Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData).FullName
            Catch ex As Exception
                LogHelper.Log("ApplicationData: " & My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData, "GetAccountFolder", Nothing, TraceEventType.Information)
                LogHelper.Log(ex, "GetAccountFolder", Nothing)
                Throw
            End Try
        End If
        Return System.IO.Path.Combine(ad, Account)
    End Function

    ''' <summary>
    ''' Returns ArchiveFolder\&lt;account&gt;\&lt;form&gt; for a record or webservice id, both parts
    ''' parsed by DFParser. When either part is empty, it falls back to the archive root itself.
    ''' </summary>
    Public Shared Function GetArchiveFolder(RecordIdOrWebserviceId As String) As String

        Dim ad As String = Vars.Inst.Vals.ArchiveFolder
        If ad = "" Then
            Try
                ad = System.IO.Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData).FullName
            Catch ex As Exception
                LogHelper.Log("ApplicationData: " & My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData, "GetArchiveFolder", Nothing, TraceEventType.Information)
                LogHelper.Log(ex, "GetArchiveFolder", Nothing)
                Throw
            End Try
        End If

        Dim account As String = DFParser.GetAccountFromRecordIdOrWebserviceId(RecordIdOrWebserviceId)
        Dim form As String = DFParser.GetFormFromRecordIdOrWebserviceId(RecordIdOrWebserviceId)
        If account <> "" And form <> "" Then
            Try
                Return System.IO.Path.Combine(ad, account, form)
            Catch ex As Exception
                LogHelper.Log("Combine: " & ad & " " & account & " " & form, "GetArchiveFolder", Nothing, TraceEventType.Information)
                LogHelper.Log(ex, "GetArchiveFolder", Nothing)
                Throw
            End Try
        Else
            Return ad
        End If

    End Function

    ''' <summary>
    ''' A record's loose folder is named after the record id inside its form folder;
    ''' GetSubmissionZipFile puts the zip beside it.
    ''' </summary>
    Public Shared Function GetSubmissionFolder(RecordId As String) As String

        Return System.IO.Path.Combine(GetArchiveFolder(RecordId), RecordId)

    End Function

    ''' <summary>
    ''' Splitting on '$' leaves empty items between doubled separators: "A$$B$$C$$D" gives A, "", B,
    ''' "", C, "", D, which is seven items. Items 0, 2 and 4 are then the first three tokens, and
    ''' the result is "A$$B$$C&amp;&amp;". Ids of any other shape are returned unchanged.
    ''' </summary>
    Public Shared Function GetRecordIdBaseFromWebserviceId(WebserviceId As String) As Object
        Dim items As String() = WebserviceId.Split("$"c)
        If items.Count = 7 Then
            Return items(0) & "$$" & items(2) & "$$" & items(4) & "&&"
        Else
            Return WebserviceId
        End If
    End Function

    Public Shared Function GetSubmissionZipFile(RecordId As String) As String

        Return System.IO.Path.Combine(GetArchiveFolder(RecordId), RecordId & ".zip")

    End Function

    ''' <summary>
    ''' The History folder sits under the product folder, whatever ArchiveFolder is set to.
    ''' </summary>
    Public Shared Function GetHistoryFolder() As String
        Try
            Return System.IO.Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData).FullName & "\" & "History"
        Catch ex As Exception
            LogHelper.Log("ApplicationData: " & My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData, "GetHistoryFolder", Nothing, TraceEventType.Information)
            LogHelper.Log(ex, "GetHistoryFolder", Nothing)
            Throw
        End Try

    End Function

    Public Shared Function GetHistoryPath(RecordId As String) As String
        Return System.IO.Path.Combine(GetHistoryFolder(), RecordId & stHistory)
    End Function

    Public Shared Function GetLinkPath(RecordId As String) As String
        Return System.IO.Path.Combine(GetHistoryFolder(), RecordId & stLink)
    End Function

    ''' <summary>
    ''' Returns the first of exactly four space-separated parts in a name written by SaveGps. A
    ''' device name containing a space yields more parts, and "" is returned.
    ''' </summary>
    Public Shared Function GetDeviceKeyFromGpsFileName(Path As String) As String
        Dim s = System.IO.Path.GetFileName(Path).Split(" "c)
        If s.Count = 4 Then
            Return s(0)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns the second of four parts, the format, or "0" when the name does not split into four.
    ''' </summary>
    Public Shared Function GetFormatFromGpsFileName(Path As String) As String
        Dim s = System.IO.Path.GetFileName(Path).Split(" "c)
        If s.Count = 4 Then
            Return s(1)
        Else
            Return CStr(0)
        End If
    End Function

    ''' <summary>
    ''' Month file name: "A$$B$$..." with month 4 gives "A$$B$$&lt;year&gt;$$04.xml". Right("00"
    ''' &amp; month, 2) pads single digits. Ids with fewer than three parts give "".
    ''' </summary>
    Public Shared Function GetSubmissionListFileName(WebserviceID As String, Date_Received As DateTime) As String

        Dim parts As String() = WebserviceID.Split("$"c)
        If parts.Count > 2 Then
            Return parts(0) & "$$" & parts(2) & "$$" & Date_Received.Year.ToString & "$$" & Right("00" & Date_Received.Month.ToString(), 2) & ".xml"
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Builds "\&lt;JobID&gt;\&lt;folder&gt;\&lt;Recordid&gt;.xml". IsError picks ErrEdit, ErrDel
    ''' or Err; otherwise SubEdit, SubDel, the archive, or Sub, in that order. Non-archive paths go
    ''' through FindFile, which may copy the file from an older install, and fall back to the
    ''' current folder when it is not found. Archive mode returns GetArchivePath's result unchanged,
    ''' which may be a zip or "".
    ''' </summary>
    Public Shared Function GetSubmissionPath(JobID As Guid, Recordid As String, IsError As Boolean, IsEdit As Boolean, IsArchive As Boolean, IsDelete As Boolean) As String

        Dim stPath As String = ""
        Dim stName As String = "\" & JobID.ToString
        If IsError Then
            If IsEdit Then
                stName &= "\" & stErrEdit
            ElseIf IsDelete Then
                stName &= "\" & stErrDel
            Else
                stName &= "\" & stErr
            End If
        ElseIf IsEdit Then
            stName &= "\" & stSubEdit
        ElseIf IsDelete Then
            stName &= "\" & stSubDel
        ElseIf IsArchive Then
            stName = GetArchivePath(JobID, Recordid, Recordid & ".xml")
        Else
            stName &= "\" & stSub
        End If
        If Not IsArchive Then
            stName &= "\" & Recordid & ".xml"
        End If

        If IsArchive Then
            stPath = stName
        Else
            Dim res = FindFile(stName)
            If res.Found Then
                stPath = res.Path
            Else
                stPath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & stName
            End If
        End If

        Return stPath

    End Function

    Public Shared Function GetJobResultDirectory(JobID As Guid) As String
        Return System.IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData, JobID.ToString, stInput)
    End Function

    ''' <summary>
    ''' Adds the Boolean select column if it is absent, defaulting to False, and sets it to False on
    ''' every existing row.
    ''' </summary>
    Private Shared Sub AddSubmissionSelectColumn(ds As SubmissionListDataSet)
        If ds.Rec.Columns("SelectColumn") Is Nothing Then
            ds.Rec.Columns.Add(New DataColumn("SelectColumn", GetType(Boolean)))
            ds.Rec.Columns("SelectColumn").DefaultValue = False
        End If
        For Each r As SubmissionListDataSet.RecRow In ds.Rec.Rows
            r("SelectColumn") = False
        Next

    End Sub

    ''' <summary>
    ''' Removes the select column if present, so it is not written by SaveSubmissionListDataSet.
    ''' </summary>
    Private Shared Sub RemoveSubmissionSelectColumn(ds As SubmissionListDataSet)

        Dim c As DataColumn = ds.Rec.Columns("SelectColumn")
        If Not c Is Nothing Then
            ds.Rec.Columns.Remove(c)
        End If

    End Sub

    ''' <summary>
    ''' Always throws an ApplicationException whose message names the data folder. The original
    ''' exception is not passed as the inner exception.
    ''' </summary>
    Private Shared Sub HandleUnauthorizedAccessException(ex As Exception)
        Dim ds As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Throw New ApplicationException(String.Format(My.Resources.General.ExceptionUnauthorizedAccess, ds))
    End Sub

    ''' <summary>
    ''' Returns True when any row is added, deleted or modified, or when an unchanged row's original
    ''' and current values differ in any column. Any exception is logged and counts as a change. A
    ''' Nothing dataset returns False.
    ''' </summary>
    Public Shared Function HasChanges(dataSet As DataSet, JobID As Guid) As Boolean

        If dataSet Is Nothing Then
            Return False
        End If
        Try
            For c = 0 To dataSet.Tables.Count - 1
                For r = 0 To dataSet.Tables(c).Rows.Count - 1
                    ' Added rows have no Original version and deleted rows have no Current
                    ' version, so these checks must stay before the per-column comparison.
                    If dataSet.Tables(c).Rows(r).RowState = DataRowState.Added Then
                        Return True
                    End If
                    If dataSet.Tables(c).Rows(r).RowState = DataRowState.Deleted Then
                        Return True
                    End If
                    If dataSet.Tables(c).Rows(r).RowState = DataRowState.Modified Then
                        Return True
                    End If
                    For l = 0 To dataSet.Tables(c).Columns.Count - 1
                        If Not dataSet.Tables(c).Rows(r)(l, DataRowVersion.Original).Equals(dataSet.Tables(c).Rows(r)(l, DataRowVersion.Current)) Then
                            Return True
                        End If
                    Next
                Next
            Next
        Catch ex As Exception
            LogHelper.Log(ex, "HasChanges", JobID)
            Return True
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Two tables differ when exactly one is Nothing, when their column or row counts differ, when
    ''' a column name differs at the same position, or when any pair of rows at the same index
    ''' differs. Row order matters: the same rows in a different order count as different.
    ''' </summary>
    Public Shared Function AreDifferent(dt1 As DataTable, dt2 As DataTable) As Boolean
        Try
            If dt1 Is Nothing And dt2 Is Nothing Then Return False
            If dt1 Is Nothing And Not dt2 Is Nothing Then Return True
            If Not dt1 Is Nothing And dt2 Is Nothing Then Return True
            If dt1.Columns.Count <> dt2.Columns.Count Then Return True
            If dt1.Rows.Count <> dt2.Rows.Count Then Return True
            For c = 0 To dt1.Columns.Count - 1
                If dt1.Columns(c).ColumnName <> dt2.Columns(c).ColumnName Then Return True
            Next
            ' DataRowComparer.Default compares the rows' field values rather than the row
            ' references.
            Dim comparer As IEqualityComparer(Of DataRow) = DataRowComparer.Default
            For r = 0 To dt1.Rows.Count - 1
                If Not comparer.Equals(dt1.AsEnumerable(r), dt2.AsEnumerable(r)) Then Return True
            Next
        Catch ex As Exception
            Throw New ApplicationException("AreDifferent", ex)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Folds the record's loose folder into "&lt;folder&gt;.zip", updating an existing zip or
    ''' creating a new one, then deletes the folder. Nothing happens for an empty RecordId or a
    ''' missing folder.
    ''' </summary>
    Public Shared Sub CompressSubmission(JobID As Guid, RecordId As String)

        If RecordId <> "" Then
            Dim FolderPath = "\\?\" & GetSubmissionFolder(RecordId)
            Dim ZipPath = FolderPath & ".zip"
            If IO.Directory.Exists(FolderPath) Then
                If IO.File.Exists(ZipPath) Then
                    Dim z As Zip.ZipFile = Zip.ZipFile.Read(ZipPath)
                    z.ParallelDeflateThreshold = -1L 'Turn off parallel deflate
                    z.UpdateDirectory(FolderPath)
                    z.Save()
                Else
                    Dim z As New Zip.ZipFile(ZipPath)
                    z.ParallelDeflateThreshold = -1L 'Turn off parallel deflate
                    z.AddDirectory(FolderPath)
                    z.Save()
                End If
                ' A delete that fails with an IO error is retried once after 100 ms; a second
                ' failure propagates.
                Try
                    ' Hack to get around network read errors
                    IO.Directory.Delete(FolderPath, True)
                Catch ex As IO.IOException
                    Threading.Thread.Sleep(100)
                    IO.Directory.Delete(FolderPath, True)
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves SourceRow as a one-row dataset to Err\&lt;stName&gt;.xml, replacing any earlier file.
    ''' GetDispatchError reads it back.
    ''' </summary>
    Public Shared Sub MoveDispatchToError(JobID As Guid, stName As String, SourceRow As DataRow)
        If Not SourceRow Is Nothing Then
            Dim stCalc As String = "MoveDispatchToError"
            Dim stPathE As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString & "\" & stErr
            Dim stFile As String = "\" & stName & ".xml"
            Dim mds As New DataSet
            Dim drArr(0) As DataRow
            drArr(0) = SourceRow
            ' Merging a one-element row array copies the row together with its table's schema into
            ' mds.
            mds.Merge(drArr)
            If System.IO.File.Exists(stPathE & stFile) Then
                LogHelper.Log("Deleting " & stPathE & stFile, stCalc, JobID, TraceEventType.Information)
                System.IO.File.Delete(stPathE & stFile)
            End If
            SaveDataSet(JobID, mds, stCalc, stPathE & stFile)
        End If
    End Sub

    ''' <summary>
    ''' Moves each source file into TargetFolder under its own file name through FileSystemHelper,
    ''' possibly across file-system types. The first failure stops the loop.
    ''' </summary>
    Public Shared Sub MoveInSource(JobID As Guid, Result As Utilities.JobResult, SourceFileSystemType As Model.SharedConstants.FileSystemType, TargetFolder As String, TargetFileSystemType As Model.SharedConstants.FileSystemType, FileSystemClient As Object)

        For Each FilePath In Result.SourceFileList
            Try
                Dim FileName As String = FileSystemHelper.PathGetFileName(SourceFileSystemType, FilePath)
                Dim TargetPath As String = FileSystemHelper.PathCombine(TargetFileSystemType, TargetFolder, FileName)
                FileSystemHelper.FileMove(SourceFileSystemType, FilePath, TargetFileSystemType, TargetPath, True, JobID, "", FileSystemClient)
            Catch ex As UnauthorizedAccessException
                HandleUnauthorizedAccessException(ex)
            Catch ex As Exception
                Throw New ApplicationException("MoveSource", ex)
            End Try
        Next

    End Sub

    ''' <summary>
    ''' Moves Gps\&lt;name&gt;.xml to GpsErr, deleting any existing target first. If GpsErr is
    ''' missing, it is created on DirectoryNotFoundException and the move is repeated.
    ''' </summary>
    Public Shared Sub MoveGpsTrackToError(JobID As Guid, FileName As String)
        Dim stCalc As String = "MoveGpsTrackToError"
        Dim stPathSE As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString
        Dim stPathMoveFrom As String = stPathSE & "\" & stGps & "\" & FileName & ".xml"
        stPathSE &= "\" & stGpsErr
        Dim stPathMoveTo As String = stPathSE & "\" & FileName & ".xml"
        Try
            If System.IO.File.Exists(stPathMoveFrom) Then
                If System.IO.File.Exists(stPathMoveTo) Then
                    LogHelper.Log("Deleting " & stPathMoveTo, stCalc, JobID, TraceEventType.Information)
                    System.IO.File.Delete(stPathMoveTo)
                End If
                LogHelper.Log("Moving " & stPathMoveFrom & " to " & stPathMoveTo, stCalc, JobID, TraceEventType.Information)
                System.IO.File.Move(stPathMoveFrom, stPathMoveTo)
            Else
                LogHelper.Log("File not found: " & stPathMoveFrom, stCalc, JobID, TraceEventType.Information)
            End If
        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As DirectoryNotFoundException
            LogHelper.Log("Directory " & stPathSE & " does not exist. Creating it...", stCalc, JobID, TraceEventType.Information)
            System.IO.Directory.CreateDirectory(stPathSE)
            LogHelper.Log("Moving " & stPathMoveFrom & " to " & stPathMoveTo, stCalc, JobID, TraceEventType.Information)
            System.IO.File.Move(stPathMoveFrom, stPathMoveTo)
        Catch ex As Exception
            Throw New ApplicationException("MoveGpsTrackError", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Maps each queue folder to its error folder: SubEdit to ErrEdit, SubDel to ErrDel, Sub to
    ''' Err. The flags must match what GetSubmissionNext reported, or the source path will not
    ''' exist.
    ''' </summary>
    Public Shared Sub MoveSubmissionToError(JobID As Guid, stName As String, IsEdit As Boolean, IsDelete As Boolean)
        Dim stPathSubmittedXml As String = Nothing  'Source File to be processed
        Dim stPathSE As String = Nothing   'Path for Source File in Error Folder
        Dim stFileSE As String = Nothing   'File name in Error Folder

        Try
            stPathSubmittedXml = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString
            stPathSE = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & JobID.ToString
            If IsEdit Then
                stPathSubmittedXml &= "\" & stSubEdit & "\" & stName & ".xml"
                stPathSE &= "\" & stErrEdit
            ElseIf IsDelete Then
                stPathSubmittedXml &= "\" & stSubDel & "\" & stName & ".xml"
                stPathSE &= "\" & stErrDel
            Else
                stPathSubmittedXml &= "\" & stSub & "\" & stName & ".xml"
                stPathSE &= "\" & stErr
            End If
            stFileSE = "\" & stName & ".xml"
            ' File.Move does not overwrite, so an earlier error copy is deleted first.
            If File.Exists(stPathSE & stFileSE) Then
                LogHelper.Log("Deleting " & stPathSE & stFileSE, "MoveSubmissionToError", JobID, TraceEventType.Information)
                IO.File.Delete(stPathSE & stFileSE)
            End If
            LogHelper.Log("Moving " & stPathSubmittedXml & " to " & stPathSE & stFileSE, "MoveSubmissionToError", JobID, TraceEventType.Information)
            IO.File.Move(stPathSubmittedXml, stPathSE & stFileSE)

        Catch ex As UnauthorizedAccessException
            HandleUnauthorizedAccessException(ex)
        Catch ex As DirectoryNotFoundException
            IO.Directory.CreateDirectory(stPathSE)
            IO.File.Move(stPathSubmittedXml, stPathSE & stFileSE)
        Catch ex As Exception
            Throw New ApplicationException("SaveSubmissionError", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the Sub, SubEdit, SubDel and Preview folders of JobID into the same folders of
    ''' ChainToJobID, overwriting files of the same name. Source folders that do not exist are
    ''' skipped.
    ''' </summary>
    Public Shared Sub CopySubmissionsToChainToJob(JobID As Guid, ChainToJobID As Guid)
        Dim Ad As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        Dim stPSB As String = Ad & "\" & JobID.ToString & "\" & stSub
        Dim stPSEB As String = Ad & "\" & JobID.ToString & "\" & stSubEdit
        Dim stPSDB As String = Ad & "\" & JobID.ToString & "\" & stSubDel
        Dim stPPB As String = Ad & "\" & JobID.ToString & "\" & stPreview

        Dim stPSA As String = Ad & "\" & ChainToJobID.ToString & "\" & stSub
        Dim stPSEA As String = Ad & "\" & ChainToJobID.ToString & "\" & stSubEdit
        Dim stPSDA As String = Ad & "\" & ChainToJobID.ToString & "\" & stSubDel
        Dim stPPA As String = Ad & "\" & ChainToJobID.ToString & "\" & stPreview

        Try
            If IO.Directory.Exists(stPSB) Then
                My.Computer.FileSystem.CopyDirectory(stPSB, stPSA, True)
            End If

            If IO.Directory.Exists(stPSEB) Then
                My.Computer.FileSystem.CopyDirectory(stPSEB, stPSEA, True)
            End If

            If IO.Directory.Exists(stPSDB) Then
                My.Computer.FileSystem.CopyDirectory(stPSDB, stPSDA, True)
            End If

            If IO.Directory.Exists(stPPB) Then
                My.Computer.FileSystem.CopyDirectory(stPPB, stPPA, True)
            End If

        Catch ex As Exception
            Throw New ApplicationException("CopyChainToSubmissions", ex)
        End Try

    End Sub

End Class
