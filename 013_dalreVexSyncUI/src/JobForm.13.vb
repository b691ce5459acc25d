' Option Compare Text makes every = string comparison in this file case-insensitive, including the
' schedule day matching. The code fills the schedule day boxes from the job row and drives the
' Submissions and Error tabs: choosing a month, loading the submission list, toggling row
' selection, and sending archive, resend, preview and download commands. Each command copies the
' job table into a new JobDataTable, sets fields on row 0 of the copy, wraps it in a
' Utilities.JobMessage with a command type, and hands it to MsgSender. Actions that work on
' selected rows first call EndEdit and then check that some row is flagged. SubmissionSelectAll
' and ErrorSelectAll hold the state the next toggle will write, and bulk actions reset them to
' True.
Option Compare Text

Imports System.Data.SqlClient
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.[Shared]

Partial Public Class JobForm
    Inherits BaseForm

    ''' <summary>
    ''' Runs only when IsActive. ScheduleDays is split on commas, and each token is compared with
    ''' the CStr form of each DaysOfTheWeek member. Tokens are not trimmed, so a token with a
    ''' leading space matches no day. Unmatched tokens are ignored. Boxes are only ever set to
    ''' checked here and are never cleared, so this relies on them starting unchecked.
    ''' </summary>
    Private Sub BindSchedule()
        If IsActive Then
            ' Disabling the group does not stop the loop below, so the stored days still show,
            ' read-only, when scheduling is off.
            If Not JobRow.Schedule Then ScheduleGroupBox.Enabled = False
            Dim Days As String() = JobRow.ScheduleDays.Split(CChar(","))
            For i = 0 To Days.Count - 1
                Dim day = Days(i)
                If day = CStr(SharedConstants.DaysOfTheWeek.Sunday) Then
                    SundayCheckBox.Checked = True
                ElseIf day = CStr(SharedConstants.DaysOfTheWeek.Monday) Then
                    MondayCheckBox.Checked = True
                ElseIf day = CStr(SharedConstants.DaysOfTheWeek.Tuesday) Then
                    TuesdayCheckBox.Checked = True
                ElseIf day = CStr(SharedConstants.DaysOfTheWeek.Wednesday) Then
                    WednesdayCheckBox.Checked = True
                ElseIf day = CStr(SharedConstants.DaysOfTheWeek.Thursday) Then
                    ThursdayCheckBox.Checked = True
                ElseIf day = CStr(SharedConstants.DaysOfTheWeek.Friday) Then
                    FridayCheckBox.Checked = True
                ElseIf day = CStr(SharedConstants.DaysOfTheWeek.Saturday) Then
                    SaturdayCheckBox.Checked = True
                End If
            Next
        End If
    End Sub

