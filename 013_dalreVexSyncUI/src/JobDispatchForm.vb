' Loads the job row from the opening JobMessage into the form's own dataset and binds the controls
' to it. Save and Run go out on the message bus as JobMessages, each carrying a detached copy of
' that row. A 100 ms timer pulls Status and Job messages from other roles and applies those whose
' JobID matches. FormClosing prompts to save only while DataSaved is false; OK and Cancel set it
' so the prompt is skipped. Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus

''' <summary>
''' Edits and runs a dispatch job: the source of the rows to dispatch (import type, path, table,
''' SQL, filter) and the SQL run after each row is posted and when its status changes.
''' </summary>
Public Class JobDispatchForm

    ''' <summary>
    ''' Set once from the opening message; incoming messages are matched against it.
    ''' </summary>
    Public ReadOnly JobID As Guid
    ''' <summary>
    ''' True only between the end of Load and the start of closing, or while a Cancel answer to the
    ''' save prompt keeps the form open.
    ''' </summary>
    Public IsActive As Boolean = False
    Dim Msg As JobMessage
    Dim JobRow As JobDataSet.JobRow
    ''' <summary>
    ''' Set by OK and Cancel, which have already saved or reverted the data, so FormClosing does not
    ''' ask again.
    ''' </summary>
    Dim DataSaved As Boolean = False
    Private Role As String = "JobDispatchForm"
    Dim WithEvents MsgSender As cSender = Nothing
    ''' <summary>
    ''' Created in the constructor, but given its filter and connected only in Load.
    ''' </summary>
    Private WithEvents MsgReceiver As cReceiver
    Private WithEvents UITimer As Timer

    ''' <summary>
    ''' Only the receiver is created here; the sender, the bindings and the timer wait for Load.
    ''' </summary>
    Public Sub New(ByVal _Msg As JobMessage)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MsgReceiver = New cReceiver(Role)
        Msg = _Msg
        JobID = _Msg.Job.JobID
    End Sub

    Private Sub JobDispatchForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        MsgSender = New cSender(Role)

        'Accept job and status messages from other roles
        Dim roleIsRole As New cRoleEquals(Role)
        ' Accepts Job or Status messages whose role is not this form's own, so the form does not
        ' receive its own Save and Run messages.
        MsgReceiver.Filter = New cTypeEquals(CStr(SharedConstants.MessageType.Job)).And_Not(roleIsRole).Or_(New cTypeEquals(CStr(SharedConstants.MessageType.Status)).And_Not(roleIsRole))
        MsgReceiver.Filter.FilterName = "Job Dispat"
        MsgReceiver.Connect()

        ' ImportRow copies the row into this form's dataset, and AcceptChanges marks it unchanged,
        ' so HasChanges later sees only the user's edits.
        JobDataSet.Job.ImportRow(Msg.Job)
        JobDataSet.AcceptChanges()
        ' The dataset holds just the imported row, so index 0 is the job being edited.
        JobRow = JobDataSet.Job(0)

        JobHelper.PopulateImportType(ExportTypeDataSet, JobRow.ExportType, True)
        ' Bound after the choice list is filled, so SelectedValue can find the job's current
        ' export type.
        ExportTypeComboBox.DataBindings.Add("SelectedValue", JobBindingSource, "ExportType")
        JobBindingSource.MoveFirst()

        Text = [Shared].My.Resources.JobDispatch.Title
        JobIDToolStripLabel.Text = String.Format([Shared].My.Resources.General.LogJobID, JobRow.JobID.ToString())
        IsActive = True

        ' Forms timer ticks run on the UI thread, so messages delivered from the tick can update
        ' controls directly.
        UITimer = New Timer
        UITimer.Interval = 100
        UITimer.Start()
        JobNameTextBox.Focus()
    End Sub

    Private Sub JobDispatchForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        IsActive = False
        If Not DataSaved Then
            ' Pushes any value still in an editing control into the row before the change check;
            ' otherwise the last edit could be missed.
            JobBindingSource.EndEdit()
            If FileHelper.HasChanges(JobDataSet, JobRow.JobID) Then
                ' Yes saves and closes; No closes without saving; Cancel keeps the form open and
                ' restores IsActive.
                Select Case MessageBox.Show([Shared].My.Resources.JobDispatch.Save, [Shared].My.Resources.JobDispatch.Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    Case DialogResult.Yes
                        SaveData()
                    Case DialogResult.Cancel
                        IsActive = True
                        e.Cancel = True
                End Select
            End If
        End If
        ' Cleanup runs only when the close goes ahead: the timer stops, the receiver disconnects
        ' and the job's other forms close.
        If e.Cancel = False Then
            UITimer.Stop()
            MsgReceiver.Disconnect()
            My.Application.CloseJobForms(JobRow.JobID)
        End If
    End Sub

    ''' <summary>
    ''' Validates, saves, then marks DataSaved so FormClosing does not prompt again.
    ''' </summary>
    Private Sub OKToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKToolStripButton.Click
        If ValidateJob() Then
            IsActive = False
            SaveData()
            DataSaved = True
            Close()
        End If
    End Sub

    Private Sub CancelToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelToolStripButton.Click
        IsActive = False
        ' Reverts the row to its last accepted state, which is the loaded row or the row as of the
        ' last SaveData.
        JobDataSet.RejectChanges()
        DataSaved = True
        Close()
    End Sub

    Private Sub RunJobToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RunJobToolStripButton.Click
        If ValidateJob() Then
            ' Saved first so the job is stored before it is run.
            SaveData()
            Dim Job As New JobDataSet.JobDataTable
            JobDataSet.Job.CopyToDataTable(Job, LoadOption.OverwriteChanges)
            ' Job.Rows(0) belongs to the new table, so the message does not share the row that
            ' this form keeps editing.
            MsgSender.SendMessage(New JobMessage(SharedConstants.JobCommandType.Run, SharedConstants.JobSourceType.JobDispatchForm, Job.Rows(0), Nothing))
        End If
    End Sub

    Private Sub SettingsButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SettingsButton.Click
        ' The settings dialog edits the job row in place.
        Dim f As New JobSettingsForm(JobRow)
        f.ShowDialog()
    End Sub

    Private Sub UITimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles UITimer.Tick
        MsgReceiver.DeliverWaitingMessages()
    End Sub

    ''' <summary>
    ''' Status messages for this job update the status label, and matching Job replies refresh the
    ''' run fields; all other messages are ignored.
    ''' </summary>
    Private Sub ProcessMessage(ByVal Message As cMessage) Handles MsgReceiver.MessageReceived
        Select Case Message.Type
            Case CStr(SharedConstants.MessageType.Status)
                Dim aMessage As StatusMessage = DirectCast(Message, StatusMessage)
                If aMessage.JobID = JobID Then StatusToolStripLabel.Text = aMessage.Status
            Case CStr(SharedConstants.MessageType.Job)
                Dim aJob As JobMessage = DirectCast(Message, JobMessage)
                ' Only the run results are copied, so edits in the form stay.
                If aJob.Job IsNot Nothing AndAlso aJob.Job.JobID = JobID Then
                    JobRow.LastRunDate = aJob.Job.LastRunDate
                    JobRow.JobStatus = aJob.Job.JobStatus
                    JobRow.RunCount = aJob.Job.RunCount
                    JobRow.JobStatusMessage = aJob.Job.JobStatusMessage
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The only rule is a non-empty job name; EndEdit first makes the bound row reflect what the
    ''' controls show.
    ''' </summary>
    Private Function ValidateJob() As Boolean
        JobBindingSource.EndEdit()
        If JobNameTextBox.Text = "" Then
            JobNameTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.JobDispatch.ValidateJob, [Shared].My.Resources.JobDispatch.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' AcceptChanges runs before sending, so later HasChanges checks compare against what was
    ''' saved.
    ''' </summary>
    Private Sub SaveData()
        JobBindingSource.EndEdit()
        JobDataSet.AcceptChanges()
        Dim Job As New JobDataSet.JobDataTable
        JobDataSet.Job.CopyToDataTable(Job, LoadOption.OverwriteChanges)
        MsgSender.SendMessage(New JobMessage(SharedConstants.JobCommandType.Save, SharedConstants.JobSourceType.JobDispatchForm, Job.Rows(0), Nothing))
    End Sub

End Class
