' Presents a modal chooser for a path on the local computer or on a configured remote store
' (Dropbox, Box, Google Drive or SFTP), and hands the chosen path and its file system type back to
' the caller. The constructor records the starting path, its type, the kind of item wanted, two
' filters and a job id. Each Browse routine first converts the starting path into the target
' store's form with PathConvert. It then opens either a standard dialog or a FolderBrowserForm,
' and on OK fills SelectedPath and FileSystemType before setting DialogResult. Callers should read
' those two values only after an OK result.
Option Compare Text

Imports Ionic.Utils
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Model.SharedConstants

Public Class FileSystemForm
    ''' <summary>
    ''' Set only when a browse ends with OK, to the store the chosen path belongs to; after Cancel
    ''' it keeps whatever value it had.
    ''' </summary>
    Public FileSystemType As FileSystemType
    Private _OriginalPath As String
    Private _OriginalType As FileSystemType
    ''' <summary>
    ''' Picks which local dialog BrowseLocal opens, and is passed unchanged to the remote browser.
    ''' </summary>
    Private _BrowseType As FileBrowseType
    Private _SelectedPath As String
    ''' <summary>
    ''' Used only by the local file dialog, so it must follow OpenFileDialog filter syntax.
    ''' </summary>
    Private _Filter As String
    ''' <summary>
    ''' Used only by the remote browsers; the local dialogs never see it.
    ''' </summary>
    Private _ExtensionFilter As String
    ''' <summary>
    ''' Forwarded to PathConvert and to FolderBrowserForm.
    ''' </summary>
    Private _JobID As Guid

    ''' <summary>
    ''' Nothing until a browse succeeds; local picks arrive in UNC form, while remote picks are
    ''' exactly what the remote browser returned.
    ''' </summary>
    Public ReadOnly Property SelectedPath As String
        Get
            Return _SelectedPath
        End Get
    End Property

    Public Sub New(OriginalPath As String, OriginalType As FileSystemType, BrowseType As FileBrowseType, Filter As String, ExtensionFilter As String, JobID As Guid)
        InitializeComponent()
        _OriginalPath = OriginalPath
        _OriginalType = OriginalType
        _BrowseType = BrowseType
        _Filter = Filter
        _ExtensionFilter = ExtensionFilter
        _JobID = JobID
    End Sub

    ''' <summary>
    ''' Hides each remote button whose token or host setting is empty, while the Computer button
    ''' always stays. For example, with only BoxToken set, the Dropbox, Google Drive and SFTP
    ''' buttons are hidden and nothing opens automatically.
    ''' </summary>
    Private Sub FileSystemForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim FoundSync = False
        If Vars.Inst.Vals.DropBoxToken = "" Then
            DropboxToolStripButton.Visible = False
        Else
            FoundSync = True
        End If
        If Vars.Inst.Vals.BoxToken = "" Then
            BoxToolStripButton.Visible = False
        Else
            FoundSync = True
        End If
        If Vars.Inst.Vals.GoogleToken = "" Then
            GoogleDriveToolStripButton.Visible = False
        Else
            FoundSync = True
        End If
        If Vars.Inst.Vals.SftpHost = "" Then
            SftpToolStripButton.Visible = False
        Else
            FoundSync = True
        End If
        ' With no remote store configured, only Computer would remain, so the local dialog opens
        ' straight away and its outcome becomes the form's result.
        If Not FoundSync Then
            BrowseLocal()
        End If
    End Sub

    Private Sub ComputerToolStripButton_Click(sender As Object, e As EventArgs) Handles ComputerToolStripButton.Click
        BrowseLocal()
    End Sub
    Private Sub DropboxToolStripButton_Click(sender As Object, e As EventArgs) Handles DropboxToolStripButton.Click
        BrowseDropBox()
    End Sub
    Private Sub BoxToolStripButton_Click(sender As Object, e As EventArgs) Handles BoxToolStripButton.Click
        BrowseBox()
    End Sub
    Private Sub GoogleDriveToolStripButton_Click(sender As Object, e As EventArgs) Handles GoogleDriveToolStripButton.Click
        BrowseGoogle()
    End Sub
    Private Sub SftpToolStripButton_Click(sender As Object, e As EventArgs) Handles SftpToolStripButton.Click
        BrowseSftp()
    End Sub
    Private Sub BrowseLocal()
        ' Converts the original path from its own store into a Computer path; an empty result
        ' leaves the dialogs at their default start location.
        Dim InitialPath = dalreVex.Sync.Shared.FileSystemHelper.PathConvert(_OriginalType, FileSystemType.Computer, _OriginalPath, True, _JobID)

        ' A browse type outside these three cases shows nothing and leaves DialogResult untouched.
        Select Case _BrowseType
            Case FileBrowseType.File
                Dim SelectorAddFiles As New OpenFileDialog
                If InitialPath <> "" Then SelectorAddFiles.FileName = InitialPath
                If _Filter <> "" Then SelectorAddFiles.Filter = _Filter
                ' Lets the user type the name of a file that does not exist yet.
                SelectorAddFiles.CheckFileExists = False
                If SelectorAddFiles.ShowDialog() = DialogResult.OK Then
                    _SelectedPath = SelectorAddFiles.FileName
                    ' The UNC conversion runs after the dialog returns, so the caller never sees
                    ' the raw dialog path.
                    _SelectedPath = FileSystemHelper.ConvertFilePathToUnc(_SelectedPath)
                    FileSystemType = FileSystemType.Computer
                    Me.DialogResult = DialogResult.OK
                Else
                    Me.DialogResult = DialogResult.Cancel
                End If
            ' Folders only here; the Both case below uses the same dialog with files also listed.
            Case FileBrowseType.Directory
                Dim SelectorAdd As New FolderBrowserDialogEx
                If InitialPath <> "" Then SelectorAdd.SelectedPath = InitialPath
                SelectorAdd.ShowNewFolderButton = True
                SelectorAdd.ShowBothFilesAndFolders = False
                If SelectorAdd.ShowDialog = DialogResult.OK Then
                    _SelectedPath = SelectorAdd.SelectedPath
                    _SelectedPath = FileSystemHelper.ConvertFilePathToUnc(_SelectedPath)
                    FileSystemType = FileSystemType.Computer
                    Me.DialogResult = DialogResult.OK
                Else
                    Me.DialogResult = DialogResult.Cancel
                End If
            Case FileBrowseType.Both
                Dim SelectorAdd As New FolderBrowserDialogEx
                If InitialPath <> "" Then SelectorAdd.SelectedPath = InitialPath
                SelectorAdd.ShowNewFolderButton = True
                SelectorAdd.ShowBothFilesAndFolders = True
                If SelectorAdd.ShowDialog = DialogResult.OK Then
                    _SelectedPath = SelectorAdd.SelectedPath
                    _SelectedPath = FileSystemHelper.ConvertFilePathToUnc(_SelectedPath)
                    FileSystemType = FileSystemType.Computer
                    Me.DialogResult = DialogResult.OK
                Else
                    Me.DialogResult = DialogResult.Cancel
                End If
        End Select
    End Sub

    Private Sub BrowseDropBox()
        ' When this check returns False, the form cancels without opening the browser or
        ' converting the path.
        Dim fsa = FileSystemHelper.CheckFileSystemAuth(FileSystemType.Dropbox)
        If fsa Then
            Dim InitialPath = dalreVex.Sync.Shared.FileSystemHelper.PathConvert(_OriginalType, FileSystemType.Dropbox, _OriginalPath, True, _JobID)
            ' The remote browser gets the converted start path, the browse type and the extension
            ' filter; its result is stored as is, with no UNC conversion.
            Dim Browser As New FolderBrowserForm(FileSystemType.Dropbox, _BrowseType, InitialPath, _ExtensionFilter, _JobID)
            If Browser.ShowDialog = DialogResult.OK Then
                _SelectedPath = Browser.SelectedPath

                Me.FileSystemType = FileSystemType.Dropbox
                Me.DialogResult = DialogResult.OK
            Else
                Me.DialogResult = DialogResult.Cancel
            End If
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub BrowseBox()
        Dim fsa = FileSystemHelper.CheckFileSystemAuth(FileSystemType.Box)
        If fsa Then
            Dim InitialPath = dalreVex.Sync.Shared.FileSystemHelper.PathConvert(_OriginalType, FileSystemType.Box, _OriginalPath, True, _JobID)
            Dim Browser As New FolderBrowserForm(FileSystemType.Box, _BrowseType, InitialPath, _ExtensionFilter, _JobID)
            If Browser.ShowDialog = DialogResult.OK Then
                _SelectedPath = Browser.SelectedPath
                Me.FileSystemType = FileSystemType.Box
                Me.DialogResult = DialogResult.OK
            Else
                Me.DialogResult = DialogResult.Cancel
            End If
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub BrowseGoogle()
        Dim fsa = FileSystemHelper.CheckFileSystemAuth(FileSystemType.GoogleDrive)
        If fsa Then
            Dim InitialPath = dalreVex.Sync.Shared.FileSystemHelper.PathConvert(_OriginalType, FileSystemType.GoogleDrive, _OriginalPath, True, _JobID)
            Dim Browser As New FolderBrowserForm(FileSystemType.GoogleDrive, _BrowseType, InitialPath, _ExtensionFilter, _JobID)
            If Browser.ShowDialog = DialogResult.OK Then
                _SelectedPath = Browser.SelectedPath
                Me.FileSystemType = FileSystemType.GoogleDrive
                Me.DialogResult = DialogResult.OK
            Else
                Me.DialogResult = DialogResult.Cancel
            End If
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other remote stores, no auth check runs here; the button is only visible when
    ''' SftpHost is non-empty.
    ''' </summary>
    Private Sub BrowseSftp()

        Dim InitialPath = dalreVex.Sync.Shared.FileSystemHelper.PathConvert(_OriginalType, FileSystemType.Sftp, _OriginalPath, True, _JobID)
        Dim Browser As New FolderBrowserForm(FileSystemType.Sftp, _BrowseType, InitialPath, _ExtensionFilter, _JobID)
        If Browser.ShowDialog = DialogResult.OK Then
            _SelectedPath = Browser.SelectedPath
            Me.FileSystemType = FileSystemType.Sftp
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub
End Class
