' Handles the job window's run, close, tab, help and save actions and applies replies from the job
' service to the form's data sets and controls. Run and save commit pending edits with EndEdit,
' copy the job table into a new table and send it with the schema, image, error, form and fleet
' data sets as a JobMessage through MsgSender. Replies reach ProcessMessage through MsgReceiver as
' UITimer drains its waiting messages, and only messages whose job id matches this form's JobID
' are applied. IsActive gates tab-change work and status-label updates, and FormClosing clears it
' before teardown. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports System.IO
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.Extensions
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel
Imports Microsoft.Win32.TaskScheduler

Partial Public Class JobForm
    Inherits BaseForm

    ''' <summary>
    ''' Moving focus to the tab control takes it away from the control being edited, so that
    ''' control's value can be written back before EndEdit commits the bindings.
    ''' </summary>
    Private Sub RunJobToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles RunJobToolStripButton.Click
        Try
            LogHelper.Log("RunJob", "SubmissionJob", JobID, TraceEventType.Information)
            MainTabControl.Focus()
            ConfigureSqlStatement()

            'VSTS 969 validate schedule and don't send message if there is a problem
            If (Not ValidateJob()) Then
                ' An invalid job leaves the form untouched: no progress bar is shown and no
                ' message is sent.
                Return
            End If
            ' The tree progress bar stays visible until ProcessMessage receives a job message or
            ' an error message for this job.
            TreeProgressBar.Visible = True
            ' EndEdit also calls AcceptChanges, so the rows copied below are in the Unchanged
            ' state.
            EndEdit()
            Dim NewJobDataTable As JobDataSet.JobDataTable

            'Also check to see if the security is set for any file system type being used. The reason we do this here is that the jobs are first loaded by Windows, and then the permissions for that process are discovered - so if you're the administratore, it will create the folders and so on. When we just saved the job, we have different permissions for our user, and we have to reset them before we do the run..
            Select Case ExportTypeComboBox.SelectedValue
                ' Only these export types write files, so only they check access for both the
                ' output file system and the attachment file system; any other export type skips
                ' both checks.
                Case Is = SharedConstants.ExportType.Text, SharedConstants.ExportType.Html, SharedConstants.ExportType.Excel, SharedConstants.ExportType.Report,
                SharedConstants.ExportType.Barcodes, SharedConstants.ExportType.PdfForm, SharedConstants.ExportType.Multi, SharedConstants.ExportType.Network_Fleet, SharedConstants.ExportType.SupportingData
                    FileSystemHelper.CheckFileSystemAuth(JobRow.FileSystemType)
                    FileSystemHelper.CheckFileSystemAuth(JobRow.AttachmentFileSystemType)
            End Select

            ' The message gets its own new table filled by CopyToDataTable instead of the table
            ' bound to the form.
            NewJobDataTable = New JobDataSet.JobDataTable
            JobDataSet.Job.CopyToDataTable(NewJobDataTable, LoadOption.OverwriteChanges)
            ' If the job table has no rows, Rows(0) throws and the Catch below logs the error, so
            ' nothing is sent. The Nothing arguments are slots this command does not use, and the
            ' argument order matches the Save message in SaveData.
            Dim Message As New JobMessage(SharedConstants.JobCommandType.Run, SharedConstants.JobSourceType.Ui, NewJobDataTable.Rows(0), SchemaDataSet, ImageDataSet, ErrorDataSet, Nothing, FormDataSet, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, NetworkfleetDataSet, FleetmaticsDataSet)
            MsgSender.SendMessage(Message)
            ' Shows a brief wait cursor as a sign that the click was taken.
            ClickFeedback()
            If My.Settings.DemoModeNotify Then
                Dim n As New JobDemoNotifyForm
                n.Show()
            End If
        Catch ex As Exception
            ' Errors are shown through the application's UI log under this job's id and are not
            ' rethrown, so the click handler always returns normally.
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' The close can be cancelled only from the save prompt here. Cancel restores IsActive so that
    ''' tab-change handling starts working again.
    ''' </summary>
    Private Sub JobForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            ' Cleared first so that tab-change handling and BindLastDates do nothing while the
            ' form is closing.
            Me.IsActive = False
            If Not DataSaved Then    'if SaveData has been clicked, no need to ask
                ' Committing grid and binding edits first means values still held in controls are
                ' included in the change checks below.
                EndEdit()
                If FileHelper.HasChanges(JobDataSet, JobRow.JobID) _
                    Or FileHelper.HasChanges(SchemaDataSet, JobRow.JobID) _
                    Or FileHelper.HasChanges(FormDataSet, JobRow.JobID) _
                    Or FileHelper.HasChanges(ImageDataSet, JobRow.JobID) Then

                    ' Yes sends a Save message and lets the form close, No closes and discards the
                    ' changes, and Cancel keeps the form open.
                    Select Case MessageBox.Show(My.Resources.Job.Save, My.Resources.Job.Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        Case Is = Windows.Forms.DialogResult.No
                            'do nothing, window will close, change will be lost
                        Case Is = Windows.Forms.DialogResult.Yes
                            Me.SaveData()
                        Case Is = Windows.Forms.DialogResult.Cancel
                            Me.IsActive = True      'otherwise, the SelectedIndexChanged event won't run anymore
                            e.Cancel = True
                    End Select
                End If
            End If
            ' Other job forms for the same job id are closed only when this close goes ahead. That
            ' covers the Yes path, the No path and the path where nothing changed.
            If Not e.Cancel Then
                My.Application.CloseJobForms(JobRow.JobID)
            End If

        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub JobForm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disconnecting the receiver stops further messages from being delivered to a form that
        ' has already closed.
        MsgReceiver.Disconnect()
        IntervalNumericUpDown.Dispose()
    End Sub

    Private Sub UITimer_Tick(sender As Object, e As System.EventArgs) Handles UITimer.Tick
        Try
            ' Waiting messages are handed out inside this tick. Each one reaches ProcessMessage
            ' through the MessageReceived event, and any failure is logged without stopping the
            ' timer.
            MsgReceiver.DeliverWaitingMessages()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles MainTabControl.SelectedIndexChanged
        Try
            If Me.IsActive Then
                ' CurrentSelectedTab still holds the tab being left, so the schedule is validated
                ' when the user moves away from the schedule tab, not when they move onto it. For
                ' example, going from Schedule to Format runs ValidateSchedule, then
                ' RequestPreviewTree, then ConfigureAttachmentBrowseButton.
                If CurrentSelectedTab = inScheduleTab Then
                    ValidateSchedule()
                End If
                Select Case MainTabControl.SelectedIndex
                    Case inSettingsTab
                        ConfigureSqlStatement()
                    Case inFormatTab
                        RequestPreviewTree()
                        ConfigureAttachmentBrowseButton()
                    Case inSubmissionsTab
                        ' The submission list loads automatically only while it is empty. Later
                        ' visits keep the rows already loaded until something else reloads them.
                        If My.Settings.SubmissionsAutoRefresh AndAlso SubmissionListDataSet.Rec.Rows.Count = 0 Then
                            LoadSubmissionListDataSet(False)
                        End If
                    Case inLogTab
                        ' The log is parsed only while the log table is empty, so it is read once
                        ' per form. If parsing returns no rows, it runs again on the next visit.
                        If LogDataSet.Log.Rows.Count = 0 Then
                            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                            LogDataSet.Merge(Log.Instance.ParseLog(False, JobRow.JobID, Vars.Inst.Vals.ParseLogFiles))
                            ReportViewer1.RefreshReport()
                            System.Windows.Forms.Cursor.Current = Cursors.Default
                        End If
                End Select
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
        ' This sits outside the Try so that the previous-tab index is updated even when the form
        ' is inactive or a step above throws.
        CurrentSelectedTab = MainTabControl.SelectedIndex
    End Sub

    Private Sub JobForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' Select Case True takes the first branch whose condition is true. Format sub-tabs
                ' other than fields, attachments and filters open no help.
                Select Case True
                    Case MainTabControl.SelectedTab Is SettingsTabPage
                        HelpHelper.ViewHelp(HelpHelper.HelpScreen.JobSettings)
                    Case MainTabControl.SelectedTab Is FormatTabPage
                        Select Case True
                            Case FormatTabControl.SelectedTab Is FieldsTabPage
                                HelpHelper.ViewHelp(HelpHelper.HelpScreen.JobFields)
                            Case FormatTabControl.SelectedTab Is AttachmentsTabPage
                                HelpHelper.ViewHelp(HelpHelper.HelpScreen.JobAttachments)
                            Case FormatTabControl.SelectedTab Is FilterTabPage
                                HelpHelper.ViewHelp(HelpHelper.HelpScreen.JobFilters)
                        End Select
                    Case MainTabControl.SelectedTab Is SubmissionsTabPage
                        HelpHelper.ViewHelp(HelpHelper.HelpScreen.JobSubmissions)
                    Case MainTabControl.SelectedTab Is ScheduleTabPage
                        HelpHelper.ViewHelp(HelpHelper.HelpScreen.JobSchedule)
                    Case MainTabControl.SelectedTab Is ErrorsTabPage
                        HelpHelper.ViewHelp(HelpHelper.HelpScreen.JobErrors)
                    Case MainTabControl.SelectedTab Is LogTabPage
                        HelpHelper.ViewHelp(HelpHelper.HelpScreen.JobLogs)
                End Select
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub


    Private Sub ProcessMessage(Message As cMessage) Handles MsgReceiver.MessageReceived
        Try
            ' CStr on an enum member gives its underlying number as text, so Message.Type is
            ' compared with that digit string.
            Select Case Message.Type
                Case CStr(SharedConstants.MessageType.Status)
                    Dim aMessage As StatusMessage = CType(Message, StatusMessage)
                    If aMessage.JobID = JobID Then
                        ' A status equal to the Ready resource text, in any letter case, replaces
                        ' the label with the last run and submission dates. Any other status text
                        ' is shown as it arrives.
                        If aMessage.Status = My.Resources.General.Ready Then
                            Me.BindLastDates()
                        Else
                            StatusToolStripLabel.Text = aMessage.Status
                        End If
                    End If

                Case CStr(SharedConstants.MessageType.ErrorCause)   'VSTS 902
                    Dim eMessage As ErrorMessage = CType(Message, ErrorMessage)
                    If eMessage.JobID = JobID Then
                        ' An error for this job hides all four progress bars but leaves the cursor
                        ' as it is.
                        TreeProgressBar.Visible = False
                        FieldsProgressBar.Visible = False
                        SubmissionsProgressBar.Visible = False
                        ErrorsProgressBar.Visible = False
                    End If

                Case CStr(SharedConstants.MessageType.Job)
                    Dim JobMessage As JobMessage = CType(Message, JobMessage)
                    ' Messages for other jobs are ignored here, so several job forms can share the
                    ' same message traffic.
                    If JobMessage.Job.JobID = JobID Then
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                        Select Case JobMessage.Command
                            Case SharedConstants.CommandType.Tree, SharedConstants.CommandType.DeleteTree, SharedConstants.CommandType.ClearTrees
                                If Not JobMessage.Trees Is Nothing Then
                                    ' Trees are shown again starting from the first submission,
                                    ' index 0.
                                    Me.inSubmissionIndex = 0
                                    Me.Trees = JobMessage.Trees
                                    Me.PopulateTree(Me.inSubmissionIndex)
                                End If
                                If Not JobMessage.Job Is Nothing Then
                                    JobRow.TextBytes = JobMessage.Job.TextBytes
                                End If
                                ' The temporary date range is cleared once a reply arrives, so the
                                ' next request starts from the job's stored dates.
                                JobRow.TempBeginDate = Nothing
                                JobRow.TempEndDate = Nothing

                            Case SharedConstants.CommandType.Schemas
                                If Not JobMessage.Schema Is Nothing Then
                                    SchemaDataSet.Clear()
                                    SchemaDataSet.Merge(JobMessage.Schema)
                                End If

                            Case SharedConstants.CommandType.DiscoverySubmissions, SharedConstants.CommandType.RunDownload
                                If Not JobMessage.Job Is Nothing Then
                                    ' These run results overwrite the form's row field by field,
                                    ' which keeps the row object that the bindings use.
                                    JobRow.LastBeginDate = JobMessage.Job.LastBeginDate
                                    JobRow.LastEndDate = JobMessage.Job.LastEndDate
                                    JobRow.LastRunDate = JobMessage.Job.LastRunDate

                                    JobRow.TempBeginDate = Nothing
                                    JobRow.TempEndDate = Nothing

                                    JobRow.JobStatus = JobMessage.Job.JobStatus
                                    JobRow.RunCount = JobMessage.Job.RunCount
                                    JobRow.SubmissionCount = JobMessage.Job.SubmissionCount
                                    JobRow.JobStatusMessage = JobMessage.Job.JobStatusMessage
                                    JobRow.IsFirstUnreadRun = JobMessage.Job.IsFirstUnreadRun
                                    JobRow.TextBytes = JobMessage.Job.TextBytes
                                    JobRow.AttachmentBytes = JobMessage.Job.AttachmentBytes

                                    ' The start picker shows the returned begin date in local
                                    ' time.
                                    Me.StartAtDateTimePicker.Value = JobMessage.Job.BeginDate.ToLocalTime()
                                    ' When unread data is used, the start date can be edited only
                                    ' on the first unread run. When it is not used, the picker's
                                    ' enabled state is left as it is.
                                    If JobMessage.Job.UseUnReadData Then
                                        StartAtDateTimePicker.Enabled = JobRow.IsFirstUnreadRun
                                    End If

                                    ' A null expiry in the reply leaves the current value in
                                    ' place.
                                    If Not JobMessage.Job.IsAuthExpireDateNull Then JobRow.AuthExpireDate = JobMessage.Job.AuthExpireDate
                                    ' The export path is filled in only when the box is empty, so
                                    ' a path the user has typed is never overwritten.
                                    If ExportPathTextBox.Text = "" AndAlso Not JobMessage.Job.IsExportPathNull Then
                                        JobRow.ExportPath = JobMessage.Job.ExportPath
                                        ExportPathTextBox.Text = JobMessage.Job.ExportPath
                                    End If
                                    Me.BindLastDates()
                                End If

                                If Not JobMessage.Errors Is Nothing Then
                                    Me.BindErrorGrid(True)
                                End If

                                If Not JobMessage.Trees Is Nothing Then
                                    Me.inSubmissionIndex = 0
                                    Me.Trees = JobMessage.Trees
                                    Me.PopulateTree(Me.inSubmissionIndex)
                                End If

                            Case SharedConstants.CommandType.AddReport
                                ' After a report is added, the record list is refreshed and its
                                ' list-change notifications are switched back on.
                                RecBindingSource.CurrencyManager.Refresh()
                                RecBindingSource.RaiseListChangedEvents = True
                                If Not JobMessage.Job Is Nothing Then
                                    JobRow.TextBytes = JobMessage.Job.TextBytes
                                    JobRow.AttachmentBytes = JobMessage.Job.AttachmentBytes
                                End If

                            Case SharedConstants.CommandType.GetErrorList, SharedConstants.CommandType.DeleteErrorList
                                If Not JobMessage.Errors Is Nothing Then
                                    Me.BindErrorGrid(False)
                                End If
                                If Not JobMessage.SubmissionList Is Nothing Then
                                    ' An empty submission list in the reply leaves the current
                                    ' list unchanged.
                                    If JobMessage.SubmissionList.Rec.Count > 0 Then
                                        'if I added records to a submission that's not current any more (got here because picture trying to move), don't save old information
                                        If JobMessage.SubmissionList.Rec(0).Dt.Year = Me.SubmissionsDateTimePicker.Value.Year And JobMessage.SubmissionList.Rec(0).Dt.Month = Me.SubmissionsDateTimePicker.Value.Month Then
                                            SubmissionListDataSet.Clear()
                                            SubmissionListDataSet.Merge(JobMessage.SubmissionList)
                                        End If
                                    End If
                                End If
                                If Not JobMessage.Job Is Nothing Then
                                    JobRow.TextBytes = JobMessage.Job.TextBytes
                                    JobRow.AttachmentBytes = JobMessage.Job.AttachmentBytes
                                End If
                                ' Error-list notifications are switched back on whether or not
                                ' error rows came back.
                                ErrorBindingSource.RaiseListChangedEvents = True

                            Case SharedConstants.CommandType.GetSubmissionList
                                If Not JobMessage.SubmissionList Is Nothing Then
                                    SubmissionListDataSet.Clear()
                                    SubmissionListDataSet.Merge(JobMessage.SubmissionList)
                                End If
                                If Not JobMessage.Job Is Nothing Then
                                    JobRow.TextBytes = JobMessage.Job.TextBytes
                                    JobRow.AttachmentBytes = JobMessage.Job.AttachmentBytes
                                End If
                                JobRow.TempBeginDate = Nothing
                                JobRow.TempEndDate = Nothing

                            Case SharedConstants.CommandType.UpdateSubmissionList
                                If Not JobMessage.Job Is Nothing Then
                                    JobRow.TextBytes = JobMessage.Job.TextBytes
                                    JobRow.AttachmentBytes = JobMessage.Job.AttachmentBytes
                                End If

                                JobRow.TempBeginDate = Nothing
                                JobRow.TempEndDate = Nothing
                                RecBindingSource.RaiseListChangedEvents = True

                            Case SharedConstants.CommandType.PreviewStatement, SharedConstants.CommandType.GetSubmissionInfo
                                'get here if button is clicked on job form - show data in form -
                                'if button is clicked in wizard, question mark will navigate to next page and this message is handled in the wizard
                                'the question mark buttons in the wizard show the info for the form just added
                                '(the old way - not next job)
                                RecBindingSource.RaiseListChangedEvents = True

                                ' A preview started from this form's statement box shows inline
                                ' and uses the edit box text or the main statement text, depending
                                ' on IsPreviewEditStatement. Any other preview opens a separate
                                ' non-modal window.
                                If Not JobMessage.ResultTable Is Nothing AndAlso JobMessage.ResultTable.Columns.Count > 0 Then    'If ResultTable is nothing, there was an error

                                    If Me.IsPreviewStatement Then
                                        If Me.IsPreviewEditStatement Then
                                            Me.PreviewDataTable = JobMessage.ResultTable
                                            PreviewStatement(PreviewDataTable, EditSqlStatementTextBox.Text)
                                        Else
                                            Me.PreviewDataTable = JobMessage.ResultTable
                                            PreviewStatement(PreviewDataTable, SQLStatementTextBox.Text)
                                        End If

                                    Else
                                        Dim preview As New JobUploadPreviewForm(JobMessage.ResultTable, My.Resources.Job.Preview, True, JobRow.JobID)
                                        preview.Show()
                                    End If
                                End If

                                ' Attachment results always open in their own preview window,
                                ' separate from the main results.
                                If JobMessage.AttachmentTable IsNot Nothing AndAlso JobMessage.AttachmentTable.Columns.Count > 0 Then
                                    Dim previewAtt As New JobUploadPreviewForm(JobMessage.AttachmentTable, My.Resources.Job.PreviewAttachments, True, JobRow.JobID)
                                    previewAtt.Show()
                                End If

                                If Not JobMessage.Trees Is Nothing Then
                                    Me.inSubmissionIndex = 0
                                    Me.Trees = JobMessage.Trees
                                    Me.PopulateTree(Me.inSubmissionIndex)
                                End If

                                If Not JobMessage.Job Is Nothing Then
                                    JobRow.TextBytes = JobMessage.Job.TextBytes
                                    JobRow.AttachmentBytes = JobMessage.Job.AttachmentBytes
                                End If

                            Case SharedConstants.CommandType.Select
                                If Not JobMessage.Job Is Nothing Then
                                    ' The job data set is replaced by the returned row, and
                                    ' AcceptChanges marks it unchanged. JobRow must then point to
                                    ' the new row, because Clear detaches the row it held before.
                                    JobDataSet.Clear()
                                    JobDataSet.Job.ImportRow(JobMessage.Job)
                                    JobDataSet.AcceptChanges()
                                    Me.JobRow = Me.JobDataSet.Job(0)
                                    Me.BindLastDates()
                                End If

                                If Not JobMessage.Schema Is Nothing Then    'This is only needed when a job is coming back from an empty job and the schema has been created
                                    SchemaDataSet.Clear()
                                    SchemaDataSet.Merge(JobMessage.Schema)
                                End If

                                ' Each related data set is cleared and refilled only when the
                                ' reply carries it, so any part missing from the reply keeps its
                                ' current contents.
                                If Not JobMessage.Image Is Nothing Then
                                    Me.ImageDataSet.Clear()
                                    Me.ImageDataSet.Merge(JobMessage.Image)
                                End If

                                If Not JobMessage.Errors Is Nothing Then
                                    Me.ErrorDataSet.Clear()
                                    Me.ErrorDataSet.Merge(JobMessage.Errors)
                                    Me.BindErrorGrid(True)
                                End If

                                If Not JobMessage.Form Is Nothing Then
                                    Me.FormDataSet.Clear()
                                    Me.FormDataSet.Merge(JobMessage.Form)
                                End If

                                If Not JobMessage.Networkfleet Is Nothing Then
                                    Me.NetworkfleetDataSet.Clear()
                                    Me.NetworkfleetDataSet.Merge(JobMessage.Networkfleet)
                                End If

                                If Not JobMessage.Fleetmatics Is Nothing Then
                                    Me.FleetmaticsDataSet.Clear()
                                    Me.FleetmaticsDataSet.Merge(JobMessage.Fleetmatics)
                                End If

                            Case SharedConstants.CommandType.DeleteSubmissions
                                ' After a delete, the submission list is reloaded rather than
                                ' edited in place.
                                LoadSubmissionListDataSet(False)

                            Case SharedConstants.CommandType.GetReportTemplate
                                ' Template rows are merged without a Clear first, so they are
                                ' added to the rows already present.
                                Me.ReportTemplateDataSet.Merge(JobMessage.ReportTemplate)
                        End Select
                        ' Every job message for this job ends with all progress bars hidden and
                        ' the cursor restored, even for a command with no case above.
                        FieldsProgressBar.Visible = False
                        TreeProgressBar.Visible = False
                        SubmissionsProgressBar.Visible = False
                        ErrorsProgressBar.Visible = False
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                    End If
            End Select
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

#Region " UI "
    ''' <summary>
    ''' Blocks the UI thread for 100 ms under a wait cursor so that the click gives a visible
    ''' response.
    ''' </summary>
    Private Sub ClickFeedback()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Threading.Thread.Sleep(100)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BindLastDates()
        ' Does nothing while the form is inactive, which includes the closing path.
        If Me.IsActive Then

            Try
                Dim LastStatus As String = ""

                ' Comparing a Date with Nothing tests it against the default date, so unset dates
                ' add no text. For example, with a last run date set but no end date, only the
                ' last-run part appears.
                If JobRow.LastRunDate <> Nothing Then
                    LastStatus = String.Format(My.Resources.Job.LastRun, JobRow.LastRunDate.ToLocalTime().ToString)

                End If
                ' The submission range appears only when both ends are set, separated by three
                ' spaces from the last-run text.
                If JobRow.LastBeginDate <> Nothing And JobRow.LastEndDate <> Nothing Then
                    LastStatus = LastStatus & "   " & String.Format(My.Resources.Job.Submissions, JobRow.LastBeginDate.ToLocalTime.ToString, JobRow.LastEndDate.ToLocalTime.ToString)
                End If
                StatusToolStripLabel.Text = LastStatus

            Catch ex As Exception
                ' Failures are written to the trace log at information level and are not shown to
                ' the user.
                LogHelper.Log(ex.Message, "BindLastDates", JobID, TraceEventType.Information)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. Grid edits are pushed to their binding sources first, the binding
    ''' sources then commit to their rows, and finally the job, schema, image and submission-list
    ''' data sets are marked unchanged.
    ''' </summary>
    Private Sub EndEdit()
        SubmissionsDataGridView.EndEdit()
        ErrorDataGridView.EndEdit()

        JobBindingSource.EndEdit()
        SchemaBindingSource.EndEdit()
        ImageBindingSource.EndEdit()
        RecBindingSource.EndEdit()
        ErrorBindingSource.EndEdit()
        NetworkfleetBindingSource.EndEdit()
        FleetmaticsBindingSource.EndEdit()

        JobDataSet.AcceptChanges()
        SchemaDataSet.AcceptChanges()
        ImageDataSet.AcceptChanges()
        SubmissionListDataSet.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Saves the form by building the schedule day list, committing edits and sending a Save
    ''' message. It does not set DataSaved itself.
    ''' </summary>
    Private Sub SaveData()
        'save schedule information
        Dim sd As String = ""
        ' Days are numbered from Sunday = 0 to Saturday = 6. For example, Monday and Friday give
        ' "1,5,", and the trailing comma is then removed to leave "1,5". With no day checked, the
        ' list is an empty string.
        If SundayCheckBox.Checked Then sd &= "0,"
        If MondayCheckBox.Checked Then sd &= "1,"
        If TuesdayCheckBox.Checked Then sd &= "2,"
        If WednesdayCheckBox.Checked Then sd &= "3,"
        If ThursdayCheckBox.Checked Then sd &= "4,"
        If FridayCheckBox.Checked Then sd &= "5,"
        If SaturdayCheckBox.Checked Then sd &= "6,"
        If sd.Length > 0 Then sd = sd.Remove(sd.Length - 1, 1)
        ' The field is written only when the list differs, so an unchanged schedule leaves the row
        ' as it was.
        If JobRow.ScheduleDays <> sd Then
            JobRow.ScheduleDays = sd
        End If

        'StartAtDateTimePicker saved below with others

        JobRow.TempBeginDate = Nothing
        ' The temporary date range is cleared so it is not saved with the job.
        JobRow.TempEndDate = Nothing

        EndEdit()

        Dim NewJobDataTable As New JobDataSet.JobDataTable
        JobDataSet.Job.CopyToDataTable(NewJobDataTable, LoadOption.OverwriteChanges)
        ' This message has the same layout as the Run message, differing only in its command type.
        Dim Message As New JobMessage(SharedConstants.JobCommandType.Save, SharedConstants.JobSourceType.Ui, NewJobDataTable.Rows(0), SchemaDataSet, ImageDataSet, ErrorDataSet, Nothing, FormDataSet, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, NetworkfleetDataSet, FleetmaticsDataSet)
        MsgSender.SendMessage(Message)
    End Sub
#End Region

End Class
