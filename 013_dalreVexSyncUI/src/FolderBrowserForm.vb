' Shows a modal browser over a file system of the given type, where the user walks down folders,
' optionally picks a file, and reads the result back through SelectedPath. On load, a client and a
' stack of items for the starting path come from FileSystemHelper; the stack's top is the current
' folder, or a file resting on its folder. DisplayFolder lists the top folder's children, and
' DisplayPath rebuilds the path text from the stack plus the selected row. Activating a folder
' pushes it through LoadFolder, Up pops, and OK or Cancel disconnect the client before closing.
' Option Compare Text makes the name and extension comparisons below case-insensitive.
Option Compare Text

Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Model.SharedConstants

Public Class FolderBrowserForm
    Inherits BaseForm

    Private _Type As FileSystemType
    Private _BrowseType As FileBrowseType
    Private _IncludeFiles As Boolean
    Private _StartingPath As String
    ''' <summary>
    ''' Items from the root down to the current folder; a file on top lasts only until DisplayFolder
    ''' pops it.
    ''' </summary>
    Private _ItemStack As Stack(Of WebItem)
    Private _ExtensionFilter As String

    Private _JobID As System.Guid
    Private _Title As String

    ''' <summary>
    ''' Opaque client from GetClient, handed back to every helper call and disconnected when the
    ''' dialog closes.
    ''' </summary>
    Private _client As Object

    ''' <summary>
    ''' Returns the path box text, which DisplayPath rewrites after each click or navigation.
    ''' </summary>
    Public ReadOnly Property SelectedPath() As String
        Get
            Return PathToolStripTextBox.Text
        End Get
    End Property

    Public Sub New(ByVal Type As FileSystemType, _
                   ByVal BrowseType As FileBrowseType, _
                   ByVal StartingPath As String, _
                   ByVal ExtensionFilter As String, _
                   ByVal JobID As System.Guid)

        ' This call is required by the designer.
        MyBase.New()
        InitializeComponent()

        Me.PathToolStripTextBox.Dock = DockStyle.Fill
        Me.ToolStripSeparator1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom

        ' Lays the tool strip out as one row of three cells, with Up, the separator, and the path
        ' box docked to fill the rest.
        Dim TLS As TableLayoutSettings = CType(Me.ToolStrip1.LayoutSettings, TableLayoutSettings)
        TLS.ColumnCount = 3
        TLS.RowCount = 1

        TLS.SetColumn(Me.UpToolStripButton, 0)
        TLS.SetColumnSpan(Me.UpToolStripButton, 1)

        TLS.SetColumn(Me.ToolStripSeparator1, 1)
        TLS.SetColumnSpan(Me.ToolStripSeparator1, 1)

        TLS.SetColumn(Me.PathToolStripTextBox, 2)
        TLS.SetColumnSpan(Me.PathToolStripTextBox, 1)

        _Type = Type
        _BrowseType = BrowseType
        _StartingPath = StartingPath
        _ExtensionFilter = ExtensionFilter
        _JobID = JobID

        _ItemStack = New Stack(Of WebItem)
        _Title = "Folder Browser"

        ' Files and FilesAndFolders both list files; Folders lists folders only.
        Select Case _BrowseType
            Case FileBrowseType.Files
                Me.Text = My.Resources.FolderBrowser.TitleFiles
                _IncludeFiles = True
            Case FileBrowseType.Folders
                Me.Text = My.Resources.FolderBrowser.TitleFolders
                _IncludeFiles = False
            Case FileBrowseType.FilesAndFolders
                Me.Text = My.Resources.FolderBrowser.TitleFilesAndFolders
                _IncludeFiles = True
        End Select

    End Sub

    ''' <summary>
    ''' Failures are logged rather than thrown, and DisplayFolder still runs; if the stack could not
    ''' be built it stays empty, so the list is blank and Up is disabled.
    ''' </summary>
    Private Sub FolderBrowser_Load(sender As Object, e As EventArgs) Handles Me.Load

        Cursor.Current = Cursors.WaitCursor
        Try

            _client = FileSystemHelper.GetClient(_Type, _JobID, FileSystemType.None)
            _ItemStack = FileSystemHelper.GetItemStack(_client, _Type, _StartingPath, _IncludeFiles, _JobID)
        Catch ex As Exception
            My.Application.LogToUi(ex, _Title, True, Nothing)
        End Try
        Cursor.Current = Cursors.Default

        DisplayFolder()

    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        DisplayPath()
    End Sub

    Private Sub ListView1_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.ItemActivate

        Try

            If ListView1.SelectedItems.Count > 0 Then

                Dim Item As ListViewItem = ListView1.SelectedItems(0)

                ' Image index 0 marks folders, as DisplayFolder assigns, so activating a file only
                ' selects it. The row's Name holds the item id and Text its display name.
                If Item.ImageIndex = 0 Then
                    LoadFolder(New WebFolder(Item.Name, Item.Text))
                End If

            End If

        Catch ex As Exception
            My.Application.LogToUi(ex, _Title, True, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Drops a file resting on top first, then one folder, so [root, A, B] becomes [root, A].
    ''' </summary>
    Private Sub UpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpToolStripButton.Click

        Try
            If _ItemStack.Count > 0 Then
                If _ItemStack.Peek().Type = WebItem.WebItemType.File Then
                    _ItemStack.Pop()
                End If
            End If

            If _ItemStack.Count > 0 Then
                _ItemStack.Pop()
            End If

        Catch ex As Exception
            My.Application.LogToUi(ex, _Title, True, Nothing)
        End Try

        DisplayFolder()
    End Sub

    ''' <summary>
    ''' The client is released before closing, while SelectedPath stays readable for the caller.
    ''' </summary>
    Private Sub OKToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKToolStripButton.Click
        FileSystemHelper.DisconnectClient(_client)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub CancelToolStripButton_Click(sender As Object, e As EventArgs) Handles CancelToolStripButton.Click
        FileSystemHelper.DisconnectClient(_client)
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub DisplayPath()

        ' With no selection, the path is that of the current folder alone.
        Dim SelectedText As String = ""

        Try
            If ListView1.SelectedItems.Count > 0 Then
                SelectedText = ListView1.SelectedItems(0).Text
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, _Title, True, Nothing)
        End Try

        PathToolStripTextBox.Text = FileSystemHelper.PathFromItemStack(_ItemStack, SelectedText)

    End Sub

    ''' <summary>
    ''' Rebuilds the list from the top folder, popping a file on top so the top is a folder and
    ''' remembering it to reselect its row.
    ''' </summary>
    Private Sub DisplayFolder()

        ListView1.Items.Clear()

        Dim FileSelection As WebFile = Nothing

        Try

            If _ItemStack.Count > 0 Then

                If _ItemStack.Peek().Type = WebItem.WebItemType.File Then
                    FileSelection = _ItemStack.Pop()
                End If

            End If

            If _ItemStack.Count > 0 Then

                Dim Folder As WebFolder = _ItemStack.Peek()

                For Each ChildFolder As WebFolder In Folder.Folders
                    ListView1.Items.Add(ChildFolder.Id, ChildFolder.Name, 0)
                Next

                If _IncludeFiles Then
                    For Each File As WebFile In Folder.Files
                        ' An empty filter shows every file; otherwise the whole extension must
                        ' match.
                        If _ExtensionFilter <> "" Then
                            If _ExtensionFilter = File.Extension Then
                                ListView1.Items.Add(File.Id, File.Name, 1)
                            End If
                        Else
                            ListView1.Items.Add(File.Id, File.Name, 1)
                        End If

                        ' Matching is by name, and the selection goes to the row added last.
                        If FileSelection IsNot Nothing Then
                            If FileSelection.Name = File.Name Then
                                ListView1.Items(ListView1.Items.Count - 1).Selected = True
                            End If
                        End If
                    Next
                End If
            End If

            ' A count of 1 means only the root remains, so Up is disabled there.
            If _ItemStack.Count > 1 Then
                UpToolStripButton.Enabled = True
            Else
                UpToolStripButton.Enabled = False
            End If

        Catch ex As Exception
            My.Application.LogToUi(ex, _Title, True, Nothing)
        End Try


        ' Runs after the list is rebuilt so the path includes any reselected file.
        DisplayPath()

    End Sub

    ''' <summary>
    ''' The helper returns the extended stack; on failure the old stack is kept and the same folder
    ''' is shown again.
    ''' </summary>
    Private Sub LoadFolder(ByVal Folder As WebFolder)

        Cursor.Current = Cursors.WaitCursor
        Try
            _ItemStack = FileSystemHelper.AddFolderToItemStack(_client, _Type, Folder, _IncludeFiles, _ItemStack, _JobID)
        Catch ex As Exception
            My.Application.LogToUi(ex, _Title, True, Nothing)
        End Try
        DisplayFolder()
        Cursor.Current = Cursors.Default

    End Sub

End Class
