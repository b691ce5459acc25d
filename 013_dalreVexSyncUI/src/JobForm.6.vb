' Event handlers for a job editing form. They cover an attachments grid whose folder cells are
' browsed through the local or a cloud file system, a field-mapping grid, a template preview
' toggle and email merge settings. In the field-mapping grid, rows can be reordered by dragging,
' tree nodes can be dropped in to add or insert field references, and column numbers are
' renumbered and shown offset. Mouse-down stores dragBoxFromMouseDown and rowIndexFromMouseDown,
' which MouseMove, DragOver and DragDrop read. EditingControlShowing captures DataTextBox, which
' DragOver, DragDrop and CellClick use to place text at the caret. DefaultValuesNeeded sets
' boAddingNewRow, and RowValidated reads and clears it. Option Compare Text makes string
' comparisons here case-insensitive.
Option Compare Text

#Region " Imports "

Imports dalreVex.Sync.Model
Imports System.Data
Imports System.Net.Mime.MediaTypeNames
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Model.SharedConstants
Imports Ionic.Utils
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Data
Imports dalreVex.Sync.NetworkFleet
Imports dalreVex.Sync.Data.Provider
Imports dalreVex.Sync.Fleetmatics

#End Region

Partial Class JobForm
    Inherits BaseForm

    Private Sub ImageDataGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles ImageDataGridView.CellContentClick
        Try
            ' Both conditions are always evaluated because And does not short-circuit; the header
            ' row (-1) is excluded so the indexer below gets a real row.
            If e.ColumnIndex = inImageBrowseColumn And e.RowIndex >= 0 Then
                ' The base path text and the cell's value are joined directly with no separator
                ' added, and the result seeds the browse dialog's starting folder.
                Dim strPath As String = AttachmentBasePathTextBox.Text & ImageDataGridView(inImageValueColumn, e.RowIndex).Value.ToString()
                ' The button Tag holds the FileSystemType chosen in AttachmentBrowseButton_Click;
                ' any type not listed here makes the click do nothing.
                Select Case AttachmentBrowseButton.Tag
                    Case FileSystemType.Local
                        Dim folderDialog As New FolderBrowserDialogEx
                        folderDialog.ShowNewFolderButton = True
                        folderDialog.ShowBothFilesAndFolders = False
                        If strPath <> "" Then
                            folderDialog.SelectedPath = strPath
                        End If
                        If folderDialog.ShowDialog() = DialogResult.OK Then
                            ' A local pick is converted to its UNC form before PathGetDetail is
                            ' applied against the base path, and the result is written to column 1
                            ' of the clicked row.
                            Dim strUncPath As String = FileSystemHelper.ConvertFilePathToUnc(folderDialog.SelectedPath)
                            ImageDataGridView(1, e.RowIndex).Value = FileSystemHelper.PathGetDetail(AttachmentBasePathTextBox.Text, strUncPath)
                        End If
                    Case FileSystemType.Dropbox, FileSystemType.Box, FileSystemType.GoogleDrive, FileSystemType.SharePoint
                        ' Cloud stores use FolderBrowserForm, given the type, the starting path
                        ' and the job's ID; only an OK result changes the cell.
                        Dim folderBrowser As New FolderBrowserForm(CType(AttachmentBrowseButton.Tag, FileSystemType), FileBrowseType.None, strPath, "", JobRow.JobID)
                        If folderBrowser.ShowDialog() = DialogResult.OK Then
                            ImageDataGridView(1, e.RowIndex).Value = FileSystemHelper.PathGetDetail(AttachmentBasePathTextBox.Text, folderBrowser.SelectedPath)
                        End If
                End Select
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub ImageDataGridView_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ImageDataGridView.CellClick
        Try
            ' A click on the key cell selects every tree node for the fields
            ' SchemaHelper.GetValueFields parses out of that key, so the user can see which source
            ' fields the attachment uses.
            If e.ColumnIndex = inImageKeyColumn And e.RowIndex >= 0 AndAlso ImageDataGridView(inImageKeyColumn, e.RowIndex).Value IsNot Nothing Then
                SelectNodes(SchemaHelper.GetValueFields(ImageDataGridView(inImageKeyColumn, e.RowIndex).Value.ToString()))
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub ImageDataGridView_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles ImageDataGridView.UserDeletedRow
        ' Deleted rows may have referenced tree fields, so highlighting is recomputed.
        HighlightNodes()
    End Sub

    Private Sub DataGridView1_DragEnter(sender As Object, e As DragEventArgs) Handles DataGridView1.DragEnter
        ' Copy is offered for every drag that enters; DragOver raises it to Move only for row
        ' drags started in this grid.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub DataGridView1_MouseMove(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseMove
        Try
            ' A row drag starts only while the left button is held and the pointer has left the
            ' rectangle recorded at mouse-down, so ordinary clicks never start a drag.
            If (e.Button And MouseButtons.Left) = MouseButtons.Left AndAlso dragBoxFromMouseDown <> Rectangle.Empty AndAlso Not dragBoxFromMouseDown.Contains(e.X, e.Y) Then
                DataGridView1.DoDragDrop(DataGridView1.Rows(rowIndexFromMouseDown), DragDropEffects.Move)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub DataGridView1_MouseDown(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseDown
        Try
            ' HitTest returns -1 for points outside any row, such as headers or empty space.
            rowIndexFromMouseDown = DataGridView1.HitTest(e.X, e.Y).RowIndex
            If rowIndexFromMouseDown <> -1 Then
                Dim dragSize As Size = SystemInformation.DragSize
                ' The rectangle is the system drag size centred on the press point; with a 4x4
                ' size and a press at (100,50) it spans (98,48) to (102,52), so moving to (103,50)
                ' starts the drag.
                dragBoxFromMouseDown = New Rectangle(New Point(CInt(e.X - (dragSize.Width / 2)), CInt(e.Y - (dragSize.Height / 2))), dragSize)
            Else
                ' An empty rectangle disables both drag start in MouseMove and the Move effect in
                ' DragOver.
                dragBoxFromMouseDown = Rectangle.Empty
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub DataGridView1_MouseUp(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseUp
        ' Clearing on release stops a later plain mouse move or a tree-node drag from being
        ' treated as a row move.
        dragBoxFromMouseDown = Rectangle.Empty
    End Sub

    Private Sub DataGridView1_DragOver(sender As Object, e As DragEventArgs) Handles DataGridView1.DragOver
        Try
            ' Cursor.Position is in screen coordinates, so it is converted to grid client
            ' coordinates before hit testing.
            Dim clientPoint As Point = DataGridView1.PointToClient(Cursor.Position)
            Dim hitInfo As DataGridView.HitTestInfo = DataGridView1.HitTest(clientPoint.X, clientPoint.Y)
            ' Hovering over the value cell of an existing row puts it into edit mode and moves the
            ' caret under the pointer, so a dropped tree field lands at that spot.
            If hitInfo.ColumnIndex = inValueColumn Then
                If hitInfo.RowIndex <> -1 AndAlso Not DataGridView1.Rows(hitInfo.RowIndex).IsNewRow Then
                    DataGridView1.CurrentCell = DataGridView1(hitInfo.ColumnIndex, hitInfo.RowIndex)
                    DataGridView1.BeginEdit(False)
                    If DataTextBox IsNot Nothing Then
                        ' e.X and e.Y are screen coordinates and are passed as such to
                        ' GetCaretIndexFromPoint.
                        DataTextBox.SelectionStart = GetCaretIndexFromPoint(DataTextBox, e.X, e.Y)
                        DataTextBox.SelectionLength = 0
                        DataTextBox.Focus()
                    End If
                End If
            Else
                ' Outside the value column the editing box is forgotten, so a drop there appends
                ' to the cell value instead of inserting at a caret.
                DataTextBox = Nothing
            End If
            ' Move is set only when a row drag from this grid is in progress; tree-node drags keep
            ' the Copy effect from DragEnter.
            If Not (dragBoxFromMouseDown = Rectangle.Empty) Then
                e.Effect = DragDropEffects.Move
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        Try
            If TypeOf e.Control Is TextBox Then
                ' The editing text box is kept so later drag and click handlers can read and set
                ' its caret and selection.
                DataTextBox = CType(e.Control, TextBox)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub DataGridView1_DragDrop(sender As Object, e As DragEventArgs) Handles DataGridView1.DragDrop
        Try
            Dim clientPoint As Point = DataGridView1.PointToClient(Cursor.Position)
            Dim hitInfo As DataGridView.HitTestInfo = DataGridView1.HitTest(clientPoint.X, clientPoint.Y)
            ' Move marks a row reorder; any other effect is treated as a possible tree-node drop.
            If e.Effect = DragDropEffects.Move Then
                Dim dropPoint As Point = DataGridView1.PointToClient(New Point(e.X, e.Y))
                Dim dropRowIndex As Integer = DataGridView1.HitTest(dropPoint.X, dropPoint.Y).RowIndex
                ' The target column number comes from the row under the drop point. A row still
                ' holding 0 takes the number of the row above it, so a drop on an unnumbered row
                ' counts as a drop after the last numbered row.
                Dim toColumn As Integer = CInt(DataGridView1.Rows(dropRowIndex).Cells(inColumn).Value)
                If toColumn = 0 AndAlso dropRowIndex > 0 Then
                    toColumn = CInt(DataGridView1.Rows(dropRowIndex - 1).Cells(inColumn).Value)
                End If
                ' The dragged row itself is the drag data set in MouseMove; a source row still
                ' numbered 0 has no column to move, so renumbering is skipped.
                Dim fromColumn As Integer = CInt(TryCast(e.Data.GetData(GetType(DataGridViewRow)), DataGridViewRow).Cells(inColumn).Value)
                dragBoxFromMouseDown = Rectangle.Empty
                If fromColumn <> 0 Then
                    RenumberColumnsAfterDrop(fromColumn, toColumn)
                End If
            ElseIf e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
                ' Adding rows and refreshing can scroll the grid, so the first visible row is
                ' saved here and restored at the end.
                Dim firstDisplayedRow As Integer = DataGridView1.FirstDisplayedScrollingRowIndex
                Dim node As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
                ' A drop outside any row, or on the new-row placeholder, appends a schema row that
                ' takes the next free column number and the node's field text.
                If hitInfo.RowIndex = -1 Then
                    Dim newRow As SchemaDataSet.SchemaRow = CType(SchemaDataSet.Schema.NewRow(), SchemaDataSet.SchemaRow)
                    newRow.Column = SchemaHelper.GetNextColumn(SchemaDataSet.Schema)
                    newRow.Value = GetNodeField(node)
                    SchemaDataSet.Schema.AddSchemaRow(newRow)
                    SchemaBindingSource.CurrencyManager.Refresh()
                ElseIf DataGridView1.Rows(hitInfo.RowIndex).IsNewRow Then
                    Dim newRow As SchemaDataSet.SchemaRow = CType(SchemaDataSet.Schema.NewRow(), SchemaDataSet.SchemaRow)
                    newRow.Column = SchemaHelper.GetNextColumn(SchemaDataSet.Schema)
                    newRow.Value = GetNodeField(node)
                    SchemaDataSet.Schema.AddSchemaRow(newRow)
                    SchemaBindingSource.CurrencyManager.Refresh()
                Else
                    ' On an existing row the field text is inserted at the caret that DragOver
                    ' placed when an editor is open; otherwise it is appended to the end of the
                    ' cell's current value.
                    Dim currentValue As String = DataGridView1(inValueColumn, hitInfo.RowIndex).Value.ToString()
                    If DataTextBox IsNot Nothing Then
                        DataTextBox.SelectionLength = 0
                        DataTextBox.SelectedText = GetNodeField(node)
                        ' EndEdit commits the inserted text into the bound schema row.
                        DataGridView1.EndEdit()
                    Else
                        DataGridView1(inValueColumn, hitInfo.RowIndex).Value = currentValue & GetNodeField(node)
                        SchemaBindingSource.CurrencyManager.Refresh()
                    End If
                End If
                ' Every tree-node drop refreshes highlighting so the newly used field is marked.
                HighlightNodes()
                DataGridView1.FirstDisplayedScrollingRowIndex = firstDisplayedRow
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        Try
            If e.ColumnIndex = inColumnDisplay Then
                Dim columnCell As DataGridViewCell = DataGridView1.Rows(e.RowIndex).Cells(inColumn)
                ' Stored column numbers start at 9, and the display column shows them counted from
                ' 1; for example 9 displays as 1 and 12 as 4. Values below 9, such as 0 on
                ' unnumbered rows, are left unchanged.
                If columnCell IsNot Nothing AndAlso columnCell.Value IsNot Nothing AndAlso columnCell.Value >= 9 Then
                    e.Value = columnCell.Value - 9 + 1
                End If
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub DataGridView1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        Try
            ' The first non-empty entry in the value or column-name cell of a row still numbered 0
            ' gives that row a number.
            If (e.ColumnIndex = inValueColumn Or e.ColumnIndex = inColumnNameColumn) AndAlso e.FormattedValue.ToString() <> "" AndAlso DataGridView1(inColumn, e.RowIndex).Value = 0 Then
                Dim nextColumn As Integer = SchemaHelper.GetNextColumn(SchemaDataSet.Schema)
                ' For example, if GetNextColumn returns 11, the row stores 11 and displays 3.
                DataGridView1(inColumn, e.RowIndex).Value = nextColumn
                DataGridView1(inColumnDisplay, e.RowIndex).Value = nextColumn - 9 + 1
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub DataGridView1_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.RowValidated
        Try
            ' The flag is set by DefaultValuesNeeded when the user starts a new row and is cleared
            ' here after that row's first validation, so this runs once per new row.
            If boAddingNewRow Then
                boAddingNewRow = False
                ' The grid is refreshed and highlighting updated only when the new row has a value
                ' or a column name.
                If DataGridView1(inValueColumn, e.RowIndex).Value <> "" Or DataGridView1(inColumnNameColumn, e.RowIndex).Value <> "" Then
                    SchemaBindingSource.CurrencyManager.Refresh()
                    HighlightNodes()
                End If
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub DataGridView1_DefaultValuesNeeded(sender As Object, e As DataGridViewRowEventArgs) Handles DataGridView1.DefaultValuesNeeded
        boAddingNewRow = True
    End Sub

    Private Sub DataGridView1_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles DataGridView1.UserDeletedRow
        ' Column numbers are renumbered after a deletion before highlighting, so highlighting runs
        ' on the new numbering.
        RenumberColumnsAfterDelete()
        HighlightNodes()
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            ' With the value cell's editor focused, a full selection selects nodes for every field
            ' in it, while a partial or empty selection selects only the field at the caret.
            ' Otherwise every field in the stored value is selected, and DBNull cells are skipped.
            If e.ColumnIndex = inValueColumn And e.RowIndex > -1 Then
                If DataTextBox IsNot Nothing Then
                    If DataTextBox.Focused Then
                        If DataTextBox.SelectionLength = DataTextBox.Text.Length Then
                            SelectNodes(SchemaHelper.GetValueFields(DataTextBox.SelectedText))
                        Else
                            SelectNodes(SchemaHelper.GetValueField(DataTextBox.Text, DataTextBox.SelectionStart))
                        End If
                    ElseIf DataGridView1(inValueColumn, e.RowIndex).Value IsNot DBNull.Value Then
                        SelectNodes(SchemaHelper.GetValueFields(CStr(DataGridView1(inValueColumn, e.RowIndex).Value)))
                    End If
                ElseIf DataGridView1(inValueColumn, e.RowIndex).Value IsNot DBNull.Value Then
                    SelectNodes(SchemaHelper.GetValueFields(CStr(DataGridView1(inValueColumn, e.RowIndex).Value)))
                End If
            End If
        Catch ex As Exception
            LogHelper.Log(ex, "FormatGridClick", JobID)
        End Try
    End Sub

    Private Sub DataGridView1_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles DataGridView1.CellContextMenuStripNeeded
        ' Paste and delete menu items follow the grid's add and delete permissions, and the
        ' right-clicked row is remembered for the delete handler (-1 for a header).
        FieldsPasteToolStripMenuItem.Enabled = DataGridView1.AllowUserToAddRows
        FieldsDeleteToolStripMenuItem.Enabled = DataGridView1.AllowUserToDeleteRows
        FieldsSelectedRow = e.RowIndex
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        ' Comparison binds tighter than And, so this reads as Control held and key C.
        If e.Control And e.KeyCode = Keys.C Then
            Try
                Clipboard.SetDataObject(DataGridView1.GetClipboardContent())
                e.Handled = True
            Catch ex As Exception
                My.Application.LogToUi(ex, "Copy Format", True, JobID)
            End Try
        ElseIf e.Control And e.KeyCode = Keys.V Then
            If DataGridView1.AllowUserToAddRows Then
                PasteFields()
            End If
            ' Ctrl+V is marked handled even when adding rows is not allowed, so the grid's own
            ' handling never runs.
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        Try
            ' An invalid data-type cell value is replaced with the Text data type. Because the
            ' event is handled, the grid's default error dialog is not shown.
            If e.ColumnIndex = inDataTypeColumn Then
                DataGridView1(e.ColumnIndex, e.RowIndex).Value = SchemaHelper.DataTypes.Text
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub FieldsDeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FieldsDeleteToolStripMenuItem.Click
        ' Selected rows are removed first. Otherwise the right-clicked row is used, and a pending
        ' new row has its schema changes rejected instead of being removed.
        If DataGridView1.SelectedRows.Count > 0 Then
            For Each row As DataGridViewRow In DataGridView1.SelectedRows
                Try
                    If row.IsNewRow Then
                        DataGridView1.Rows.Remove(row)
                    Else
                        DataGridView1.Rows.Remove(row)
                    End If
                Catch ex As Exception
                    LogHelper.Log(ex, "Remove Row", JobID)
                End Try
            Next
        ElseIf FieldsSelectedRow > -1 Then
            Try
                If DataGridView1.CurrentRow.IsNewRow Then
                    SchemaDataSet.Schema.Rows(FieldsSelectedRow).RejectChanges()
                Else
                    DataGridView1.Rows.RemoveAt(FieldsSelectedRow)
                End If
            Catch ex As Exception
                LogHelper.Log(ex, "RemoveAt Row", JobID)
            End Try
        End If
        ' Renumbering runs after every delete attempt, and the remembered row is reset so a later
        ' menu use cannot reuse a stale index.
        RenumberColumnsAfterDelete()
        FieldsSelectedRow = -1
    End Sub

    Private Sub CopyRowsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyRowsToolStripMenuItem.Click
        Try
            Clipboard.SetDataObject(DataGridView1.GetClipboardContent())
        Catch ex As Exception
            My.Application.LogToUi(ex, "Copy Format", True, JobID)
        End Try
    End Sub

    Private Sub FieldsPasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FieldsPasteToolStripMenuItem.Click
        PasteFields()
    End Sub

    Private Sub TabControl2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FormatTabControl.SelectedIndexChanged
        Try
            ' Add All starts disabled on every tab change and is enabled only on the fields or
            ' attachments tab when at least one tree exists.
            AddAllToolStripButton.Enabled = False
            Select Case FormatTabControl.SelectedIndex
                Case inFieldsTab, inAttachmentsTab
                    If Trees IsNot Nothing Then
                        If Trees.Count > 0 Then
                            AddAllToolStripButton.Enabled = True
                        End If
                        HighlightNodes()
                    End If
            End Select
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub AttachmentBrowseButton_Click(sender As Object, e As EventArgs) Handles AttachmentBrowseButton.Click
        Try
            ' The old file system type is read before the dialog so existing attachment paths can
            ' be converted from it to the newly chosen type.
            Dim oldFileSystemType As FileSystemType = CType(AttachmentBrowseButton.Tag, FileSystemType)
            Dim fileSystemDialog As New FileSystemForm(AttachmentBasePathTextBox.Text, oldFileSystemType, FileBrowseType.Folder, "", "", JobRow.JobID)
            If fileSystemDialog.ShowDialog() = DialogResult.OK Then
                ' The Tag is updated before ConfigureAttachmentBrowseButton so the button is set
                ' up for the new type.
                AttachmentBrowseButton.Tag = fileSystemDialog.FileSystemType
                ConfigureAttachmentBrowseButton()
                AttachmentBasePathTextBox.Text = fileSystemDialog.SelectedPath
                ChangeAttachmentPaths(oldFileSystemType, fileSystemDialog.FileSystemType)
                AttachmentBasePathTextBox.Select()
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub AttachmentBasePathTextBox_Validated(sender As Object, e As EventArgs) Handles AttachmentBasePathTextBox.Validated
        Try
            ' A typed base path also reconfigures the browse button, the same as choosing one
            ' through the dialog.
            ConfigureAttachmentBrowseButton()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub ImageDataGridView_KeyDown(sender As Object, e As KeyEventArgs) Handles ImageDataGridView.KeyDown
        If e.Control And e.KeyCode = Keys.C Then
            Try
                Clipboard.SetDataObject(ImageDataGridView.GetClipboardContent())
                e.Handled = True
            Catch ex As Exception
                My.Application.LogToUi(ex, "Copy Attachment", True, JobID)
            End Try
        ElseIf e.Control And e.KeyCode = Keys.V Then
            ' Ctrl+V is swallowed in the attachments grid, so it has no paste.
            e.Handled = True
        End If
    End Sub

    Private Sub ImageDataGridView_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles ImageDataGridView.CellContextMenuStripNeeded
        AttachmentsDeleteToolStripMenuItem.Enabled = ImageDataGridView.AllowUserToDeleteRows
        ' The right-clicked attachment row is stored for the delete item; it is -1 for headers.
        AttachmentsSelectedRow = e.RowIndex
    End Sub

    Private Sub AttachmentsDeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AttachmentsDeleteToolStripMenuItem.Click
        If ImageDataGridView.SelectedRows.Count > 0 Then
            For Each row As DataGridViewRow In ImageDataGridView.SelectedRows
                ImageDataGridView.Rows.Remove(row)
            Next
        ElseIf AttachmentsSelectedRow > -1 Then
            Try
                ImageDataGridView.Rows.RemoveAt(AttachmentsSelectedRow)
            Catch ex As Exception
                LogHelper.Log(ex, "RemoveAt Row", JobID)
            End Try
        End If
        AttachmentsSelectedRow = -1
    End Sub

    Private Sub ViewTemplateToolStripButton_Click(sender As Object, e As EventArgs) Handles ViewTemplateToolStripButton.Click
        ' The button toggles: while the template preview is shown, a click requests the
        ' submissions tree again and restores the button's caption.
        If PreviewTemplateOnly Then
            RequestPreviewTree()
            ViewTemplateToolStripButton.Text = My.Resources.Job.ViewTemplate
            PreviewTemplateOnly = False
            Exit Sub
        End If
        ' Pending edits are committed before the job table is copied, so the message carries the
        ' current values of its first row.
        EndEdit()
        Dim jobTable As New JobDataSet.JobDataTable
        JobDataSet.Job.CopyToDataTable(jobTable, LoadOption.OverwriteChanges)
        ' The preview request sends a copy of the job row together with the Networkfleet and
        ' Fleetmatics datasets; all other message slots are Nothing.
        Dim message As New JobMessage(JobCommandType.PreviewTemplate, JobSourceType.UI, CType(jobTable.Rows(0), JobDataSet.JobRow), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, NetworkfleetDataSet, FleetmaticsDataSet)
        MsgSender.SendMessage(message)
        ClickFeedback()
        ' The results tree is cleared and the progress bar shown while the preview is pending.
        treeResults.Nodes.Clear()
        TreeProgressBar.Visible = True
        ViewTemplateToolStripButton.Text = My.Resources.Job.ViewSubmissions
        PreviewTemplateOnly = True
    End Sub

    Private Sub EmailMergeCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles EmailMergeCheckBox.CheckedChanged
        ' IsActive keeps events raised while the form is being set up from calling
        ' SetEmailSettingsMerge.
        If IsActive Then
            SetEmailSettingsMerge(CInt(ExportTypeComboBox.SelectedValue), CInt(SMSProviderComboBox.SelectedValue))
        End If
    End Sub

    Private Sub SMSProviderComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SMSProviderComboBox.SelectedIndexChanged
        If IsActive Then
            SetEmailSettingsMerge(CInt(ExportTypeComboBox.SelectedValue), CInt(SMSProviderComboBox.SelectedValue))
        End If
    End Sub

    Private Sub EmailMergeButton_Click(sender As Object, e As EventArgs) Handles EmailSettingsMergeButton.Click
        Try
            ' The settings form is shown modelessly and hands its result back through the
            ' ReceiveData delegate.
            Dim emailSettings As New EmailSettingsForm(JobRow) With {._ReturnRow = New EmailSettingsForm.ReturnRow(AddressOf ReceiveData)}
            emailSettings.Show()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub EmailMergeToTextBox_DragEnter(sender As Object, e As DragEventArgs) Handles EmailMergeToTextBox.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub EmailMergeToTextBox_DragOver(sender As Object, e As DragEventArgs) Handles EmailMergeToTextBox.DragOver
        Try
            ' During a drag the caret follows the pointer with an empty selection, so dropped text
            ' goes where the pointer is.
            EmailMergeToTextBox.SelectionStart = GetCaretIndexFromPoint(EmailMergeToTextBox, e.X, e.Y)
            EmailMergeToTextBox.SelectionLength = 0
            EmailMergeToTextBox.Focus()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

End Class
