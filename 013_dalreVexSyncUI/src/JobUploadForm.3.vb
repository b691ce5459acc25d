Option Compare Text

Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Shared.HelpHelper
Imports dalreVex.Sync.Utilities.MessageBus
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model.JobDataSet
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.SharedConstants
Imports System.Threading


Partial Public Class JobUploadForm
    Inherits BaseForm

#Region "Controls"

#End Region

#Region "Form Code"

    Private Sub JobUploadForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load


        'Prepare the message connection
        MsgSender = New cSender(Role)
        MsgReceiver.Connect()

        'Accept these messages
        Dim type4 As New cTypeEquals(CStr(4))
        Dim type7 As New cTypeEquals(CStr(7))
        Dim roleIsRole As New cRoleEquals(Role)
        ' Accepts type 4 and type 7 messages only when they come from another role, so this form's
        ' own Saved and PrepareSync messages are not delivered back to it.
        MsgReceiver.Filter = type4.And_Not(roleIsRole).Or_(type7.And_Not(roleIsRole))
        'Apply filter to Job Password Form
        MsgReceiver.Filter.FilterName = "Job Upload"
        MsgReceiver.Connect()

        'Expand/contract tabs to trick themetro greying other tabs 
        TabControl1.SelectedIndex = 3
        ' IsActive is still False here, so these index changes skip schedule validation and log
        ' loading but still update CurrentSelectedTab.
        TabControl1.SelectedIndex = 1

        'Add a copy of the current Job into the JobDataSet and accept changes
        JobDataSet.Job.ImportRow(Msg.Job)
        ' Accepting changes marks the imported row Unchanged, so a later HasChanges check reports
        ' only the user's edits.
        JobDataSet.AcceptChanges()
        ' The form works on its own single-row copy, not on Msg.Job; code below assumes this row
        ' is at index 0.
        JobRow = JobDataSet.Job(0)


        'Configure the ExportType Combobox
        JobHelper.PopulateImportType(ExportTypeDataSet, JobRow.ExportType, False)

        'Configure the ScheduleType Combobox
        ScheduleTypeDataSet.ScheduleType.AddScheduleTypeRow(0, My.Resources.JobUpload.Minute)
        ScheduleTypeDataSet.ScheduleType.AddScheduleTypeRow(1, My.Resources.JobUpload.Hour)

        'Bind the UI to the Job Row
        ExportTypeComboBox.DataBindings.Add("SelectedValue", JobBindingSource, "ExportType")
        IntervalComboBox.DataBindings.Add("SelectedValue", JobBindingSource, "ScheduleIntervalType")

        JobBindingSource.MoveFirst()

        'Set up the target and description labels
        UploadTargetLabel.Text = My.Resources.JobUpload.Target
        DescriptionLabel.Text = My.Resources.JobUpload.Description

        'Set label details for target source and script and record display
        'These controls were superseded by the use of a report viewer but are kept...
        '...because they may need to be shown again in future
        UploadTargetSourceTextBox.Visible = False
        UploadTargetSourceLabel.Visible = False

        'Set the JobID text
        JobIDToolStripLabel.Text = String.Format(My.Resources.General.LogJobID, JobRow.JobID.ToString())

        'If the License includes encryption, display the checkbox
        If Vars.Inst.License.Features.HasFlag(Features.JobEncryption) Then
            UseEncryptionCheckBox.Visible = True
        End If

        'Save the standard Database label text
        DatabaseServerLabelText = DatabaseServerLabel.Text
        FileNameLabelText = FileNameLabel.Text
        ExportPathLabelText = ExportPathLabel.Text
        SQLStatementLabelText = SQLStatementLabel.Text

        'Form is ready
        IsActive = True

        'Bind the date labels
        BindLastDates()

        'Configure the File options accordingly
        ConfigureFileOptions()

        'Bind the schedule
        BindSchedule()

        TabControl1.SelectedIndex = 0

        'Configure the SQL option
        ConfigureSqlStatement()

        SetSnapshot()

        ConfigureBrowseButton()

        'Configure the move to button
        ConfigureMoveToButton()
        
        'Set the UI timer
        UITimer = My.Application.UITimer

        JobNameTextBox.Focus()

        'Refresh the report
        ReportViewer1.RefreshReport()

    End Sub

    Private Sub JobUploadForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        JobRow.IsUserNameNull()

    End Sub

    Private Sub JobUploadForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        'Form is no longer active
        IsActive = False

        ' OK and Cancel both set DataSaved, so the save prompt appears only when the window is
        ' closed another way.
        If Not DataSaved Then

            'Ensure cursor is out of any control to commit any cross sheet edits
            JobBindingSource.EndEdit()

            'Process changes
            If FileHelper.HasChanges(JobDataSet, JobRow.JobID) Then

                'Cancel close if required
                Select Case MessageBox.Show(My.Resources.JobUpload.Save, My.Resources.JobUpload.Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    Case DialogResult.No
                        'Exit
                    Case DialogResult.Yes
                        SaveData()
                    Case DialogResult.Cancel
                        ' The close is abandoned, so the form is marked active again.
                        IsActive = True
                        e.Cancel = True
                End Select
            End If
        End If

        ' Reached after Yes, No or no changes; the receiver is disconnected only when the form
        ' really closes.
        If e.Cancel = False Then
            MsgReceiver.Disconnect()
            ' Detaches the Tick handler from the shared application timer.
            UITimer = Nothing
            ToolTip1 = Nothing
            My.Application.CloseJobForms(JobRow.JobID)
        End If


    End Sub

    Private Sub OKToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKToolStripButton.Click

        'Ensure focus leaves control to cause cross sheet edits to commit
        TabControl1.Focus()


        If ValidateJob() Then

            'Form is no longer active
            IsActive = False

            SaveData()

            ' Set after SaveData so FormClosing skips the unsaved-changes prompt.
            DataSaved = True
            Me.Close()
        End If

    End Sub


    Private Sub CancelToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelToolStripButton.Click

        'Form is no longer active
        IsActive = False

        'Cancel any changes
        Me.JobDataSet.RejectChanges()
        ' Schedule day checkboxes are never written to the row on this path, because SaveData is
        ' not called.
        DataSaved = True
        Me.Close()
    End Sub

    Private Sub RunJobToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RunJobToolStripButton.Click


        'Ensure focus leaves control to case cross sheet edits to commit
        TabControl1.Focus()

        'Run Job now - prepare Job
        If ValidateJob() Then

            'Check Browse Rights
            'Check access to the File System if required
            Select Case ExportTypeComboBox.SelectedValue
                ' File-based export types need file system access; BrowseButton.Tag must hold a
                ' FileSystemType for this cast.
                Case ExportType.DelimitedFile, ExportType.ExcelFile, ExportType.Text, ExportType.ODTFile, ExportType.ImagesZipFile

                    FileSystemHelper.CheckFileSystemAuth(CType(BrowseButton.Tag, FileSystemType))

            End Select


            ' Saved first so the job is persisted before the PrepareSync request for it is sent.
            SaveData()

            Dim Job As New JobDataSet.JobDataTable
            ' The message carries a copy, so later edits to the bound row do not alter what was
            ' sent.
            JobDataSet.Job.CopyToDataTable(Job, LoadOption.OverwriteChanges)

            Dim Msg As New JobMessage(JobCommandType.PrepareSync, JobSourceType.UserInterface, Job.Rows(0), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            MsgSender.SendMessage(Msg)

            ' Blocks the UI thread for 100 ms to show a wait cursor as click feedback.
            ClickFeedback()
        End If

    End Sub

    Private Sub UITimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles UITimer.Tick

        ' Runs on the UI thread, so ProcessMessage can update controls directly.
        MsgReceiver.DeliverWaitingMessages()

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.SelectedIndexChanged

        If Me.IsActive Then

            ' CurrentSelectedTab still holds the tab being left, so the schedule is validated when
            ' leaving the schedule tab.
            If CurrentSelectedTab = inScheduleTab Then
                ValidateSchedule()
            End If

            If TabControl1.SelectedIndex = inLogTab Then

                ' The log is parsed only while the log table is empty; a job with no log entries
                ' is parsed again on every visit.
                If LogDataSet.Log.Rows.Count = 0 Then

                    Cursor.Current = Cursors.WaitCursor
                    LogDataSet.Merge(Log.Instance.ParseLog(False, JobRow.JobID, Vars.Inst.Vals.ParseLogFiles))
                    ReportViewer1.RefreshReport()
                    Cursor.Current = Cursors.Default

                End If

            End If


        End If

        ' Updated even while inactive, so it always holds the previous tab on the next change.
        CurrentSelectedTab = TabControl1.SelectedIndex

    End Sub

    Private Sub JobUploadForm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F1 Then

            ' Only the first three tabs have help screens; F1 on any other tab does nothing.
            Select Case TabControl1.SelectedIndex

                'JobSetup
                Case 0
                    HelpHelper.ViewHelp(HelpScreen.Job)

                    'Schedule
                Case 1
                    HelpHelper.ViewHelp(HelpScreen.JobSchedule)

                    'Paths
                Case 2
                    HelpHelper.ViewHelp(HelpScreen.JobPaths)

            End Select

        End If

    End Sub

    Private Sub ProcessMessage(ByVal Message As cMessage) Handles MsgReceiver.MessageReceived

        Select Case Message.Type

            Case CStr(7)

                Dim Msg As StatusMessage = DirectCast(Message, StatusMessage)

                'Only process Messages for this Job
                If Msg.JobID = JobID Then

                    ' Option Compare Text makes this comparison case-insensitive.
                    If Msg.Status = My.Resources.General.Ready Then
                        BindLastDates()
                    Else
                        StatusToolStripLabel.Text = Msg.Status
                    End If

                End If

            Case CStr(4)

                Dim Message2 As JobMessage = DirectCast(Message, JobMessage)


                'Only process Messages for this Job
                If Message2.Job.JobID = JobID Then


                    Select Case Message2.Command

                        Case JobCommandType.PrepareSync

                            ' Only run-result fields are copied, so unsaved user edits in the form
                            ' stay intact.
                            JobRow.LastRunDate = Message2.Job.LastRunDate
                            JobRow.SnapshotDate = Message2.Job.SnapshotDate
                            JobRow.UploadTargetSource = Message2.Job.UploadTargetSource
                            JobRow.JobStatus = Message2.Job.JobStatus
                            JobRow.RunCount = Message2.Job.RunCount
                            JobRow.SubmissionCount = Message2.Job.SubmissionCount
                            JobRow.JobStatusMessage = Message2.Job.JobStatusMessage
                            JobRow.TextBytes = Message2.Job.TextBytes
                            JobRow.TableName = Message2.Job.TableName

                            'Importantly update the export details for calls to folder picker
                            If ExportPathTextBox.Text = "" Then
                                JobRow.ExportPath = Message2.Job.ExportPath
                                ExportPathTextBox.Text = Message2.Job.ExportPath
                            End If

                            Me.BindLastDates()

                        Case JobCommandType.PreviewTable

                            ' With no result table, no preview is shown, but the row fields below
                            ' are still updated if a job is present.
                            If Not Message2.ResultTable Is Nothing Then

                                'The Target Directory browse button uses the export target path text box to called folder picker with correct path
                                'To enable this the preview call allowing the job to return a fully populated path.
                                'Otherwise if for example the path textbox is blank the folder picker will start at My Documents on each call which is mildly bizarre.
                                If ExportPathTextBox.Text = "" Then
                                    ExportPathTextBox.Text = Message2.Job.ExportPath
                                End If

                                'Show preview
                                Dim PreviewForm As New JobUploadPreviewForm(Message2.ResultTable, My.Resources.JobUpload.Preview, False, JobRow.JobID)
                                PreviewForm.Show()


                            End If

                            If Not Message2.Job Is Nothing Then

                                JobRow.TextBytes = Message2.Job.TextBytes
                                JobRow.TableName = Message2.Job.TableName

                            End If

                        Case JobCommandType.Snapshot

                            ' Only the first snapshot table is shown; an empty or missing snapshot
                            ' shows nothing.
                            If Not Message2.Snapshot Is Nothing AndAlso
                                    Message2.Snapshot.Tables.Count > 0 Then

                                'Show Snapshot
                                Dim SnapshotForm As New JobUploadPreviewForm(Message2.Snapshot.Tables(0), My.Resources.JobUpload.Snapshot, False, JobRow.JobID)
                                SnapshotForm.Show()

                            End If

                        ' Replaces the whole row with the sender's copy, discarding any unsaved
                        ' edits in this form.
                        Case Else

                            'Add an updated copy of the current Job into the JobDataSet and accept changes
                            JobDataSet.Clear()
                            JobDataSet.Job.ImportRow(Message2.Job)
                            JobDataSet.AcceptChanges()
                            ' Clear removed the old row, so JobRow must point at the newly
                            ' imported one.
                            JobRow = JobDataSet.Job(0)
                            BindLastDates()
                    End Select

                End If
        End Select


    End Sub

    Private Sub ClickFeedback()

        Cursor.Current = Cursors.WaitCursor
        Thread.Sleep(100)
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Copies only credentials that are non-null on the incoming row; null values leave the
    ''' existing ones unchanged.
    ''' </summary>
    Private Sub ReceiveData(ByVal sender As Object)

        'Authentication UI from role
        If TypeOf sender Is JobRow Then

            Dim newRow As JobRow = DirectCast(sender, JobRow)

            'Add the authentication credentials if exist
            If Not newRow.IsUserNameNull Then
                JobRow.UserName = newRow.UserName
            End If

            If Not newRow.IsPasswordNull Then
                JobRow.Password = newRow.Password
            End If

            If Not newRow.IsDatabaseUsernameNull Then
                JobRow.DatabaseUsername = newRow.DatabaseUsername
            End If

            If Not newRow.IsDatabasePasswordNull Then
                JobRow.DatabasePassword = newRow.DatabasePassword
            End If


        End If

    End Sub

    Private Sub SaveData()

        'Save the schedule days
        Dim ScheduleDays As String = ""
        ' Days are numbered from Sunday as 0; for example, Monday, Wednesday and Friday give
        ' "1,3,5".
        If SundayCheckBox.Checked Then ScheduleDays += "0,"
        If MondayCheckBox.Checked Then ScheduleDays += "1,"
        If TuesdayCheckBox.Checked Then ScheduleDays += "2,"
        If WednesdayCheckBox.Checked Then ScheduleDays += "3,"
        If ThursdayCheckBox.Checked Then ScheduleDays += "4,"
        If FridayCheckBox.Checked Then ScheduleDays += "5,"
        If SaturdayCheckBox.Checked Then ScheduleDays += "6,"
        ' Drops the trailing comma; with no day checked, the empty string is saved.
        If ScheduleDays.Length > 0 Then ScheduleDays = ScheduleDays.Remove(ScheduleDays.Length - 1, 1)
        JobRow.ScheduleDays = ScheduleDays

        'Ensure cursor is out of any control to commit any cross sheet edits
        JobBindingSource.EndEdit()

        'Accept changes to Dataset 
        JobDataSet.AcceptChanges()

        'Create a copy of the jobrow
        Dim Job As New JobDataSet.JobDataTable
        JobDataSet.Job.CopyToDataTable(Job, LoadOption.OverwriteChanges)

        'Save changes to Job - this is done by sending a Saved Message
        Dim Msg As New JobMessage(JobCommandType.Saved, JobSourceType.UserInterface, Job.Rows(0), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        MsgSender.SendMessage(Msg)

    End Sub

#End Region

End Class
