' Holds the setup and closing logic of a job editing form, built from a JobMessage that carries
' one job row and its optional related datasets. The constructor puts date pickers and labels into
' the tool strips, copies the message and sets a DPI-scaled size. Load connects a filtered message
' receiver, imports the job into the form's datasets, fills the lookup lists, binds the combo
' boxes to the job and then calls the Configure and Bind helpers. Shown, OK and Cancel all depend
' on JobRow, which is set during Load. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text

Imports dalreVex.Sync.Model
Imports System.Deployment.Application
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Ionic.Utils.Zip
Imports System.ServiceProcess

Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus
Imports dalreVex.Sync.Shared

Partial Public Class JobForm
    Inherits BaseForm

    Private WithEvents ReportViewer1 As ReportViewerCustom

    ''' <summary>
    ''' Fixed column positions; they must match the column order of the grids that index cells with
    ''' them.
    ''' </summary>
    Protected inColumnDisplay As Integer = 0
    Protected inValueColumn As Integer = 1
    Protected inColumnNameColumn As Integer = 2
    Protected inLengthColumn As Integer = 4
    Protected inLeftJustifiedColumn As Integer = 5
    Protected inDataTypeColumn As Integer = 6
    Protected inColumn As Integer = 7
    ' Schema columns 0 to 8 are system columns; exported fields start here.
    Protected inFieldExportPos As Integer = 9

    Protected inImageKeyColumn As Integer = 0
    Protected inImageValueColumn As Integer = 1
    Protected inImageBrowseColumn As Integer = 2

    Protected inSubmissionRecordIdColumn As Integer = 1
    Protected inSubmissionCreateColumn As Integer = 3
    Protected inSubmissionReceiveColumn As Integer = 4

    ''' <summary>
    ''' Tab positions for the main and format tab controls; Load selects its tabs by literal numbers
    ''' rather than through these.
    ''' </summary>
    Protected inSettingsTab As Integer = 0
    Protected inFormatTab As Integer = 1
    Protected inSubmissionsTab As Integer = 2
    Protected inScheduleTab As Integer = 3
    Protected inErrorsTab As Integer = 4
    Protected inLogTab As Integer = 5

    Protected inFieldsTab As Integer = 0
    Protected inAttachmentsTab As Integer = 1
    Protected inFilterTab As Integer = 2

    ''' <summary>
    ''' A value of -1 means no row has been picked yet.
    ''' </summary>
    Protected FieldsSelectedRow As Integer = -1
    Protected AttachmentsSelectedRow As Integer = -1
    Protected DataIsEditing As Boolean = False
    Protected ImageIsEditing As Boolean = False
    Protected ChangedExportType As Boolean = False
    Protected ChangedStartAtIndex As Boolean = False
    ''' <summary>
    ''' Both OK and Cancel set this before closing, so it marks a close through a toolbar button,
    ''' not that data was written.
    ''' </summary>
    Protected DataSaved As Boolean = False
    Protected SubmissionSelectAll As Boolean = True
    Protected ErrorSelectAll As Boolean = True
    Protected CurrentSelectedTab As Integer = 0
    Protected IncludedColor As System.Drawing.Color = System.Drawing.SystemColors.ControlText
    Protected NotIncludedColor As System.Drawing.Color = System.Drawing.SystemColors.ControlDark
    Protected SelectedColor As System.Drawing.Color = System.Drawing.SystemColors.HotTrack
    ''' <summary>
    ''' Each form instance builds its own Font objects at construction.
    ''' </summary>
    Protected SelectedFont As Font = New Font("Segoe UI", 9.0, FontStyle.Bold)
    Protected IncludedFont As Font = New Font("Segoe UI", 9.0)
    ''' <summary>
    ''' Field initializers run in the order they are declared, so Role already holds "JobForm" when
    ''' MsgReceiver below is built with it.
    ''' </summary>
    Protected Role As String = "JobForm"

    Protected IsPreviewStatement As Boolean = False
    Protected IsPreviewEditStatement As Boolean = False
    Protected PreviewTemplateOnly As Boolean = False
    ''' <summary>
    ''' Stays Nothing until Load creates it with the same role.
    ''' </summary>
    Private WithEvents MsgSender As cSender = Nothing
    Private WithEvents MsgReceiver As cReceiver = New cReceiver(Role)
    ''' <summary>
    ''' Created and started at the end of Load with a 100 ms interval.
    ''' </summary>
    Private WithEvents UITimer As Timer
