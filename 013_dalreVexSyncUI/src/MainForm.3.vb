' Part of the main window: it turns message-bus traffic into screen state and opens or focuses job
' windows. Job and log lists arrive as datasets that are merged into the form's bound datasets,
' and the grid's scroll position is kept across the reload. The status bar has a main label and a
' job label, and the SetStatus overloads decide which one shows and when the separator between
' them is visible. Job windows are found by scanning Application.OpenForms for a form of the right
' type with the same JobID, which is reused before a new one is created. License flags decide
' which creation commands are visible, shared scheduler settings drive the toolbar text, and
' window bounds round-trip through user settings. Option Compare Text makes the string comparisons
' here case-insensitive, including those against the Ready resource and the language codes.
Option Compare Text

Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Model.SharedConstants

Partial Public Class MainForm
    Inherits BaseForm

#Region "Variables"

#End Region

#Region "Events"
    'Goto job.
    Private Sub JobDataGridView_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles JobDataGridView.CellDoubleClick
        ' RowIndex is -1 for the header row. Or evaluates both sides, which is harmless here
        ' because both are plain comparisons.
        If e.RowIndex < 0 Or e.ColumnIndex = SelectColumnNumber Then Exit Sub 'Ignore column headers and check boxes.
        'Get the job object.
        Dim Row As DataRow = DirectCast(JobDataGridView.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
        ' Checks every open window of the four job-form types for one showing this JobID. The
        ' first match is restored from minimized and focused, and the loop stops there.
        If Row IsNot Nothing Then
            Dim dataRowView As JobListDataSet.JobListRow = CType(Row, JobListDataSet.JobListRow)
            Dim Found As Boolean = False
            For i = 0 To Application.OpenForms.Count - 1
                If TypeOf Application.OpenForms(i) Is JobForm Then
                    Dim JobForm As JobForm = CType(Application.OpenForms(i), JobForm)
                    If JobForm.JobID = dataRowView.JobID Then
                        Found = True
                        If JobForm.WindowState = FormWindowState.Minimized Then JobForm.WindowState = FormWindowState.Normal
                        JobForm.Focus()
                        Exit For
                    End If
                ElseIf TypeOf Application.OpenForms(i) Is JobUploadForm Then
                    Dim JobForm As JobUploadForm = CType(Application.OpenForms(i), JobUploadForm)
                    If JobForm.JobID = dataRowView.JobID Then
                        Found = True
                        If JobForm.WindowState = FormWindowState.Minimized Then JobForm.WindowState = FormWindowState.Normal
                        JobForm.Focus()
                        Exit For
                    End If
                ElseIf TypeOf Application.OpenForms(i) Is JobDispatchForm Then
                    Dim JobForm As JobDispatchForm = CType(Application.OpenForms(i), JobDispatchForm)
                    If JobForm.JobID = dataRowView.JobID Then
                        Found = True
                        If JobForm.WindowState = FormWindowState.Minimized Then JobForm.WindowState = FormWindowState.Normal
                        JobForm.Focus()
                        Exit For
                    End If
                ElseIf TypeOf Application.OpenForms(i) Is JobGpsForm Then
                    Dim JobForm As JobGpsForm = CType(Application.OpenForms(i), JobGpsForm)
                    If JobForm.JobID = dataRowView.JobID Then
                        Found = True
                        If JobForm.WindowState = FormWindowState.Minimized Then JobForm.WindowState = FormWindowState.Normal
                        JobForm.Focus()
                        Exit For
                    End If
                End If
            Next
            ' No open window shows this job, so a view request for the job ID goes out on the
            ' message bus instead of a form being built here. The short cursor flash gives
            ' immediate feedback while that request is handled.
            If Not Found Then
                MsgSender.SendMessage(New JobIDMessage(JobIDCommandType.View, dataRowView.JobID, JobSourceType.User))
                ClickFeedback()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only applies the same header and check-box filter as the double-click handler; there is no
    ''' further action for a single click.
    ''' </summary>
    Private Sub JobDataGridView_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles JobDataGridView.CellClick
        If e.RowIndex < 0 Or e.ColumnIndex = SelectColumnNumber Then Exit Sub 'Ignore column headers and check boxes.
    End Sub
#End Region

#Region "MessageBus"
    ''' <summary>
    ''' Both license messages recompute feature visibility. A master change only refreshes the
    ''' scheduler controls, which also release a pending scheduler lock. Any other command is
    ''' ignored.
    ''' </summary>
    Private Sub ProcessCommandMessage(Msg As CommandMessage)
        Select Case Msg.Command
            Case CommandMessageType.LicenseChanged, CommandMessageType.UpgradedToProFromTrail
                SetFeatures()
            Case CommandMessageType.MasterSet
                SetTimerControls()
            Case CommandMessageType.RequestMasterLock
                RequestScheduler()
            Case Else
        End Select
    End Sub
#End Region

#Region "Helper Functions"
    ''' <summary>
    ''' Shows the wait cursor for 100 ms on the calling thread as a visual acknowledgement. The UI
    ''' is blocked for that time.
    ''' </summary>
    Private Sub ClickFeedback()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        System.Threading.Thread.Sleep(100)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Convenience overload that updates the main status without showing any message box.
    ''' </summary>
    Public Sub SetStatus(ByVal st As String)
        SetStatus(st, False, False)
    End Sub

    ''' <summary>
    ''' A message with an empty JobID is routed to the main status label. Any other message drives
    ''' the separate job status area and the stop button.
    ''' </summary>
    Public Sub SetStatus(Msg As StatusMessage)
        'Job status pass through.
        If Msg.JobID = Guid.Empty Then
            SetStatus(Msg.Status, Msg.ShowMessageBox, Msg.ShowInNewMessageBox)
        Else
            ' A job reporting Ready hides the stop button and clears the job label, then shows
            ' Ready through the main-status path. That path also hides the separator, because the
            ' job label is now empty.
            If Msg.Status = My.Resources.General.Ready Then
                'Jobs resets these values when the job is finished.
                'Manually change status back to ready, in case this was a problem
                StopToolStripButton.Visible = False
                StopToolStripButton.Tag = Nothing
                JobStatusToolStripSeparator.Visible = False
                JobStatusToolStripLabel.Text = ""
                SetStatus(Msg.Status)
            Else
                'Make sure the separator is visible.
                StopToolStripButton.Visible = True
                ' The stop button carries the ID of the job whose status is shown, so it refers to
                ' the most recent job that reported.
                StopToolStripButton.Tag = Msg.JobID
                JobStatusToolStripSeparator.Visible = True
                JobStatusToolStripLabel.Text = Msg.Status

                'Force main status to clear.
                If StatusToolStripLabel.Text = My.Resources.General.Ready Then StatusToolStripLabel.Text = ""
                'Hide JobStatus if main status AND JobStatus both empty. - May already be out of sync and a job is already running. Not likely but possible.
                If StatusToolStripLabel.Text = "" Then JobStatusToolStripSeparator.Visible = False
            End If
            ' Job-specific message boxes pass the JobID along. Main-status ones in the private
            ' overload pass Guid.Empty.
            If Msg.ShowMessageBox Then My.Application.LogToUi(Msg.Status, My.Resources.General.Ready, Msg.ShowInNewMessageBox, Msg.JobID, True)
        End If
    End Sub

    ''' <summary>
    ''' Writes the main label and stamps StatusToExpireSet with the current time. When a job label
    ''' is showing, a plain Ready is suppressed so it cannot sit beside running-job text; for
    ''' example, Ready while a job runs leaves the main label empty and hides the separator.
    ''' </summary>
    Private Sub SetStatus(ByVal st As String, ByVal ShowMessageBox As Boolean, ByVal ShowInNewMessageBox As Boolean)
        StatusToolStripLabel.Text = st
        StatusToExpireSet = Now()
        If JobStatusToolStripLabel.Text = "" Then
            'No jobs running, so clear status line.
            JobStatusToolStripSeparator.Visible = False
        Else
            'We have jobs running, but we shouldn't display main status messages.
            'Force main status to clear.
            If StatusToolStripLabel.Text = My.Resources.General.Ready Then
                StatusToolStripLabel.Text = ""
                JobStatusToolStripSeparator.Visible = False
            End If
        End If

        'Display the status in a message box.
        If ShowMessageBox Then My.Application.LogToUi(st, My.Resources.General.Ready, ShowInNewMessageBox, Guid.Empty, True)
    End Sub

    ''' <summary>
    ''' An empty message hides both the update button and its separator. Otherwise the text and link
    ''' from the message are shown, and the link is stored in NewVersionUrl.
    ''' </summary>
    Public Sub SetNewVersion(ByVal Msg As VersionMessage)
        If Not Msg.Message = "" Then
            NewVersionToolStripButton.Text = Msg.Message
            NewVersionUrl = Msg.Link
            NewVersionToolStripButton.Visible = True
            NewVersionToolStripSeparator.Visible = True
        Else
            NewVersionToolStripButton.Visible = False
            NewVersionToolStripSeparator.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Replaces the job list wholesale and keeps the user's place in the grid. It then refreshes
    ''' the count label and the scheduler controls, and finally resets the status to Ready.
    ''' </summary>
    Public Sub ReceiveJobListMessage(ByVal JobList As JobListMessage)
        'Do not display until ready.
        JobDataGridView.UseWaitCursor = True

        'For display purposes save off the index of the top row. Handle this in a Try/Catch to prevent a UI Worker Error.
        Dim FirstVisualRow As Integer = 0
        Try
            ' Only a positive first-row index is kept, so anything else restores to the top.
            If JobDataGridView.FirstDisplayedScrollingRowIndex > 0 Then FirstVisualRow = JobDataGridView.FirstDisplayedScrollingRowIndex
        Catch ex As Exception
            LogHelper.Log(ex, "ReceiveJobList", Guid.Empty)
        End Try

        JobListDataSet1.Clear()
        ' Clearing and merging refills the same dataset instance, so the grid binding to
        ' JobListDataSet1 stays intact.
        JobListDataSet1.Merge(JobList.JobListDataSet)

        'Add scheduled job count
        Dim ScheduledJobCount As Integer = 0
        For i = 0 To JobListDataSet1.JobList.Count - 1
            ' A row counts as scheduled only if NextRunDate is neither DBNull nor the default Date
            ' value. The label then formats the total and the scheduled count, for example 7 rows
            ' of which 3 have a run date give (7, 3).
            If Not JobListDataSet1.JobList(i).IsNextRunDateNull AndAlso Not JobListDataSet1.JobList(i).NextRunDate = Nothing Then
                ScheduledJobCount += 1
            End If
        Next
        JobCountToolStripLabel.Text = String.Format(My.Resources.Main.JobCount, JobListDataSet1.JobList.Count, ScheduledJobCount)

        'Scroll back to the original row if possible. Handle this in a Try/Catch to prevent a UI Worker Error.
        Try
            If JobDataGridView.RowCount > 0 Then
                ' Example: the view was at row 40 and the new list has 30 rows, so 30 > 40 is
                ' false and the grid returns to row 0.
                If JobDataGridView.RowCount > FirstVisualRow Then
                    JobDataGridView.FirstDisplayedScrollingRowIndex = FirstVisualRow
                Else
                    'Row is missing. Return to top.
                    JobDataGridView.FirstDisplayedScrollingRowIndex = 0
                End If
            End If
        Catch ex As Exception
            LogHelper.Log(ex, "ReceiveJobList", Guid.Empty)
        End Try
        'Message is self contained.

        'Download complete. Adjust scheduler controls.
        SetTimerControls()

        ' Clears the grid's wait cursor and resets the main status to Ready, which is suppressed
        ' if a job status is showing.
        JobDataGridView.UseWaitCursor = False
        SetStatus(My.Resources.General.Ready)
    End Sub

    ''' <summary>
    ''' Same refresh pattern as the job list, but the scroll reads are not wrapped in Try/Catch. A
    ''' message with no dataset leaves the existing log rows in place.
    ''' </summary>
    Public Sub ReceiveLogListMessage(ByVal LogList As LogListMessage)
        'Do not display until ready.
        LogDataGridView.UseWaitCursor = True
        Dim FirstVisualRow As Integer = 0

        If LogDataGridView.FirstDisplayedScrollingRowIndex > 0 Then FirstVisualRow = LogDataGridView.FirstDisplayedScrollingRowIndex

        If LogList.LogDataSet IsNot Nothing Then
            LogDataSet.Clear()
            ' AcceptChanges after Clear leaves the emptied dataset with no pending row states
            ' before the incoming rows are merged.
            LogDataSet.AcceptChanges()
            'Need to be able to ignore the error and still display the grid.
            Try
                LogDataSet.Merge(LogList.LogDataSet)
            Catch ex As Exception
                LogHelper.Log(ex, "Receive Log List IGNORE", Guid.Empty)
            End Try
        End If
        If LogDataGridView.RowCount > 0 Then
            If LogDataGridView.RowCount > FirstVisualRow Then
                LogDataGridView.FirstDisplayedScrollingRowIndex = FirstVisualRow
            Else
                'Row is missing. Return to top.
                LogDataGridView.FirstDisplayedScrollingRowIndex = 0
            End If
        End If
        LogDataGridView.UseWaitCursor = False
        SetStatus(My.Resources.General.Ready)
    End Sub

#End Region

#Region "Form Controls"
    Private Sub NewJob()
        ' Each New… method opens the matching welcome form non-modally and brings it to the front.
        ' Only the download welcome form is given a literal argument instead of ServiceType.
        Dim WelcomeForm As New WelcomeForm(1)
        WelcomeForm.Show()
        WelcomeForm.Activate()
    End Sub

    Private Sub NewUploadJob()
        Dim WelcomeForm As New WelcomeUploadForm(ServiceType)
        WelcomeForm.Show()
        WelcomeForm.Activate()
    End Sub

    Private Sub NewDispatchJob()
        Dim WelcomeForm As New WelcomeDispatchForm(ServiceType)
        WelcomeForm.Show()
        WelcomeForm.Activate()
    End Sub

    Private Sub NewGpsJob()
        Dim WelcomeForm As New WelcomeGpsForm(ServiceType)
        WelcomeForm.Show()
        WelcomeForm.Activate()
    End Sub

    Public Sub OpenJobForm(ByVal Msg As JobMessage)
        If Msg.Job Is Nothing Then Exit Sub
        ' Only Text commands open anything. Any other command, and any job type not listed below,
        ' is ignored.
        If Msg.Command = System.Data.CommandType.Text Then
            'CommandType.text normal, CommandType.StoredProcedure delete.
            Select Case Msg.Job.JobType
                Case Model.SharedConstants.JobType.Download 'Old pre 1.7 Jobs.
                    OpenDownloadJob(Msg)
                Case Model.SharedConstants.JobType.Upload
                    OpenUploadJob(Msg)
                Case Model.SharedConstants.JobType.Dispatch
                    OpenDispatchJob(Msg)
                Case Model.SharedConstants.JobType.Gps
                    OpenGpsJob(Msg)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' OpenUploadJob, OpenDownloadJob, OpenDispatchJob and OpenGpsJob share one pattern: scan open
    ''' forms of a single type for the JobID, restore and focus a match, and otherwise create one
    ''' from the message. The Text check is repeated here, so a call with another command only
    ''' focuses an existing window and never creates one.
    ''' </summary>
    Private Sub OpenUploadJob(ByVal Msg As JobMessage)
        Dim Found As Boolean = False
        For i = 0 To Application.OpenForms.Count - 1
            If TypeOf Application.OpenForms(i) Is JobUploadForm Then
                Dim JobForm As JobUploadForm = CType(Application.OpenForms(i), JobUploadForm)
                If JobForm.JobID = Msg.Job.JobID Then
                    Found = True
                    If JobForm.WindowState = FormWindowState.Minimized Then JobForm.WindowState = FormWindowState.Normal
                    JobForm.Focus()
                    Exit For
                End If
            End If
        Next
        If Not Found AndAlso Msg.Command = System.Data.CommandType.Text Then
            Dim JobForm As JobUploadForm = New JobUploadForm(Msg)
            JobForm.Show()
            JobForm.Activate()
        End If
    End Sub

    Private Sub OpenDownloadJob(ByVal Msg As JobMessage)
        Dim Found As Boolean = False
        For i = 0 To Application.OpenForms.Count - 1
            If TypeOf Application.OpenForms(i) Is JobForm Then
                Dim JobForm As JobForm = CType(Application.OpenForms(i), JobForm)
                If JobForm.JobID = Msg.Job.JobID Then
                    Found = True
                    If JobForm.WindowState = FormWindowState.Minimized Then JobForm.WindowState = FormWindowState.Normal
                    JobForm.Focus()
                    Exit For
                End If
            End If
        Next
        If Not Found AndAlso Msg.Command = System.Data.CommandType.Text Then
            Dim JobForm As JobForm = New JobForm(Msg)
            JobForm.Show()
            JobForm.Activate()
        End If
    End Sub

    Private Sub OpenDispatchJob(ByVal Msg As JobMessage)
        Dim Found As Boolean = False
        For i = 0 To Application.OpenForms.Count - 1
            If TypeOf Application.OpenForms(i) Is JobDispatchForm Then
                Dim JobForm As JobDispatchForm = CType(Application.OpenForms(i), JobDispatchForm)
                If JobForm.JobID = Msg.Job.JobID Then
                    Found = True
                    If JobForm.WindowState = FormWindowState.Minimized Then JobForm.WindowState = FormWindowState.Normal
                    JobForm.Focus()
                    Exit For
                End If
            End If
        Next
        If Not Found AndAlso Msg.Command = System.Data.CommandType.Text Then
            Dim JobForm As JobDispatchForm = New JobDispatchForm(Msg)
            JobForm.Show()
            JobForm.Activate()
        End If
    End Sub

    Private Sub OpenGpsJob(ByVal Msg As JobMessage)
        Dim Found As Boolean = False
        For i = 0 To Application.OpenForms.Count - 1
            If TypeOf Application.OpenForms(i) Is JobGpsForm Then
                Dim JobForm As JobGpsForm = CType(Application.OpenForms(i), JobGpsForm)
                If JobForm.JobID = Msg.Job.JobID Then
                    Found = True
                    If JobForm.WindowState = FormWindowState.Minimized Then JobForm.WindowState = FormWindowState.Normal
                    JobForm.Focus()
                    Exit For
                End If
            End If
        Next
        If Not Found AndAlso Msg.Command = System.Data.CommandType.Text Then
            Dim JobForm As JobGpsForm = New JobGpsForm(Msg)
            JobForm.Show()
            JobForm.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Only a UI instance can request the scheduler be moved to this UI instance.
    ''' </summary>
    Private Sub RequestScheduler()
        ' Only a UIClient instance asks for the scheduler. Other instance types return without
        ' doing anything.
        If Vars.Inst.InstanceType = InstanceType.UIClient Then
            Try
                'Try to obtain schedule lock. Block UI.
                RequestMasterLock = New SystemLock("Global\SyncAndSave_RequestMaster", 1000)
                Vars.Inst.RequestingMasterLock = True
                'UI acquired lock. Tell user why this took so long.
                Vars.Inst.Vals.UIScheduleAccount = Security.Principal.WindowsIdentity.GetCurrent.Name
                Vars.Inst.Save()
                LogHelper.Log("Requesting scheduler lock...", "InstanceType", Guid.Empty, TraceEventType.Information)
            Catch ex As TimeoutException
                'UI was unable to obtain the scheduler. The user must close the scheduler instance first.
                My.Application.LogToUi(My.Resources.Main.RequestSchedulerError, "", True, Guid.Empty, True)
            Catch ex As Exception
                LogHelper.Log(ex, "RequestMaster", Guid.Empty)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' The two menu items and the toolbar button all mirror the shared RunTimer flag. The button's
    ''' icon and text offer the opposite action.
    ''' </summary>
    Private Sub SetTimerControls()
        RunScheduledJobsToolStripMenuItem.Checked = Vars.Inst.Vals.RunTimer
        RunScheduledJobsToolStripMenuItem1.Checked = Vars.Inst.Vals.RunTimer
        If Vars.Inst.Vals.RunTimer Then
            RunScheduledToolStripButton.Image = My.Resources.Scheduler_32x32
            RunScheduledToolStripButton.Text = My.Resources.Main.StopScheduledJobs
        Else
            RunScheduledToolStripButton.Image = My.Resources.Timesheets_32x32
            RunScheduledToolStripButton.Text = My.Resources.Main.RunScheduledJobs
        End If
        SetSchedulerText()
        'Remove scheduler lock when it's no longer required.
        If Vars.Inst.InstanceType = InstanceType.UI AndAlso RequestMasterLock Is Nothing = False Then
            'No longer need the scheduler lock.
            RequestMasterLock.Dispose()
            ' The lock is released only when this instance is of type UI and actually holds one.
            ' Setting the field to Nothing prevents a second Dispose on later refreshes.
            RequestMasterLock = Nothing
            LogHelper.Log("Removed request for scheduler lock.", "InstanceType", Guid.Empty, TraceEventType.Information)

        End If

    End Sub

    ''' <summary>
    ''' Builds the scheduler label from who runs scheduled jobs. It shows this UI, another UI, a
    ''' named account when one was captured, the task, or the service, the last as stopped when the
    ''' start-service button is visible. With RunTimer off, the label and its separator are hidden.
    ''' </summary>
    Private Sub SetSchedulerText()
        If Vars.Inst.Vals.RunTimer Then
            Select Case Vars.Inst.Vals.BackgroundProcessType
                Case SchedulerType.UI
                    If Vars.Inst.InstanceType = InstanceType.UI Then
                        SchedulerToolStripLabel.Text = String.Format(My.Resources.Main.Scheduler, My.Resources.Main.SchedulerUIThis)
                    Else
                        If Vars.Inst.Vals.UIScheduleAccount = "" Then
                            SchedulerToolStripLabel.Text = String.Format(My.Resources.Main.Scheduler, My.Resources.Main.SchedulerUIOther)
                        Else 'Show the captured account name.
                            Dim User As String = String.Format(My.Resources.Main.SchedulerUIUser, Vars.Inst.Vals.UIScheduleAccount)
                            SchedulerToolStripLabel.Text = String.Format(My.Resources.Main.Scheduler, User)
                        End If
                    End If
                Case SchedulerType.Task
                    SchedulerToolStripLabel.Text = String.Format(My.Resources.Main.Scheduler, My.Resources.Main.SchedulerTask)
                Case SchedulerType.Service
                    If StartServiceToolStripButton.Visible = True Then
                        SchedulerToolStripLabel.Text = String.Format(My.Resources.Main.Scheduler, My.Resources.Main.SchedulerServiceStopped)
                    Else
                        SchedulerToolStripLabel.Text = String.Format(My.Resources.Main.Scheduler, My.Resources.Main.SchedulerService)
                    End If
            End Select
            SchedulerToolStripSeparator.Visible = True
        Else
            SchedulerToolStripLabel.Text = ""
            SchedulerToolStripSeparator.Visible = False
        End If
    End Sub

    Private Sub SetLanguage(ByVal Language As String)
        Vars.Inst.Vals.Language = Language
        Vars.Inst.Save()
        LogHelper.Log("Changed language to " & Language, "Language", Guid.Empty, TraceEventType.Information)
        ' Languages other than en and es keep the English restart text. The choice is saved before
        ' the prompt, and the change needs a restart to take effect.
        Dim RestartMsg As String = "Please restart Sync & Save."
        Select Case Language
            Case "en"
                RestartMsg = "Please restart Sync & Save."
            Case "es"
                RestartMsg = "Favor de reiniciar Sync & Save."
        End Select
        MessageBox.Show(RestartMsg)
    End Sub

    ''' <summary>
    ''' Any language code other than en or es leaves both menu checks as they were.
    ''' </summary>
    Private Sub SetLanguageMenu(ByVal Language As String)
        Select Case Language
            Case "en"
                EnglishToolStripMenuItem.Checked = True
                EspañolToolStripMenuItem.Checked = False
            Case "es"
                EnglishToolStripMenuItem.Checked = False
                EspañolToolStripMenuItem.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' With Features.None, every Pro creation command, both connect menu items and the account
    ''' column are hidden. Otherwise the upload commands are shown, and each other item follows its
    ''' own flag in the license's Features value.
    ''' </summary>
    Private Sub SetFeatures()
        'Hide basic features. (For future support of free vesion.)
        If Vars.Inst.License.Features = Features.None Then
            'Hide all Pro features.
            NewUploadJobToolStripButton.Visible = False
            ' Button and menu item are set in pairs so the toolbar and menu never disagree for a
            ' feature.
            NewUploadJobToolStripMenuItem1.Visible = False
            NewDispatchJobToolStripButton.Visible = False
            NewDispatchJobToolStripMenuItem1.Visible = False
            NewGpsToolStripButton.Visible = False
            NewGPSTrackJobToolStripMenuItem.Visible = False
            ConnectToQuickBooksOnlineToolStripMenuItem.Visible = False
            ConnectToEvernoteToolStripMenuItem.Visible = False
            JobDataGridView.Columns(AccountColumnNumber).Visible = False
        Else
            'Set menu visibility based on licensed features.
            NewUploadJobToolStripButton.Visible = True
            NewUploadJobToolStripMenuItem1.Visible = True
            NewDispatchJobToolStripButton.Visible = Vars.Inst.License.Features.HasFlag(Features.Dispatch)
            NewDispatchJobToolStripMenuItem1.Visible = Vars.Inst.License.Features.HasFlag(Features.Dispatch)
            NewGpsToolStripButton.Visible = Vars.Inst.License.Features.HasFlag(Features.Gps)
            NewGPSTrackJobToolStripMenuItem.Visible = Vars.Inst.License.Features.HasFlag(Features.Gps)
            ConnectToQuickBooksOnlineToolStripMenuItem.Visible = Vars.Inst.License.Features.HasFlag(Features.QuickbooksOnline)
            ConnectToEvernoteToolStripMenuItem.Visible = Vars.Inst.License.Features.HasFlag(Features.Evernote)
            JobDataGridView.Columns(AccountColumnNumber).Visible = Vars.Inst.License.Features.HasFlag(Features.Storage)
        End If

        'Reset notification if user deletes scope.dat.
        If Vars.Inst.License.Valid AndAlso My.Settings.DemoModeNotify Then
            ' Clears the stored demo-notification flag once a valid license is present and saves
            ' settings right away.
            My.Settings.DemoModeNotify = False
            My.Settings.Save()
        End If

        'Maybe future support for paid licensing notificaitons.
        If Vars.Inst.License.Expires = Nothing Then
            ' Checks run in order: a default Expires value means demo, a past date means expired,
            ' and a date within 30 days shows the days left. Example: expiring in 12 days gives
            ' DateDiff 12 in the message. Any later date hides the strip.
            LicenseStatusStrip.Visible = True
            LicenseToolStripStatusLabel.Text = My.Resources.Main.LicenseDemo
        ElseIf Vars.Inst.License.Expires < Now Then
            LicenseStatusStrip.Visible = True
            LicenseToolStripStatusLabel.Text = My.Resources.Main.LicenseExpired
        ElseIf Vars.Inst.License.Expires < Now.AddDays(30) Then
            LicenseStatusStrip.Visible = True
            LicenseToolStripStatusLabel.Text = String.Format(My.Resources.Main.LicenseExpiring, DateAndTime.DateDiff(DateInterval.Day, Now, Vars.Inst.License.Expires))
        Else
            LicenseStatusStrip.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Tries a MAPI pop-up addressed to the support address first. The mailto fallback runs only
    ''' when that attempt throws, because ErrorInForm is set to True right after a send that does
    ''' not throw.
    ''' </summary>
    Private Sub SendEmail(ByVal Msg As SendMAPIEmailMessage)
        Dim body As String = Msg.Message
        Dim title As String = Msg.Title

        Dim ErrorInForm As Boolean = False
        Try
            Dim email As New MAPI
            email.AddRecipientTo(My.Settings.SupportEmail)
            email.SendMailPopup(title, body)
            'Handle MAPI disabled by Outlook.
            ErrorInForm = True
        Catch ex As Exception
            LogHelper.Log(ex, "MAPI Message", Guid.Empty)
        End Try
        If Not ErrorInForm Then
            'This may never display, but has been included in case.
            'Failed to pass message. Error may be because Outlook way canceled.
            'Try once more with an email in the browser.
            title = title.Replace("&", "")
            ' Ampersands are removed from the title so they cannot split the mailto query. The
            ' body is URI-escaped before being placed in it.
            body = Uri.EscapeUriString(body)
            body = body.Replace("\n", "</br>")
            Dim burl As String = "mailto:" & My.Settings.SupportEmail & "?subject=" & title & "&body=" & body
            Try
                ' Process.Start hands the mailto link to the default mail handler. A
                ' Win32Exception, such as one raised when no handler is registered, is logged and
                ' reported to the user.
                System.Diagnostics.Process.Start(burl)
            Catch ex As System.ComponentModel.Win32Exception
                LogHelper.Log(ex, "Error Form", Guid.Empty)
                MessageBox.Show(My.Resources.ErrorFrm.EmailError)
            End Try
        End If

    End Sub

    'Determine that display when state or possition changes.

    Private Sub ConfigureWindowLocation()
        ' Saved bounds are applied only if they overlap some screen's working area enough, so a
        ' window saved on a monitor that has since been removed opens at its default position.
        If IsVisibleOnAnyScreen(My.Settings.WindowBounds) Then
            StartPosition = FormStartPosition.Manual
            DesktopBounds = My.Settings.WindowBounds
        End If
        ' A saved minimized state is never restored, so the application does not start minimized.
        If My.Settings.WindowState <> FormWindowState.Minimized Then WindowState = My.Settings.WindowState
    End Sub

    ''' <summary>
    ''' Ignores moves during loading, so the bounds applied by ConfigureWindowLocation are not
    ''' written back early. Only Normal-state bounds are recorded, so maximized bounds never become
    ''' the restore size. Nothing is persisted here; SaveWindowLocation does that.
    ''' </summary>
    Private Sub TrackWindowLocation()
        If Vars.Inst.MainFormLoadingComplete Then
            If WindowState = FormWindowState.Normal Then
                My.Settings.WindowBounds = DesktopBounds
                My.Settings.WindowState = FormWindowState.Normal
            End If
        End If
    End Sub

    Private Sub SaveWindowLocation()
        ' Minimized is never written, and bounds are written only in Normal state, so the saved
        ' values stay usable at the next start.
        If Not WindowState = FormWindowState.Minimized Then My.Settings.WindowState = WindowState
        If WindowState = FormWindowState.Normal Then My.Settings.WindowBounds = DesktopBounds
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' A rectangle counts as visible only if its intersection with a working area is more than 50
    ''' pixels in both directions. For example, a window with only a 30-pixel sliver on screen is
    ''' treated as off-screen.
    ''' </summary>
    Private Function IsVisibleOnAnyScreen(Rectangle As Rectangle) As Boolean
        For Each ThisScreen As Screen In System.Windows.Forms.Screen.AllScreens
            Dim ws As Rectangle = Rectangle.Intersect(Rectangle, ThisScreen.WorkingArea)
            If Not ws.IsEmpty Then
                If ws.Width > 50 And ws.Height > 50 Then Return True
            End If
        Next
        Return False
    End Function

#End Region

End Class
