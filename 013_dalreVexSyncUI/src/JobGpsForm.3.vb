' Handles the GPS job form's toolbar buttons, its drag-and-drop between the field tree and the
' schema grid, and the grid's per-export-type setup. The Preview, Populate and Refresh buttons
' each copy the single job row and queue a JobMessage through MsgSender. Schema rows numbered
' below 9 are never shown, because the grid filter is "Column >= 9", and user columns are shown as
' Column - 8. A drag within the grid needs MouseDown to set dragBoxFromMouseDown and
' rowIndexFromMouseDown, MouseMove to start it, DragOver to mark it Move, and DragDrop to branch
' on that effect. String comparisons are case-insensitive because of Option Compare Text.
Option Compare Text

Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Shared

Partial Public Class JobGpsForm
    Inherits BaseForm

#Region " INITILIZATION "

#End Region

#Region " PUBLIC METHODS "

#End Region

#Region " PRIVATE METHODS "

    ''' <summary>
    ''' The dates are stored as UTC in the Temp fields, pending edits are committed, and the SQL is
    ''' rebuilt before the job row is copied into the Preview message. The message carries the bound
    ''' schema, error and form datasets themselves.
    ''' </summary>
    Private Sub PreviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewToolStripButton.Click

        IsPreviewStatement = False

        treeResults.Focus()
        TreeProgressBar.Visible = True

        'Force data to be updated to Job DataSet
        JobRow.TempBeginDate = Me.BeginDateTimePicker.Value.ToUniversalTime()
        JobRow.TempEndDate = Me.EndDateTimePicker.Value.ToUniversalTime()

        ' EndEdit must come before AcceptChanges, so that a value still being edited in a bound
        ' control reaches the datasets and is included. After AcceptChanges, rows deleted so far
        ' can no longer be brought back with RejectChanges.
        JobBindingSource.EndEdit()
        SchemaBindingSource.EndEdit()

        'Need to call AcceptChanges so that rows marked for deletion will not be in the message.
        JobDataSet.AcceptChanges()
        SchemaDataSet.AcceptChanges()

        ' This runs before the job table is copied below, so any change it makes to the job row
        ' goes into the message.
        ConfigureSqlStatement()

        Dim dtJob As New JobDataSet.JobDataTable
        ' Copying into a new table gives the message its own row, apart from the bound one.
        ' Rows(0) needs at least one job row; an empty Job table raises an exception here.
        JobDataSet.Job.CopyToDataTable(dtJob, LoadOption.OverwriteChanges)

        ' ... create the new command message ...
        Dim msg As New JobMessage(SharedConstants.JobCommandType.Preview, _
                               SharedConstants.JobSourceType.Gps, _
                               dtJob.Rows(0), _
                               SchemaDataSet, _
                               Nothing, _
                               ErrorDataSet, _
                               Nothing, _
                               FormDataSet, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' ... queue it for transmission ...
        MsgSender.SendMessage(msg)


        ClickFeedback()

    End Sub

    Private Sub RefreshSubmissionToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshSubmissionToolStripButton.Click

        RefreshTracks()

    End Sub

    Private Sub PopulateFormatToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopulateFormatToolStripButton.Click

        treeResults.Focus()

        Dim runPopulate As Boolean = False

        ' More than nine rows means the user has schema columns beyond the nine hidden ones, so
        ' repopulating asks before replacing them. With exactly 9 rows it runs without asking;
        ' with 12 rows it asks.
        If SchemaDataSet.Schema.Rows.Count > 9 Then

            If MessageBox.Show([Shared].My.Resources.Job.Overwrite, My.Resources.JobGps.Title, _
                              MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                runPopulate = True
            End If
        Else
            runPopulate = True
        End If

        If runPopulate Then

            FieldsProgressBar.Visible = True

            Dim dtJob As New JobDataSet.JobDataTable
            JobDataSet.Job.CopyToDataTable(dtJob, LoadOption.OverwriteChanges)

            Dim dtSchema As New SchemaDataSet
            ' Merging into a new SchemaDataSet sends a separate copy of the schema. Preview, by
            ' contrast, passes the bound dataset itself.
            dtSchema.Merge(SchemaDataSet)

            ' ... create the new command message ...
            Dim msg As New JobMessage(SharedConstants.JobCommandType.PopulateSchema, _
                                   SharedConstants.JobSourceType.Gps, _
                                   dtJob.Rows(0), _
                                   dtSchema, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' ... queue it for transmission ...
            MsgSender.SendMessage(msg)

            ClickFeedback()

        End If

    End Sub

    Private Sub treeResults_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles treeResults.ItemDrag

        Dim node As TreeNode = CType(e.Item, TreeNode)

        ' Only leaf nodes can be dragged, since only they map to one field; dragging a branch does
        ' nothing. The Copy effect is what DragDrop later tells apart from a row move.
        If node.Nodes.Count = 0 Then

            DoDragDrop(e.Item, DragDropEffects.Copy)
        End If

    End Sub

    Private Sub DataGridView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter
        ' Any data entering the grid is accepted as Copy. DragOver changes this to Move when the
        ' drag started inside the grid.
        e.Effect = DragDropEffects.Copy
    End Sub


    ''' <summary>
    ''' A row drag starts only while the left button is held and the pointer has left the box set in
    ''' MouseDown. The DataGridViewRow is passed as the drag data with the Move effect, which
    ''' DragDrop reads as a reorder.
    ''' </summary>
    Private Sub DataGridView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseMove

        'Check if the drag box is set, which is done 
        'on mouse down over a row. 
        'Also check if mouse button is down, else this would perform drag no 
        'matter where you move the mouse on the DGV

        If ((e.Button And MouseButtons.Left) = MouseButtons.Left) AndAlso (dragBoxFromMouseDown <> Rectangle.Empty) Then

            'If the mouse moves outside the rectangle, start the drag.
            If Not dragBoxFromMouseDown.Contains(e.X, e.Y) Then

                DataGridView1.DoDragDrop(DataGridView1.Rows(rowIndexFromMouseDown), DragDropEffects.Move)

            End If
        End If

    End Sub

    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown

        ' HitTest gives RowIndex -1 for headers and empty space, and that clears the drag box so
        ' no drag can start there.
        Dim hti As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)

        'Remember the point where the mouse down occurred. 
        'The DragSize indicates the size that the mouse can move 
        'before a drag event should be started.      

        rowIndexFromMouseDown = hti.RowIndex
        If rowIndexFromMouseDown <> -1 Then

            ' With a 4x4 drag size, a press at (100, 50) gives a box from (98, 48) to (102, 52).
            ' Moving more than 2 pixels in any direction starts the drag.
            Dim dragSize As Size = SystemInformation.DragSize

            'Create a rectangle using the DragSize, with the mouse position being
            'at the center of the rectangle.
            dragBoxFromMouseDown = New Rectangle(New Point(CInt(e.X - (dragSize.Width / 2)), _
                                                           CInt(e.Y - (dragSize.Height / 2))), _
                                                 dragSize)
        Else
            'Reset the rectangle if the mouse is not over a row in the grid.
            dragBoxFromMouseDown = Rectangle.Empty
        End If

    End Sub

    Private Sub DataGridView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp

        ' Clearing the box on release means a later move cannot start a drag from an old press.
        dragBoxFromMouseDown = Rectangle.Empty

    End Sub

    ''' <summary>
    ''' While dragging over an existing row's value cell, the cell is put into edit mode, and the
    ''' caret of its text box follows the pointer so that a drop inserts text there. Leaving the
    ''' value column clears DataTextBox, and a drop then appends to the cell instead.
    ''' </summary>
    Private Sub DataGridView1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragOver

        Dim pt As Point = DataGridView1.PointToClient(Cursor.Position)

        Dim hti As DataGridView.HitTestInfo = DataGridView1.HitTest(pt.X, pt.Y)

        If hti.ColumnIndex = inValueColumn Then

            If hti.RowIndex <> -1 Then
                If DataGridView1.Rows(hti.RowIndex).IsNewRow = False Then
                    DataGridView1.CurrentCell = DataGridView1.Item(hti.ColumnIndex, hti.RowIndex)
                    ' This runs on every DragOver event, so the cell stays in edit mode and
                    ' EditingControlShowing can hand over its text box.
                    DataGridView1.BeginEdit(False)

                    If Me.DataTextBox IsNot Nothing Then
                        ' e.X and e.Y are screen coordinates; GetCaretIndexFromPoint turns them
                        ' into client coordinates of the text box.
                        Dim index As Integer = GetCaretIndexFromPoint(Me.DataTextBox, e.X, e.Y)
                        Me.DataTextBox.SelectionStart = index
                        Me.DataTextBox.SelectionLength = 0
                        Me.DataTextBox.Focus()

                    End If

                End If

            End If

        Else

            Me.DataTextBox = Nothing

        End If

        ' The drag box is only set while a drag from a grid row is under way, so tree drags keep
        ' the Copy effect from DragEnter.
        If dragBoxFromMouseDown <> Rectangle.Empty Then
            'Drag drop to rearrange columns.
            e.Effect = DragDropEffects.Move

        End If

    End Sub

    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        If TypeOf (e.Control) Is TextBox Then
            ' The cached editing text box is what DragOver places the caret in and what DragDrop
            ' inserts into.
            DataTextBox = CType(e.Control, TextBox)
        End If
    End Sub

    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop

        Dim pt As Point = DataGridView1.PointToClient(Cursor.Position)

        Dim hti As DataGridView.HitTestInfo = DataGridView1.HitTest(pt.X, pt.Y)

        ' Move comes only from a row drag inside the grid, so this branch reorders schema columns;
        ' Copy drops from the tree go to the next branch.
        If e.Effect = DragDropEffects.Move Then

            'Draging desired input column to rearrage columons.
            Dim clientPoint As Point = DataGridView1.PointToClient(New Point(e.X, e.Y))
            Dim rowIndex As Integer = DataGridView1.HitTest(clientPoint.X, clientPoint.Y).RowIndex
            Dim DropColumn As Integer = CInt(DataGridView1.Rows(rowIndex).Cells(inColumn).Value)
            ' A Column of 0 marks a row not yet given a schema column, such as the blank new row.
            ' Dropping there uses the previous row's column, so the dragged row goes to the end.
            If DropColumn = 0 AndAlso rowIndex > 0 Then
                DropColumn = CInt(DataGridView1.Rows(rowIndex - 1).Cells(inColumn).Value)
            End If

            Dim row As DataGridViewRow = TryCast(e.Data.GetData(GetType(DataGridViewRow)), DataGridViewRow)
            Dim DragColumn As Integer = CInt(row.Cells(inColumn).Value)

            dragBoxFromMouseDown = Rectangle.Empty


            ' A dragged row with Column 0 has no schema column yet, so there is nothing to
            ' renumber.
            If DragColumn <> 0 Then

                'row index in grid != column in schema table.
                RenumberColumns(DragColumn, DropColumn)

            End If

        ElseIf e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
            ''Drag drop on grid from tree.
            Dim selectedNode As TreeNode = DirectCast(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

            ' A drop below the last row adds the field as a new schema column numbered by
            ' GetNextColumn. The refresh makes the grid show it.
            If hti.RowIndex = -1 Then
                'If drop on white space add new row.
                Dim newRow As SchemaDataSet.SchemaRow
                newRow = SchemaDataSet.Schema.NewRow()
                newRow.Column = SchemaHelper.GetNextColumn(SchemaDataSet.Schema)
                newRow.Value = GetNodeText(selectedNode)
                SchemaDataSet.Schema.AddSchemaRow(newRow)
                SchemaBindingSource.CurrencyManager.Refresh()

            Else  'if row not white space see if we are adding another schema column after current.
                ' The grid's blank new-row placeholder is handled the same as empty space, giving
                ' a real schema row.
                If DataGridView1.Rows(hti.RowIndex).IsNewRow Then
                    'If drop on white space next new row add new row.
                    Dim newRow As SchemaDataSet.SchemaRow
                    newRow = SchemaDataSet.Schema.NewRow()
                    newRow.Column = SchemaHelper.GetNextColumn(SchemaDataSet.Schema)
                    newRow.Value = GetNodeText(selectedNode)
                    SchemaDataSet.Schema.AddSchemaRow(newRow)
                    SchemaBindingSource.CurrencyManager.Refresh()

                Else
                    'Drop on current row
                    Dim value As String = DataGridView1.Item(inValueColumn, hti.RowIndex).Value.ToString

                    ' DataTextBox is set when DragOver put this cell into edit mode, and its caret
                    ' is at the pointer, so the field is inserted there. Otherwise the field is
                    ' appended to the cell's current value.
                    If Me.DataTextBox IsNot Nothing Then

                        'Place text at current cursor.
                        DataTextBox.SelectionLength = 0

                        DataTextBox.SelectedText = GetNodeText(selectedNode)

                    Else

                        DataGridView1.Item(inValueColumn, hti.RowIndex).Value = value + GetNodeText(selectedNode)

                        SchemaBindingSource.CurrencyManager.Refresh()

                    End If

                End If

            End If

        End If

    End Sub


    Private Sub DataGridView1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting

        ' The display column shows the schema column counted from the first user column. Column 9
        ' shows as 1 and 12 shows as 4; values below 9 are left as they are.
        If e.ColumnIndex = inColumnDisplay Then

            Dim vCell As DataGridViewCell = DataGridView1.Rows(e.RowIndex).Cells(inColumn)

            If vCell IsNot Nothing AndAlso vCell.Value IsNot Nothing Then

                If vCell.Value >= 9 Then
                    e.Value = vCell.Value - 9 + 1

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' When the value of a row without a schema column (Column 0) is validated, the row gets the
    ''' next column number and its display number. If GetNextColumn returns 11, the display cell
    ''' gets 3.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        If e.ColumnIndex = inValueColumn Then

            If DataGridView1.Item(inColumn, e.RowIndex).Value = 0 Then

                Dim inNextColumn As Integer = SchemaHelper.GetNextColumn(SchemaDataSet.Schema)
                DataGridView1.Item(inColumn, e.RowIndex).Value = inNextColumn
                DataGridView1.Item(inColumnDisplay, e.RowIndex).Value = inNextColumn - 9 + 1

            End If

        End If

    End Sub

    Private Sub DataGridView1_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowValidated

        ' DefaultValuesNeeded raises this flag when the user starts a new row. The currency
        ' manager is refreshed once, after that row validates, and the flag is then reset.
        If boAddingNewRow Then
            boAddingNewRow = False
            SchemaBindingSource.CurrencyManager.Refresh()
        End If

    End Sub

    Private Sub DataGridView1_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView1.DefaultValuesNeeded
        boAddingNewRow = True
    End Sub

    ''' <summary>
    ''' After a row is deleted, the user columns (9 and up) are renumbered to close the gap. The
    ''' walk goes in ascending order, counting the expected next number. For columns 9, 10, 12, 13
    ''' the result is 9, 10, 11, 12.
    ''' </summary>
    Private Sub DataGridView1_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView1.UserDeletedRow

        Dim inDeletedColumn As Integer = 8

        ' Select returns an array of current rows, so deleted rows are left out and renumbering
        ' inside the loop does not change the order of the walk.
        For Each row As SchemaDataSet.SchemaRow In SchemaDataSet.Schema.Select("", "Column")

            If row.Column >= 9 Then

                If row.Column > inDeletedColumn + 1 Then
                    row.Column = inDeletedColumn + 1
                End If
                inDeletedColumn = inDeletedColumn + 1

            End If

        Next

    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

        ' An invalid value in the data type column is replaced with DateTimeNull.
        If e.ColumnIndex = inDataTypeColumn Then
            DataGridView1.Item(e.ColumnIndex, e.RowIndex).Value = SchemaHelper.DataTypes.DateTimeNull
        End If

    End Sub


    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl2.SelectedIndexChanged

        Me.AddAllToolStripButton.Enabled = False
        ' Add All is offered only on the first tab, and only once at least one result tree has
        ' been loaded.
        If TabControl2.SelectedIndex = 0 AndAlso Trees IsNot Nothing AndAlso Trees.Count > 0 Then
            Me.AddAllToolStripButton.Enabled = True
        End If

    End Sub

    Private Sub SettingsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsButton.Click

        OpenSettings()

    End Sub

    Private Sub StartAtDateTimePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartAtDateTimePicker.ValueChanged

        ' Unlike the Preview dates, this writes straight to BeginDate, stored in UTC.
        JobRow.BeginDate = StartAtDateTimePicker.Value.ToUniversalTime()

    End Sub

    Private Sub ExportTypeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportTypeComboBox.SelectedIndexChanged

        ' ChangedExportType is True only while the four Configure methods run, in this order, for
        ' the new export type.
        ChangedExportType = True

        ConfigureColumns()
        ConfigureFileOptions()
        ConfigureExtension()
        ConfigureSqlStatement()

        ChangedExportType = False

    End Sub

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click

        ' File-based export types browse with FileSystemForm, which also returns the file system
        ' type kept in BrowseButton.Tag. All other types use a folder browser, whose chosen path
        ' is turned into a UNC path.
        Select Case JobRow.ExportType

            Case SharedConstants.ExportType.Csv, _
                SharedConstants.ExportType.TabDelimited, _
                SharedConstants.ExportType.Fixed, _
                SharedConstants.ExportType.Xml, _
                SharedConstants.ExportType.Html, _
                SharedConstants.ExportType.ExcelFile, _
                SharedConstants.ExportType.PdfFile, _
                SharedConstants.ExportType.ImageFile, _
                SharedConstants.ExportType.WordFile, _
                SharedConstants.ExportType.Json

                Dim frm As New FileSystemForm(ExportPathTextBox.Text, _
                                              CType(BrowseButton.Tag, SharedConstants.FileSystemType), _
                                              SharedConstants.FileBrowseType.Folder, _
                                              "", _
                                              "", _
                                              JobRow.JobID)

                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    BrowseButton.Tag = frm.FileSystemType
                    ConfigureBrowseButton()
                    ExportPathTextBox.Text = frm.SelectedPath
                    ExportPathTextBox.Select()
                End If

            Case Else

                Dim dlg As New Ionic.Utils.FolderBrowserDialogEx
                dlg.ShowNewFolderButton = True
                dlg.ShowBothFilesAndFolders = False

                If ExportPathTextBox.Text <> "" Then
                    dlg.SelectedPath = ExportPathTextBox.Text
                End If

                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ExportPathTextBox.Text = FileSystemHelper.ConvertFilePathToUnc(dlg.SelectedPath)
                    ExportPathTextBox.Select()
                End If

        End Select

    End Sub

    Private Sub IncludeDateInFileNameCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncludeDateInFileNameCheckBox.CheckedChanged

        ConfigureFileOptions()

    End Sub

    Private Sub IncludeTimeInFileNameCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncludeTimeInFileNameCheckBox.CheckedChanged

        ConfigureFileOptions()

    End Sub

    Private Sub JobNameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JobNameTextBox.TextChanged

        If JobNameTextBox.Text <> "" Then
            Me.Text = My.Resources.JobGps.Title & " | " & JobNameTextBox.Text
        Else
            Me.Text = My.Resources.JobGps.Title
        End If

    End Sub

    Private Sub DatabaseIntegratedAuthCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatabaseIntegratedAuthCheckBox.CheckedChanged

        ' Database credentials can be edited only when integrated authentication is off.
        JobDatabaseSettingsButton.Enabled = Not DatabaseIntegratedAuthCheckBox.Checked

    End Sub

    Private Sub JobDatabaseSettingsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JobDatabaseSettingsButton.Click

        OpenDatabaseSettings()

    End Sub

    Private Sub TableNameTextBox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TableNameTextBox.Validated

        ConfigureSqlStatement()

    End Sub

    Private Sub SQLStatementEditCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SQLStatementEditCheckBox.CheckedChanged

        ConfigureSqlStatement()

    End Sub

    Private Sub SQLStatementTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SQLStatementTextBox.KeyDown

        If e.Control And e.KeyCode = Keys.A Then
            SQLStatementTextBox.SelectAll()
        End If

    End Sub