#Region " Windows Form Designer generated code "
    Public Sub New(ByVal _Msg As JobMessage)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' ToolStripControlHost lets plain controls sit in a tool strip; Add appends, so the strip
        ' reads begin picker, "to" label, end picker, then the empty label added below.
        Me.host1 = New ToolStripControlHost(Me.BeginDateTimePicker)
        Me.SubmissionToolStrip.Items.Add(host1)
        Me.host2 = New ToolStripControlHost(Me.ToLabel)
        Me.SubmissionToolStrip.Items.Add(host2)
        Me.host3 = New ToolStripControlHost(Me.EndDateTimePicker)
        Me.SubmissionToolStrip.Items.Add(host3)

        Me.host4 = New ToolStripControlHost(SubmissionsDateTimePicker)
        ' Insert at index 1 puts the month picker right after the strip's first existing item.
        Me.SubmissionsToolStrip1.Items.Insert(1, host4)

        Dim lbl As New System.Windows.Forms.Label

        Me.host5 = New ToolStripControlHost(lbl)
        Me.SubmissionToolStrip.Items.Add(host5)

        ' Add any initialization after the InitializeComponent() call.
        Msg = _Msg
        ' JobID is kept apart from JobRow so the error handlers can log it even if Load fails
        ' before JobRow is set.
        JobID = Msg.Job.JobID

        ' The base size of 1000 by 600 is scaled by the screen DPI over 96; at 144 DPI that gives
        ' 1000*144/96 = 1500 by 600*144/96 = 900.
        Using g As Drawing.Graphics = Me.CreateGraphics()
            Dim x As Integer = CInt(1000.0F * g.DpiX / 96)
            Dim y As Integer = CInt(600.0F * g.DpiY / 96)
            Me.Size = New Drawing.Size(x, y)
        End Using

    End Sub