#Region "Submissions"
#Region "Properties"
#End Region

    ''' <summary>
    ''' CurrentSubmissionsDate remembers the last month shown, so a jump between December and
    ''' January inside the same year can be read as crossing a year. Example: with
    ''' CurrentSubmissionsDate in Dec 2023, a picker move to Jan 2023 becomes Jan 2024. With
    ''' CurrentSubmissionsDate in Jan 2024, a move to Dec 2024 becomes Dec 2023.
    ''' </summary>
    Private Sub SubmissionsDateTimePicker_ValueChanged(sender As Object, e As EventArgs) Handles SubmissionsDateTimePicker.ValueChanged
        'Prevent crossing years
        Try
            Dim bReset = False
            If CurrentSubmissionsDate.Month <> SubmissionsDateTimePicker.Value.Month Then
                If SubmissionsDateTimePicker.Value.Month = 1 Then
                    If CurrentSubmissionsDate.Month = 12 Then
                        'reset Dec to Jan
                        CurrentSubmissionsDate = SubmissionsDateTimePicker.Value.AddYears(1)
                        bReset = True
                    End If
                ElseIf SubmissionsDateTimePicker.Value.Month = 12 Then
                    'reset Jan to Dec
                    If CurrentSubmissionsDate.Month = 1 Then
                        CurrentSubmissionsDate = SubmissionsDateTimePicker.Value.AddYears(-1)
                        bReset = True
                    End If
                End If
            End If
            ' Assigning Value raises this handler again. On that pass the months already match, so
            ' it takes the Else branch and stores the value.
            If bReset Then 'the map control does not see date changed, so do it manually here to reset the picker
                SubmissionsDateTimePicker.Value = CurrentSubmissionsDate
            Else
                CurrentSubmissionsDate = SubmissionsDateTimePicker.Value
            End If
            ' The auto refresh loads with Rebuild False. Only the refresh button asks for a
            ' rebuild.
            If My.Settings.SubmissionsAutoRefresh Then LoadSubmissionListDataSet(False)
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the list with Rebuild True for the picker's current value, keeping the wait cursor
    ''' until the load returns.
    ''' </summary>
    Private Sub SubmissionListRefreshToolStripButton_Click(sender As Object, e As EventArgs) Handles SubmissionListRefreshToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            LoadSubmissionListDataSet(True)
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub SubmissionsAutoRefreshToolStripButton_Click(sender As Object, e As EventArgs) Handles SubmissionsAutoRefreshToolStripButton.Click
        Try
            ' The button's checked state is written straight into user settings, so the picker
            ' handler reads it on every later month change.
            My.Settings.SubmissionsAutoRefresh = SubmissionsAutoRefreshToolStripButton.Checked
            If SubmissionsAutoRefreshToolStripButton.Checked Then
                LoadSubmissionListDataSet(False)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub SelectAllToolStripButton_Click(sender As Object, e As EventArgs) Handles SelectAllToolStripButton.Click
        SubmissionToggleSelectAll()
    End Sub

    ''' <summary>
    ''' Archives the whole month shown in the picker. Example: a picker value of 15 Mar 2024 gives
    ''' TempBeginDate 2024-03-01 00:00:00 UTC and TempEndDate 2024-03-31 23:59:59. The range is
    ''' built from the year and month only, so the day and time of the picker value play no part.
    ''' </summary>
    Private Sub SubmissionsDownloadAllToolStripButton_Click(sender As Object, e As EventArgs) Handles SubmissionsDownloadAllToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            LogHelper.Log("DownloadAll", "SubmissionJob", JobID, TraceEventType.Information)

            SubmissionsProgressBar.Visible = True
            Dim SelectedMonth As Date = SubmissionsDateTimePicker.Value
            Dim DateOnOrAfter = New Date(SelectedMonth.Year, SelectedMonth.Month, 1, 0, 0, 0, DateTimeKind.Utc)
            Dim ArchiveJobDataTable As New JobDataSet.JobDataTable()
            ' Working on a copy keeps ArchiveSubmissions and the temporary dates out of the form's
            ' bound JobDataSet. Index 0 assumes the job table holds at least one row.
            JobDataSet.Job.CopyToDataTable(ArchiveJobDataTable, LoadOption.OverwriteChanges)
            ArchiveJobDataTable(0).ArchiveSubmissions = True
            ArchiveJobDataTable(0).TempBeginDate = DateOnOrAfter
            ArchiveJobDataTable(0).TempEndDate = DateOnOrAfter.AddMonths(1).AddSeconds(-1)
            Dim msg As Utilities.JobMessage = New Utilities.JobMessage(SharedConstants.JobCommandType.ArchiveAll, SharedConstants.JobSourceType.ServiceJobForm, ArchiveJobDataTable(0), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            MsgSender.SendMessage(msg)
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Uses the same month range as the download-all handler, but sends ArchiveSelected and
    ''' includes SubmissionListDataSet, so the receiver gets the SelectColumn flags of the rows.
    ''' </summary>
    Private Sub SubmissionsDownloadSelectedToolStripButton_Click(sender As Object, e As EventArgs) Handles SubmissionsDownloadSelectedToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            EndEdit()
            If SubmissionCheckIsSelected() Then
                LogHelper.Log("DownloadSelected", "SubmissionJob", JobID, TraceEventType.Information)
                SubmissionsProgressBar.Visible = True
                ' Stops RecBindingSource from sending list-change notifications to the grid while
                ' the command is under way.
                RecBindingSource.RaiseListChangedEvents = False

                Dim ArchiveJobDataTable As New JobDataSet.JobDataTable()
                JobDataSet.Job.CopyToDataTable(ArchiveJobDataTable, LoadOption.OverwriteChanges)
                Dim SelectedMonth As Date = SubmissionsDateTimePicker.Value
                Dim DateOnOrAfter = New Date(SelectedMonth.Year, SelectedMonth.Month, 1, 0, 0, 0, DateTimeKind.Utc)
                ArchiveJobDataTable(0).ArchiveSubmissions = True
                ArchiveJobDataTable(0).TempBeginDate = DateOnOrAfter
                ArchiveJobDataTable(0).TempEndDate = DateOnOrAfter.AddMonths(1).AddSeconds(-1)
                Dim msg As Utilities.JobMessage = New Utilities.JobMessage(SharedConstants.JobCommandType.ArchiveSelected, SharedConstants.JobSourceType.ServiceJobForm, ArchiveJobDataTable(0), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, SubmissionListDataSet, Nothing, Nothing)
                MsgSender.SendMessage(msg)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sends no date range. Instead it passes the schema, image, submission list, Networkfleet and
    ''' Fleetmatics datasets along with the copied job row.
    ''' </summary>
    Private Sub SubmissionsResendSelectedToolStripButton_Click(sender As Object, e As EventArgs) Handles SubmissionsResendSelectedToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            EndEdit()
            If SubmissionCheckIsSelected() Then
                LogHelper.Log("ResendSelected", "SubmissionJob", JobID, TraceEventType.Information)
                SubmissionsProgressBar.Visible = True
                RecBindingSource.RaiseListChangedEvents = False
                Dim ResendJobDataTable As New JobDataSet.JobDataTable()
                JobDataSet.Job.CopyToDataTable(ResendJobDataTable, LoadOption.OverwriteChanges)
                Dim msg As Utilities.JobMessage = New Utilities.JobMessage(SharedConstants.JobCommandType.ResendSelected, SharedConstants.JobSourceType.ServiceJobForm, CType(ResendJobDataTable(0), JobDataSet.JobRow), SchemaDataSet, ImageDataSet, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, SubmissionListDataSet, NetworkfleetDataSet, FleetmaticsDataSet)
                MsgSender.SendMessage(msg)
                ' After the send, the toggle flag is reset to True and the button text to
                ' SelectAll, so the next toggle checks every row.
                SubmissionSelectAll = True 'always start resending with deselect all
                SelectAllToolStripButton.Text = [Shared].My.Resources.Job.SelectAll
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deletes only after a Yes in the confirmation. The wait cursor is set after the dialog, so it
    ''' never shows while the dialog is waiting.
    ''' </summary>
    Private Sub SubmissionsDeleteSelectedToolStripButton_Click(sender As Object, e As EventArgs) Handles SubmissionsDeleteSelectedToolStripButton.Click
        Try
            EndEdit()
            If SubmissionCheckIsSelected() Then
                If MessageBox.Show([Shared].My.Resources.Job.DeleteSubmissions, [Shared].My.Resources.Job.Title, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    LogHelper.Log("DeleteSelected", "SubmissionJob", JobID, TraceEventType.Information)
                    SubmissionsDataGridView.EndEdit()
                    ' The manager is scoped to this job, its user name and the picker's value, and
                    ' the Using block disposes it straight after the delete.
                    Using SubmissionListManager As New SubmissionListManager(JobID, JobRow.UserName, SubmissionsDateTimePicker.Value)
                        SubmissionListManager.DeleteAllSubmissionHistory(SubmissionListDataSet, True)
                    End Using
                    ' Reloads without a rebuild so the grid drops the deleted rows.
                    LoadSubmissionListDataSet(False)
                    SubmissionSelectAll = True 'always start with deselect all
                    SelectAllToolStripButton.Text = [Shared].My.Resources.Job.SelectAll
                End If
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' ConfigureSqlStatement runs before the job table is copied, and IsPreviewStatement is cleared
    ''' before the Preview message is built and sent.
    ''' </summary>
    Private Sub SubmissionsPreviewSelectedToolStripButton_Click(sender As Object, e As EventArgs) Handles SubmissionsPreviewSelectedToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            EndEdit()
            If SubmissionCheckIsSelected() Then
                LogHelper.Log("PreviewSelected", "SubmissionJob", JobID, TraceEventType.Information)
                SubmissionsProgressBar.Visible = True
                RecBindingSource.RaiseListChangedEvents = False
                'construct sql statement with selected formids
                ConfigureSqlStatement()
                Dim PreviewJobDataTable As New JobDataSet.JobDataTable()
                JobDataSet.Job.CopyToDataTable(PreviewJobDataTable, LoadOption.OverwriteChanges)
                IsPreviewStatement = False
                Dim msg As Utilities.JobMessage = New Utilities.JobMessage(SharedConstants.JobCommandType.Preview, SharedConstants.JobSourceType.ServiceJobForm, CType(PreviewJobDataTable(0), JobDataSet.JobRow), SchemaDataSet, ImageDataSet, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, SubmissionListDataSet, NetworkfleetDataSet, FleetmaticsDataSet)
                MsgSender.SendMessage(msg)
                SubmissionSelectAll = True 'always start with deselect all
                SelectAllToolStripButton.Text = [Shared].My.Resources.Job.SelectAll
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Follows the same confirm-then-act pattern as delete, but calls ClearSubmissionHistory with
    ''' the job id and does not reload the submission list afterwards.
    ''' </summary>
    Private Sub ClearHistoryToolStripButton_Click(sender As Object, e As EventArgs) Handles ClearHistoryToolStripButton.Click
        Try
            EndEdit()
            If SubmissionCheckIsSelected() Then
                If MessageBox.Show([Shared].My.Resources.Job.DeleteSubmissionsHistory, [Shared].My.Resources.Job.Title, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Cursor.Current = Cursors.WaitCursor
                    LogHelper.Log("ClearHistory", "SubmissionJob", JobID, TraceEventType.Information)
                    SubmissionsDataGridView.EndEdit()
                    Using SubmissionListManager As New SubmissionListManager(JobID, JobRow.UserName, SubmissionsDateTimePicker.Value)
                        SubmissionListManager.ClearSubmissionHistory(SubmissionListDataSet, JobID)
                    End Using
                    SubmissionSelectAll = True 'always start with deselecting all
                    SelectAllToolStripButton.Text = [Shared].My.Resources.Job.SelectAll
                End If
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' A RowIndex of -1 is the header row and is skipped. Only clicks in the column at
    ''' inSubmissionRecordIdColumn act. The grid row is mapped through its DataRowView to the typed
    ''' RecRow, and the record's Id is opened in a modeless SubmissionViewForm.
    ''' </summary>
    Private Sub SubmissionsDataGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles SubmissionsDataGridView.CellContentClick
        Try
            If e.RowIndex >= 0 AndAlso e.ColumnIndex = inSubmissionRecordIdColumn Then
                Dim SelectedDataRow As Model.SubmissionListDataSet.RecRow = DirectCast(DirectCast(SubmissionsDataGridView.Rows(e.RowIndex).DataBoundItem, System.Data.DataRowView).Row, Model.SubmissionListDataSet.RecRow)
                If SelectedDataRow IsNot Nothing Then
                    'preview the single record
                    Try
                        ' The detail-line flag is True only when the DetailProcessTypeComboBox
                        ' value equals DetailProcessType.Simple.
                        Dim IsDetailLine As Boolean = (DetailProcessTypeComboBox.SelectedValue = SharedConstants.DetailProcessType.Simple)
                        Dim previewForm = New SubmissionViewForm(JobRow, SelectedDataRow.Id, False, False, True, IsDetailLine, False)
                        previewForm.Show()
                    Catch ex As Exception
                        My.Application.LogToUi(ex, "Load Submission", False, JobRow.JobID)
                    End Try
                End If
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Only the create and receive columns change. ToLocalTime treats a value of Unspecified kind
    ''' as UTC, so the stored times show in the machine's zone. A DBNull cell fails the cast, and
    ''' the failure is logged for that cell.
    ''' </summary>
    Private Sub SubmissionsDataGridView_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles SubmissionsDataGridView.CellFormatting
        Try
            If e.ColumnIndex = inSubmissionCreateColumn Or e.ColumnIndex = inSubmissionReceiveColumn Then
                e.Value = CType(e.Value, Date).ToLocalTime
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Handling DataError keeps the grid's default error dialog from appearing. The column and row
    ''' indexes go into an ApplicationException that wraps the original exception, which is logged
    ''' and not shown to the user.
    ''' </summary>
    Private Sub SubmissionsDataGridView_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles SubmissionsDataGridView.DataError
        LogHelper.Log(New ApplicationException("Data Error in SubmissionsDataGridView column:" & e.ColumnIndex & " row:" & e.RowIndex, e.Exception), "DataError", JobRow.JobID)
    End Sub

    ''' <summary>
    ''' Failures here go to LogHelper only, not LogToUi, so a failed load leaves the grid as it was
    ''' without telling the user.
    ''' </summary>
    Private Sub LoadSubmissionListDataSet(Rebuild As Boolean)
        Try
            FileHelper.LoadSubmissionListDataSet(JobRow.JobID, SubmissionListDataSet, JobRow.UserName, SubmissionsDateTimePicker.Value, Rebuild)
        Catch ex As Exception
            LogHelper.Log(ex, "LoadSubmissionListData", JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True at the first row whose SelectColumn is True. If no row is flagged, including
    ''' when the list is empty, it shows the PleaseSelectOne warning and returns False, and callers
    ''' then do nothing.
    ''' </summary>
    Private Function SubmissionCheckIsSelected() As Boolean
        For Each rowpath As Model.SubmissionListDataSet.RecRow In SubmissionListDataSet.Rec.Rows
            If CBool(rowpath("SelectColumn")) = True Then
                Return True
            End If
        Next
        MessageBox.Show([Shared].My.Resources.Job.PleaseSelectOne, [Shared].My.Resources.Job.Warning, MessageBoxButtons.OK)
        Return False
    End Function

    ''' <summary>
    ''' Every row gets the current flag value, then the flag is inverted, so the button text names
    ''' what the next click will do. Example: with the flag True, all rows are checked, the flag
    ''' becomes False, and the button shows SelectAllOff.
    ''' </summary>
    Private Sub SubmissionToggleSelectAll()
        For Each rowpath As Model.SubmissionListDataSet.RecRow In SubmissionListDataSet.Rec.Rows
            rowpath.Item("SelectColumn") = SubmissionSelectAll
        Next
        SubmissionSelectAll = Not SubmissionSelectAll
        If SubmissionSelectAll Then
            SelectAllToolStripButton.Text = [Shared].My.Resources.Job.SelectAll
        Else
            SelectAllToolStripButton.Text = [Shared].My.Resources.Job.SelectAllOff
        End If
    End Sub
#End Region

#Region "Error"
    ''' <summary>
    ''' Column indexes are fixed. Column 2 shows the row's ErrorText through LogToUi, and column 1
    ''' opens the failed submission from its DataPath, passing the row's IsEdit flag. Header clicks,
    ''' which have RowIndex -1, are ignored.
    ''' </summary>
    Private Sub ErrorDataGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles ErrorDataGridView.CellContentClick
        Try
            If e.RowIndex >= 0 Then
                'error hyperlink clicked
                If e.ColumnIndex = 2 Then
                    ' The grid row is mapped through its DataRowView to the typed ErrorTableRow
                    ' before ErrorText is read.
                    Dim PathErrorDataRow As Model.ErrorDataSet.ErrorTableRow = DirectCast(DirectCast(ErrorDataGridView.Rows(e.RowIndex).DataBoundItem, System.Data.DataRowView).Row, Model.ErrorDataSet.ErrorTableRow)
                    If PathErrorDataRow IsNot Nothing Then
                        Dim ErrorMessage As String = PathErrorDataRow.ErrorText
                        My.Application.LogToUi(ErrorMessage, "Export Error", True, JobRow.JobID, True)
                    End If
                ElseIf e.ColumnIndex = 1 Then
                    'DataPath hyperlink clicked
                    Dim SelectedDataRow As Model.ErrorDataSet.ErrorTableRow = DirectCast(DirectCast(ErrorDataGridView.Rows(e.RowIndex).DataBoundItem, System.Data.DataRowView).Row, Model.ErrorDataSet.ErrorTableRow)
                    If SelectedDataRow IsNot Nothing Then
                        'preview the single record
                        Try
                            Dim IsDetailLine As Boolean = (DetailProcessTypeComboBox.SelectedValue = SharedConstants.DetailProcessType.Simple)
                            Dim previewForm = New SubmissionViewForm(JobRow, SelectedDataRow.DataPath, True, SelectedDataRow.IsEdit, False, IsDetailLine, False)
                            previewForm.Show()
                        Catch ex As Exception
                            My.Application.LogToUi(ex, "Load Error Submission", False, JobRow.JobID)
                        End Try
                    End If
                End If
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub ErrorSelectAllToolStripButton_Click(sender As Object, e As EventArgs) Handles ErrorSelectAllToolStripButton.Click
        ErrorToggleSelectAll()
    End Sub

    ''' <summary>
    ''' Sends DownloadSelected with a copy of the job row and ErrorDataSet. It checks the error
    ''' selection, not the submission selection.
    ''' </summary>
    Private Sub DownloadSelectedToolStripButton_Click(sender As Object, e As EventArgs) Handles DownloadSelectedToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            EndEdit()
            If ErrorCheckIsSelected() Then
                LogHelper.Log("DownloadSelected", "Submission Error", JobID, TraceEventType.Information)
                ErrorsProgressBar.Visible = True
                Dim ErrorDataJob As New JobDataSet.JobDataTable()
                JobDataSet.Job.CopyToDataTable(ErrorDataJob, LoadOption.OverwriteChanges)
                ' Stops ErrorBindingSource from sending list-change notifications to the error
                ' grid while the command is under way.
                ErrorBindingSource.RaiseListChangedEvents = False
                Dim msg As Utilities.JobMessage = New Utilities.JobMessage(SharedConstants.JobCommandType.DownloadSelected, SharedConstants.JobSourceType.ServiceJobForm, CType(ErrorDataJob.Rows(0), JobDataSet.JobRow), Nothing, Nothing, ErrorDataSet, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                MsgSender.SendMessage(msg)
                ' After the send, the error toggle is reset so the next click selects every row.
                ErrorSelectAll = True 'default to deselect all
                ErrorSelectAllToolStripButton.Text = [Shared].My.Resources.Job.SelectAll
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

#End Region

End Class