#End Region

#Region " FORM ORCHESTRATION "


#End Region

#Region " PROG SPECIFIC "

    Private Sub ConfigureColumns()

        ' Nothing is configured until IsActive is set, and the filter hides the nine reserved
        ' schema rows. Fixed-width exports show the length and justification columns in place of
        ' the column name.
        If IsActive Then

            SchemaBindingSource.Filter = "Column >= " & 9

            If ExportTypeComboBox.SelectedValue = SharedConstants.ExportType.Fixed Then
                DataGridView1.Columns(inLengthColumn).Visible = True
                DataGridView1.Columns(inLeftJustifiedColumn).Visible = True
                DataGridView1.Columns(inColumnNameColumn).Visible = False
            Else
                DataGridView1.Columns(inLengthColumn).Visible = False
                DataGridView1.Columns(inLeftJustifiedColumn).Visible = False
                DataGridView1.Columns(inColumnNameColumn).Visible = True

            End If

            ' For these export types the schema is fixed: names and data types are read-only, rows
            ' can't be added or deleted, and Add All is disabled. This branch shows the name
            ' column even for a type that the Fixed check above hid it for.
            Select Case ExportTypeComboBox.SelectedValue
                Case SharedConstants.ExportType.DataBase, _
                    SharedConstants.ExportType.XmlGPS, _
                    SharedConstants.ExportType.GPXfile, _
                    SharedConstants.ExportType.Sharepoint, _
                    SharedConstants.ExportType.Command, _
                    SharedConstants.ExportType.ObtainCommands, _
                    SharedConstants.ExportType.Dropbox, _
                    SharedConstants.ExportType.KML, _
                    SharedConstants.ExportType.BoxNet, _
                    SharedConstants.ExportType.GoogleDrive, _
                    SharedConstants.ExportType.EngageForm, _
                    SharedConstants.ExportType.Fleetmatics, _
                    SharedConstants.ExportType.OneDrive, _
                    SharedConstants.ExportType.Evernote, _
                    SharedConstants.ExportType.SmartSheet

                DataGridView1.Columns(inColumnNameColumn).Visible = True
                DataGridView1.Columns(inColumnNameColumn).ReadOnly = True
                DataGridView1.Columns(inDataTypeColumn).ReadOnly = True
                DataGridView1.AllowUserToAddRows = False
                DataGridView1.AllowUserToDeleteRows = False


                Me.AddAllToolStripButton.Enabled = False
            Case Else
                DataGridView1.Columns(inColumnNameColumn).ReadOnly = False
                DataGridView1.Columns(inDataTypeColumn).ReadOnly = False


                DataGridView1.AllowUserToAddRows = True
                DataGridView1.AllowUserToDeleteRows = True
            End Select


        End If

    End Sub


    ''' <summary>
    ''' Moves the schema column DragColumn to DropColumn and shifts each column between them by one.
    ''' The listed export types leave the numbering unchanged.
    ''' </summary>
    Private Sub RenumberColumns(ByVal DragColumn As Integer, ByVal DropColumn As Integer)

        Dim boRenumberColumns As Boolean = True

        Select Case JobRow.ExportType

            Case SharedConstants.ExportType.DataBase, _
                SharedConstants.ExportType.XmlGPS, _
                SharedConstants.ExportType.GPXfile, _
                SharedConstants.ExportType.Sharepoint, _
                SharedConstants.ExportType.Command, _
                SharedConstants.ExportType.ObtainCommands, _
                SharedConstants.ExportType.Dropbox, _
                SharedConstants.ExportType.KML, _
                SharedConstants.ExportType.BoxNet, _
                SharedConstants.ExportType.GoogleDrive, _
                SharedConstants.ExportType.EngageForm, _
                SharedConstants.ExportType.SmartSheet

                'Moving columns not supported for these export types.
                boRenumberColumns = False

        End Select

        If boRenumberColumns Then

            Dim inIncreaseColumn As Integer
            Dim whereClause, sort As String

            'If draging up or down adjust where clause to renumber correctly.
            If DragColumn > DropColumn Then
                'Dragging up
                inIncreaseColumn = 1
                whereClause = "Column >= " & DropColumn & " AND Column < " & DragColumn
                sort = "Column DESC"
            Else
                inIncreaseColumn = -1
                whereClause = "Column > " & DragColumn & " AND Column <= " & DropColumn
                sort = "Column"
            End If

            'Reset dragging row
            SchemaDataSet.Schema.FindByColumn(DragColumn).Column = -100

            SchemaDataSet.Schema.AcceptChanges()

            For Each row As SchemaDataSet.SchemaRow In SchemaDataSet.Schema.Select(whereClause, sort)
                row.Column = row.Column + inIncreaseColumn

            Next

            'Set dragging row.
            SchemaDataSet.Schema.FindByColumn(-100).Column = DropColumn

        End If

    End Sub

    ''' <summary>
    ''' Sends a RefreshDevice message carrying DeviceDataSet. The tree is then cleared and the
    ''' progress bar shown, since the old results no longer apply.
    ''' </summary>
    Private Sub RefreshTracks()

        'Force data to be updated to Job DataSet
        JobRow.TempBeginDate = Me.BeginDateTimePicker.Value.ToUniversalTime()
        JobRow.TempEndDate = Me.EndDateTimePicker.Value.ToUniversalTime()

        Dim dtJob As New JobDataSet.JobDataTable
        JobDataSet.Job.CopyToDataTable(dtJob, LoadOption.OverwriteChanges)

        ' ... create the new command message ...
        Dim msg As New JobMessage(SharedConstants.JobCommandType.RefreshDevice, _
                               SharedConstants.JobSourceType.Gps, _
                               dtJob.Rows(0), _
                               Nothing, _
                               Nothing, _
                               Nothing, _
                               Nothing, _
                               Nothing, _
                               Nothing, _
                               Nothing, _
                               Nothing, _
                               DeviceDataSet, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' ... queue it for transmission ...
        MsgSender.SendMessage(msg)

        ClickFeedback()

        treeResults.Nodes.Clear()
        TreeProgressBar.Visible = True

    End Sub

    ''' <summary>
    ''' Shows the result tree at inIndex and updates the record label and navigation buttons. With
    ''' no trees, the view is cleared; an index at or past the count leaves the current nodes in
    ''' place. Errors from clearing are logged, not raised.
    ''' </summary>
    Private Sub PopulateTree(ByVal inIndex As Integer)

        Cursor.Current = Cursors.WaitCursor

        If Trees.Count = 0 Then

            Try
                treeResults.Nodes.Clear()

            Catch ex As Exception
                LogHelper.Log(ex.Message, "Clear Tree", _
                                          JobRow.JobID, _
                                          TraceEventType.Information)

            End Try

        ElseIf Trees.Count > inIndex Then

            Try
                treeResults.Nodes.Clear()

            Catch ex As Exception
                LogHelper.Log(ex.Message, "Clear Tree", _
                                          JobRow.JobID, _
                                          TraceEventType.Information)

            End Try

            treeResults.Nodes.Add(Trees(inIndex))

        End If


        If treeResults.Nodes.Count > 0 Then
            treeResults.ExpandAll()
            treeResults.SelectedNode = treeResults.Nodes(0)

        End If

        ' The index is stored even when no tree exists for it.
        inSubmissionIndex = inIndex

        Dim inRecord As Integer

        If Trees.Count = 0 Then
            inRecord = 0

            ExportOneToolStripButton.Enabled = False
            AddAllToolStripButton.Enabled = False
        Else
            ' The label counts from 1: index 0 of 3 trees shows record 1 of 3. Previous is off at
            ' index 0, and Next is on only while index + 1 is below the count.
            inRecord = inIndex + 1

            ExportOneToolStripButton.Enabled = True
            AddAllToolStripButton.Enabled = True
        End If

        RecordToolStripLabel.Text = String.Format([Shared].My.Resources.Job.RecordLabel, inRecord.ToString, Trees.Count.ToString)

        If inIndex = 0 Then
            PreviousToolStripButton.Enabled = False
        Else
            PreviousToolStripButton.Enabled = True
        End If

        If inIndex + 1 < Trees.Count Then
            NextToolStripButton.Enabled = True
        Else
            NextToolStripButton.Enabled = False
        End If

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub AddNode(ByVal n As TreeNode)

        ' Adds each leaf field of the subtree as a new schema column, recursing through children.
        ' A field is skipped if its text already appears in any row from position 9 on. This check
        ' uses row position, not the Column value, and compares case-insensitively.
        If n.Nodes.Count = 0 Then

            Dim boFieldAlreadyAdded As Boolean = False

            Dim strText As String = GetNodeText(n)

            Dim inRow As Integer
            For inRow = 9 To SchemaDataSet.Schema.Rows.Count - 1

                If SchemaDataSet.Schema.Item(inRow).Value = strText Then
                    boFieldAlreadyAdded = True
                    Exit For
                End If

            Next

            If Not boFieldAlreadyAdded Then

                Dim newRow As SchemaDataSet.SchemaRow
                newRow = SchemaDataSet.Schema.NewRow()
                newRow.Column = SchemaHelper.GetNextColumn(SchemaDataSet.Schema)
                newRow.Value = strText
                SchemaDataSet.Schema.AddSchemaRow(newRow)
            End If

        End If

        For Each k As TreeNode In n.Nodes
            AddNode(k)
        Next

    End Sub

#End Region

#Region "Add All Fields"

#End Region

#Region "Drop Text"

    Private Function GetCaretIndexFromPoint(ByVal box As TextBox, ByVal x As Integer, ByVal y As Integer) As Integer

        ' x and y are screen coordinates. GetCharIndexFromPosition gives the nearest character, so
        ' on the last character a point to the right of its position moves the caret past it. For
        ' "abc" that gives 3 instead of 2.
        Dim clientPoint As Point = box.PointToClient(New Point(x, y))
        Dim index As Integer = box.GetCharIndexFromPosition(clientPoint)

        'If the point is past the last character, place the caret at the end.
        If index = box.Text.Length - 1 Then
            Dim caretPoint As Point = box.GetPositionFromCharIndex(index)
            If clientPoint.X > caretPoint.X Then
                index = index + 1
            End If
        End If

        Return index

    End Function

    Private Function GetNodeText(ByVal node As TreeNode) As String

        ' The first character of the Tag is a flag (see GetNodeIsImage), and the rest is wrapped
        ' in braces: a Tag of "0Speed" gives "{Speed}". The Tag must be set and not empty.
        Return "{" & node.Tag.ToString.Remove(0, 1) & "}"

    End Function

    Private Function GetNodeIsImage(ByVal node As TreeNode) As Boolean

        ' A Tag starting with "1" marks the node as an image; an empty Tag gives False.
        If node.Tag.ToString.Length > 0 AndAlso node.Tag.ToString.Substring(0, 1) = "1" Then
            Return True
        Else
            Return False
        End If

    End Function

#End Region

#Region "PENDING COMMENTS"


#End Region

End Class