#End Region

    Private Sub JobForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The cursor is reset after the Try block, so it returns to normal even when Load fails
        ' and the error is logged.
        Cursor.Current = Cursors.WaitCursor
        Try
            MsgSender = New cSender(Role)

            'Take the status, error and job replies that ProcessMessage handles.
            Dim FilterSender As New cTypeEquals(CStr(Model.SharedConstants.MessageType.Status))
            Dim FilterSender6 As New cTypeEquals(CStr(Model.SharedConstants.MessageType.ErrorCause))
            Dim FilterSender4 As New cTypeEquals(CStr(Model.SharedConstants.MessageType.Job))
            Dim FilterRole As New cRoleEquals(Role)
            ' Each message type is paired with "not from this role". This form hears replies
            ' from other senders but ignores messages sent under its own role.
            MsgReceiver.Filter = FilterSender.And_Not(FilterRole).Or_(FilterSender6.And_Not(FilterRole)).Or_(FilterSender4.And_Not(FilterRole))
            MsgReceiver.Filter.FilterName = "Job       "
            ' The filter is assigned before Connect is called.
            MsgReceiver.Connect()

            ' Tabs 6 and 1 are each selected once before any data is loaded; Load returns to tab 0
            ' at its end.
            MainTabControl.SelectedIndex = 6
            MainTabControl.SelectedIndex = 1

            'Import the data from the msg into the datasets
            SchemaHelper.LoadDataTypes(Me.DataTypeDataSet.DataType)

            ' ImportRow keeps the row's state, so AcceptChanges marks it unchanged; this way
            ' Cancel's RejectChanges restores the imported values instead of dropping the row.
            Me.JobDataSet.Job.ImportRow(Msg.Job)
            Me.JobDataSet.AcceptChanges()
            ' The job table holds just the one imported row, so it sits at index 0.
            JobRow = JobDataSet.Job(0)

            ' Each optional part of the message is merged only when present; a missing part leaves
            ' its dataset empty.
            If Msg.Schema IsNot Nothing Then
                Me.SchemaDataSet.Merge(Msg.Schema)
            End If

            ' Runs after the schema merge, so it works on the job's stored schema rows.
            SchemaHelper.ConfigureSystemColumns(SchemaDataSet.Schema, JobRow)

            If Msg.Image IsNot Nothing Then Me.ImageDataSet.Merge(Msg.Image)
            If Msg.Form IsNot Nothing Then Me.FormDataSet.Merge(Msg.Form)

            If Msg.Errors IsNot Nothing Then Me.ErrorDataSet.Merge(Msg.Errors)

            If Msg.Jobs IsNot Nothing Then Me.JobDataSet1.Merge(Msg.Jobs)
            If Msg.Networkfleet IsNot Nothing Then Me.NetworkfleetDataSet.Merge(Msg.Networkfleet)
            If Msg.Fleetmatics IsNot Nothing Then Me.FleetmaticsDataSet.Merge(Msg.Fleetmatics)

            'Remove this job and all jobs chained to it by name so that we don't point back to the job itself.
            JobHelper.FilterForChainTo(JobDataSet1, JobRow.JobID, JobRow.UserName, JobRow.ChainToJobID)

            JobHelper.PopulateExportType(ExportTypeDataSet, JobRow.ExportType, False)
            FileHelper.LoadReportTemplateDataSet(ReportTemplateDataSet, JobRow.UserName)

            ' Lookup rows pair the numeric key stored in the job with display text from resources.
            Me.ScheduleTypeDataSet.ScheduleType.AddScheduleTypeRow(0, [Shared].My.Resources.Job.Minute)
            Me.ScheduleTypeDataSet.ScheduleType.AddScheduleTypeRow(1, [Shared].My.Resources.Job.Hour)

            Me.LineEndingDataSet.LineEnding.AddLineEndingRow(CType(0, Short), [Shared].My.Resources.Job.LineEndingCrLf)
            Me.LineEndingDataSet.LineEnding.AddLineEndingRow(CType(1, Short), [Shared].My.Resources.Job.LineEndingCr)
            Me.LineEndingDataSet.LineEnding.AddLineEndingRow(CType(2, Short), [Shared].My.Resources.Job.LineEndingNone)

            Me.DetailProcessTypeDataSet.DetailProcessType.AddDetailProcessTypeRow(0, [Shared].My.Resources.Job.DetailProcessStandard)
            Me.DetailProcessTypeDataSet.DetailProcessType.AddDetailProcessTypeRow(1, [Shared].My.Resources.Job.DetailProcessFlatten)
            Me.DetailProcessTypeDataSet.DetailProcessType.AddDetailProcessTypeRow(2, [Shared].My.Resources.Job.DetailProcessCollate)
            Me.DetailProcessTypeDataSet.DetailProcessType.AddDetailProcessTypeRow(3, [Shared].My.Resources.Job.DetailProcessMultiply)

            RemoveFromServerCheckBox.Visible = True
            RemoveFromServerOnExportCheckBox.Visible = False

            ' A job chained from another job cannot edit its own unread-data, start time or
            ' schedule settings.
            If JobRow.ChainFromJobName <> "" Then
                UseUnreadDataCheckBox.Enabled = False
                StartAtDateTimePicker.Enabled = False
                ScheduleCheckBox.Enabled = False
            End If

            ' Each combo's SelectedValue is two-way bound to a job column, with formatting turned
            ' off.
            ExportTypeComboBox.DataBindings.Add("SelectedValue", JobBindingSource, "ExportType", False)
            IntervalComboBox.DataBindings.Add("SelectedValue", JobBindingSource, "ScheduleIntervalType", False)
            LineEndingComboBox.DataBindings.Add("SelectedValue", JobBindingSource, "LineEnding", False)
            ChainToComboBox.DataBindings.Add("SelectedValue", JobBindingSource, "ChainToJobID", False)
            DetailProcessTypeComboBox.DataBindings.Add("SelectedValue", JobBindingSource, "DetailProcessType", False)
            ReportTemplateComboBox.DataBindings.Add("SelectedValue", JobBindingSource, "ReportTemplateKey", False)

            ' Unlicensed features lose their tab page entirely; licensed ones get their query-type
            ' list and binding.
            If Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.Networkfleet) = False Then
                Me.FormatTabControl.TabPages.Remove(Me.NetworkfleetTabPage)
            Else
                Me.NetworkfleetVehicleQueryTypeDataSet.NetworkfleetVehicleQueryType.AddNetworkfleetVehicleQueryTypeRow(0, [Shared].My.Resources.Job.NetworkfleetQueryAlias)
                ' List order is display order, so the keys run 0, 2, 1, 3 down the list.
                Me.NetworkfleetVehicleQueryTypeDataSet.NetworkfleetVehicleQueryType.AddNetworkfleetVehicleQueryTypeRow(2, [Shared].My.Resources.Job.NetworkfleetQueryLabel)
                Me.NetworkfleetVehicleQueryTypeDataSet.NetworkfleetVehicleQueryType.AddNetworkfleetVehicleQueryTypeRow(1, [Shared].My.Resources.Job.NetworkfleetQuerySerialNumber)
                Me.NetworkfleetVehicleQueryTypeDataSet.NetworkfleetVehicleQueryType.AddNetworkfleetVehicleQueryTypeRow(3, [Shared].My.Resources.Job.NetworkfleetQueryAll)
                NetworkFleetVehicleQueryComboBox.DataBindings.Add("SelectedValue", Me.NetworkfleetBindingSource, "NetworkfleetVehicleQueryType", False)
            End If

            If Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.Fleetmatics) = False Then
                Me.FormatTabControl.TabPages.Remove(Me.FleetmaticsTabPage)
            Else
                Me.FleetmaticsVehicleQueryTypeDataSet.FleetmaticsVehicleQueryType.AddFleetmaticsVehicleQueryTypeRow(1, [Shared].My.Resources.Job.FleetmaticsQueryClientId)
                FleetmaticsVehicleQueryComboBox.DataBindings.Add("SelectedValue", Me.FleetmaticsBindingSource, "FleetmaticsVehicleQueryType", False)
            End If

            Dim ds As New SMSProviderDataSet
            ' Email (key 1) is always offered.
            ds.SMSProvider.AddSMSProviderRow(1, [Shared].My.Resources.Job.NotificationEmail)

            ' Both sides of Or are evaluated. Clickatell (key 0) is added when licensed or when
            ' the job already stores 0; an unlicensed job with key 1 sees only Email, while one
            ' with key 0 still finds its stored value in the list.
            If Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.Clickatell) Or JobRow.SMSProviderID = 0 Then
                'Only allow selecting clickatell for a new job. Prevent clicking someone who has it.
                ds.SMSProvider.AddSMSProviderRow(0, [Shared].My.Resources.Job.NotificationClickatell)
            End If

            ' The data source is set before the display and value members, and SelectedValue is
            ' bound last, so the binding finds a filled list.
            Dim bs As New BindingSource(ds, "SMSProvider")
            SMSProviderComboBox.DataSource = bs
            SMSProviderComboBox.DisplayMember = "SMSProviderName"
            SMSProviderComboBox.ValueMember = "SMSProviderID"
            SMSProviderComboBox.DataBindings.Add("SelectedValue", Me.JobBindingSource, "SMSProviderID", False)

            DownloadBackgroundCheckBox.Visible = True

            JobBindingSource.MoveFirst()

            ' Passing through ToShortDateString and CDate drops the time, so at 15:30 on day 10
            ' the range runs from midnight on day 5 to midnight on day 11.
            BeginDateTimePicker.Value = CDate(Now().AddDays(-5).ToShortDateString)
            EndDateTimePicker.Value = CDate(Now().AddDays(1).ToShortDateString)

            ' The submissions view starts on the first day of the current month.
            Dim dt As Date = New Date(Now.Year, Now.Month, 1)
            CurrentSubmissionsDate = dt
            SubmissionsDateTimePicker.Value = dt

            If JobRow.IsBeginDateNull = False Then
                ' ToLocalTime treats a value of unspecified kind as UTC before converting it.
                StartAtDateTimePicker.Value = JobRow.BeginDate.ToLocalTime
            End If
            JobIDToolStripLabel.Text = String.Format([Shared].My.Resources.General.LogJobID, JobRow.JobID.ToString)
            SubmissionsAutoRefreshToolStripButton.Checked = My.Settings.SubmissionsAutoRefresh

            ' For unread-data jobs the start time can be changed only before the first unread run.
            If JobRow.UseUnReadData Then
                StartAtDateTimePicker.Enabled = JobRow.IsFirstUnreadRun
            End If

            ' The handler is attached after the start time is set above, so loading the stored
            ' value does not raise it.
            AddHandler StartAtDateTimePicker.ValueChanged, AddressOf StartAtDateTimePicker_ValueChanged

            ' IsActive is set before the Configure and Bind calls that follow.
            IsActive = True

            BindLastDates()

            ConfigureColumns()

            ConfigureFileOptions()

            ConfigureRemoveOptions()

            ConfigureExtension()

            BindSchedule()

            BindErrorGrid(True)
            ConfigureExportPathButton()
            ConfigureTemplatePathButton()
            ConfigureEditSqlStatement()


            SetNetworkfleetEnabled()
            SetFleetmaticsEnabled()

            ' Cleared after setup so that changes made by the calls above do not count as user
            ' edits.
            ChangedStartAtIndex = False

            JobNameTextBox.Select()
            MainTabControl.SelectedIndex = 0

            UITimer = New Timer
            UITimer.Interval = 100
            UITimer.Enabled = True
            UITimer.Start()

        Catch ex As Exception
            ' The error is logged and the form stays open with whatever had loaded before the
            ' failure.
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub JobForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Try
            ' A job with no user name opens the settings on first show, after the form is visible.
            If JobRow.IsUserNameNull Then
                OpenSettings()
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub OKToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKToolStripButton.Click
        Try
            'Set focus so that validated events fire and update our datasets.
            MainTabControl.Focus()

            ConfigureSqlStatement()

            ' On a failed check the form stays open and IsActive stays True.
            If Not ValidateJob() Then Exit Sub
            ' IsActive is cleared before saving and closing.
            IsActive = False
            SaveData()
            DataSaved = True
            Close()

        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub CancelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelToolStripButton.Click
        Try
            IsActive = False
            ' Four datasets are rolled back to their last accepted state; for the job row that is
            ' the state imported in Load.
            Me.JobDataSet.RejectChanges()
            Me.SchemaDataSet.RejectChanges()
            Me.ImageDataSet.RejectChanges()
            Me.FormDataSet.RejectChanges()
            ' Set on Cancel as well, so closing through Cancel is treated the same as after a
            ' save.
            DataSaved = True
            Close()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub
End Class
