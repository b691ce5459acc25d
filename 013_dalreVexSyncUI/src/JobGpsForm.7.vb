' Handles the GPS job editor's lifecycle and message traffic. Load copies the job row and any
' schema, error, form and device datasets from the opening message, fills the lookup lists and
' binds the combo boxes. It then sets IsActive before the Configure and Bind steps, because
' ConfigureFileOptions does nothing while IsActive is false. Run sends the job with those
' datasets, and Job replies pulled by the 100 ms timer refresh trees, schema, devices, errors and
' the SQL preview. Most handlers catch exceptions and pass them to LogToUi instead of letting them
' escape.
Option Compare Text

Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus

Partial Public Class JobGpsForm
    Inherits BaseForm

    ''' <summary>
    ''' Role is set before the receiver is created, because the receiver is constructed with the
    ''' role name.
    ''' </summary>
    Public Sub New(ByVal _Msg As JobMessage)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Role = "JobGpsForm"
        MsgReceiver = New cReceiver(Role)
        Msg = _Msg
        JobID = _Msg.Job.JobID

        Using g As Drawing.Graphics = Me.CreateGraphics()
            ' Scales a 1000 by 600 size from 96 DPI; at 144 DPI, for example, this gives 1500 by
            ' 900.
            Me.Size = New Drawing.Size(CInt(1000.0F * g.DpiX / 96), CInt(600.0F * g.DpiY / 96))
        End Using
    End Sub

    Private Sub JobGpsForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The wait cursor is reset at the end even after a failure, because the Catch logs the
        ' exception and does not rethrow.
        Cursor.Current = Cursors.WaitCursor
        Try
            MsgSender = New cSender(Role)

            'Accept status and job replies from other roles
            Dim roleIsRole As New cRoleEquals(Role)
            ' Accepts Job or Status messages from any role except this form's own, so its own Run
            ' and Save messages are not received back.
            MsgReceiver.Filter = New cTypeEquals(CStr(SharedConstants.MessageType.Job)).And_Not(roleIsRole).Or_(New cTypeEquals(CStr(SharedConstants.MessageType.Status)).And_Not(roleIsRole))
            MsgReceiver.Filter.FilterName = "Job GPS   "
            MsgReceiver.Connect()

            SchemaHelper.LoadDataTypes(Me.DataTypeDataSet.DataType)

            ' The copied row is marked unchanged, so the close prompt reacts only to the user's
            ' edits.
            JobDataSet.Job.ImportRow(Msg.Job)
            JobDataSet.AcceptChanges()
            JobRow = JobDataSet.Job(0)

            ' Each optional dataset is merged only when the opening message carries it.
            If Msg.Schema IsNot Nothing Then SchemaDataSet.Merge(Msg.Schema)
            If Msg.Errors IsNot Nothing Then ErrorDataSet.Merge(Msg.Errors)
            If Msg.Form IsNot Nothing Then FormDataSet.Merge(Msg.Form)
            If Msg.Device IsNot Nothing Then DeviceDataSet.Merge(Msg.Device)

            JobHelper.PopulateExportType(ExportTypeDataSet, JobRow.ExportType, True)

            ' The interval values stored in the job are 0 for minutes and 1 for hours.
            ScheduleTypeDataSet.ScheduleType.AddScheduleTypeRow(0, [Shared].My.Resources.Job.Minute)
            ScheduleTypeDataSet.ScheduleType.AddScheduleTypeRow(1, [Shared].My.Resources.Job.Hour)

            ' The line-ending codes are 0 for CR LF, 1 for CR and 2 for none, created as Short
            ' values.
            LineEndingDataSet.LineEnding.AddLineEndingRow(CType(0, Short), [Shared].My.Resources.Job.LineEndingCrLf)
            LineEndingDataSet.LineEnding.AddLineEndingRow(CType(1, Short), [Shared].My.Resources.Job.LineEndingCr)
            LineEndingDataSet.LineEnding.AddLineEndingRow(CType(2, Short), [Shared].My.Resources.Job.LineEndingNone)

            ' The lookup tables are filled before these bindings, so SelectedValue can find the
            ' job's stored codes.
            ExportTypeComboBox.DataBindings.Add("SelectedValue", JobBindingSource, "ExportType", False)
            IntervalComboBox.DataBindings.Add("SelectedValue", JobBindingSource, "ScheduleIntervalType", False)
            LineEndingComboBox.DataBindings.Add("SelectedValue", JobBindingSource, "LineEnding", False)

            JobBindingSource.MoveFirst()

            ' Round-tripping through the short date string drops the time. At 14:30 on day 10, for
            ' example, the range runs from midnight on day 5 to midnight on day 11.
            BeginDateTimePicker.Value = CDate(Now().AddDays(-5).ToShortDateString)
            EndDateTimePicker.Value = CDate(Now().AddDays(1).ToShortDateString)
            ' A null BeginDate leaves the picker at its default; otherwise the stored value is
            ' shown after ToLocalTime.
            If JobRow.IsBeginDateNull = False Then StartAtDateTimePicker.Value = JobRow.BeginDate.ToLocalTime
            JobIDToolStripLabel.Text = String.Format([Shared].My.Resources.General.LogJobID, JobRow.JobID.ToString)

            ' Set before the Configure calls below, since ConfigureFileOptions returns early while
            ' this is false.
            IsActive = True

            ConfigureColumns()
            ConfigureFileOptions()
            ConfigureExtension()
            ConfigureBrowseButton()
            ConfigureSqlStatement()
            BindSchedule()
            BindErrorGrid()
            SetDeviceTabTitle()

            ChangedStartAtIndex = False
            JobNameTextBox.Select()
            ' Because IsActive is already true, a change of index here runs the tab handler.
            TabControl1.SelectedIndex = inSettingsTab

            ' The timer starts last, so no message is processed before the form is set up.
            UITimer = New System.Windows.Forms.Timer
            UITimer.Interval = 100
            UITimer.Start()
        Catch ex As Exception
            ' A failure is logged and the form stays open with whatever setup had completed.
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub JobGpsForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            IsActive = False
            If Not DataSaved Then
                JobBindingSource.EndEdit()
                SchemaBindingSource.EndEdit()
                ' The prompt appears when either the job row or the schema has unsaved edits.
                If FileHelper.HasChanges(JobDataSet, JobRow.JobID) Or FileHelper.HasChanges(SchemaDataSet, JobRow.JobID) Then
                    Select Case MessageBox.Show(My.Resources.Job.Save, My.Resources.JobGps.Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        Case DialogResult.Yes
                            SaveData()
                        Case DialogResult.Cancel
                            IsActive = True
                            e.Cancel = True
                    End Select
                End If
            End If
            ' Cleanup runs only when the close goes ahead: the timer stops, the receiver
            ' disconnects and the job's other forms close.
            If Not e.Cancel Then
                UITimer.Stop()
                MsgReceiver.Disconnect()
                My.Application.CloseJobForms(JobRow.JobID)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub OKToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKToolStripButton.Click
        Try
            ' Moving focus makes the control being edited commit its value before the SQL
            ' statement is rebuilt and the job is validated.
            TabControl1.Focus()
            ConfigureSqlStatement()
            If Not ValidateJob() Then Exit Sub
            IsActive = False
            SaveData()
            DataSaved = True
            Close()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Reverts the job, schema and form datasets to their last accepted state, then sets DataSaved
    ''' so closing skips the prompt.
    ''' </summary>
    Private Sub CancelToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelToolStripButton.Click
        IsActive = False
        JobDataSet.RejectChanges()
        SchemaDataSet.RejectChanges()
        FormDataSet.RejectChanges()
        DataSaved = True
        Close()
    End Sub

    Private Sub RunJobToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RunJobToolStripButton.Click
        Try
            TabControl1.Focus()
            ConfigureSqlStatement()
            If Not ValidateJob() Then Exit Sub
            ' The progress bar stays visible until a Job reply for this job hides it in
            ' ProcessMessage.
            TreeProgressBar.Visible = True
            SaveData()

            ' A detached copy of the row goes out with the schema, error, form and device
            ' datasets; the remaining message slots are left empty.
            Dim submittedJob As New JobDataSet.JobDataTable
            JobDataSet.Job.CopyToDataTable(submittedJob, LoadOption.OverwriteChanges)
            MsgSender.SendMessage(New JobMessage(SharedConstants.JobCommandType.Run, SharedConstants.JobSourceType.Gps, submittedJob.Rows(0), SchemaDataSet, Nothing, ErrorDataSet, Nothing, FormDataSet, Nothing, Nothing, Nothing, DeviceDataSet, Nothing, Nothing, Nothing, Nothing, Nothing))
            ' Gives a short busy cursor as a sign that the click was taken.
            ClickFeedback()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Updates are skipped while IsActive is false, but CurrentSelectedTab is still recorded, so
    ''' the next change knows which tab is being left.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If IsActive Then
            ' The schedule is validated when leaving the schedule tab.
            If CurrentSelectedTab = inScheduleTab Then ValidateSchedule()
            Select Case TabControl1.SelectedIndex
                Case inSettingsTab
                    ConfigureSqlStatement()
                Case inLogTab
                    ' The log is parsed only on the first visit that finds it empty; if parsing
                    ' returns no rows, the next visit parses again.
                    If LogDataSet.Log.Rows.Count = 0 Then
                        Cursor.Current = Cursors.WaitCursor
                        LogDataSet.Merge(Log.Instance.ParseLog(False, JobRow.JobID, Vars.Inst.Vals.ParseLogFiles))
                        ReportViewer1.RefreshReport()
                        Cursor.Current = Cursors.Default
                    End If
            End Select
        End If
        CurrentSelectedTab = TabControl1.SelectedIndex
    End Sub

    Private Sub UITimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles UITimer.Tick
        MsgReceiver.DeliverWaitingMessages()
    End Sub

    ''' <summary>
    ''' Handles only messages for this job: Status replaces the status label, and a Job reply
    ''' refreshes each part it carries.
    ''' </summary>
    Private Sub ProcessMessage(ByVal Message As cMessage) Handles MsgReceiver.MessageReceived
        Try
            Select Case Message.Type
                Case CStr(SharedConstants.MessageType.Status)
                    Dim aMessage As StatusMessage = CType(Message, StatusMessage)
                    If aMessage.JobID = JobID Then StatusToolStripLabel.Text = aMessage.Status

                Case CStr(SharedConstants.MessageType.Job)
                    Dim aJob As JobMessage = CType(Message, JobMessage)
                    If aJob.Job IsNot Nothing AndAlso aJob.Job.JobID = JobID Then
                        ' Replaces the held trees and redraws the tree starting from 0.
                        If aJob.Trees IsNot Nothing Then
                            Trees = aJob.Trees
                            PopulateTree(0)
                        End If
                        ' Schema and errors are cleared before merging, so a reply replaces their
                        ' contents rather than adding to them; devices go through MergeDevices
                        ' instead.
                        If aJob.Schema IsNot Nothing Then
                            SchemaDataSet.Clear()
                            SchemaDataSet.Merge(aJob.Schema)
                        End If
                        If aJob.Device IsNot Nothing Then
                            MergeDevices(aJob.Device)
                            SetDeviceTabTitle()
                        End If
                        If aJob.Errors IsNot Nothing Then
                            ErrorDataSet.Clear()
                            ErrorDataSet.Merge(aJob.Errors)
                            BindErrorGrid()
                        End If
                        ' A preview started from the SQL box is shown inline.
                        If IsPreviewStatement AndAlso aJob.ResultTable IsNot Nothing AndAlso aJob.ResultTable.Columns.Count > 0 Then
                            PreviewDataTable = aJob.ResultTable
                            PreviewStatement(PreviewDataTable, SQLStatementTextBox.Text)
                        End If
                        ' Any matching Job reply copies TextBytes and hides both progress bars,
                        ' whether or not it carries trees or fields.
                        JobRow.TextBytes = aJob.Job.TextBytes
                        TreeProgressBar.Visible = False
                        FieldsProgressBar.Visible = False
                    End If
            End Select
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Blocks the UI thread for 100 ms under a wait cursor, so the click shows a visible response.
    ''' </summary>
    Private Sub ClickFeedback()
        Cursor.Current = Cursors.WaitCursor
        Threading.Thread.Sleep(100)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' File exports show the path, file name and date/time options; database exports show the
    ''' server, port, table, SQL statement and database settings.
    ''' </summary>
    Private Sub ConfigureFileOptions()
        ' Returns while the form is loading or closing; Load calls this again once IsActive is
        ' true.
        If Not IsActive Then Exit Sub

        Dim IsDatabase As Boolean = False
        ' The listed types are database exports; any other value, or no selection, is treated as a
        ' file export.
        Select Case ExportTypeComboBox.SelectedValue
            Case SharedConstants.ExportType.SqlServer2000, SharedConstants.ExportType.SqlServer2005, SharedConstants.ExportType.MySql,
                 SharedConstants.ExportType.Oracle, SharedConstants.ExportType.Ase, SharedConstants.ExportType.Odbc
                IsDatabase = True
        End Select

        ExportPathLabel.Visible = Not IsDatabase
        ExportPathTextBox.Visible = Not IsDatabase
        BrowseButton.Visible = Not IsDatabase
        IncludeDateInFileNameCheckBox.Visible = Not IsDatabase
        IncludeTimeInFileNameCheckBox.Visible = Not IsDatabase
        DatabaseServerLabel.Visible = IsDatabase
        DatabaseServerTextBox.Visible = IsDatabase
        DatabasePortLabel.Visible = IsDatabase
        DatabasePortTextBox.Visible = IsDatabase
        TableNameLabel.Visible = IsDatabase
        TableNameTextBox.Visible = IsDatabase
        SQLStatementLabel.Visible = IsDatabase
        SQLStatementTextBox.Visible = IsDatabase
        SQLStatementEditCheckBox.Visible = IsDatabase
        PreviewSqlButton.Visible = IsDatabase
        DatabaseIntegratedAuthCheckBox.Visible = IsDatabase
        JobDatabaseSettingsButton.Visible = IsDatabase
        ' The database settings button is enabled only while integrated authentication is
        ' unchecked, as the box stands when this runs.
        JobDatabaseSettingsButton.Enabled = Not DatabaseIntegratedAuthCheckBox.Checked
        ' The browse button is reconfigured after the visibility changes above.
        ConfigureBrowseButton()
    End Sub

End Class
