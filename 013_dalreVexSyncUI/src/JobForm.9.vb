' Event handlers and helpers for the job editing form. Control changes enable or disable dependent
' controls, rerun the Configure methods that rebuild columns, file options and SQL, or open browse
' dialogs that write a path back into a text box. Preview and field-tree requests first commit
' pending edits with EndEdit, then copy the job row into a new JobDataTable and send it with
' related data sets through MsgSender, showing TreeProgressBar. SelectNode recolors and selects
' the nodes of treeResults whose field key is in a given list. Option Compare Text makes every =
' and <> string comparison in this file case-insensitive.
Option Compare Text

Imports System.Xml
Imports System.Reflection
Imports System.Data.SqlClient
Imports dalreVex.Sync.Sharepoint
Imports dalreVex.Sync.Encryption
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports BrightIdeasSoftware
Imports Ionic.Utils
Imports System.Data.Common
Imports Google.Apis.Drive.v2.Data
Imports System.Management
Imports dalreVex.Sync.Interfaces
Imports System.Linq
Imports System.ServiceModel

Partial Public Class JobForm
    Inherits BaseForm

#Region "Functions"

    ''' <summary>
    ''' Walks the subtree rooted at n depth-first, parent before children, and marks each node whose
    ''' GetNodeField key is in fields. Because treeResults.SelectedNode is reassigned on every
    ''' match, the last match in visit order stays selected. For example, with fields {"A","C"} and
    ''' a root keyed A whose children are keyed B and C, the root is selected first and then C, so C
    ''' ends selected.
    ''' </summary>
    Private Function SelectNode(ByVal n As TreeNode, ByVal fields As List(Of String), ByVal cancelTime As Date) As Boolean
        ' The deadline is checked on entry and before each child, so a large tree stops part-way
        ' once Now passes cancelTime, and the nodes not yet visited keep their previous colors.
        If cancelTime < Now Then
            Return False
        End If

        ' Nodes with an empty key never match. List.Contains uses ordinal, case-sensitive
        ' equality, so Option Compare Text does not affect this lookup.
        Dim key As String = GetNodeField(n)

        Dim del As Boolean = False
        If key <> "" AndAlso fields.Contains(key) Then
            treeResults.SelectedNode = n
            del = True
        End If

        ' A node that carried SelectedColor from an earlier pass but no longer matches drops back
        ' to IncludedColor. Nodes of any other color are left unchanged.
        If del Then
            n.ForeColor = SelectedColor
        ElseIf n.ForeColor = SelectedColor Then
            n.ForeColor = IncludedColor
        End If

        For Each s As TreeNode In n.Nodes
            If cancelTime < Now Then
                Exit For
            End If

            ' Each child checks the same cancelTime itself, so one deadline bounds the whole
            ' recursion.
            SelectNode(s, fields, cancelTime)
        Next
    End Function

    Private Sub RequestPreviewTree()
        ' EndEdit must run before the copy so that values still held in bound controls reach
        ' JobDataSet.Job and appear in the snapshot.
        EndEdit()

        Dim dt As New JobDataSet.JobDataTable
        ' The rows are copied into a separate table so the message carries its own job row. dt(0)
        ' assumes the Job table holds at least one row.
        JobDataSet.Job.CopyToDataTable(dt, LoadOption.OverwriteChanges)

        ' A field-tree request sends only the job row and the two vehicle data sets. The schema,
        ' image, error and form sets that a preview sends are passed as Nothing here.
        Dim msg As New JobMessage(SharedConstants.JobCommandType.FieldTree,
                                  SharedConstants.JobSourceType.Ui,
                                  dt(0),
                                  Nothing,
                                  Nothing,
                                  Nothing,
                                  Nothing,
                                  Nothing,
                                  Nothing,
                                  Nothing,
                                  Nothing,
                                  Nothing,
                                  Nothing,
                                  Nothing,
                                  Nothing,
                                  NetworkfleetDataSet,
                                  FleetmaticsDataSet)
        MsgSender.SendMessage(msg)

        ' The old tree is cleared and the progress bar shown only after the request has been sent.
        treeResults.Nodes.Clear()
        TreeProgressBar.Visible = True
    End Sub

    Private Sub SetNetworkfleetEnabled()
        Try
            ' The data set is loaded from the database only the first time the box is checked
            ' while its table is empty, so later toggles reuse the rows already loaded.
            If NetworkfleetCheckBox.Checked AndAlso NetworkfleetDataSet.Networkfleet.Rows.Count = 0 Then
                [Shared].Db.LoadNetworkfleet(NetworkfleetDataSet, JobRow.JobID)
            End If

            ' If the load throws, control jumps to the Catch before these lines run, so the
            ' controls keep whatever enabled state they had.
            NetworkFleetVehicleQueryComboBox.Enabled = NetworkfleetCheckBox.Checked
            NetworkfleetVehicleTextBox.Enabled = NetworkfleetCheckBox.Checked
            NetworkfleetVehicleAliasTextBox.Enabled = NetworkfleetCheckBox.Checked
            NetworkfleetGpsTripStartTextBox.Enabled = NetworkfleetCheckBox.Checked
            NetworkfleetGpsTripStopTextBox.Enabled = NetworkfleetCheckBox.Checked
            NetworkfleetGroupBox.Enabled = NetworkfleetCheckBox.Checked
        Catch ex As Exception
            My.Application.LogToUi(ex, "Networkfleet", True, JobID)
        End Try
    End Sub

    Private Sub SetFleetmaticsEnabled()
        Try
            ' Same lazy load-then-enable pattern as SetNetworkfleetEnabled, applied to
            ' FleetmaticsDataSet and its controls.
            If FleetmaticsCheckBox.Checked AndAlso FleetmaticsDataSet.Fleetmatics.Rows.Count = 0 Then
                [Shared].Db.LoadFleetmatics(FleetmaticsDataSet, JobRow.JobID)
            End If

            FleetmaticsVehicleQueryComboBox.Enabled = FleetmaticsCheckBox.Checked
            FleetmaticsVehicleTextBox.Enabled = FleetmaticsCheckBox.Checked
            FleetmaticsStartTextBox.Enabled = FleetmaticsCheckBox.Checked
            FleetmaticsStopTextBox.Enabled = FleetmaticsCheckBox.Checked
            FleetmaticsGroupBox.Enabled = FleetmaticsCheckBox.Checked
        Catch ex As Exception
            My.Application.LogToUi(ex, "Fleetmatics", True, JobID)
        End Try
    End Sub

#End Region

#Region "Event Handlers"

    Private Sub SettingsButton_Click(sender As Object, e As EventArgs) Handles SettingsButton.Click
        Try
            OpenSettings()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub CommandButton_Click(sender As Object, e As EventArgs) Handles CommandButton.Click
        Try
            Dim asm As String = Assembly.GetEntryAssembly.Location
            ' Builds a quoted executable path followed by the quoted job name. A job named Daily,
            ' with the program at C:\App\Sync.exe, gives "C:\App\Sync.exe" "Daily" on the
            ' clipboard.
            Clipboard.SetText("""" & asm & """" & " """ & JobNameTextBox.Text & """")
            MessageBox.Show([Shared].My.Resources.Job.CommandLine, [Shared].My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub StartAtDateTimePicker_ValueChanged(sender As Object, e As EventArgs)
        Try
            ' The picker shows local time, but BeginDate is stored in UTC.
            JobRow.BeginDate = StartAtDateTimePicker.Value.ToUniversalTime
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub ExportTypeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ExportTypeComboBox.SelectedIndexChanged
        Try
            ' The flag stays True while all four Configure calls run, so they can tell that the
            ' export type itself changed. It is reset once they finish.
            ChangedExportType = True
            ConfigureColumns()
            ConfigureFileOptions()
            ConfigureExtension()
            ConfigureSqlStatement()
            ChangedExportType = False
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub LineEndingComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LineEndingComboBox.SelectedIndexChanged
    End Sub

    Private Sub BrowseButton_Click(sender As Object, e As EventArgs) Handles ExportPathButton.Click
        Try
            ' The export type chosen on the row decides which kind of browser opens: a file-system
            ' form, a folder browser gated by an auth check, a connect-or-clear toggle, or a plain
            ' folder dialog.
            Select Case JobRow.ExportType
                Case SharedConstants.ExportType.Csv,
                         SharedConstants.ExportType.Xml,
                         SharedConstants.ExportType.Xlsx,
                         SharedConstants.ExportType.MySql,
                         SharedConstants.ExportType.Oracle,
                         SharedConstants.ExportType.Geocode,
                         SharedConstants.ExportType.Sybase,
                         SharedConstants.ExportType.Report,
                         SharedConstants.ExportType.Photo
                    ' ExportPathButton.Tag holds the current file-system type, which is passed in
                    ' so the form opens on it.
                    Dim browseForm As New FileSystemForm(ExportPathTextBox.Text, ExportPathButton.Tag, SharedConstants.FileBrowseType.Save, "", "", JobRow.JobID)
                    If browseForm.ShowDialog = DialogResult.OK Then
                        ' The chosen file-system type is stored back in Tag and the button is
                        ' refreshed before the path text is set.
                        ExportPathButton.Tag = browseForm.FileSystemType
                        ConfigureExportPathButton()
                        ExportPathTextBox.Text = browseForm.SelectedPath
                        ExportPathTextBox.Select()
                    End If
                Case SharedConstants.ExportType.SharepointDocument
                    ' The folder browser opens only if the auth check returns True. Otherwise
                    ' nothing changes.
                    If FileSystemHelper.CheckFileSystemAuth(SharedConstants.FileSystemType.Sharepoint) Then
                        Dim sharepointFolderForm As New FolderBrowserForm(SharedConstants.FileSystemType.Sharepoint, SharedConstants.FileBrowseType.Save, "", "", JobID)
                        If sharepointFolderForm.ShowDialog = DialogResult.OK Then
                            ExportPathTextBox.Text = sharepointFolderForm.SelectedPath
                            ExportPathTextBox.Select()
                        End If
                    End If
                Case SharedConstants.ExportType.QuickBooksInvoice,
                        SharedConstants.ExportType.QuickBooksItem,
                        SharedConstants.ExportType.QuickBooksCustomer,
                        SharedConstants.ExportType.QuickBooksVendor,
                        SharedConstants.ExportType.QuickBooksSalesReceipt,
                        SharedConstants.ExportType.QuickBooksTimeEntry,
                        SharedConstants.ExportType.XeroAccountsReceivable,
                        SharedConstants.ExportType.XeroAccountsPayable,
                        SharedConstants.ExportType.XeroCustomer,
                        SharedConstants.ExportType.XeroItem,
                        SharedConstants.ExportType.Epicor

                    ' For this group the button works as a toggle. An empty path opens a
                    ' connection and fills in its Company value, and a non-empty path is cleared.
                    If ExportPathTextBox.Text = "" Then
                        Try
                            ' The wait cursor is restored on both the success path and the failure
                            ' path.
                            Cursor.Current = Cursors.WaitCursor

                            Dim qbConnection As QBConnection = ConnectionLocal.GetQBConnection(JobRow)
                            ExportPathTextBox.Text = qbConnection.Company

                            Cursor.Current = Cursors.Default
                        Catch exe As Exception
                            Cursor.Current = Cursors.Default
                            ' This compares the exception text to a fixed message,
                            ' case-insensitively because of Option Compare Text. A match logs a
                            ' resource message; any other failure logs the exception itself.
                            If exe.Message = "Could not start QuickBooks." Then
                                My.Application.LogToUi([Shared].My.Resources.General.ErrorQuickBooksStart, "QuickBooks", True, JobID, True)
                            Else
                                My.Application.LogToUi(exe, "QuickBooks", True, JobID)
                            End If
                        End Try
                    Else
                        ExportPathTextBox.Text = ""
                    End If

                    ' Runs after both branches of the toggle, so the button reflects whether a
                    ' path is now set.
                    ConfigureExportPathButton()
                Case Else
                    Dim browseDialog As New FolderBrowserDialogEx
                    browseDialog.ShowNewFolderButton = True
                    browseDialog.ShowBothFilesAndFolders = False

                    ' The dialog starts at the current path only when one is present.
                    If ExportPathTextBox.Text <> "" Then
                        browseDialog.SelectedPath = ExportPathTextBox.Text
                    End If

                    If browseDialog.ShowDialog = DialogResult.OK Then
                        ' The chosen folder is converted with ConvertFilePathToUnc before it is
                        ' stored.
                        ExportPathTextBox.Text = FileSystemHelper.ConvertFilePathToUnc(browseDialog.SelectedPath)
                        ExportPathTextBox.Select()
                    End If
            End Select
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub TemplateButton_Click(sender As Object, e As EventArgs) Handles TemplatePathButton.Click
        Try
            ' Works like the first export-path case but in Open mode, using TemplatePathButton.Tag
            ' as the current file-system type.
            Dim browseForm As New FileSystemForm(TemplatePathTextBox.Text, TemplatePathButton.Tag, SharedConstants.FileBrowseType.Open, "", "", JobRow.JobID)
            If browseForm.ShowDialog = DialogResult.OK Then
                ' Tag is updated and the button refreshed before the text changes, in the same
                ' order as the export path handler.
                TemplatePathButton.Tag = browseForm.FileSystemType
                ConfigureTemplatePathButton()
                TemplatePathTextBox.Text = browseForm.SelectedPath
                TemplatePathTextBox.Select()
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub SubmissionBrowseButton_Click(sender As Object, e As EventArgs) Handles SubmissionBrowseButton.Click
        Try
            Dim browseDialog As New FolderBrowserDialogEx
            browseDialog.ShowNewFolderButton = True
            browseDialog.ShowBothFilesAndFolders = False

            ' Same folder dialog flow as the Case Else branch of the export browse, but it writes
            ' to SubmissionExportTextBox.
            If SubmissionExportTextBox.Text <> "" Then
                browseDialog.SelectedPath = SubmissionExportTextBox.Text
            End If

            If browseDialog.ShowDialog = DialogResult.OK Then
                SubmissionExportTextBox.Text = FileSystemHelper.ConvertFilePathToUnc(browseDialog.SelectedPath)
                SubmissionExportTextBox.Select()
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub IncludeDateInFileNameCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeDateInFileNameCheckBox.CheckedChanged
        Try
            ConfigureFileOptions()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub IncludeTimeInFileNameCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeTimeInFileNameCheckBox.CheckedChanged
        Try
            ConfigureFileOptions()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub JobNameTextBox_TextChanged(sender As Object, e As EventArgs) Handles JobNameTextBox.TextChanged
        Try
            ' An empty name leaves just the resource title. Otherwise the name is appended after "
            ' | ".
            If JobNameTextBox.Text <> "" Then
                Text = [Shared].My.Resources.Job.Title & " | " & JobNameTextBox.Text
            Else
                Text = [Shared].My.Resources.Job.Title
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub DatabaseIntegratedAuthCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles DatabaseIntegratedAuthCheckBox.CheckedChanged
        Try
            ' The database settings button is available only when integrated authentication is
            ' off.
            JobDatabaseSettingsButton.Enabled = Not DatabaseIntegratedAuthCheckBox.Checked
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub JobDatabaseSettingsButton_Click(sender As Object, e As EventArgs) Handles JobDatabaseSettingsButton.Click
        Try
            OpenDatabaseSettings()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub IncludeColumnHeadersCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeColumnHeadersCheckBox.CheckedChanged
        Try
            ' Toggling headers can change both the column layout and the generated SQL, so both
            ' are rebuilt in that order.
            ConfigureColumns()
            ConfigureSqlStatement()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Validated fires when focus leaves the box after validation, so the SQL is regenerated once
    ''' per edit rather than on every keystroke.
    ''' </summary>
    Private Sub TableNameTextBox_Validated(sender As Object, e As EventArgs) Handles TableNameTextBox.Validated
        Try
            ConfigureSqlStatement()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub SQLStatementEditCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SQLStatementEditCheckBox.CheckedChanged
        Try
            ConfigureSqlStatement()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    '' Handle ctrl-a to select all text in multi-line textbox. Without this, ctrl-a goes up to the treeview control.
    Private Sub SQLStatementTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles SQLStatementTextBox.KeyDown
        ' In VB, = binds tighter than And, so this reads as e.Control And (e.KeyCode = Keys.A).
        If e.Control And e.KeyCode = Keys.A Then
            SQLStatementTextBox.SelectAll()
        End If
    End Sub

    '' Handle ctrl-a to select all text in multi-line textbox. Without this, ctrl-a goes up to the treeview control.
    Private Sub EditSqlStatementTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles EditSqlStatementTextBox.KeyDown
        If e.Control And e.KeyCode = Keys.A Then
            EditSqlStatementTextBox.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Differs from PreviewSqlButton_Click only in setting IsPreviewEditStatement to True and using
    ''' EditSqlStatementTextBox as the statement text.
    ''' </summary>
    Private Sub PreviewEditSqlButton_Click(sender As Object, e As EventArgs) Handles PreviewEditSqlButton.Click
        Try
            IsPreviewStatement = True
            IsPreviewEditStatement = True

            Dim requestPreviewTree As Boolean = True
            ' If preview data is already loaded, the statement is previewed against it directly
            ' and no request is sent.
            If PreviewDataTable IsNot Nothing AndAlso PreviewDataTable.Rows.Count > 0 Then
                requestPreviewTree = False
                PreviewStatement(PreviewDataTable, EditSqlStatementTextBox.Text)
            End If

            If requestPreviewTree Then
                treeResults.Focus()
                TreeProgressBar.Visible = True

                ' The temporary date range comes from the begin and end pickers, converted to UTC,
                ' and is set before EndEdit and the copy so the sent row includes it.
                JobRow.TempBeginDate = BeginDateTimePicker.Value.ToUniversalTime
                JobRow.TempEndDate = EndDateTimePicker.Value.ToUniversalTime
                EndEdit()

                ' We need to synchronize data
                ConfigureSqlStatement()

                Dim dt As New JobDataSet.JobDataTable
                JobDataSet.Job.CopyToDataTable(dt, LoadOption.OverwriteChanges)

                ' A preview request sends the schema, image, error and form data sets along with
                ' the job row, unlike the field-tree request.
                Dim msg As New JobMessage(SharedConstants.JobCommandType.Preview,
                                          SharedConstants.JobSourceType.Ui,
                                          dt(0),
                                          SchemaDataSet,
                                          ImageDataSet,
                                          ErrorDataSet,
                                          Nothing,
                                          FormDataSet,
                                          Nothing,
                                          Nothing,
                                          Nothing,
                                          Nothing,
                                          Nothing,
                                          Nothing,
                                          Nothing,
                                          NetworkfleetDataSet,
                                          FleetmaticsDataSet)
                MsgSender.SendMessage(msg)
                ClickFeedback()
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub PreviewSqlButton_Click(sender As Object, e As EventArgs) Handles PreviewSqlButton.Click
        Try
            ' These two flags record which statement the preview came from, here the main SQL
            ' statement rather than the edit statement.
            IsPreviewStatement = True
            IsPreviewEditStatement = False

            Dim requestPreviewTree As Boolean = True
            ' Same reuse check as the edit preview: existing preview rows are used in place of a
            ' new request.
            If PreviewDataTable IsNot Nothing AndAlso PreviewDataTable.Rows.Count > 0 Then
                requestPreviewTree = False
                PreviewStatement(PreviewDataTable, SQLStatementTextBox.Text)
            End If

            If requestPreviewTree Then
                treeResults.Focus()
                TreeProgressBar.Visible = True

                JobRow.TempBeginDate = BeginDateTimePicker.Value.ToUniversalTime
                JobRow.TempEndDate = EndDateTimePicker.Value.ToUniversalTime
                EndEdit()

                ' We need to synchronize data
                ConfigureSqlStatement()

                Dim dt As New JobDataSet.JobDataTable
                JobDataSet.Job.CopyToDataTable(dt, LoadOption.OverwriteChanges)

                Dim msg As New JobMessage(SharedConstants.JobCommandType.Preview,
                                          SharedConstants.JobSourceType.Ui,
                                          dt(0),
                                          SchemaDataSet,
                                          ImageDataSet,
                                          ErrorDataSet,
                                          Nothing,
                                          FormDataSet,
                                          Nothing,
                                          Nothing,
                                          Nothing,
                                          Nothing,
                                          Nothing,
                                          Nothing,
                                          Nothing,
                                          NetworkfleetDataSet,
                                          FleetmaticsDataSet)
                MsgSender.SendMessage(msg)
                ClickFeedback()
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub UseUnreadDataCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles UseUnreadDataCheckBox.CheckedChanged
        Try
            ' All six controls are enabled exactly when the unread-data option is off.
            StartAtDateTimePicker.Enabled = Not UseUnreadDataCheckBox.Checked
            GetEditedSubmissionsCheckBox.Enabled = Not UseUnreadDataCheckBox.Checked
            GetDeletedSubmissionsCheckBox.Enabled = Not UseUnreadDataCheckBox.Checked
            SyncEditsCheckBox.Enabled = Not UseUnreadDataCheckBox.Checked
            SyncDeletesCheckBox.Enabled = Not UseUnreadDataCheckBox.Checked
            EditSqlStatementTextBox.Enabled = Not UseUnreadDataCheckBox.Checked
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub GetEditedSubmissionsCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles GetEditedSubmissionsCheckBox.CheckedChanged
        Try
            ' Changing this box affects both the edit statement and the sync options, and it
            ' updates them in that order.
            ConfigureEditSqlStatement()
            ConfigureSyncOptions()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub GetDeletedSubmissionsCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles GetDeletedSubmissionsCheckBox.CheckedChanged
        Try
            ConfigureSyncOptions()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub ExportOnceCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ExportOnceCheckBox.CheckedChanged
        Try
            ' Only the edit statement depends on this option.
            ConfigureEditSqlStatement()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub ClearDownloadListButton_Click(sender As Object, e As EventArgs) Handles ClearDownloadListButton.Click
        Try
            ' Nothing is changed unless the user answers Yes.
            If MessageBox.Show([Shared].My.Resources.Job.ClearSubmissionKey, [Shared].My.Resources.Job.Title, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Dim submissionKeyDataSet As New SubmissionKeyDataSet
                ' Saving a new, empty SubmissionKeyDataSet overwrites the stored key list for this
                ' job, and the job's submission cache is then cleared as well.
                FileHelper.SaveSubmissionKeyDataSet(JobRow.JobID, submissionKeyDataSet)
                FileHelper.ClearSubmissionCache(JobRow.JobID)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub ParametersListBox_MouseDown(sender As Object, e As MouseEventArgs) Handles ParametersListBox.MouseDown
        Try
            ' An empty list has nothing to drag.
            If ParametersListBox.Items.Count = 0 Then
                Exit Sub
            End If

            ' IndexFromPoint returns -1 when the pointer is not over an item, so clicks on empty
            ' space start no drag.
            Dim index As Integer = ParametersListBox.IndexFromPoint(e.X, e.Y)
            If index > -1 Then
                Dim itemText As String = ParametersListBox.Items.Item(index).ToString
                ' The item's text is the drag payload, offered as a copy.
                DoDragDrop(itemText, DragDropEffects.Copy)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "ParameterListBox", False, JobRow.JobID)
        End Try
    End Sub

    Private Sub TemplatePathTextBox_DragEnter(sender As Object, e As DragEventArgs) Handles TemplatePathTextBox.DragEnter
        ' Every drag is accepted as a copy, whatever its data type.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub TemplatePathTextBox_DragOver(sender As Object, e As DragEventArgs) Handles TemplatePathTextBox.DragOver
        Try
            ' The caret follows the pointer during the drag, and SelectionLength 0 keeps any text
            ' from being selected, so the drop inserts instead of replacing.
            TemplatePathTextBox.SelectionStart = GetCaretIndexFromPoint(TemplatePathTextBox, e.X, e.Y)
            TemplatePathTextBox.SelectionLength = 0
            TemplatePathTextBox.Focus()
        Catch ex As Exception
            My.Application.LogToUi(ex, "DragOver", False, JobRow.JobID)
        End Try
    End Sub

    Private Sub TemplatePathTextBox_DragDrop(sender As Object, e As DragEventArgs) Handles TemplatePathTextBox.DragDrop
        Try
            TemplatePathTextBox.SelectionLength = 0
            ' The dropped string is inserted at the caret. For example, text "out\" with the caret
            ' at 4 and a dropped "[X]" becomes "out\[X]".
            TemplatePathTextBox.SelectedText = e.Data.GetData(GetType(System.String))
        Catch ex As Exception
            My.Application.LogToUi(ex, "DragDrop", False, JobRow.JobID)
        End Try
    End Sub

    Private Sub ExportPathTextBox_DragEnter(sender As Object, e As DragEventArgs) Handles ExportPathTextBox.DragEnter
        ' Same accept-any-data-as-copy behavior as the template path box.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub ExportPathTextBox_DragOver(sender As Object, e As DragEventArgs) Handles ExportPathTextBox.DragOver
        Try
            ' Moves the caret to the point under the pointer during the drag, as on the template
            ' path box.
            ExportPathTextBox.SelectionStart = GetCaretIndexFromPoint(ExportPathTextBox, e.X, e.Y)
            ExportPathTextBox.SelectionLength = 0
            ExportPathTextBox.Focus()
        Catch ex As Exception
            My.Application.LogToUi(ex, "DragOver", False, JobID)
        End Try
    End Sub

#End Region

End Class
