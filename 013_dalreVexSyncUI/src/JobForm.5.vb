' Drives the job editor's toolbar and the drag-and-drop link between the results tree and the
' field grid, attachment grid and text boxes. Export, Preview and Populate each copy the single
' job row into a detached table and send a JobMessage (Execute, ExecuteSubmissionList or
' GetColumns) through MsgSender, then call ClickFeedback. Tree nodes reach the grids and text
' boxes by double-click or by dragging a leaf node. The drop handlers read the dragged TreeNode
' and insert its field text, using GetNodeField and GetNodeIsImage. ImageTextBox is set by
' EditingControlShowing and read by the image grid's DragOver and DragDrop, so those handlers
' depend on each other. Option Compare Text makes =, <> and Like case-insensitive in this file,
' but String.Contains stays case-sensitive.
Option Compare Text

Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities.MessageBus
Imports dalreVex.Sync.[Shared]
Imports dalreVex.Sync.Utilities

Partial Public Class JobForm
    Inherits BaseForm

    ''' <summary>
    ''' Adds every root node of the results tree to whichever format tab is showing; if neither the
    ''' Fields nor the Attachments tab is selected, nothing happens.
    ''' </summary>
    Private Sub AddAllToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddAllToolStripButton.Click
        Try
            ' Focusing the tree moves focus off the grids, so a cell being edited is left before
            ' rows are added.
            treeResults.Focus()
            Select Case True
                Case Me.FormatTabControl.SelectedTab Is Me.FieldsTabPage
                    ' On the Fields tab, ConfigureSqlStatement runs before the nodes are added.
                    ConfigureSqlStatement()
                    For Each Node As TreeNode In Me.treeResults.Nodes
                        AddNode(Node)
                    Next
                    ' Refreshing the currency manager makes the bound grid re-read the table, so
                    ' rows added straight to the dataset appear; HighlightNodes then marks tree
                    ' nodes against the updated rows.
                    Me.SchemaBindingSource.CurrencyManager.Refresh()
                    HighlightNodes()
                Case Me.FormatTabControl.SelectedTab Is Me.AttachmentsTabPage
                    ' On the Attachments tab, existing image rows are marked unchanged before the
                    ' new attachment rows are added.
                    Me.ImageDataSet.AcceptChanges()
                    For Each Node As TreeNode In Me.treeResults.Nodes
                        AddAttachmentNode(Node)
                    Next
                    Me.ImageBindingSource.CurrencyManager.Refresh()
                    HighlightNodes()
            End Select
        Catch ex As Exception
            ' Exceptions are not rethrown; they are reported through LogToUi under the "Job"
            ' category with this form's JobID.
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the job for real. It validates first, records the date range in UTC, and checks
    ''' file-system authorization for file-based export types. It then sends an Execute message
    ''' carrying a detached copy of the job row and the form's datasets.
    ''' </summary>
    Private Sub ExportToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripButton.Click
        Try

            treeResults.Focus()
            ConfigureSqlStatement()

            ' When ValidateJob fails, the handler returns before the progress bar is shown or any
            ' message is sent.
            If Not ValidateJob() Then
                Return
            End If


            Me.TreeProgressBar.Visible = True

            Me.JobRow.TempBeginDate = Me.BeginDateTimePicker.Value.ToUniversalTime
            ' One day is added to the end picker's value, so the range reaches the same time of
            ' day on the day after the chosen end day; the begin date is used as picked.
            Me.JobRow.TempEndDate = Me.EndDateTimePicker.Value.AddDays(1).ToUniversalTime

            ' EndEdit commits pending binding edits to JobRow, so the copy made below includes the
            ' temporary dates just set.
            Me.EndEdit()

            ' Only the listed file export types trigger the checks. Both the job's main file
            ' system and its attachment file system are checked, in that order. Any exception
            ' either call throws skips the send and is logged by the catch.
            Select Case Me.ExportTypeComboBox.SelectedValue
                Case _
                    SharedConstants.ExportType.CSV,
                    SharedConstants.ExportType.TXT,
                    SharedConstants.ExportType.XLS,
                    SharedConstants.ExportType.HTML,
                    SharedConstants.ExportType.XML,
                    SharedConstants.ExportType.XLSX,
                    SharedConstants.ExportType.FC1,
                    SharedConstants.ExportType.CIC,
                    SharedConstants.ExportType.JSON
                    FileSystemHelper.CheckFileSystemAuth(CType(JobRow.FileSystemType, SharedConstants.FileSystemType))
                    FileSystemHelper.CheckFileSystemAuth(CType(JobRow.AttachmentFileSystemType, SharedConstants.FileSystemType))
            End Select

            ' Copying into a new JobDataTable gives the message its own row instead of the
            ' form-bound one; j.Rows(0) requires the job table to hold at least one row, otherwise
            ' the index error is caught and logged.
            Dim j As New Model.JobDataSet.JobDataTable
            Me.JobDataSet.Job.CopyToDataTable(j, LoadOption.OverwriteChanges)

            'Send a message to the job manager indicating that we would like to execute the job and save the output
            Dim JobMsg As New JobMessage(SharedConstants.JobCommandType.Execute, SharedConstants.JobSourceType.Ui,
                                         j.Rows(0),
                                         Me.SchemaDataSet, Me.ImageDataSet, Me.ErrorDataSet, Nothing, Me.FormDataSet, Nothing,
                                         Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                                         Me.NetworkfleetDataSet, Me.FleetmaticsDataSet)
            ' Apart from the job row, the schema, image, error, form, Networkfleet and Fleetmatics
            ' datasets are the form's own instances passed directly, unlike the schema copy made
            ' for GetColumns.
            Me.MsgSender.SendMessage(JobMsg)

            ClickFeedback()

            ' The demo notification form is shown modelessly after the message is sent, so the
            ' user can keep working while it is open.
            If My.Settings.DemoModeNotify Then
                Dim NotifyForm As New JobDemoNotifyForm
                NotifyForm.Show()
            End If

        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub
    ''' <summary>
    ''' Asks the job manager to run the job and return a submission list. Unlike Export, it does not
    ''' call ValidateJob or check file-system authorization. It also calls ConfigureSqlStatement
    ''' after EndEdit rather than before.
    ''' </summary>
    Private Sub PreviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewToolStripButton.Click
        Try
            ' The preview flag is cleared before the statement is configured.
            IsPreviewStatement = False
            treeResults.Focus()
            Me.TreeProgressBar.Visible = True
            Me.JobRow.TempBeginDate = Me.BeginDateTimePicker.Value.ToUniversalTime
            ' Unlike the export path, the end date is sent without the extra day.
            Me.JobRow.TempEndDate = Me.EndDateTimePicker.Value.ToUniversalTime

            Me.EndEdit()

            ConfigureSqlStatement()

            Dim j As New Model.JobDataSet.JobDataTable
            Me.JobDataSet.Job.CopyToDataTable(j, LoadOption.OverwriteChanges)

            'Send a message to the job manager indicating that we would like to execute the job and return the submission list
            Dim JobMsg As New JobMessage(SharedConstants.JobCommandType.ExecuteSubmissionList, SharedConstants.JobSourceType.Ui,
                                         j.Rows(0),
                                         Me.SchemaDataSet, Me.ImageDataSet, Me.ErrorDataSet, Nothing, Me.FormDataSet, Nothing,
                                         Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                                         Me.NetworkfleetDataSet, Me.FleetmaticsDataSet)
            Me.MsgSender.SendMessage(JobMsg)

            ClickFeedback()

        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub
    ''' <summary>
    ''' Only delegates to RefreshSubmissions, wrapping it in the form's usual logging catch.
    ''' </summary>
    Private Sub RefreshSubmissionToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshSubmissionToolStripButton.Click
        Try
            RefreshSubmissions()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub
    ''' <summary>
    ''' Asks the job manager for the data source's columns so the field list can be filled.
    ''' </summary>
    Private Sub PopulateFormatToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopulateFormatToolStripButton.Click
        Try

            treeResults.Focus()

            Dim DoPopulate As Boolean = False

            ' With more than nine schema rows, the user must confirm the overwrite first. For
            ' example, ten rows show the Yes/No prompt, and answering No sends nothing and leaves
            ' the progress bar hidden. Nine or fewer rows go ahead without a prompt.
            If Me.SchemaDataSet.Schema.Rows.Count > 9 Then
                If MessageBox.Show([Shared].My.Resources.Job.Overwrite, [Shared].My.Resources.Job.Title, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    DoPopulate = True
                End If
            Else
                DoPopulate = True
            End If

            If DoPopulate Then
                Me.FieldsProgressBar.Visible = True

                Me.EndEdit()

                Dim j As New Model.JobDataSet.JobDataTable
                Me.JobDataSet.Job.CopyToDataTable(j, LoadOption.OverwriteChanges)

                'Make a copy of the schema dataset to avoid cross-thread conflicts when modifying the columns
                Dim s As New Model.SchemaDataSet
                ' The image, error and form datasets are passed as Nothing for this command; only
                ' the copied schema, the job row and the two vendor datasets go with it.
                s.Merge(Me.SchemaDataSet)

                'Send a message to the job manager indicating that we would like to get database columns
                Dim JobMsg As New JobMessage(SharedConstants.JobCommandType.GetColumns, SharedConstants.JobSourceType.Ui,
                                             j.Rows(0),
                                             s, Nothing, Nothing, Nothing, Nothing, Nothing,
                                             Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                                             Me.NetworkfleetDataSet, Me.FleetmaticsDataSet)
                Me.MsgSender.SendMessage(JobMsg)

                ClickFeedback()
            End If

        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub
    ''' <summary>
    ''' Only leaf nodes (no child nodes) start a drag. The TreeNode object itself is the drag data,
    ''' which the drop handlers read back under the "System.Windows.Forms.TreeNode" format.
    ''' </summary>
    Private Sub treeResults_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles treeResults.ItemDrag
        Try
            'Set the drag node and initiate DragDrop
            If DirectCast(e.Item, TreeNode).Nodes.Count = 0 Then
                DoDragDrop(e.Item, DragDropEffects.Copy)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub
    ''' <summary>
    ''' Without Ctrl, a double-click first looks for grid rows already using the node's field and
    ''' selects them. If none match, it adds a new row. With Ctrl held, the search is skipped and
    ''' the field text is added to the selected cell or rows instead.
    ''' </summary>
    Private Sub treeResults_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeResults.NodeMouseDoubleClick
        Dim s As String = GetNodeField(e.Node)
        Dim selected As Boolean = False
        Dim CurrentValue As String

        ' An empty field from GetNodeField makes the double-click do nothing, not even
        ' re-highlighting.
        If s <> "" Then
            If ModifierKeys.HasFlag(Keys.Control) = False Then
                Select Case Me.FormatTabControl.SelectedIndex
                    Case Me.inFieldsTab
                        ' Rows whose value cell is Nothing keep their current selection state;
                        ' every other row is selected or deselected by the match.
                        For i As Integer = 0 To Me.DataGridView1.RowCount - 1
                            If Me.DataGridView1.Item(Me.inValueColumn, i).Value IsNot Nothing Then
                                CurrentValue = Me.DataGridView1.Item(Me.inValueColumn, i).Value.ToString
                                ' A substring match, not equality: a value holding several fields
                                ' matches any one of them.
                                If CurrentValue.Contains(s) Then
                                    Me.DataGridView1.Rows(i).Selected = True
                                    ' Each match scrolls the grid, so when several rows match, the
                                    ' view ends on the last one.
                                    Me.DataGridView1.FirstDisplayedScrollingRowIndex = i
                                    selected = True
                                Else
                                    Me.DataGridView1.Rows(i).Selected = False
                                End If
                            End If
                        Next
                    Case Me.inAttachmentsTab
                        For i As Integer = 0 To Me.ImageDataGridView.RowCount - 1
                            If Me.ImageDataGridView.Item(Me.inImageKeyColumn, i).Value IsNot Nothing Then
                                CurrentValue = Me.ImageDataGridView.Item(Me.inImageKeyColumn, i).Value.ToString
                                If CurrentValue.Contains(s) Then
                                    Me.ImageDataGridView.Rows(i).Selected = True
                                    Me.ImageDataGridView.FirstDisplayedScrollingRowIndex = i
                                    selected = True
                                Else
                                    Me.ImageDataGridView.Rows(i).Selected = False
                                End If
                            End If
                        Next
                End Select
            End If

            ' Reached when no row matched, or always when Ctrl is held, since the search above is
            ' skipped then.
            If Not selected Then
                Select Case Me.FormatTabControl.SelectedIndex
                    Case Me.inFieldsTab
                        If ModifierKeys.HasFlag(Keys.Control) Then
                            Dim SelectedCell As DataGridViewCell
                            ' A single selected cell takes priority; with zero or several selected
                            ' cells, the grid's current cell is used.
                            If Me.DataGridView1.SelectedCells.Count = 1 Then
                                SelectedCell = Me.DataGridView1.SelectedCells(0)
                            Else
                                SelectedCell = Me.DataGridView1.CurrentCell
                            End If
                            ' Text goes into the selected cell only when it sits in the
                            ' column-name or value column; otherwise it is appended to the value
                            ' column of every selected row.
                            If SelectedCell IsNot Nothing AndAlso (SelectedCell.ColumnIndex = Me.inValueColumn Or SelectedCell.ColumnIndex = Me.inColumnNameColumn) Then

                                If SelectedCell.ColumnIndex = Me.inColumnNameColumn Then
                                    ' Column names take the field without braces, for example
                                    ' "{x}" becomes "x".
                                    s = s.Replace("{", "").Replace("}", "")
                                End If

                                ' The last row index is the grid's new-row placeholder when adding
                                ' is allowed. In that case a real schema row is created instead of
                                ' editing the placeholder. When adding is turned off, a cell in
                                ' the last row is left unchanged.
                                If SelectedCell.RowIndex >= Me.DataGridView1.RowCount - 1 Then
                                    If Me.DataGridView1.AllowUserToAddRows Then
                                        'Store row and column indicies
                                        Dim r As Integer = SelectedCell.RowIndex
                                        Dim c As Integer = SelectedCell.ColumnIndex
                                        Dim SchemaRow As Model.SchemaDataSet.SchemaRow = Me.SchemaDataSet.Schema.NewRow
                                        ' GetNextColumn supplies the Column value for the row from
                                        ' the existing schema rows.
                                        SchemaRow.Column = [Shared].SchemaHelper.GetNextColumn(Me.SchemaDataSet.Schema)
                                        If c = Me.inColumnNameColumn Then
                                            SchemaRow.ColumnName = s
                                        Else
                                            SchemaRow.Value = s
                                        End If
                                        Me.SchemaDataSet.Schema.AddSchemaRow(SchemaRow)
                                        Me.SchemaBindingSource.CurrencyManager.Refresh()
                                        Me.DataGridView1.FirstDisplayedScrollingRowIndex = Me.DataGridView1.RowCount - 1
                                        Me.DataGridView1.ClearSelection()
                                        ' The new row is appended where the placeholder was and
                                        ' the placeholder moves down, so re-selecting the stored
                                        ' row and column puts the selection on the cell just
                                        ' filled.
                                        Me.DataGridView1.Rows(r).Cells(c).Selected = True
                                    End If
                                Else
                                    ' The field is appended to the existing text, not written over
                                    ' it.
                                    SelectedCell.Value = SelectedCell.Value & s
                                End If
                            Else
                                For Each dr As DataGridViewRow In Me.DataGridView1.SelectedRows
                                    dr.Cells(Me.inValueColumn).Value = dr.Cells(Me.inValueColumn).Value & s
                                Next
                            End If
                        Else
                            ' Without Ctrl and with no match, the field becomes the value of a new
                            ' schema row, and the grid scrolls to the bottom to show it.
                            If Me.DataGridView1.AllowUserToAddRows Then
                                Dim SchemaRow As Model.SchemaDataSet.SchemaRow = Me.SchemaDataSet.Schema.NewRow
                                SchemaRow.Column = [Shared].SchemaHelper.GetNextColumn(Me.SchemaDataSet.Schema)
                                SchemaRow.Value = s
                                Me.SchemaDataSet.Schema.AddSchemaRow(SchemaRow)
                                Me.SchemaBindingSource.CurrencyManager.Refresh()
                                Me.DataGridView1.FirstDisplayedScrollingRowIndex = Me.DataGridView1.RowCount - 1
                            End If
                        End If
                    Case Me.inAttachmentsTab
                        If ModifierKeys.HasFlag(Keys.Control) Then
                            Dim SelectedCell As DataGridViewCell
                            If Me.ImageDataGridView.SelectedCells.Count = 1 Then
                                SelectedCell = Me.ImageDataGridView.SelectedCells(0)
                            Else
                                SelectedCell = Me.ImageDataGridView.CurrentCell
                            End If
                            ' In the attachments grid only the image value column takes the text
                            ' directly; any other selection appends to the value column of each
                            ' selected row.
                            If SelectedCell IsNot Nothing AndAlso SelectedCell.ColumnIndex = Me.inImageValueColumn Then
                                SelectedCell.Value = SelectedCell.Value & s
                            Else
                                For Each dr As DataGridViewRow In Me.ImageDataGridView.SelectedRows
                                    dr.Cells(Me.inImageValueColumn).Value = dr.Cells(Me.inImageValueColumn).Value & s
                                Next
                            End If
                        Else
                            ' Only nodes that GetNodeIsImage accepts become new attachment rows,
                            ' with the field as their image key; other nodes are ignored here.
                            If Me.ImageDataGridView.AllowUserToAddRows AndAlso GetNodeIsImage(e.Node) Then
                                Dim NewRow As Model.ImageDataSet.ImageRow = Me.ImageDataSet.Image.NewRow
                                NewRow.ImageKey = s
                                Me.ImageDataSet.Image.AddImageRow(NewRow)
                                Me.ImageBindingSource.CurrencyManager.Refresh()
                                Me.ImageDataGridView.FirstDisplayedScrollingRowIndex = Me.ImageDataGridView.RowCount - 1
                            End If
                        End If
                End Select
            End If

            ' Ctrl edits skip highlighting; plain double-clicks re-highlight the tree after the
            ' search or insert.
            If ModifierKeys.HasFlag(Keys.Control) = False Then
                HighlightNodes()
            End If
        End If
    End Sub

#Region "RegEx Drop"
    ''' <summary>
    ''' Inserts the dropped node's field at the caret. DragOver has already moved the caret under
    ''' the pointer, and clearing the selection length makes the insert leave selected text in
    ''' place.
    ''' </summary>
    Private Sub AttachmentBasePathTextBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles AttachmentBasePathTextBox.DragDrop
        Try
            'Make sure Treenode is being passed into drop
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
                'Get the treenode being dragged
                Dim nodeTarget As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                'Insert node's schema path into text box
                AttachmentBasePathTextBox.SelectionLength = 0
                AttachmentBasePathTextBox.SelectedText = GetNodeField(nodeTarget)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub
    ''' <summary>
    ''' Accepts any drag as a copy; the drop handler ignores data that is not a TreeNode.
    ''' </summary>
    Private Sub AttachmentBasePathTextBox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles AttachmentBasePathTextBox.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub
    ''' <summary>
    ''' Moves the caret to follow the pointer so the user can see where the field will land.
    ''' DragEventArgs X and Y are screen coordinates and are passed to GetCaretIndexFromPoint as
    ''' they are.
    ''' </summary>
    Private Sub AttachmentBasePathTextBox_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles AttachmentBasePathTextBox.DragOver
        Try
            AttachmentBasePathTextBox.SelectionStart = GetCaretIndexFromPoint(AttachmentBasePathTextBox, e.X, e.Y)
            AttachmentBasePathTextBox.SelectionLength = 0
            AttachmentBasePathTextBox.Focus()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub
    ''' <summary>
    ''' Same insert-at-caret behaviour as the attachment base path box, applied to the filter text.
    ''' </summary>
    Private Sub FilterTextBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FilterTextBox.DragDrop
        Try
            'Make sure Treenode is being passed into drop
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
                'Get the treenode being dragged
                Dim nodeTarget As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                'Insert node's schema path into text box
                FilterTextBox.SelectionLength = 0
                FilterTextBox.SelectedText = GetNodeField(nodeTarget)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub
    Private Sub FilterTextBox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FilterTextBox.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub
    ''' <summary>
    ''' Keeps the filter box's caret under the pointer during the drag, using the screen coordinates
    ''' from the event.
    ''' </summary>
    Private Sub FilterTextBox_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FilterTextBox.DragOver
        Try
            FilterTextBox.SelectionStart = GetCaretIndexFromPoint(FilterTextBox, e.X, e.Y)
            FilterTextBox.SelectionLength = 0
            FilterTextBox.Focus()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub
#End Region

#Region "Attachment Drop"

    ''' <summary>
    ''' Accepts every drag as a copy; the drop handler decides what, if anything, is added.
    ''' </summary>
    Private Sub ImageDataGridView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ImageDataGridView.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' While dragging over the image value column of an existing row, the cell is put into edit
    ''' mode so its editing text box exists and its caret can follow the pointer. Outside that
    ''' column, ImageTextBox is cleared, so a drop there falls back to appending text.
    ''' </summary>
    Private Sub ImageDataGridView_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ImageDataGridView.DragOver
        Try
            'Get the mouse position and convert it to rows and columns
            Dim LocalMousePosition As Point = ImageDataGridView.PointToClient(Cursor.Position)
            Dim HitTestInfo As DataGridView.HitTestInfo = Me.ImageDataGridView.HitTest(LocalMousePosition.X, LocalMousePosition.Y)
            If HitTestInfo.ColumnIndex = Me.inImageValueColumn Then
                If HitTestInfo.RowIndex <> -1 AndAlso Not Me.ImageDataGridView.Rows(HitTestInfo.RowIndex).IsNewRow Then
                    'Begin edit at caret position
                    ImageDataGridView.CurrentCell = ImageDataGridView.Item(HitTestInfo.ColumnIndex, HitTestInfo.RowIndex)
                    ' Passing False avoids selecting the whole cell text, so the drop inserts at
                    ' the caret instead of replacing everything.
                    ImageDataGridView.BeginEdit(False)
                    If ImageTextBox IsNot Nothing Then
                        ImageTextBox.SelectionStart = GetCaretIndexFromPoint(ImageTextBox, e.X, e.Y)
                        ImageTextBox.SelectionLength = 0
                        ImageTextBox.Focus()
                    End If
                End If
            Else
                ImageTextBox = Nothing
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub
    ''' <summary>
    ''' Stores the grid's editing text box so the drag handlers can move its caret and insert text
    ''' into it; non-TextBox editing controls leave the field unchanged.
    ''' </summary>
    Private Sub ImageDataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles ImageDataGridView.EditingControlShowing
        Try
            'Remember the text box used for editing the cell
            If TypeOf e.Control Is TextBox Then
                ImageTextBox = CType(e.Control, TextBox)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub
    ''' <summary>
    ''' Drops a tree node on the attachment grid. On an area with no row it adds a row; on the
    ''' new-row placeholder it starts a row in the hit column; on an existing cell it overwrites the
    ''' key or inserts or appends in other columns.
    ''' </summary>
    Private Sub ImageDataGridView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ImageDataGridView.DragDrop
        Try
            'Get the mouse position and convert it to rows and columns
            Dim LocalMousePosition As Point = ImageDataGridView.PointToClient(Cursor.Position)
            ' The hit test uses the current cursor position converted to grid coordinates, not the
            ' event's screen coordinates.
            Dim HitTestInfo As DataGridView.HitTestInfo = Me.ImageDataGridView.HitTest(LocalMousePosition.X, LocalMousePosition.Y)

            'Make sure Treenode is being passed into drop
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
                'Get the treenode being dragged
                Dim dragged As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                'Remember current scroll position 
                Dim CurrentScroll As Integer = ImageDataGridView.FirstDisplayedScrollingRowIndex

                ' A row index of -1 covers any spot without a row, such as blank space or headers.
                ' There, image nodes become a new row's ImageKey and other nodes its ExportPath.
                If HitTestInfo.RowIndex = -1 Then
                    'User dropped on a blank area
                    Dim newRow As Model.ImageDataSet.ImageRow = Me.ImageDataSet.Image.NewRow
                    If GetNodeIsImage(dragged) Then
                        newRow.ImageKey = GetNodeField(dragged)
                    Else
                        newRow.ExportPath = GetNodeField(dragged)
                    End If
                    Me.ImageDataSet.Image.AddImageRow(newRow)
                    Me.ImageBindingSource.CurrencyManager.Refresh()
                ElseIf ImageDataGridView.Rows(HitTestInfo.RowIndex).IsNewRow Then
                    ' Dropping on the placeholder's key column only adds a row for image nodes;
                    ' other columns accept any node.
                    If HitTestInfo.ColumnIndex = Me.inImageKeyColumn Then
                        If GetNodeIsImage(dragged) Then
                            Dim newRow As Model.ImageDataSet.ImageRow = Me.ImageDataSet.Image.NewRow
                            ' Setting the item by grid column index relies on the grid's columns
                            ' being in the same order as the Image table's columns.
                            newRow.Item(HitTestInfo.ColumnIndex) = GetNodeField(dragged)
                            Me.ImageDataSet.Image.AddImageRow(newRow)
                        End If
                    Else
                        Dim newRow As Model.ImageDataSet.ImageRow = Me.ImageDataSet.Image.NewRow
                        newRow.Item(HitTestInfo.ColumnIndex) = GetNodeField(dragged)
                        Me.ImageDataSet.Image.AddImageRow(newRow)
                        Me.ImageBindingSource.CurrencyManager.Refresh()
                    End If
                Else
                    'User dropped on a grid cell
                    If HitTestInfo.ColumnIndex = Me.inImageKeyColumn Then
                        If GetNodeIsImage(dragged) Then
                            Dim CurrentText As String = Me.ImageDataGridView.Item(HitTestInfo.ColumnIndex, HitTestInfo.RowIndex).Value.ToString
                            'Overwrite existing text
                            Me.ImageDataGridView.Item(HitTestInfo.ColumnIndex, HitTestInfo.RowIndex).Value = GetNodeField(dragged)
                        End If
                    Else
                        ' When DragOver left an editing text box active, the field goes in at its
                        ' caret; otherwise it is appended to the end of the cell's current text.
                        If ImageTextBox IsNot Nothing Then
                            'Insert node's schema path into text box
                            ImageTextBox.SelectionLength = 0
                            ImageTextBox.SelectedText = GetNodeField(dragged)
                        Else
                            Dim CurrentText As String = Me.ImageDataGridView.Item(HitTestInfo.ColumnIndex, HitTestInfo.RowIndex).Value.ToString
                            'Append to existing text
                            Me.ImageDataGridView.Item(HitTestInfo.ColumnIndex, HitTestInfo.RowIndex).Value = CurrentText & GetNodeField(dragged)
                        End If
                    End If
                End If
                HighlightNodes()
                ' The scroll position captured before the change is restored after rows are added
                ' and highlighting runs, so the visible rows stay the same.
                ImageDataGridView.FirstDisplayedScrollingRowIndex = CurrentScroll
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

#End Region

End Class
