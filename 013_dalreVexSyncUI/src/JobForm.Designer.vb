Partial Class JobForm
    Inherits BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JobForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.treeResults = New TreeViewCustom()
        Me.TreeProgressBar = New System.Windows.Forms.ProgressBar()
        Me.RecordsToolStrip = New ToolStripCustomBottom()
        Me.PreviousToolStripButton = New ToolStripButtonCustom()
        Me.RecordToolStripLabel = New ToolStripLabelCustom()
        Me.NextToolStripButton = New ToolStripButtonCustom()
        Me.AddAllToolStripButton = New ToolStripButtonCustom()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewTemplateToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SubmissionToolStrip = New ToolStripCustomTop()
        Me.ToolStripLabel2 = New ToolStripLabelCustom()
        Me.ExportToolStripButton = New ToolStripButtonCustom()
        Me.PreviewToolStripButton = New ToolStripButtonCustom()
        Me.RefreshSubmissionToolStripButton = New ToolStripButtonCustom()
        Me.BeginDateTimePicker = New DateTimePickerCustom()
        Me.EndDateTimePicker = New DateTimePickerCustom()
        Me.ToLabel = New LabelCustom()
        Me.FormatTabControl = New TabControlCustom()
        Me.FieldsTabPage = New TabPageCustom()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New DataGridViewCustom()
        Me.Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Calculated = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LengthDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LeftJustifiedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTypeDataSetBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataTypeDataSet = New dalreVex.Sync.Model.DataTypeDataSet()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FieldsContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FieldsDeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FieldsPasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchemaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SchemaDataSet = New dalreVex.Sync.Model.SchemaDataSet()
        Me.FieldsProgressBar = New System.Windows.Forms.ProgressBar()
        Me.SourceToolStrip = New ToolStripCustomBottom()
        Me.PopulateFormatToolStripButton = New ToolStripButtonCustom()
        Me.AttachmentsTabPage = New TabPageCustom()
        Me.TableLayoutPanel7 = New TableLayoutPanelCustom()
        Me.ImageDataGridView = New DataGridViewCustom()
        Me.ImageKeyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExportPathDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Browse = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.AttachmentsContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AttachmentsDeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ImageDataSet = New dalreVex.Sync.Model.ImageDataSet()
        Me.AttachmentBasePathLabel = New LabelCustom()
        Me.AttachmentBrowseButton = New ButtonCustom()
        Me.JobBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.JobDataSet = New dalreVex.Sync.Model.JobDataSet()
        Me.AttachmentBasePathTextBox = New TextBoxCustom()
        Me.FilterTabPage = New TabPageCustom()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.FilterTextBox = New TextBoxCustom()
        Me.EmailTabPage = New TabPageCustom()
        Me.TableLayoutPanelCustom4 = New TableLayoutPanelCustom()
        Me.EmailMergeCheckBox = New CheckBoxCustom()
        Me.EmailMergeToLabel = New LabelCustom()
        Me.EmailMergeToTextBox = New TextBoxCustom()
        Me.EmailMergeSubjectTextBox = New TextBoxCustom()
        Me.EmailMergeMessageTextBox = New TextBoxCustom()
        Me.EmailMergeSubjectLabel = New LabelCustom()
        Me.EmailMergeMessageLabel = New LabelCustom()
        Me.EmailSettingsMergeButton = New ButtonCustom()
        Me.SMSProviderComboBox = New ComboBoxCustom()
        Me.EmailMergeAttachCheckBox = New CheckBoxCustom()
        Me.SMSProviderLabel = New LabelCustom()
        Me.NetworkfleetTabPage = New TabPageCustom()
        Me.TableLayoutPanelCustom5 = New TableLayoutPanelCustom()
        Me.NetworkfleetCheckBox = New CheckBoxCustom()
        Me.NetworkfleetGroupBox = New GroupBoxCustom()
        Me.NetworkfleetFlowLayoutPanel = New FlowLayoutPanelCustom()
        Me.NetworkfleetAlertsDeviceCheckBox = New CheckBoxCustom()
        Me.NetworkfleetBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.NetworkfleetDataSet = New dalreVex.Sync.Model.NetworkfleetDataSet()
        Me.NetworkfleetDiagnosticsCheckBox = New CheckBoxCustom()
        Me.NetworkfleetDriverCheckBox = New CheckBoxCustom()
        Me.NetworkfleetDrivingStatisticsCheckBox = New CheckBoxCustom()
        Me.NetworkfleetGpsMessagesCheckBox = New CheckBoxCustom()
        Me.NetworkfleetGpsTripCheckBox = New CheckBoxCustom()
        Me.NetworkfleetHealthBufferCheckBox = New CheckBoxCustom()
        Me.NetworkfleetInspectionsCheckBox = New CheckBoxCustom()
        Me.NetworkfleetLastBufferCheckBox = New CheckBoxCustom()
        Me.NetworkfleetAlertsMaintenanceCheckBox = New CheckBoxCustom()
        Me.NetworkfleetSensorCheckBox = New CheckBoxCustom()
        Me.NetworkfleetServiceRecordsCheckBox = New CheckBoxCustom()
        Me.NetworkfleetVehicleCheckBox = New CheckBoxCustom()
        Me.NetworkfleetVehicleAttributesCheckBox = New CheckBoxCustom()
        Me.NetworkfleetVehicleGroupsCheckBox = New CheckBoxCustom()
        Me.NetworkfleetVehicleLabel = New LabelCustom()
        Me.NetworkfleetVehicleTextBox = New TextBoxCustom()
        Me.NetworkfleetVehicleAliasLabel = New LabelCustom()
        Me.NetworkfleetVehicleAliasTextBox = New TextBoxCustom()
        Me.NetworkfleetGpsTripStartLabel = New LabelCustom()
        Me.NetworkfleetGpsTripStartTextBox = New TextBoxCustom()
        Me.NetworkfleetGpsTripStopLabel = New LabelCustom()
        Me.NetworkfleetGpsTripStopTextBox = New TextBoxCustom()
        Me.NetworkfleetVehicleQueryLabel = New LabelCustom()
        Me.NetworkFleetVehicleQueryComboBox = New ComboBoxCustom()
        Me.NetworkfleetVehicleQueryTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.NetworkfleetVehicleQueryTypeDataSet = New dalreVex.Sync.Model.NetworkfleetVehicleQueryTypeDataSet()
        Me.FleetmaticsTabPage = New TabPageCustom()
        Me.TableLayoutPanelCustom6 = New TableLayoutPanelCustom()
        Me.FleetmaticsCheckBox = New CheckBoxCustom()
        Me.FleetmaticsGroupBox = New GroupBoxCustom()
        Me.FlowLayoutPanelCustom1 = New FlowLayoutPanelCustom()
        Me.FleetmaticsVehicleCheckBox = New CheckBoxCustom()
        Me.FleetmaticsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FleetmaticsDataSet = New dalreVex.Sync.Model.FleetmaticsDataSet()
        Me.FleetmaticsGpsMessagesCheckBox = New CheckBoxCustom()
        Me.FleetmaticsVehicleLabel = New LabelCustom()
        Me.FleetmaticsVehicleTextBox = New TextBoxCustom()
        Me.FleetmaticsStartLabel = New LabelCustom()
        Me.FleetmaticsStartTextBox = New TextBoxCustom()
        Me.FleetmaticsStopLabel = New LabelCustom()
        Me.FleetmaticsStopTextBox = New TextBoxCustom()
        Me.FleetmaticsVehicleQueryComboBox = New ComboBoxCustom()
        Me.FleetmaticsVehicleQueryTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FleetmaticsVehicleQueryTypeDataSet = New dalreVex.Sync.Model.FleetmaticsVehicleQueryTypeDataSet()
        Me.FleetmaticsQueryTypeLabel = New LabelCustom()
        Me.LogBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LogDataSet = New dalreVex.Sync.Model.LogDataSet()
        Me.JobNameTextBox = New TextBoxCustom()
        Me.FormBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FormDataSet = New dalreVex.Sync.Model.FormDataSet()
        Me.JobNameLabel = New LabelCustom()
        Me.TableNameLabel = New LabelCustom()
        Me.TableNameTextBox = New TextBoxCustom()
        Me.IncludeTimeInFileNameCheckBox = New CheckBoxCustom()
        Me.BackUpPreviousFilesCheckBox = New CheckBoxCustom()
        Me.ExportPathButton = New ButtonCustom()
        Me.FileNameLabel = New LabelCustom()
        Me.ExportFileTextBox = New TextBoxCustom()
        Me.ExportTypeLabel = New LabelCustom()
        Me.ExportTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ExportTypeDataSet = New dalreVex.Sync.Model.ExportTypeDataSet()
        Me.IncludeDateInFileNameCheckBox = New CheckBoxCustom()
        Me.ExportPathLabel = New LabelCustom()
        Me.ExportPathTextBox = New TextBoxCustom()
        Me.SettingsButton = New ButtonCustom()
        Me.MainTabControl = New TabControlCustom()
        Me.SettingsTabPage = New TabPageCustom()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.ExportGroupBox = New GroupBoxCustom()
        Me.TableLayoutPanel6 = New TableLayoutPanelCustom()
        Me.ExportTypeComboBox = New ComboBoxCustom()
        Me.DatabasePortTextBox = New TextBoxCustom()
        Me.DelimiterLabel = New LabelCustom()
        Me.LineEndingComboBox = New ComboBoxCustom()
        Me.LineEndingBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LineEndingDataSet = New dalreVex.Sync.Model.LineEndingDataSet()
        Me.DatabaseServerTextBox = New TextBoxCustom()
        Me.LineEndingLabel = New LabelCustom()
        Me.DatabaseServerLabel = New LabelCustom()
        Me.JobDatabaseSettingsButton = New ButtonCustom()
        Me.DatabaseIntegratedAuthCheckBox = New CheckBoxCustom()
        Me.PreviewEditSqlButton = New ButtonCustom()
        Me.EditSqlStatementLabel = New LabelCustom()
        Me.EditSqlStatementTextBox = New TextBoxCustom()
        Me.SQLStatementEditCheckBox = New CheckBoxCustom()
        Me.DelimiterTextBox = New TextBoxCustom()
        Me.DelimiterUseUnicodeCheckBox = New CheckBoxCustom()
        Me.SQLStatementLabel = New LabelCustom()
        Me.SQLStatementTextBox = New TextBoxCustom()
        Me.PreviewSqlButton = New ButtonCustom()
        Me.TemplatePathLabel = New LabelCustom()
        Me.TemplatePathTextBox = New TextBoxCustom()
        Me.TemplatePathButton = New ButtonCustom()
        Me.DatabasePortLabel = New LabelCustom()
        Me.GeneralGroupBox = New GroupBoxCustom()
        Me.TableLayoutPanel5 = New TableLayoutPanelCustom()
        Me.StartAtDateTimePicker = New DateTimePickerCustom()
        Me.ClearDownloadListButton = New ButtonCustom()
        Me.Label3 = New LabelCustom()
        Me.ParametersGroupBox = New GroupBoxCustom()
        Me.ParametersListBox = New ListBoxCustom()
        Me.FormatTabPage = New TabPageCustom()
        Me.SubmissionsTabPage = New TabPageCustom()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SubmissionsDataGridView = New DataGridViewCustom()
        Me.SubmissionSelectColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SubmissionIdColumn = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.NameTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RcdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Out = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Err = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SubmissionListDataSet = New dalreVex.Sync.Model.SubmissionListDataSet()
        Me.SubmissionsProgressBar = New System.Windows.Forms.ProgressBar()
        Me.SubmissionsToolStrip2 = New ToolStripCustomBottom()
        Me.SelectAllToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.SubmissionsPreviewSelectedToolStripButton = New ToolStripButtonCustom()
        Me.SubmissionsDownloadSelectedToolStripButton = New ToolStripButtonCustom()
        Me.SubmissionsResendSelectedToolStripButton = New ToolStripButtonCustom()
        Me.ClearHistoryToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SubmissionsDeleteSelectedToolStripButton = New ToolStripButtonCustom()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SubmissionsDownloadAllToolStripButton = New ToolStripButtonCustom()
        Me.SubmissionsToolStrip1 = New ToolStripCustomTop()
        Me.ToolStripLabel1 = New ToolStripLabelCustom()
        Me.SubmissionListRefreshToolStripButton = New ToolStripButtonCustom()
        Me.SubmissionsAutoRefreshToolStripButton = New ToolStripButtonCustom()
        Me.SubmissionsDateTimePicker = New DateTimePickerCustom()
        Me.ScheduleTabPage = New TabPageCustom()
        Me.ScheduleGroupBox = New GroupBoxCustom()
        Me.TableLayoutPanelCustom2 = New TableLayoutPanelCustom()
        Me.DateTimePicker2 = New DateTimePickerCustom()
        Me.Time2Label = New LabelCustom()
        Me.MondayCheckBox = New CheckBoxCustom()
        Me.Time1Label = New LabelCustom()
        Me.DateTimePicker1 = New DateTimePickerCustom()
        Me.TuesdayCheckBox = New CheckBoxCustom()
        Me.WednesdayCheckBox = New CheckBoxCustom()
        Me.ThursdayCheckBox = New CheckBoxCustom()
        Me.IntervalComboBox = New ComboBoxCustom()
        Me.ScheduleTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ScheduleTypeDataSet = New dalreVex.Sync.Model.ScheduleTypeDataSet()
        Me.IntervalLabel = New LabelCustom()
        Me.IntervalNumericUpDown = New NumericUpDownCustom()
        Me.FridayCheckBox = New CheckBoxCustom()
        Me.SaturdayCheckBox = New CheckBoxCustom()
        Me.SundayCheckBox = New CheckBoxCustom()
        Me.Label8 = New LabelCustom()
        Me.TableLayoutPanelCustom1 = New TableLayoutPanelCustom()
        Me.ScheduleCheckBox = New CheckBoxCustom()
        Me.ErrorsTabPage = New TabPageCustom()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ErrorDataGridView = New DataGridViewCustom()
        Me.SelectColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataPath = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.ErrorText = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.ErrorDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsEdit = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IsDelete = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ErrorBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ErrorDataSet = New dalreVex.Sync.Model.ErrorDataSet()
        Me.ErrorsProgressBar = New System.Windows.Forms.ProgressBar()
        Me.ErrorsToolStrip = New ToolStripCustomBottom()
        Me.ErrorSelectAllToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.DownloadSelectedToolStripButton = New ToolStripButtonCustom()
        Me.ResendSelectedToolStripButton = New ToolStripButtonCustom()
        Me.DeleteSelectedToolStripButton = New ToolStripButtonCustom()
        Me.LogTabPage = New TabPageCustom()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ReportViewer1 = New ReportViewerCustom()
        Me.LogToolStrip = New ToolStripCustomBottom()
        Me.RefreshToolStripButton = New ToolStripButtonCustom()
        Me.LoadAllLogToolStripButton = New ToolStripButtonCustom()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.JobIDToolStripLabel = New ToolStripLabelCustom()
        Me.TabPage1 = New TabPageCustom()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.ExportOptionsGroupBox = New GroupBoxCustom()
        Me.TableLayoutPanel2 = New TableLayoutPanelCustom()
        Me.DeletePreviousTableCheckBox = New CheckBoxCustom()
        Me.IncludeColumnHeadersCheckBox = New CheckBoxCustom()
        Me.UseEncryptionCheckBox = New CheckBoxCustom()
        Me.ExportNullsCheckBox = New CheckBoxCustom()
        Me.OverwriteAttachmentsCheckBox = New CheckBoxCustom()
        Me.BlankDateValueTextBox = New TextBoxCustom()
        Me.BlankDateValueLabel = New LabelCustom()
        Me.SyncEditsCheckBox = New CheckBoxCustom()
        Me.SyncDeletesCheckBox = New CheckBoxCustom()
        Me.GeneralOptionsGroupBox = New GroupBoxCustom()
        Me.TableLayoutPanel1 = New TableLayoutPanelCustom()
        Me.ChainToLabel = New LabelCustom()
        Me.ChainToComboBox = New ComboBoxCustom()
        Me.JobBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.JobDataSet1 = New dalreVex.Sync.Model.JobDataSet()
        Me.ChainFromLabel = New LabelCustom()
        Me.ChainFromTextBox = New TextBoxCustom()
        Me.LabelCustom1 = New LabelCustom()
        Me.JobIDTextBox = New TextBoxCustom()
        Me.CommandButton = New ButtonCustom()
        Me.CommandLineJobLabel = New LabelCustom()
        Me.CommandLineJobTextBox = New TextBoxCustom()
        Me.SubmissionGroupBox = New GroupBoxCustom()
        Me.TableLayoutPanel4 = New TableLayoutPanelCustom()
        Me.GetEditedSubmissionsCheckBox = New CheckBoxCustom()
        Me.RemoveFromServerCheckBox = New CheckBoxCustom()
        Me.GetDeletedSubmissionsCheckBox = New CheckBoxCustom()
        Me.RemoveFromServerOnExportCheckBox = New CheckBoxCustom()
        Me.ExportOnceCheckBox = New CheckBoxCustom()
        Me.ConvertGridToTableCheckBox = New CheckBoxCustom()
        Me.UseUnreadDataCheckBox = New CheckBoxCustom()
        Me.ExpandSingleRepeatsCheckBoxCustom = New CheckBoxCustom()
        Me.ArchiveSubmissionsCheckBox = New CheckBoxCustom()
        Me.DownloadBackgroundCheckBox = New CheckBoxCustom()
        Me.DetailProcessTypeLabel = New LabelCustom()
        Me.DetailProcessTypeComboBox = New ComboBoxCustom()
        Me.DetailProcessTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DetailProcessTypeDataSet = New dalreVex.Sync.Model.DetailProcessTypeDataSet()
        Me.SubmissionExportLabel = New LabelCustom()
        Me.SubmissionExportTextBox = New TextBoxCustom()
        Me.SubmissionBrowseButton = New ButtonCustom()
        Me.RefreshTemplateButton = New ButtonCustom()
        Me.ReportTemplateComboBox = New ComboBoxCustom()
        Me.ReportTemplateBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportTemplateDataSet = New dalreVex.Sync.Model.ReportTemplateDataSet()
        Me.ReportTemplateLabel = New LabelCustom()
        Me.ReportTemplateButton = New ButtonCustom()
        Me.NotificationGroupBox = New GroupBoxCustom()
        Me.TableLayoutPanelCustom3 = New TableLayoutPanelCustom()
        Me.EmailNotificationCheckBox = New CheckBoxCustom()
        Me.EmailOnlyOnFailureCheckBox = New CheckBoxCustom()
        Me.EmailAttachFileCheckBox = New CheckBoxCustom()
        Me.EmailToLabel = New LabelCustom()
        Me.EmailToTextBox = New TextBoxCustom()
        Me.EmailSettingsAdvancedButton = New ButtonCustom()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New ToolStripCustomNoBorder()
        Me.CancelToolStripButton = New ToolStripButtonCustom()
        Me.OKToolStripButton = New ToolStripButtonCustom()
        Me.RunJobToolStripButton = New ToolStripButtonCustom()
        Me.IconToolStripButton = New ToolStripButtonCustom()
        Me.StatusToolStripLabel = New ToolStripLabelCustom()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.RecordsToolStrip.SuspendLayout()
        Me.SubmissionToolStrip.SuspendLayout()
        Me.FormatTabControl.SuspendLayout()
        Me.FieldsTabPage.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTypeDataSetBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTypeDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FieldsContextMenuStrip.SuspendLayout()
        CType(Me.SchemaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchemaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SourceToolStrip.SuspendLayout()
        Me.AttachmentsTabPage.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.ImageDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AttachmentsContextMenuStrip.SuspendLayout()
        CType(Me.ImageBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JobBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JobDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FilterTabPage.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.EmailTabPage.SuspendLayout()
        Me.TableLayoutPanelCustom4.SuspendLayout()
        Me.NetworkfleetTabPage.SuspendLayout()
        Me.TableLayoutPanelCustom5.SuspendLayout()
        Me.NetworkfleetGroupBox.SuspendLayout()
        Me.NetworkfleetFlowLayoutPanel.SuspendLayout()
        CType(Me.NetworkfleetBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NetworkfleetDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NetworkfleetVehicleQueryTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NetworkfleetVehicleQueryTypeDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FleetmaticsTabPage.SuspendLayout()
        Me.TableLayoutPanelCustom6.SuspendLayout()
        Me.FleetmaticsGroupBox.SuspendLayout()
        Me.FlowLayoutPanelCustom1.SuspendLayout()
        CType(Me.FleetmaticsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FleetmaticsDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FleetmaticsVehicleQueryTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FleetmaticsVehicleQueryTypeDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportTypeDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainTabControl.SuspendLayout()
        Me.SettingsTabPage.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.ExportGroupBox.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.LineEndingBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineEndingDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralGroupBox.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.ParametersGroupBox.SuspendLayout()
        Me.FormatTabPage.SuspendLayout()
        Me.SubmissionsTabPage.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.SubmissionsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubmissionListDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SubmissionsToolStrip2.SuspendLayout()
        Me.SubmissionsToolStrip1.SuspendLayout()
        Me.ScheduleTabPage.SuspendLayout()
        Me.ScheduleGroupBox.SuspendLayout()
        Me.TableLayoutPanelCustom2.SuspendLayout()
        CType(Me.ScheduleTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScheduleTypeDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IntervalNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelCustom1.SuspendLayout()
        Me.ErrorsTabPage.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.ErrorDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ErrorsToolStrip.SuspendLayout()
        Me.LogTabPage.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.LogToolStrip.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.ExportOptionsGroupBox.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GeneralOptionsGroupBox.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.JobBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JobDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SubmissionGroupBox.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.DetailProcessTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DetailProcessTypeDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportTemplateBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportTemplateDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NotificationGroupBox.SuspendLayout()
        Me.TableLayoutPanelCustom3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.SplitContainer1.Panel1, "SplitContainer1.Panel1")
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Panel2.Controls.Add(Me.FormatTabControl)
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.treeResults)
        Me.Panel4.Controls.Add(Me.TreeProgressBar)
        Me.Panel4.Controls.Add(Me.RecordsToolStrip)
        Me.Panel4.Controls.Add(Me.SubmissionToolStrip)
        Me.Panel4.Controls.Add(Me.BeginDateTimePicker)
        Me.Panel4.Controls.Add(Me.EndDateTimePicker)
        Me.Panel4.Controls.Add(Me.ToLabel)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'treeResults
        '
        Me.treeResults.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.treeResults, "treeResults")
        Me.treeResults.Name = "treeResults"
        '
        'TreeProgressBar
        '
        resources.ApplyResources(Me.TreeProgressBar, "TreeProgressBar")
        Me.TreeProgressBar.MarqueeAnimationSpeed = 30
        Me.TreeProgressBar.Name = "TreeProgressBar"
        Me.TreeProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'RecordsToolStrip
        '
        Me.RecordsToolStrip.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.RecordsToolStrip, "RecordsToolStrip")
        Me.RecordsToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.RecordsToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreviousToolStripButton, Me.RecordToolStripLabel, Me.NextToolStripButton, Me.AddAllToolStripButton, Me.ToolStripSeparator1, Me.ViewTemplateToolStripButton})
        Me.RecordsToolStrip.Name = "RecordsToolStrip"
        '
        'PreviousToolStripButton
        '
        resources.ApplyResources(Me.PreviousToolStripButton, "PreviousToolStripButton")
        Me.PreviousToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PreviousToolStripButton.Name = "PreviousToolStripButton"
        '
        'RecordToolStripLabel
        '
        resources.ApplyResources(Me.RecordToolStripLabel, "RecordToolStripLabel")
        Me.RecordToolStripLabel.Name = "RecordToolStripLabel"
        '
        'NextToolStripButton
        '
        resources.ApplyResources(Me.NextToolStripButton, "NextToolStripButton")
        Me.NextToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NextToolStripButton.Name = "NextToolStripButton"
        '
        'AddAllToolStripButton
        '
        Me.AddAllToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.AddAllToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.AddAllToolStripButton, "AddAllToolStripButton")
        Me.AddAllToolStripButton.Name = "AddAllToolStripButton"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ViewTemplateToolStripButton
        '
        Me.ViewTemplateToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ViewTemplateToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ViewTemplateToolStripButton, "ViewTemplateToolStripButton")
        Me.ViewTemplateToolStripButton.Name = "ViewTemplateToolStripButton"
        '
        'SubmissionToolStrip
        '
        Me.SubmissionToolStrip.BackColor = System.Drawing.Color.White
        Me.SubmissionToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.SubmissionToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ExportToolStripButton, Me.PreviewToolStripButton, Me.RefreshSubmissionToolStripButton})
        resources.ApplyResources(Me.SubmissionToolStrip, "SubmissionToolStrip")
        Me.SubmissionToolStrip.Name = "SubmissionToolStrip"
        '
        'ToolStripLabel2
        '
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        '
        'ExportToolStripButton
        '
        Me.ExportToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.ExportToolStripButton, "ExportToolStripButton")
        Me.ExportToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ExportToolStripButton.Image = My.Resources.Resources.Run_16x16
        Me.ExportToolStripButton.Name = "ExportToolStripButton"
        '
        'PreviewToolStripButton
        '
        Me.PreviewToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.PreviewToolStripButton, "PreviewToolStripButton")
        Me.PreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PreviewToolStripButton.Name = "PreviewToolStripButton"
        '
        'RefreshSubmissionToolStripButton
        '
        Me.RefreshSubmissionToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.RefreshSubmissionToolStripButton, "RefreshSubmissionToolStripButton")
        Me.RefreshSubmissionToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RefreshSubmissionToolStripButton.Name = "RefreshSubmissionToolStripButton"
        '
        'BeginDateTimePicker
        '
        resources.ApplyResources(Me.BeginDateTimePicker, "BeginDateTimePicker")
        Me.BeginDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.BeginDateTimePicker.Name = "BeginDateTimePicker"
        '
        'EndDateTimePicker
        '
        resources.ApplyResources(Me.EndDateTimePicker, "EndDateTimePicker")
        Me.EndDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.EndDateTimePicker.Name = "EndDateTimePicker"
        '
        'ToLabel
        '
        resources.ApplyResources(Me.ToLabel, "ToLabel")
        Me.ToLabel.Name = "ToLabel"
        '
        'FormatTabControl
        '
        Me.FormatTabControl.Controls.Add(Me.FieldsTabPage)
        Me.FormatTabControl.Controls.Add(Me.AttachmentsTabPage)
        Me.FormatTabControl.Controls.Add(Me.FilterTabPage)
        Me.FormatTabControl.Controls.Add(Me.EmailTabPage)
        Me.FormatTabControl.Controls.Add(Me.NetworkfleetTabPage)
        Me.FormatTabControl.Controls.Add(Me.FleetmaticsTabPage)
        resources.ApplyResources(Me.FormatTabControl, "FormatTabControl")
        Me.FormatTabControl.Name = "FormatTabControl"
        Me.FormatTabControl.SelectedIndex = 0
        '
        'FieldsTabPage
        '
        Me.FieldsTabPage.BackColor = System.Drawing.Color.White
        Me.FieldsTabPage.Controls.Add(Me.Panel9)
        resources.ApplyResources(Me.FieldsTabPage, "FieldsTabPage")
        Me.FieldsTabPage.Name = "FieldsTabPage"
        Me.FieldsTabPage.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Control
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.DataGridView1)
        Me.Panel9.Controls.Add(Me.FieldsProgressBar)
        Me.Panel9.Controls.Add(Me.SourceToolStrip)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column, Me.ValueDataGridViewTextBoxColumn, Me.ColumnName, Me.Calculated, Me.LengthDataGridViewTextBoxColumn, Me.LeftJustifiedDataGridViewCheckBoxColumn, Me.DataType, Me.DataGridViewTextBoxColumn1})
        Me.DataGridView1.ContextMenuStrip = Me.FieldsContextMenuStrip
        Me.DataGridView1.DataSource = Me.SchemaBindingSource
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.GridColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        '
        'Column
        '
        resources.ApplyResources(Me.Column, "Column")
        Me.Column.Name = "Column"
        '
        'ValueDataGridViewTextBoxColumn
        '
        Me.ValueDataGridViewTextBoxColumn.DataPropertyName = "Value"
        resources.ApplyResources(Me.ValueDataGridViewTextBoxColumn, "ValueDataGridViewTextBoxColumn")
        Me.ValueDataGridViewTextBoxColumn.Name = "ValueDataGridViewTextBoxColumn"
        '
        'ColumnName
        '
        Me.ColumnName.DataPropertyName = "ColumnName"
        resources.ApplyResources(Me.ColumnName, "ColumnName")
        Me.ColumnName.Name = "ColumnName"
        '
        'Calculated
        '
        Me.Calculated.DataPropertyName = "Calculated"
        resources.ApplyResources(Me.Calculated, "Calculated")
        Me.Calculated.Name = "Calculated"
        '
        'LengthDataGridViewTextBoxColumn
        '
        Me.LengthDataGridViewTextBoxColumn.DataPropertyName = "Length"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.LengthDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.LengthDataGridViewTextBoxColumn, "LengthDataGridViewTextBoxColumn")
        Me.LengthDataGridViewTextBoxColumn.Name = "LengthDataGridViewTextBoxColumn"
        Me.LengthDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'LeftJustifiedDataGridViewCheckBoxColumn
        '
        Me.LeftJustifiedDataGridViewCheckBoxColumn.DataPropertyName = "LeftJustified"
        resources.ApplyResources(Me.LeftJustifiedDataGridViewCheckBoxColumn, "LeftJustifiedDataGridViewCheckBoxColumn")
        Me.LeftJustifiedDataGridViewCheckBoxColumn.Name = "LeftJustifiedDataGridViewCheckBoxColumn"
        '
        'DataType
        '
        Me.DataType.DataPropertyName = "DataType"
        Me.DataType.DataSource = Me.DataTypeBindingSource
        Me.DataType.DisplayMember = "DataTypeName"
        Me.DataType.DropDownWidth = 150
        resources.ApplyResources(Me.DataType, "DataType")
        Me.DataType.MaxDropDownItems = 10
        Me.DataType.Name = "DataType"
        Me.DataType.ValueMember = "DataTypeID"
        '
        'DataTypeBindingSource
        '
        Me.DataTypeBindingSource.DataMember = "DataType"
        Me.DataTypeBindingSource.DataSource = Me.DataTypeDataSetBindingSource
        '
        'DataTypeDataSetBindingSource
        '
        Me.DataTypeDataSetBindingSource.DataSource = Me.DataTypeDataSet
        Me.DataTypeDataSetBindingSource.Position = 0
        '
        'DataTypeDataSet
        '
        Me.DataTypeDataSet.DataSetName = "DataTypeDataSet"
        Me.DataTypeDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Column"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FieldsContextMenuStrip
        '
        resources.ApplyResources(Me.FieldsContextMenuStrip, "FieldsContextMenuStrip")
        Me.FieldsContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FieldsDeleteToolStripMenuItem, Me.CopyRowsToolStripMenuItem, Me.FieldsPasteToolStripMenuItem})
        Me.FieldsContextMenuStrip.Name = "ContextMenuStrip1"
        '
        'FieldsDeleteToolStripMenuItem
        '
        Me.FieldsDeleteToolStripMenuItem.Name = "FieldsDeleteToolStripMenuItem"
        resources.ApplyResources(Me.FieldsDeleteToolStripMenuItem, "FieldsDeleteToolStripMenuItem")
        '
        'CopyRowsToolStripMenuItem
        '
        Me.CopyRowsToolStripMenuItem.Name = "CopyRowsToolStripMenuItem"
        resources.ApplyResources(Me.CopyRowsToolStripMenuItem, "CopyRowsToolStripMenuItem")
        '
        'FieldsPasteToolStripMenuItem
        '
        Me.FieldsPasteToolStripMenuItem.Name = "FieldsPasteToolStripMenuItem"
        resources.ApplyResources(Me.FieldsPasteToolStripMenuItem, "FieldsPasteToolStripMenuItem")
        '
        'SchemaBindingSource
        '
        Me.SchemaBindingSource.DataMember = "Schema"
        Me.SchemaBindingSource.DataSource = Me.SchemaDataSet
        '
        'SchemaDataSet
        '
        Me.SchemaDataSet.DataSetName = "SchemaDataSet"
        Me.SchemaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'FieldsProgressBar
        '
        resources.ApplyResources(Me.FieldsProgressBar, "FieldsProgressBar")
        Me.FieldsProgressBar.MarqueeAnimationSpeed = 30
        Me.FieldsProgressBar.Name = "FieldsProgressBar"
        Me.FieldsProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'SourceToolStrip
        '
        Me.SourceToolStrip.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.SourceToolStrip, "SourceToolStrip")
        Me.SourceToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.SourceToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PopulateFormatToolStripButton})
        Me.SourceToolStrip.Name = "SourceToolStrip"
        '
        'PopulateFormatToolStripButton
        '
        Me.PopulateFormatToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.PopulateFormatToolStripButton, "PopulateFormatToolStripButton")
        Me.PopulateFormatToolStripButton.Name = "PopulateFormatToolStripButton"
        '
        'AttachmentsTabPage
        '
        Me.AttachmentsTabPage.BackColor = System.Drawing.Color.White
        Me.AttachmentsTabPage.Controls.Add(Me.TableLayoutPanel7)
        resources.ApplyResources(Me.AttachmentsTabPage, "AttachmentsTabPage")
        Me.AttachmentsTabPage.Name = "AttachmentsTabPage"
        Me.AttachmentsTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.ImageDataGridView, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.AttachmentBasePathLabel, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.AttachmentBrowseButton, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.AttachmentBasePathTextBox, 1, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'ImageDataGridView
        '
        Me.ImageDataGridView.AllowDrop = True
        Me.ImageDataGridView.AutoGenerateColumns = False
        Me.ImageDataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ImageDataGridView.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ImageDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageDataGridView.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.ImageDataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.ImageDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ImageDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ImageKeyDataGridViewTextBoxColumn, Me.ExportPathDataGridViewTextBoxColumn, Me.Browse})
        Me.TableLayoutPanel7.SetColumnSpan(Me.ImageDataGridView, 3)
        Me.ImageDataGridView.ContextMenuStrip = Me.AttachmentsContextMenuStrip
        Me.ImageDataGridView.DataSource = Me.ImageBindingSource
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ImageDataGridView.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ImageDataGridView, "ImageDataGridView")
        Me.ImageDataGridView.GridColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.ImageDataGridView.Name = "ImageDataGridView"
        Me.ImageDataGridView.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        '
        'ImageKeyDataGridViewTextBoxColumn
        '
        Me.ImageKeyDataGridViewTextBoxColumn.DataPropertyName = "ImageKey"
        resources.ApplyResources(Me.ImageKeyDataGridViewTextBoxColumn, "ImageKeyDataGridViewTextBoxColumn")
        Me.ImageKeyDataGridViewTextBoxColumn.Name = "ImageKeyDataGridViewTextBoxColumn"
        Me.ImageKeyDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ExportPathDataGridViewTextBoxColumn
        '
        Me.ExportPathDataGridViewTextBoxColumn.DataPropertyName = "ExportPath"
        resources.ApplyResources(Me.ExportPathDataGridViewTextBoxColumn, "ExportPathDataGridViewTextBoxColumn")
        Me.ExportPathDataGridViewTextBoxColumn.Name = "ExportPathDataGridViewTextBoxColumn"
        '
        'Browse
        '
        Me.Browse.DataPropertyName = "ImageKey"
        Me.Browse.Name = "Browse"
        Me.Browse.Text = "Browse"
        Me.Browse.UseColumnTextForLinkValue = True
        '
        'AttachmentsContextMenuStrip
        '
        Me.AttachmentsContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AttachmentsDeleteToolStripMenuItem})
        Me.AttachmentsContextMenuStrip.Name = "AttachmentsContextMenuStrip"
        resources.ApplyResources(Me.AttachmentsContextMenuStrip, "AttachmentsContextMenuStrip")
        '
        'AttachmentsDeleteToolStripMenuItem
        '
        Me.AttachmentsDeleteToolStripMenuItem.Name = "AttachmentsDeleteToolStripMenuItem"
        resources.ApplyResources(Me.AttachmentsDeleteToolStripMenuItem, "AttachmentsDeleteToolStripMenuItem")
        '
        'ImageBindingSource
        '
        Me.ImageBindingSource.DataMember = "Image"
        Me.ImageBindingSource.DataSource = Me.ImageDataSet
        '
        'ImageDataSet
        '
        Me.ImageDataSet.DataSetName = "ImageDataSet"
        Me.ImageDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'AttachmentBasePathLabel
        '
        resources.ApplyResources(Me.AttachmentBasePathLabel, "AttachmentBasePathLabel")
        Me.AttachmentBasePathLabel.Name = "AttachmentBasePathLabel"
        '
        'AttachmentBrowseButton
        '
        resources.ApplyResources(Me.AttachmentBrowseButton, "AttachmentBrowseButton")
        Me.AttachmentBrowseButton.DataBindings.Add(New System.Windows.Forms.Binding("Tag", Me.JobBindingSource, "AttachmentFileSystemType", True))
        Me.AttachmentBrowseButton.Name = "AttachmentBrowseButton"
        Me.AttachmentBrowseButton.UseVisualStyleBackColor = True
        '
        'JobBindingSource
        '
        Me.JobBindingSource.DataMember = "Job"
        Me.JobBindingSource.DataSource = Me.JobDataSet
        '
        'JobDataSet
        '
        Me.JobDataSet.DataSetName = "JobDataSet"
        Me.JobDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'AttachmentBasePathTextBox
        '
        Me.AttachmentBasePathTextBox.AllowDrop = True
        resources.ApplyResources(Me.AttachmentBasePathTextBox, "AttachmentBasePathTextBox")
        Me.AttachmentBasePathTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "AttachmentBasePath", True))
        Me.AttachmentBasePathTextBox.Name = "AttachmentBasePathTextBox"
        '
        'FilterTabPage
        '
        Me.FilterTabPage.BackColor = System.Drawing.Color.White
        Me.FilterTabPage.Controls.Add(Me.Panel7)
        resources.ApplyResources(Me.FilterTabPage, "FilterTabPage")
        Me.FilterTabPage.Name = "FilterTabPage"
        Me.FilterTabPage.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.Control
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.FilterTextBox)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'FilterTextBox
        '
        Me.FilterTextBox.AllowDrop = True
        Me.FilterTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "Filter", True))
        resources.ApplyResources(Me.FilterTextBox, "FilterTextBox")
        Me.FilterTextBox.Name = "FilterTextBox"
        '
        'EmailTabPage
        '
        Me.EmailTabPage.BackColor = System.Drawing.Color.White
        Me.EmailTabPage.Controls.Add(Me.TableLayoutPanelCustom4)
        resources.ApplyResources(Me.EmailTabPage, "EmailTabPage")
        Me.EmailTabPage.Name = "EmailTabPage"
        Me.EmailTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelCustom4
        '
        Me.TableLayoutPanelCustom4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom4, "TableLayoutPanelCustom4")
        Me.TableLayoutPanelCustom4.Controls.Add(Me.EmailMergeCheckBox, 0, 0)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.EmailMergeToLabel, 1, 2)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.EmailMergeToTextBox, 2, 2)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.EmailMergeSubjectTextBox, 2, 3)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.EmailMergeMessageTextBox, 2, 4)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.EmailMergeSubjectLabel, 1, 3)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.EmailMergeMessageLabel, 1, 4)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.EmailSettingsMergeButton, 2, 6)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.SMSProviderComboBox, 2, 1)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.EmailMergeAttachCheckBox, 1, 5)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.SMSProviderLabel, 1, 1)
        Me.TableLayoutPanelCustom4.Name = "TableLayoutPanelCustom4"
        '
        'EmailMergeCheckBox
        '
        resources.ApplyResources(Me.EmailMergeCheckBox, "EmailMergeCheckBox")
        Me.TableLayoutPanelCustom4.SetColumnSpan(Me.EmailMergeCheckBox, 3)
        Me.EmailMergeCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "EmailMerge", True))
        Me.EmailMergeCheckBox.Name = "EmailMergeCheckBox"
        Me.EmailMergeCheckBox.UseVisualStyleBackColor = True
        '
        'EmailMergeToLabel
        '
        resources.ApplyResources(Me.EmailMergeToLabel, "EmailMergeToLabel")
        Me.EmailMergeToLabel.Name = "EmailMergeToLabel"
        '
        'EmailMergeToTextBox
        '
        Me.EmailMergeToTextBox.AllowDrop = True
        resources.ApplyResources(Me.EmailMergeToTextBox, "EmailMergeToTextBox")
        Me.EmailMergeToTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "EmailMergeTo", True))
        Me.EmailMergeToTextBox.Name = "EmailMergeToTextBox"
        '
        'EmailMergeSubjectTextBox
        '
        Me.EmailMergeSubjectTextBox.AllowDrop = True
        resources.ApplyResources(Me.EmailMergeSubjectTextBox, "EmailMergeSubjectTextBox")
        Me.EmailMergeSubjectTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "EmailMergeSubject", True))
        Me.EmailMergeSubjectTextBox.Name = "EmailMergeSubjectTextBox"
        '
        'EmailMergeMessageTextBox
        '
        Me.EmailMergeMessageTextBox.AcceptsReturn = True
        Me.EmailMergeMessageTextBox.AcceptsTab = True
        Me.EmailMergeMessageTextBox.AllowDrop = True
        resources.ApplyResources(Me.EmailMergeMessageTextBox, "EmailMergeMessageTextBox")
        Me.EmailMergeMessageTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "EmailMergeMessage", True))
        Me.EmailMergeMessageTextBox.Name = "EmailMergeMessageTextBox"
        '
        'EmailMergeSubjectLabel
        '
        resources.ApplyResources(Me.EmailMergeSubjectLabel, "EmailMergeSubjectLabel")
        Me.EmailMergeSubjectLabel.Name = "EmailMergeSubjectLabel"
        '
        'EmailMergeMessageLabel
        '
        resources.ApplyResources(Me.EmailMergeMessageLabel, "EmailMergeMessageLabel")
        Me.EmailMergeMessageLabel.Name = "EmailMergeMessageLabel"
        '
        'EmailSettingsMergeButton
        '
        resources.ApplyResources(Me.EmailSettingsMergeButton, "EmailSettingsMergeButton")
        Me.EmailSettingsMergeButton.Name = "EmailSettingsMergeButton"
        Me.EmailSettingsMergeButton.UseVisualStyleBackColor = True
        '
        'SMSProviderComboBox
        '
        resources.ApplyResources(Me.SMSProviderComboBox, "SMSProviderComboBox")
        Me.SMSProviderComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SMSProviderComboBox.FormattingEnabled = True
        Me.SMSProviderComboBox.Name = "SMSProviderComboBox"
        '
        'EmailMergeAttachCheckBox
        '
        resources.ApplyResources(Me.EmailMergeAttachCheckBox, "EmailMergeAttachCheckBox")
        Me.TableLayoutPanelCustom4.SetColumnSpan(Me.EmailMergeAttachCheckBox, 2)
        Me.EmailMergeAttachCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "EmailMergeAttach", True))
        Me.EmailMergeAttachCheckBox.Name = "EmailMergeAttachCheckBox"
        Me.EmailMergeAttachCheckBox.UseVisualStyleBackColor = True
        '
        'SMSProviderLabel
        '
        resources.ApplyResources(Me.SMSProviderLabel, "SMSProviderLabel")
        Me.SMSProviderLabel.Name = "SMSProviderLabel"
        '
        'NetworkfleetTabPage
        '
        Me.NetworkfleetTabPage.BackColor = System.Drawing.Color.White
        Me.NetworkfleetTabPage.Controls.Add(Me.TableLayoutPanelCustom5)
        resources.ApplyResources(Me.NetworkfleetTabPage, "NetworkfleetTabPage")
        Me.NetworkfleetTabPage.Name = "NetworkfleetTabPage"
        Me.NetworkfleetTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelCustom5
        '
        Me.TableLayoutPanelCustom5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom5, "TableLayoutPanelCustom5")
        Me.TableLayoutPanelCustom5.Controls.Add(Me.NetworkfleetCheckBox, 0, 0)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.NetworkfleetGroupBox, 1, 6)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.NetworkfleetVehicleLabel, 1, 3)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.NetworkfleetVehicleTextBox, 2, 3)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.NetworkfleetVehicleAliasLabel, 1, 2)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.NetworkfleetVehicleAliasTextBox, 2, 2)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.NetworkfleetGpsTripStartLabel, 1, 4)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.NetworkfleetGpsTripStartTextBox, 2, 4)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.NetworkfleetGpsTripStopLabel, 1, 5)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.NetworkfleetGpsTripStopTextBox, 2, 5)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.NetworkfleetVehicleQueryLabel, 1, 1)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.NetworkFleetVehicleQueryComboBox, 2, 1)
        Me.TableLayoutPanelCustom5.Name = "TableLayoutPanelCustom5"
        '
        'NetworkfleetCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetCheckBox, "NetworkfleetCheckBox")
        Me.TableLayoutPanelCustom5.SetColumnSpan(Me.NetworkfleetCheckBox, 3)
        Me.NetworkfleetCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "Networkfleet", True))
        Me.NetworkfleetCheckBox.Name = "NetworkfleetCheckBox"
        Me.NetworkfleetCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetGroupBox
        '
        resources.ApplyResources(Me.NetworkfleetGroupBox, "NetworkfleetGroupBox")
        Me.TableLayoutPanelCustom5.SetColumnSpan(Me.NetworkfleetGroupBox, 2)
        Me.NetworkfleetGroupBox.Controls.Add(Me.NetworkfleetFlowLayoutPanel)
        Me.NetworkfleetGroupBox.Name = "NetworkfleetGroupBox"
        Me.NetworkfleetGroupBox.TabStop = False
        '
        'NetworkfleetFlowLayoutPanel
        '
        Me.NetworkfleetFlowLayoutPanel.BackColor = System.Drawing.Color.White
        Me.NetworkfleetFlowLayoutPanel.Controls.Add(Me.NetworkfleetAlertsDeviceCheckBox)
        Me.NetworkfleetFlowLayoutPanel.Controls.Add(Me.NetworkfleetDiagnosticsCheckBox)
        Me.NetworkfleetFlowLayoutPanel.Controls.Add(Me.NetworkfleetDriverCheckBox)
        Me.NetworkfleetFlowLayoutPanel.Controls.Add(Me.NetworkfleetDrivingStatisticsCheckBox)
        Me.NetworkfleetFlowLayoutPanel.Controls.Add(Me.NetworkfleetGpsMessagesCheckBox)
        Me.NetworkfleetFlowLayoutPanel.Controls.Add(Me.NetworkfleetGpsTripCheckBox)
        Me.NetworkfleetFlowLayoutPanel.Controls.Add(Me.NetworkfleetHealthBufferCheckBox)
        Me.NetworkfleetFlowLayoutPanel.Controls.Add(Me.NetworkfleetInspectionsCheckBox)
        Me.NetworkfleetFlowLayoutPanel.Controls.Add(Me.NetworkfleetLastBufferCheckBox)
        Me.NetworkfleetFlowLayoutPanel.Controls.Add(Me.NetworkfleetAlertsMaintenanceCheckBox)
        Me.NetworkfleetFlowLayoutPanel.Controls.Add(Me.NetworkfleetSensorCheckBox)
        Me.NetworkfleetFlowLayoutPanel.Controls.Add(Me.NetworkfleetServiceRecordsCheckBox)
        Me.NetworkfleetFlowLayoutPanel.Controls.Add(Me.NetworkfleetVehicleCheckBox)
        Me.NetworkfleetFlowLayoutPanel.Controls.Add(Me.NetworkfleetVehicleAttributesCheckBox)
        Me.NetworkfleetFlowLayoutPanel.Controls.Add(Me.NetworkfleetVehicleGroupsCheckBox)
        resources.ApplyResources(Me.NetworkfleetFlowLayoutPanel, "NetworkfleetFlowLayoutPanel")
        Me.NetworkfleetFlowLayoutPanel.Name = "NetworkfleetFlowLayoutPanel"
        '
        'NetworkfleetAlertsDeviceCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetAlertsDeviceCheckBox, "NetworkfleetAlertsDeviceCheckBox")
        Me.NetworkfleetAlertsDeviceCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.NetworkfleetBindingSource, "AlertsDevice", True))
        Me.NetworkfleetAlertsDeviceCheckBox.Name = "NetworkfleetAlertsDeviceCheckBox"
        Me.NetworkfleetAlertsDeviceCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetBindingSource
        '
        Me.NetworkfleetBindingSource.DataMember = "Networkfleet"
        Me.NetworkfleetBindingSource.DataSource = Me.NetworkfleetDataSet
        '
        'NetworkfleetDataSet
        '
        Me.NetworkfleetDataSet.DataSetName = "NetworkfleetDataSet"
        Me.NetworkfleetDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'NetworkfleetDiagnosticsCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetDiagnosticsCheckBox, "NetworkfleetDiagnosticsCheckBox")
        Me.NetworkfleetDiagnosticsCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.NetworkfleetBindingSource, "Diagnostics", True))
        Me.NetworkfleetDiagnosticsCheckBox.Name = "NetworkfleetDiagnosticsCheckBox"
        Me.NetworkfleetDiagnosticsCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetDriverCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetDriverCheckBox, "NetworkfleetDriverCheckBox")
        Me.NetworkfleetDriverCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.NetworkfleetBindingSource, "Driver", True))
        Me.NetworkfleetDriverCheckBox.Name = "NetworkfleetDriverCheckBox"
        Me.NetworkfleetDriverCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetDrivingStatisticsCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetDrivingStatisticsCheckBox, "NetworkfleetDrivingStatisticsCheckBox")
        Me.NetworkfleetDrivingStatisticsCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.NetworkfleetBindingSource, "DrivingStatistics", True))
        Me.NetworkfleetDrivingStatisticsCheckBox.Name = "NetworkfleetDrivingStatisticsCheckBox"
        Me.NetworkfleetDrivingStatisticsCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetGpsMessagesCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetGpsMessagesCheckBox, "NetworkfleetGpsMessagesCheckBox")
        Me.NetworkfleetGpsMessagesCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.NetworkfleetBindingSource, "GpsMessages", True))
        Me.NetworkfleetGpsMessagesCheckBox.Name = "NetworkfleetGpsMessagesCheckBox"
        Me.NetworkfleetGpsMessagesCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetGpsTripCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetGpsTripCheckBox, "NetworkfleetGpsTripCheckBox")
        Me.NetworkfleetGpsTripCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.NetworkfleetBindingSource, "GpsTrip", True))
        Me.NetworkfleetGpsTripCheckBox.Name = "NetworkfleetGpsTripCheckBox"
        Me.NetworkfleetGpsTripCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetHealthBufferCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetHealthBufferCheckBox, "NetworkfleetHealthBufferCheckBox")
        Me.NetworkfleetHealthBufferCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.NetworkfleetBindingSource, "HealthBuffer", True))
        Me.NetworkfleetHealthBufferCheckBox.Name = "NetworkfleetHealthBufferCheckBox"
        Me.NetworkfleetHealthBufferCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetInspectionsCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetInspectionsCheckBox, "NetworkfleetInspectionsCheckBox")
        Me.NetworkfleetInspectionsCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.NetworkfleetBindingSource, "Inspections", True))
        Me.NetworkfleetInspectionsCheckBox.Name = "NetworkfleetInspectionsCheckBox"
        Me.NetworkfleetInspectionsCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetLastBufferCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetLastBufferCheckBox, "NetworkfleetLastBufferCheckBox")
        Me.NetworkfleetLastBufferCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.NetworkfleetBindingSource, "LastBuffer", True))
        Me.NetworkfleetLastBufferCheckBox.Name = "NetworkfleetLastBufferCheckBox"
        Me.NetworkfleetLastBufferCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetAlertsMaintenanceCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetAlertsMaintenanceCheckBox, "NetworkfleetAlertsMaintenanceCheckBox")
        Me.NetworkfleetAlertsMaintenanceCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.NetworkfleetBindingSource, "AlertsMaintenance", True))
        Me.NetworkfleetAlertsMaintenanceCheckBox.Name = "NetworkfleetAlertsMaintenanceCheckBox"
        Me.NetworkfleetAlertsMaintenanceCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetSensorCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetSensorCheckBox, "NetworkfleetSensorCheckBox")
        Me.NetworkfleetSensorCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.NetworkfleetBindingSource, "Sensor", True))
        Me.NetworkfleetSensorCheckBox.Name = "NetworkfleetSensorCheckBox"
        Me.NetworkfleetSensorCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetServiceRecordsCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetServiceRecordsCheckBox, "NetworkfleetServiceRecordsCheckBox")
        Me.NetworkfleetServiceRecordsCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.NetworkfleetBindingSource, "ServiceRecords", True))
        Me.NetworkfleetServiceRecordsCheckBox.Name = "NetworkfleetServiceRecordsCheckBox"
        Me.NetworkfleetServiceRecordsCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetVehicleCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetVehicleCheckBox, "NetworkfleetVehicleCheckBox")
        Me.NetworkfleetVehicleCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.NetworkfleetBindingSource, "Vehicle", True))
        Me.NetworkfleetVehicleCheckBox.Name = "NetworkfleetVehicleCheckBox"
        Me.NetworkfleetVehicleCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetVehicleAttributesCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetVehicleAttributesCheckBox, "NetworkfleetVehicleAttributesCheckBox")
        Me.NetworkfleetVehicleAttributesCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.NetworkfleetBindingSource, "VehicleAttributes", True))
        Me.NetworkfleetVehicleAttributesCheckBox.Name = "NetworkfleetVehicleAttributesCheckBox"
        Me.NetworkfleetVehicleAttributesCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetVehicleGroupsCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetVehicleGroupsCheckBox, "NetworkfleetVehicleGroupsCheckBox")
        Me.NetworkfleetVehicleGroupsCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.NetworkfleetBindingSource, "VehicleGroups", True))
        Me.NetworkfleetVehicleGroupsCheckBox.Name = "NetworkfleetVehicleGroupsCheckBox"
        Me.NetworkfleetVehicleGroupsCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetVehicleLabel
        '
        resources.ApplyResources(Me.NetworkfleetVehicleLabel, "NetworkfleetVehicleLabel")
        Me.NetworkfleetVehicleLabel.Name = "NetworkfleetVehicleLabel"
        '
        'NetworkfleetVehicleTextBox
        '
        Me.NetworkfleetVehicleTextBox.AllowDrop = True
        resources.ApplyResources(Me.NetworkfleetVehicleTextBox, "NetworkfleetVehicleTextBox")
        Me.NetworkfleetVehicleTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.NetworkfleetBindingSource, "VehicleField", True))
        Me.NetworkfleetVehicleTextBox.Name = "NetworkfleetVehicleTextBox"
        Me.ToolTip1.SetToolTip(Me.NetworkfleetVehicleTextBox, resources.GetString("NetworkfleetVehicleTextBox.ToolTip"))
        '
        'NetworkfleetVehicleAliasLabel
        '
        resources.ApplyResources(Me.NetworkfleetVehicleAliasLabel, "NetworkfleetVehicleAliasLabel")
        Me.NetworkfleetVehicleAliasLabel.Name = "NetworkfleetVehicleAliasLabel"
        '
        'NetworkfleetVehicleAliasTextBox
        '
        resources.ApplyResources(Me.NetworkfleetVehicleAliasTextBox, "NetworkfleetVehicleAliasTextBox")
        Me.NetworkfleetVehicleAliasTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.NetworkfleetBindingSource, "VehicleFieldAlias", True))
        Me.NetworkfleetVehicleAliasTextBox.Name = "NetworkfleetVehicleAliasTextBox"
        Me.ToolTip1.SetToolTip(Me.NetworkfleetVehicleAliasTextBox, resources.GetString("NetworkfleetVehicleAliasTextBox.ToolTip"))
        '
        'NetworkfleetGpsTripStartLabel
        '
        resources.ApplyResources(Me.NetworkfleetGpsTripStartLabel, "NetworkfleetGpsTripStartLabel")
        Me.NetworkfleetGpsTripStartLabel.Name = "NetworkfleetGpsTripStartLabel"
        '
        'NetworkfleetGpsTripStartTextBox
        '
        Me.NetworkfleetGpsTripStartTextBox.AllowDrop = True
        resources.ApplyResources(Me.NetworkfleetGpsTripStartTextBox, "NetworkfleetGpsTripStartTextBox")
        Me.NetworkfleetGpsTripStartTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.NetworkfleetBindingSource, "GpsTripStartField", True))
        Me.NetworkfleetGpsTripStartTextBox.Name = "NetworkfleetGpsTripStartTextBox"
        '
        'NetworkfleetGpsTripStopLabel
        '
        resources.ApplyResources(Me.NetworkfleetGpsTripStopLabel, "NetworkfleetGpsTripStopLabel")
        Me.NetworkfleetGpsTripStopLabel.Name = "NetworkfleetGpsTripStopLabel"
        '
        'NetworkfleetGpsTripStopTextBox
        '
        Me.NetworkfleetGpsTripStopTextBox.AllowDrop = True
        resources.ApplyResources(Me.NetworkfleetGpsTripStopTextBox, "NetworkfleetGpsTripStopTextBox")
        Me.NetworkfleetGpsTripStopTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.NetworkfleetBindingSource, "GpsTripStopField", True))
        Me.NetworkfleetGpsTripStopTextBox.Name = "NetworkfleetGpsTripStopTextBox"
        '
        'NetworkfleetVehicleQueryLabel
        '
        resources.ApplyResources(Me.NetworkfleetVehicleQueryLabel, "NetworkfleetVehicleQueryLabel")
        Me.NetworkfleetVehicleQueryLabel.Name = "NetworkfleetVehicleQueryLabel"
        '
        'NetworkFleetVehicleQueryComboBox
        '
        resources.ApplyResources(Me.NetworkFleetVehicleQueryComboBox, "NetworkFleetVehicleQueryComboBox")
        Me.NetworkFleetVehicleQueryComboBox.DataSource = Me.NetworkfleetVehicleQueryTypeBindingSource
        Me.NetworkFleetVehicleQueryComboBox.DisplayMember = "Name"
        Me.NetworkFleetVehicleQueryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NetworkFleetVehicleQueryComboBox.FormattingEnabled = True
        Me.NetworkFleetVehicleQueryComboBox.Name = "NetworkFleetVehicleQueryComboBox"
        Me.NetworkFleetVehicleQueryComboBox.ValueMember = "ID"
        '
        'NetworkfleetVehicleQueryTypeBindingSource
        '
        Me.NetworkfleetVehicleQueryTypeBindingSource.DataMember = "NetworkfleetVehicleQueryType"
        Me.NetworkfleetVehicleQueryTypeBindingSource.DataSource = Me.NetworkfleetVehicleQueryTypeDataSet
        '
        'NetworkfleetVehicleQueryTypeDataSet
        '
        Me.NetworkfleetVehicleQueryTypeDataSet.DataSetName = "NetworkfleetVehicleQueryTypeDataSet"
        Me.NetworkfleetVehicleQueryTypeDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'FleetmaticsTabPage
        '
        Me.FleetmaticsTabPage.BackColor = System.Drawing.Color.White
        Me.FleetmaticsTabPage.Controls.Add(Me.TableLayoutPanelCustom6)
        resources.ApplyResources(Me.FleetmaticsTabPage, "FleetmaticsTabPage")
        Me.FleetmaticsTabPage.Name = "FleetmaticsTabPage"
        Me.FleetmaticsTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelCustom6
        '
        Me.TableLayoutPanelCustom6.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom6, "TableLayoutPanelCustom6")
        Me.TableLayoutPanelCustom6.Controls.Add(Me.FleetmaticsCheckBox, 0, 0)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.FleetmaticsGroupBox, 1, 6)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.FleetmaticsVehicleLabel, 1, 3)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.FleetmaticsVehicleTextBox, 2, 3)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.FleetmaticsStartLabel, 1, 4)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.FleetmaticsStartTextBox, 2, 4)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.FleetmaticsStopLabel, 1, 5)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.FleetmaticsStopTextBox, 2, 5)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.FleetmaticsVehicleQueryComboBox, 2, 1)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.FleetmaticsQueryTypeLabel, 1, 1)
        Me.TableLayoutPanelCustom6.Name = "TableLayoutPanelCustom6"
        '
        'FleetmaticsCheckBox
        '
        resources.ApplyResources(Me.FleetmaticsCheckBox, "FleetmaticsCheckBox")
        Me.TableLayoutPanelCustom6.SetColumnSpan(Me.FleetmaticsCheckBox, 3)
        Me.FleetmaticsCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "Fleetmatics", True))
        Me.FleetmaticsCheckBox.Name = "FleetmaticsCheckBox"
        Me.FleetmaticsCheckBox.UseVisualStyleBackColor = True
        '
        'FleetmaticsGroupBox
        '
        resources.ApplyResources(Me.FleetmaticsGroupBox, "FleetmaticsGroupBox")
        Me.TableLayoutPanelCustom6.SetColumnSpan(Me.FleetmaticsGroupBox, 2)
        Me.FleetmaticsGroupBox.Controls.Add(Me.FlowLayoutPanelCustom1)
        Me.FleetmaticsGroupBox.Name = "FleetmaticsGroupBox"
        Me.FleetmaticsGroupBox.TabStop = False
        '
        'FlowLayoutPanelCustom1
        '
        Me.FlowLayoutPanelCustom1.BackColor = System.Drawing.Color.White
        Me.FlowLayoutPanelCustom1.Controls.Add(Me.FleetmaticsVehicleCheckBox)
        Me.FlowLayoutPanelCustom1.Controls.Add(Me.FleetmaticsGpsMessagesCheckBox)
        resources.ApplyResources(Me.FlowLayoutPanelCustom1, "FlowLayoutPanelCustom1")
        Me.FlowLayoutPanelCustom1.Name = "FlowLayoutPanelCustom1"
        '
        'FleetmaticsVehicleCheckBox
        '
        resources.ApplyResources(Me.FleetmaticsVehicleCheckBox, "FleetmaticsVehicleCheckBox")
        Me.FleetmaticsVehicleCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.FleetmaticsBindingSource, "Vehicle", True))
        Me.FleetmaticsVehicleCheckBox.Name = "FleetmaticsVehicleCheckBox"
        Me.FleetmaticsVehicleCheckBox.UseVisualStyleBackColor = True
        '
        'FleetmaticsBindingSource
        '
        Me.FleetmaticsBindingSource.DataMember = "Fleetmatics"
        Me.FleetmaticsBindingSource.DataSource = Me.FleetmaticsDataSet
        '
        'FleetmaticsDataSet
        '
        Me.FleetmaticsDataSet.DataSetName = "FleetmaticsDataSet"
        Me.FleetmaticsDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'FleetmaticsGpsMessagesCheckBox
        '
        resources.ApplyResources(Me.FleetmaticsGpsMessagesCheckBox, "FleetmaticsGpsMessagesCheckBox")
        Me.FleetmaticsGpsMessagesCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.FleetmaticsBindingSource, "GpsMessages", True))
        Me.FleetmaticsGpsMessagesCheckBox.Name = "FleetmaticsGpsMessagesCheckBox"
        Me.FleetmaticsGpsMessagesCheckBox.UseVisualStyleBackColor = True
        '
        'FleetmaticsVehicleLabel
        '
        resources.ApplyResources(Me.FleetmaticsVehicleLabel, "FleetmaticsVehicleLabel")
        Me.FleetmaticsVehicleLabel.Name = "FleetmaticsVehicleLabel"
        '
        'FleetmaticsVehicleTextBox
        '
        Me.FleetmaticsVehicleTextBox.AllowDrop = True
        resources.ApplyResources(Me.FleetmaticsVehicleTextBox, "FleetmaticsVehicleTextBox")
        Me.FleetmaticsVehicleTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.FleetmaticsBindingSource, "VehicleField", True))
        Me.FleetmaticsVehicleTextBox.Name = "FleetmaticsVehicleTextBox"
        Me.ToolTip1.SetToolTip(Me.FleetmaticsVehicleTextBox, resources.GetString("FleetmaticsVehicleTextBox.ToolTip"))
        '
        'FleetmaticsStartLabel
        '
        resources.ApplyResources(Me.FleetmaticsStartLabel, "FleetmaticsStartLabel")
        Me.FleetmaticsStartLabel.Name = "FleetmaticsStartLabel"
        '
        'FleetmaticsStartTextBox
        '
        Me.FleetmaticsStartTextBox.AllowDrop = True
        resources.ApplyResources(Me.FleetmaticsStartTextBox, "FleetmaticsStartTextBox")
        Me.FleetmaticsStartTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.FleetmaticsBindingSource, "GpsTripStartField", True))
        Me.FleetmaticsStartTextBox.Name = "FleetmaticsStartTextBox"
        '
        'FleetmaticsStopLabel
        '
        resources.ApplyResources(Me.FleetmaticsStopLabel, "FleetmaticsStopLabel")
        Me.FleetmaticsStopLabel.Name = "FleetmaticsStopLabel"
        '
        'FleetmaticsStopTextBox
        '
        Me.FleetmaticsStopTextBox.AllowDrop = True
        resources.ApplyResources(Me.FleetmaticsStopTextBox, "FleetmaticsStopTextBox")
        Me.FleetmaticsStopTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.FleetmaticsBindingSource, "GpsTripStopField", True))
        Me.FleetmaticsStopTextBox.Name = "FleetmaticsStopTextBox"
        '
        'FleetmaticsVehicleQueryComboBox
        '
        resources.ApplyResources(Me.FleetmaticsVehicleQueryComboBox, "FleetmaticsVehicleQueryComboBox")
        Me.FleetmaticsVehicleQueryComboBox.DataSource = Me.FleetmaticsVehicleQueryTypeBindingSource
        Me.FleetmaticsVehicleQueryComboBox.DisplayMember = "Name"
        Me.FleetmaticsVehicleQueryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FleetmaticsVehicleQueryComboBox.FormattingEnabled = True
        Me.FleetmaticsVehicleQueryComboBox.Name = "FleetmaticsVehicleQueryComboBox"
        Me.FleetmaticsVehicleQueryComboBox.ValueMember = "ID"
        '
        'FleetmaticsVehicleQueryTypeBindingSource
        '
        Me.FleetmaticsVehicleQueryTypeBindingSource.DataMember = "FleetmaticsVehicleQueryType"
        Me.FleetmaticsVehicleQueryTypeBindingSource.DataSource = Me.FleetmaticsVehicleQueryTypeDataSet
        '
        'FleetmaticsVehicleQueryTypeDataSet
        '
        Me.FleetmaticsVehicleQueryTypeDataSet.DataSetName = "FleetmaticsVehicleQueryTypeDataSet"
        Me.FleetmaticsVehicleQueryTypeDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'FleetmaticsQueryTypeLabel
        '
        resources.ApplyResources(Me.FleetmaticsQueryTypeLabel, "FleetmaticsQueryTypeLabel")
        Me.FleetmaticsQueryTypeLabel.Name = "FleetmaticsQueryTypeLabel"
        '
        'LogBindingSource
        '
        Me.LogBindingSource.DataMember = "Log"
        Me.LogBindingSource.DataSource = Me.LogDataSet
        '
        'LogDataSet
        '
        Me.LogDataSet.DataSetName = "LogDataSet"
        Me.LogDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'JobNameTextBox
        '
        resources.ApplyResources(Me.JobNameTextBox, "JobNameTextBox")
        Me.TableLayoutPanel5.SetColumnSpan(Me.JobNameTextBox, 2)
        Me.JobNameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "JobName", True))
        Me.JobNameTextBox.Name = "JobNameTextBox"
        Me.ToolTip1.SetToolTip(Me.JobNameTextBox, resources.GetString("JobNameTextBox.ToolTip"))
        '
        'FormBindingSource
        '
        Me.FormBindingSource.DataMember = "Form"
        Me.FormBindingSource.DataSource = Me.FormDataSet
        '
        'FormDataSet
        '
        Me.FormDataSet.DataSetName = "FormDataSet"
        Me.FormDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'JobNameLabel
        '
        resources.ApplyResources(Me.JobNameLabel, "JobNameLabel")
        Me.JobNameLabel.Name = "JobNameLabel"
        '
        'TableNameLabel
        '
        resources.ApplyResources(Me.TableNameLabel, "TableNameLabel")
        Me.TableNameLabel.Name = "TableNameLabel"
        '
        'TableNameTextBox
        '
        resources.ApplyResources(Me.TableNameTextBox, "TableNameTextBox")
        Me.TableNameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "TableName", True))
        Me.TableNameTextBox.Name = "TableNameTextBox"
        Me.ToolTip1.SetToolTip(Me.TableNameTextBox, resources.GetString("TableNameTextBox.ToolTip"))
        '
        'IncludeTimeInFileNameCheckBox
        '
        resources.ApplyResources(Me.IncludeTimeInFileNameCheckBox, "IncludeTimeInFileNameCheckBox")
        Me.TableLayoutPanel6.SetColumnSpan(Me.IncludeTimeInFileNameCheckBox, 4)
        Me.IncludeTimeInFileNameCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "IncludeTimeInFileName", True))
        Me.IncludeTimeInFileNameCheckBox.Name = "IncludeTimeInFileNameCheckBox"
        '
        'BackUpPreviousFilesCheckBox
        '
        resources.ApplyResources(Me.BackUpPreviousFilesCheckBox, "BackUpPreviousFilesCheckBox")
        Me.BackUpPreviousFilesCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "BackUpPreviousFiles", True))
        Me.BackUpPreviousFilesCheckBox.Name = "BackUpPreviousFilesCheckBox"
        '
        'ExportPathButton
        '
        Me.ExportPathButton.DataBindings.Add(New System.Windows.Forms.Binding("Tag", Me.JobBindingSource, "FileSystemType", True))
        resources.ApplyResources(Me.ExportPathButton, "ExportPathButton")
        Me.ExportPathButton.Name = "ExportPathButton"
        Me.ExportPathButton.UseVisualStyleBackColor = True
        '
        'FileNameLabel
        '
        resources.ApplyResources(Me.FileNameLabel, "FileNameLabel")
        Me.FileNameLabel.Name = "FileNameLabel"
        '
        'ExportFileTextBox
        '
        resources.ApplyResources(Me.ExportFileTextBox, "ExportFileTextBox")
        Me.TableLayoutPanel6.SetColumnSpan(Me.ExportFileTextBox, 2)
        Me.ExportFileTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "ExportFile", True))
        Me.ExportFileTextBox.Name = "ExportFileTextBox"
        '
        'ExportTypeLabel
        '
        resources.ApplyResources(Me.ExportTypeLabel, "ExportTypeLabel")
        Me.ExportTypeLabel.Name = "ExportTypeLabel"
        '
        'ExportTypeBindingSource
        '
        Me.ExportTypeBindingSource.DataMember = "ExportType"
        Me.ExportTypeBindingSource.DataSource = Me.ExportTypeDataSet
        '
        'ExportTypeDataSet
        '
        Me.ExportTypeDataSet.DataSetName = "ExportTypeDataSet"
        Me.ExportTypeDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'IncludeDateInFileNameCheckBox
        '
        resources.ApplyResources(Me.IncludeDateInFileNameCheckBox, "IncludeDateInFileNameCheckBox")
        Me.TableLayoutPanel6.SetColumnSpan(Me.IncludeDateInFileNameCheckBox, 4)
        Me.IncludeDateInFileNameCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "IncludeDateInFileName", True))
        Me.IncludeDateInFileNameCheckBox.Name = "IncludeDateInFileNameCheckBox"
        Me.ToolTip1.SetToolTip(Me.IncludeDateInFileNameCheckBox, resources.GetString("IncludeDateInFileNameCheckBox.ToolTip"))
        Me.IncludeDateInFileNameCheckBox.UseVisualStyleBackColor = True
        '
        'ExportPathLabel
        '
        resources.ApplyResources(Me.ExportPathLabel, "ExportPathLabel")
        Me.ExportPathLabel.Name = "ExportPathLabel"
        '
        'ExportPathTextBox
        '
        resources.ApplyResources(Me.ExportPathTextBox, "ExportPathTextBox")
        Me.TableLayoutPanel6.SetColumnSpan(Me.ExportPathTextBox, 4)
        Me.ExportPathTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "ExportPath", True))
        Me.ExportPathTextBox.Name = "ExportPathTextBox"
        '
        'SettingsButton
        '
        resources.ApplyResources(Me.SettingsButton, "SettingsButton")
        Me.SettingsButton.Name = "SettingsButton"
        Me.ToolTip1.SetToolTip(Me.SettingsButton, resources.GetString("SettingsButton.ToolTip"))
        Me.SettingsButton.UseVisualStyleBackColor = True
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.SettingsTabPage)
        Me.MainTabControl.Controls.Add(Me.FormatTabPage)
        Me.MainTabControl.Controls.Add(Me.SubmissionsTabPage)
        Me.MainTabControl.Controls.Add(Me.ScheduleTabPage)
        Me.MainTabControl.Controls.Add(Me.ErrorsTabPage)
        Me.MainTabControl.Controls.Add(Me.LogTabPage)
        Me.MainTabControl.Controls.Add(Me.TabPage1)
        resources.ApplyResources(Me.MainTabControl, "MainTabControl")
        Me.MainTabControl.Name = "MainTabControl"
        Me.MainTabControl.SelectedIndex = 0
        '
        'SettingsTabPage
        '
        Me.SettingsTabPage.BackColor = System.Drawing.Color.White
        Me.SettingsTabPage.Controls.Add(Me.SplitContainer2)
        resources.ApplyResources(Me.SettingsTabPage, "SettingsTabPage")
        Me.SettingsTabPage.Name = "SettingsTabPage"
        Me.SettingsTabPage.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.ExportGroupBox)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GeneralGroupBox)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.ParametersGroupBox)
        '
        'ExportGroupBox
        '
        Me.ExportGroupBox.Controls.Add(Me.TableLayoutPanel6)
        resources.ApplyResources(Me.ExportGroupBox, "ExportGroupBox")
        Me.ExportGroupBox.Name = "ExportGroupBox"
        Me.ExportGroupBox.TabStop = False
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.ExportTypeLabel, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ExportTypeComboBox, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ExportPathLabel, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.TableNameTextBox, 4, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.DatabasePortTextBox, 4, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.TableNameLabel, 3, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.ExportPathTextBox, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.DelimiterLabel, 0, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.LineEndingComboBox, 1, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.DatabaseServerTextBox, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.ExportFileTextBox, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.FileNameLabel, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.LineEndingLabel, 0, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.ExportPathButton, 5, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.DatabaseServerLabel, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.JobDatabaseSettingsButton, 4, 13)
        Me.TableLayoutPanel6.Controls.Add(Me.DatabaseIntegratedAuthCheckBox, 1, 13)
        Me.TableLayoutPanel6.Controls.Add(Me.PreviewEditSqlButton, 5, 12)
        Me.TableLayoutPanel6.Controls.Add(Me.EditSqlStatementLabel, 0, 12)
        Me.TableLayoutPanel6.Controls.Add(Me.EditSqlStatementTextBox, 1, 12)
        Me.TableLayoutPanel6.Controls.Add(Me.SQLStatementEditCheckBox, 5, 11)
        Me.TableLayoutPanel6.Controls.Add(Me.IncludeDateInFileNameCheckBox, 1, 8)
        Me.TableLayoutPanel6.Controls.Add(Me.DelimiterTextBox, 1, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.DelimiterUseUnicodeCheckBox, 2, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.SQLStatementLabel, 0, 10)
        Me.TableLayoutPanel6.Controls.Add(Me.SQLStatementTextBox, 1, 10)
        Me.TableLayoutPanel6.Controls.Add(Me.PreviewSqlButton, 5, 10)
        Me.TableLayoutPanel6.Controls.Add(Me.IncludeTimeInFileNameCheckBox, 1, 9)
        Me.TableLayoutPanel6.Controls.Add(Me.TemplatePathLabel, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.TemplatePathTextBox, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.TemplatePathButton, 5, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.DatabasePortLabel, 3, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'ExportTypeComboBox
        '
        resources.ApplyResources(Me.ExportTypeComboBox, "ExportTypeComboBox")
        Me.TableLayoutPanel6.SetColumnSpan(Me.ExportTypeComboBox, 4)
        Me.ExportTypeComboBox.DataSource = Me.ExportTypeBindingSource
        Me.ExportTypeComboBox.DisplayMember = "Name"
        Me.ExportTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ExportTypeComboBox.FormattingEnabled = True
        Me.ExportTypeComboBox.Name = "ExportTypeComboBox"
        Me.ToolTip1.SetToolTip(Me.ExportTypeComboBox, resources.GetString("ExportTypeComboBox.ToolTip"))
        Me.ExportTypeComboBox.ValueMember = "ID"
        '
        'DatabasePortTextBox
        '
        resources.ApplyResources(Me.DatabasePortTextBox, "DatabasePortTextBox")
        Me.DatabasePortTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "DatabasePort", True))
        Me.DatabasePortTextBox.Name = "DatabasePortTextBox"
        Me.ToolTip1.SetToolTip(Me.DatabasePortTextBox, resources.GetString("DatabasePortTextBox.ToolTip"))
        '
        'DelimiterLabel
        '
        resources.ApplyResources(Me.DelimiterLabel, "DelimiterLabel")
        Me.DelimiterLabel.Name = "DelimiterLabel"
        '
        'LineEndingComboBox
        '
        resources.ApplyResources(Me.LineEndingComboBox, "LineEndingComboBox")
        Me.LineEndingComboBox.DataSource = Me.LineEndingBindingSource
        Me.LineEndingComboBox.DisplayMember = "LineEndingName"
        Me.LineEndingComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LineEndingComboBox.FormattingEnabled = True
        Me.LineEndingComboBox.Name = "LineEndingComboBox"
        Me.LineEndingComboBox.ValueMember = "LineEndingValue"
        '
        'LineEndingBindingSource
        '
        Me.LineEndingBindingSource.DataMember = "LineEnding"
        Me.LineEndingBindingSource.DataSource = Me.LineEndingDataSet
        '
        'LineEndingDataSet
        '
        Me.LineEndingDataSet.DataSetName = "LineEndingDataSet"
        Me.LineEndingDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DatabaseServerTextBox
        '
        resources.ApplyResources(Me.DatabaseServerTextBox, "DatabaseServerTextBox")
        Me.TableLayoutPanel6.SetColumnSpan(Me.DatabaseServerTextBox, 2)
        Me.DatabaseServerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "DatabaseServer", True))
        Me.DatabaseServerTextBox.Name = "DatabaseServerTextBox"
        Me.ToolTip1.SetToolTip(Me.DatabaseServerTextBox, resources.GetString("DatabaseServerTextBox.ToolTip"))
        '
        'LineEndingLabel
        '
        resources.ApplyResources(Me.LineEndingLabel, "LineEndingLabel")
        Me.LineEndingLabel.Name = "LineEndingLabel"
        '
        'DatabaseServerLabel
        '
        resources.ApplyResources(Me.DatabaseServerLabel, "DatabaseServerLabel")
        Me.DatabaseServerLabel.Name = "DatabaseServerLabel"
        '
        'JobDatabaseSettingsButton
        '
        resources.ApplyResources(Me.JobDatabaseSettingsButton, "JobDatabaseSettingsButton")
        Me.JobDatabaseSettingsButton.Name = "JobDatabaseSettingsButton"
        Me.ToolTip1.SetToolTip(Me.JobDatabaseSettingsButton, resources.GetString("JobDatabaseSettingsButton.ToolTip"))
        Me.JobDatabaseSettingsButton.UseVisualStyleBackColor = True
        '
        'DatabaseIntegratedAuthCheckBox
        '
        resources.ApplyResources(Me.DatabaseIntegratedAuthCheckBox, "DatabaseIntegratedAuthCheckBox")
        Me.TableLayoutPanel6.SetColumnSpan(Me.DatabaseIntegratedAuthCheckBox, 3)
        Me.DatabaseIntegratedAuthCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "DatabaseIntegratedAuth", True))
        Me.DatabaseIntegratedAuthCheckBox.Name = "DatabaseIntegratedAuthCheckBox"
        Me.DatabaseIntegratedAuthCheckBox.UseVisualStyleBackColor = True
        '
        'PreviewEditSqlButton
        '
        resources.ApplyResources(Me.PreviewEditSqlButton, "PreviewEditSqlButton")
        Me.PreviewEditSqlButton.Name = "PreviewEditSqlButton"
        Me.ToolTip1.SetToolTip(Me.PreviewEditSqlButton, resources.GetString("PreviewEditSqlButton.ToolTip"))
        Me.PreviewEditSqlButton.UseVisualStyleBackColor = True
        '
        'EditSqlStatementLabel
        '
        resources.ApplyResources(Me.EditSqlStatementLabel, "EditSqlStatementLabel")
        Me.EditSqlStatementLabel.Name = "EditSqlStatementLabel"
        '
        'EditSqlStatementTextBox
        '
        resources.ApplyResources(Me.EditSqlStatementTextBox, "EditSqlStatementTextBox")
        Me.TableLayoutPanel6.SetColumnSpan(Me.EditSqlStatementTextBox, 4)
        Me.EditSqlStatementTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "EditSQLStatement", True))
        Me.EditSqlStatementTextBox.Name = "EditSqlStatementTextBox"
        '
        'SQLStatementEditCheckBox
        '
        resources.ApplyResources(Me.SQLStatementEditCheckBox, "SQLStatementEditCheckBox")
        Me.SQLStatementEditCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "SQLStatementEdit", True))
        Me.SQLStatementEditCheckBox.Name = "SQLStatementEditCheckBox"
        Me.SQLStatementEditCheckBox.UseVisualStyleBackColor = True
        '
        'DelimiterTextBox
        '
        resources.ApplyResources(Me.DelimiterTextBox, "DelimiterTextBox")
        Me.DelimiterTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "Delimiter", True))
        Me.DelimiterTextBox.Name = "DelimiterTextBox"
        '
        'DelimiterUseUnicodeCheckBox
        '
        resources.ApplyResources(Me.DelimiterUseUnicodeCheckBox, "DelimiterUseUnicodeCheckBox")
        Me.TableLayoutPanel6.SetColumnSpan(Me.DelimiterUseUnicodeCheckBox, 3)
        Me.DelimiterUseUnicodeCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "DelimiterUseUnicode", True))
        Me.DelimiterUseUnicodeCheckBox.Name = "DelimiterUseUnicodeCheckBox"
        Me.ToolTip1.SetToolTip(Me.DelimiterUseUnicodeCheckBox, resources.GetString("DelimiterUseUnicodeCheckBox.ToolTip"))
        Me.DelimiterUseUnicodeCheckBox.UseVisualStyleBackColor = True
        '
        'SQLStatementLabel
        '
        resources.ApplyResources(Me.SQLStatementLabel, "SQLStatementLabel")
        Me.SQLStatementLabel.Name = "SQLStatementLabel"
        Me.TableLayoutPanel6.SetRowSpan(Me.SQLStatementLabel, 2)
        '
        'SQLStatementTextBox
        '
        resources.ApplyResources(Me.SQLStatementTextBox, "SQLStatementTextBox")
        Me.TableLayoutPanel6.SetColumnSpan(Me.SQLStatementTextBox, 4)
        Me.SQLStatementTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "SQLStatement", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.SQLStatementTextBox.Name = "SQLStatementTextBox"
        Me.TableLayoutPanel6.SetRowSpan(Me.SQLStatementTextBox, 2)
        '
        'PreviewSqlButton
        '
        resources.ApplyResources(Me.PreviewSqlButton, "PreviewSqlButton")
        Me.PreviewSqlButton.Name = "PreviewSqlButton"
        Me.ToolTip1.SetToolTip(Me.PreviewSqlButton, resources.GetString("PreviewSqlButton.ToolTip"))
        Me.PreviewSqlButton.UseVisualStyleBackColor = True
        '
        'TemplatePathLabel
        '
        resources.ApplyResources(Me.TemplatePathLabel, "TemplatePathLabel")
        Me.TemplatePathLabel.Name = "TemplatePathLabel"
        '
        'TemplatePathTextBox
        '
        resources.ApplyResources(Me.TemplatePathTextBox, "TemplatePathTextBox")
        Me.TableLayoutPanel6.SetColumnSpan(Me.TemplatePathTextBox, 4)
        Me.TemplatePathTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "TemplatePath", True))
        Me.TemplatePathTextBox.Name = "TemplatePathTextBox"
        Me.ToolTip1.SetToolTip(Me.TemplatePathTextBox, resources.GetString("TemplatePathTextBox.ToolTip"))
        '
        'TemplatePathButton
        '
        Me.TemplatePathButton.DataBindings.Add(New System.Windows.Forms.Binding("Tag", Me.JobBindingSource, "TemplateFileSystemType", True))
        resources.ApplyResources(Me.TemplatePathButton, "TemplatePathButton")
        Me.TemplatePathButton.Name = "TemplatePathButton"
        Me.TemplatePathButton.UseVisualStyleBackColor = True
        '
        'DatabasePortLabel
        '
        resources.ApplyResources(Me.DatabasePortLabel, "DatabasePortLabel")
        Me.DatabasePortLabel.Name = "DatabasePortLabel"
        '
        'GeneralGroupBox
        '
        Me.GeneralGroupBox.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.GeneralGroupBox, "GeneralGroupBox")
        Me.GeneralGroupBox.Name = "GeneralGroupBox"
        Me.GeneralGroupBox.TabStop = False
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.StartAtDateTimePicker, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.ClearDownloadListButton, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.JobNameLabel, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.JobNameTextBox, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.SettingsButton, 3, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'StartAtDateTimePicker
        '
        resources.ApplyResources(Me.StartAtDateTimePicker, "StartAtDateTimePicker")
        Me.StartAtDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartAtDateTimePicker.Name = "StartAtDateTimePicker"
        Me.ToolTip1.SetToolTip(Me.StartAtDateTimePicker, resources.GetString("StartAtDateTimePicker.ToolTip"))
        '
        'ClearDownloadListButton
        '
        resources.ApplyResources(Me.ClearDownloadListButton, "ClearDownloadListButton")
        Me.TableLayoutPanel5.SetColumnSpan(Me.ClearDownloadListButton, 2)
        Me.ClearDownloadListButton.Name = "ClearDownloadListButton"
        Me.ClearDownloadListButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'ParametersGroupBox
        '
        Me.ParametersGroupBox.Controls.Add(Me.ParametersListBox)
        resources.ApplyResources(Me.ParametersGroupBox, "ParametersGroupBox")
        Me.ParametersGroupBox.Name = "ParametersGroupBox"
        Me.ParametersGroupBox.TabStop = False
        '
        'ParametersListBox
        '
        Me.ParametersListBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.ParametersListBox, "ParametersListBox")
        Me.ParametersListBox.FormattingEnabled = True
        Me.ParametersListBox.Name = "ParametersListBox"
        '
        'FormatTabPage
        '
        Me.FormatTabPage.BackColor = System.Drawing.Color.White
        Me.FormatTabPage.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.FormatTabPage, "FormatTabPage")
        Me.FormatTabPage.Name = "FormatTabPage"
        Me.FormatTabPage.UseVisualStyleBackColor = True
        '
        'SubmissionsTabPage
        '
        Me.SubmissionsTabPage.BackColor = System.Drawing.Color.White
        Me.SubmissionsTabPage.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.SubmissionsTabPage, "SubmissionsTabPage")
        Me.SubmissionsTabPage.Name = "SubmissionsTabPage"
        Me.SubmissionsTabPage.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.SubmissionsDataGridView)
        Me.Panel2.Controls.Add(Me.SubmissionsProgressBar)
        Me.Panel2.Controls.Add(Me.SubmissionsToolStrip2)
        Me.Panel2.Controls.Add(Me.SubmissionsToolStrip1)
        Me.Panel2.Controls.Add(Me.SubmissionsDateTimePicker)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'SubmissionsDataGridView
        '
        Me.SubmissionsDataGridView.AllowUserToAddRows = False
        Me.SubmissionsDataGridView.AllowUserToDeleteRows = False
        Me.SubmissionsDataGridView.AutoGenerateColumns = False
        Me.SubmissionsDataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.SubmissionsDataGridView.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.SubmissionsDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SubmissionsDataGridView.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.SubmissionsDataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.SubmissionsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SubmissionsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SubmissionSelectColumn, Me.SubmissionIdColumn, Me.NameTextBoxColumn, Me.DtDataGridViewTextBoxColumn, Me.RcdDataGridViewTextBoxColumn, Me.Out, Me.Err})
        Me.SubmissionsDataGridView.DataSource = Me.RecBindingSource
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SubmissionsDataGridView.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.SubmissionsDataGridView, "SubmissionsDataGridView")
        Me.SubmissionsDataGridView.GridColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.SubmissionsDataGridView.Name = "SubmissionsDataGridView"
        Me.SubmissionsDataGridView.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        '
        'SubmissionSelectColumn
        '
        Me.SubmissionSelectColumn.DataPropertyName = "SelectColumn"
        resources.ApplyResources(Me.SubmissionSelectColumn, "SubmissionSelectColumn")
        Me.SubmissionSelectColumn.Name = "SubmissionSelectColumn"
        Me.SubmissionSelectColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'SubmissionIdColumn
        '
        Me.SubmissionIdColumn.DataPropertyName = "Id"
        resources.ApplyResources(Me.SubmissionIdColumn, "SubmissionIdColumn")
        Me.SubmissionIdColumn.Name = "SubmissionIdColumn"
        Me.SubmissionIdColumn.ReadOnly = True
        Me.SubmissionIdColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'NameTextBoxColumn
        '
        Me.NameTextBoxColumn.DataPropertyName = "Name"
        resources.ApplyResources(Me.NameTextBoxColumn, "NameTextBoxColumn")
        Me.NameTextBoxColumn.Name = "NameTextBoxColumn"
        Me.NameTextBoxColumn.ReadOnly = True
        '
        'DtDataGridViewTextBoxColumn
        '
        Me.DtDataGridViewTextBoxColumn.DataPropertyName = "Dt"
        resources.ApplyResources(Me.DtDataGridViewTextBoxColumn, "DtDataGridViewTextBoxColumn")
        Me.DtDataGridViewTextBoxColumn.Name = "DtDataGridViewTextBoxColumn"
        Me.DtDataGridViewTextBoxColumn.ReadOnly = True
        '
        'RcdDataGridViewTextBoxColumn
        '
        Me.RcdDataGridViewTextBoxColumn.DataPropertyName = "Rcd"
        resources.ApplyResources(Me.RcdDataGridViewTextBoxColumn, "RcdDataGridViewTextBoxColumn")
        Me.RcdDataGridViewTextBoxColumn.Name = "RcdDataGridViewTextBoxColumn"
        Me.RcdDataGridViewTextBoxColumn.ReadOnly = True
        '
        'Out
        '
        Me.Out.DataPropertyName = "Out"
        resources.ApplyResources(Me.Out, "Out")
        Me.Out.Name = "Out"
        '
        'Err
        '
        Me.Err.DataPropertyName = "Err"
        resources.ApplyResources(Me.Err, "Err")
        Me.Err.Name = "Err"
        '
        'RecBindingSource
        '
        Me.RecBindingSource.DataMember = "Rec"
        Me.RecBindingSource.DataSource = Me.SubmissionListDataSet
        '
        'SubmissionListDataSet
        '
        Me.SubmissionListDataSet.DataSetName = "SubmissionListDataSet"
        Me.SubmissionListDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SubmissionsProgressBar
        '
        resources.ApplyResources(Me.SubmissionsProgressBar, "SubmissionsProgressBar")
        Me.SubmissionsProgressBar.MarqueeAnimationSpeed = 30
        Me.SubmissionsProgressBar.Name = "SubmissionsProgressBar"
        Me.SubmissionsProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'SubmissionsToolStrip2
        '
        Me.SubmissionsToolStrip2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.SubmissionsToolStrip2, "SubmissionsToolStrip2")
        Me.SubmissionsToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.SubmissionsToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripButton, Me.ToolStripSeparator7, Me.SubmissionsPreviewSelectedToolStripButton, Me.SubmissionsDownloadSelectedToolStripButton, Me.SubmissionsResendSelectedToolStripButton, Me.ClearHistoryToolStripButton, Me.SubmissionsDeleteSelectedToolStripButton, Me.ToolStripSeparator4, Me.SubmissionsDownloadAllToolStripButton})
        Me.SubmissionsToolStrip2.Name = "SubmissionsToolStrip2"
        '
        'SelectAllToolStripButton
        '
        Me.SelectAllToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.SelectAllToolStripButton, "SelectAllToolStripButton")
        Me.SelectAllToolStripButton.Name = "SelectAllToolStripButton"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'SubmissionsPreviewSelectedToolStripButton
        '
        Me.SubmissionsPreviewSelectedToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.SubmissionsPreviewSelectedToolStripButton, "SubmissionsPreviewSelectedToolStripButton")
        Me.SubmissionsPreviewSelectedToolStripButton.Name = "SubmissionsPreviewSelectedToolStripButton"
        '
        'SubmissionsDownloadSelectedToolStripButton
        '
        Me.SubmissionsDownloadSelectedToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.SubmissionsDownloadSelectedToolStripButton, "SubmissionsDownloadSelectedToolStripButton")
        Me.SubmissionsDownloadSelectedToolStripButton.Name = "SubmissionsDownloadSelectedToolStripButton"
        '
        'SubmissionsResendSelectedToolStripButton
        '
        Me.SubmissionsResendSelectedToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.SubmissionsResendSelectedToolStripButton, "SubmissionsResendSelectedToolStripButton")
        Me.SubmissionsResendSelectedToolStripButton.Name = "SubmissionsResendSelectedToolStripButton"
        '
        'ClearHistoryToolStripButton
        '
        Me.ClearHistoryToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ClearHistoryToolStripButton, "ClearHistoryToolStripButton")
        Me.ClearHistoryToolStripButton.Name = "ClearHistoryToolStripButton"
        '
        'SubmissionsDeleteSelectedToolStripButton
        '
        Me.SubmissionsDeleteSelectedToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.SubmissionsDeleteSelectedToolStripButton, "SubmissionsDeleteSelectedToolStripButton")
        Me.SubmissionsDeleteSelectedToolStripButton.Name = "SubmissionsDeleteSelectedToolStripButton"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'SubmissionsDownloadAllToolStripButton
        '
        Me.SubmissionsDownloadAllToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.SubmissionsDownloadAllToolStripButton, "SubmissionsDownloadAllToolStripButton")
        Me.SubmissionsDownloadAllToolStripButton.Name = "SubmissionsDownloadAllToolStripButton"
        '
        'SubmissionsToolStrip1
        '
        Me.SubmissionsToolStrip1.BackColor = System.Drawing.Color.White
        Me.SubmissionsToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.SubmissionsToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.SubmissionListRefreshToolStripButton, Me.SubmissionsAutoRefreshToolStripButton})
        resources.ApplyResources(Me.SubmissionsToolStrip1, "SubmissionsToolStrip1")
        Me.SubmissionsToolStrip1.Name = "SubmissionsToolStrip1"
        '
        'ToolStripLabel1
        '
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(6, 1, 0, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'SubmissionListRefreshToolStripButton
        '
        Me.SubmissionListRefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.SubmissionListRefreshToolStripButton, "SubmissionListRefreshToolStripButton")
        Me.SubmissionListRefreshToolStripButton.Name = "SubmissionListRefreshToolStripButton"
        Me.SubmissionListRefreshToolStripButton.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        '
        'SubmissionsAutoRefreshToolStripButton
        '
        Me.SubmissionsAutoRefreshToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SubmissionsAutoRefreshToolStripButton.CheckOnClick = True
        Me.SubmissionsAutoRefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.SubmissionsAutoRefreshToolStripButton, "SubmissionsAutoRefreshToolStripButton")
        Me.SubmissionsAutoRefreshToolStripButton.Name = "SubmissionsAutoRefreshToolStripButton"
        '
        'SubmissionsDateTimePicker
        '
        resources.ApplyResources(Me.SubmissionsDateTimePicker, "SubmissionsDateTimePicker")
        Me.SubmissionsDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.SubmissionsDateTimePicker.Name = "SubmissionsDateTimePicker"
        Me.SubmissionsDateTimePicker.ShowUpDown = True
        '
        'ScheduleTabPage
        '
        resources.ApplyResources(Me.ScheduleTabPage, "ScheduleTabPage")
        Me.ScheduleTabPage.BackColor = System.Drawing.Color.White
        Me.ScheduleTabPage.Controls.Add(Me.ScheduleGroupBox)
        Me.ScheduleTabPage.Controls.Add(Me.TableLayoutPanelCustom1)
        Me.ScheduleTabPage.Name = "ScheduleTabPage"
        Me.ScheduleTabPage.UseVisualStyleBackColor = True
        '
        'ScheduleGroupBox
        '
        Me.ScheduleGroupBox.Controls.Add(Me.TableLayoutPanelCustom2)
        resources.ApplyResources(Me.ScheduleGroupBox, "ScheduleGroupBox")
        Me.ScheduleGroupBox.Name = "ScheduleGroupBox"
        Me.ScheduleGroupBox.TabStop = False
        '
        'TableLayoutPanelCustom2
        '
        Me.TableLayoutPanelCustom2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom2, "TableLayoutPanelCustom2")
        Me.TableLayoutPanelCustom2.Controls.Add(Me.DateTimePicker2, 5, 1)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.Time2Label, 4, 1)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.MondayCheckBox, 1, 1)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.Time1Label, 2, 1)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.DateTimePicker1, 3, 1)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.TuesdayCheckBox, 1, 2)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.WednesdayCheckBox, 1, 3)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.ThursdayCheckBox, 1, 4)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.IntervalComboBox, 4, 0)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.IntervalLabel, 2, 0)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.IntervalNumericUpDown, 3, 0)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.FridayCheckBox, 1, 5)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.SaturdayCheckBox, 1, 6)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.SundayCheckBox, 1, 0)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanelCustom2.Name = "TableLayoutPanelCustom2"
        '
        'DateTimePicker2
        '
        resources.ApplyResources(Me.DateTimePicker2, "DateTimePicker2")
        Me.DateTimePicker2.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.JobBindingSource, "ScheduleStop", True))
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.ShowUpDown = True
        Me.DateTimePicker2.Value = New Date(2000, 1, 1, 23, 59, 0, 0)
        '
        'Time2Label
        '
        resources.ApplyResources(Me.Time2Label, "Time2Label")
        Me.Time2Label.Name = "Time2Label"
        '
        'MondayCheckBox
        '
        resources.ApplyResources(Me.MondayCheckBox, "MondayCheckBox")
        Me.MondayCheckBox.Name = "MondayCheckBox"
        Me.MondayCheckBox.UseVisualStyleBackColor = True
        '
        'Time1Label
        '
        resources.ApplyResources(Me.Time1Label, "Time1Label")
        Me.Time1Label.Name = "Time1Label"
        '
        'DateTimePicker1
        '
        resources.ApplyResources(Me.DateTimePicker1, "DateTimePicker1")
        Me.DateTimePicker1.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.JobBindingSource, "ScheduleStart", True))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowUpDown = True
        Me.DateTimePicker1.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'TuesdayCheckBox
        '
        resources.ApplyResources(Me.TuesdayCheckBox, "TuesdayCheckBox")
        Me.TuesdayCheckBox.Name = "TuesdayCheckBox"
        Me.TuesdayCheckBox.UseVisualStyleBackColor = True
        '
        'WednesdayCheckBox
        '
        resources.ApplyResources(Me.WednesdayCheckBox, "WednesdayCheckBox")
        Me.WednesdayCheckBox.Name = "WednesdayCheckBox"
        Me.WednesdayCheckBox.UseVisualStyleBackColor = True
        '
        'ThursdayCheckBox
        '
        resources.ApplyResources(Me.ThursdayCheckBox, "ThursdayCheckBox")
        Me.ThursdayCheckBox.Name = "ThursdayCheckBox"
        Me.ThursdayCheckBox.UseVisualStyleBackColor = True
        '
        'IntervalComboBox
        '
        resources.ApplyResources(Me.IntervalComboBox, "IntervalComboBox")
        Me.TableLayoutPanelCustom2.SetColumnSpan(Me.IntervalComboBox, 2)
        Me.IntervalComboBox.DataSource = Me.ScheduleTypeBindingSource
        Me.IntervalComboBox.DisplayMember = "Name"
        Me.IntervalComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IntervalComboBox.FormattingEnabled = True
        Me.IntervalComboBox.Name = "IntervalComboBox"
        Me.IntervalComboBox.ValueMember = "ID"
        '
        'ScheduleTypeBindingSource
        '
        Me.ScheduleTypeBindingSource.DataMember = "ScheduleType"
        Me.ScheduleTypeBindingSource.DataSource = Me.ScheduleTypeDataSet
        '
        'ScheduleTypeDataSet
        '
        Me.ScheduleTypeDataSet.DataSetName = "ScheduleTypeDataSet"
        Me.ScheduleTypeDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'IntervalLabel
        '
        resources.ApplyResources(Me.IntervalLabel, "IntervalLabel")
        Me.IntervalLabel.Name = "IntervalLabel"
        '
        'IntervalNumericUpDown
        '
        resources.ApplyResources(Me.IntervalNumericUpDown, "IntervalNumericUpDown")
        Me.IntervalNumericUpDown.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.JobBindingSource, "ScheduleInterval", True))
        Me.IntervalNumericUpDown.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.IntervalNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IntervalNumericUpDown.Name = "IntervalNumericUpDown"
        Me.IntervalNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FridayCheckBox
        '
        resources.ApplyResources(Me.FridayCheckBox, "FridayCheckBox")
        Me.FridayCheckBox.Name = "FridayCheckBox"
        Me.FridayCheckBox.UseVisualStyleBackColor = True
        '
        'SaturdayCheckBox
        '
        resources.ApplyResources(Me.SaturdayCheckBox, "SaturdayCheckBox")
        Me.SaturdayCheckBox.Name = "SaturdayCheckBox"
        Me.SaturdayCheckBox.UseVisualStyleBackColor = True
        '
        'SundayCheckBox
        '
        resources.ApplyResources(Me.SundayCheckBox, "SundayCheckBox")
        Me.SundayCheckBox.Name = "SundayCheckBox"
        Me.SundayCheckBox.UseVisualStyleBackColor = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'TableLayoutPanelCustom1
        '
        Me.TableLayoutPanelCustom1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom1, "TableLayoutPanelCustom1")
        Me.TableLayoutPanelCustom1.Controls.Add(Me.ScheduleCheckBox, 0, 0)
        Me.TableLayoutPanelCustom1.Name = "TableLayoutPanelCustom1"
        '
        'ScheduleCheckBox
        '
        resources.ApplyResources(Me.ScheduleCheckBox, "ScheduleCheckBox")
        Me.ScheduleCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "Schedule", True))
        Me.ScheduleCheckBox.Name = "ScheduleCheckBox"
        Me.ScheduleCheckBox.UseVisualStyleBackColor = True
        '
        'ErrorsTabPage
        '
        Me.ErrorsTabPage.BackColor = System.Drawing.Color.White
        Me.ErrorsTabPage.Controls.Add(Me.Panel6)
        resources.ApplyResources(Me.ErrorsTabPage, "ErrorsTabPage")
        Me.ErrorsTabPage.Name = "ErrorsTabPage"
        Me.ErrorsTabPage.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.ErrorDataGridView)
        Me.Panel6.Controls.Add(Me.ErrorsProgressBar)
        Me.Panel6.Controls.Add(Me.ErrorsToolStrip)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'ErrorDataGridView
        '
        Me.ErrorDataGridView.AllowUserToAddRows = False
        Me.ErrorDataGridView.AutoGenerateColumns = False
        Me.ErrorDataGridView.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ErrorDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ErrorDataGridView.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.ErrorDataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.ErrorDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ErrorDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectColumn, Me.DataPath, Me.ErrorText, Me.ErrorDateDataGridViewTextBoxColumn, Me.IsEdit, Me.IsDelete})
        Me.ErrorDataGridView.DataSource = Me.ErrorBindingSource
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ErrorDataGridView.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ErrorDataGridView, "ErrorDataGridView")
        Me.ErrorDataGridView.GridColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.ErrorDataGridView.Name = "ErrorDataGridView"
        Me.ErrorDataGridView.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        '
        'SelectColumn
        '
        Me.SelectColumn.DataPropertyName = "SelectColumn"
        resources.ApplyResources(Me.SelectColumn, "SelectColumn")
        Me.SelectColumn.Name = "SelectColumn"
        Me.SelectColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataPath
        '
        Me.DataPath.DataPropertyName = "DataPath"
        resources.ApplyResources(Me.DataPath, "DataPath")
        Me.DataPath.Name = "DataPath"
        Me.DataPath.ReadOnly = True
        Me.DataPath.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ErrorText
        '
        Me.ErrorText.DataPropertyName = "ErrorTextShort"
        resources.ApplyResources(Me.ErrorText, "ErrorText")
        Me.ErrorText.Name = "ErrorText"
        Me.ErrorText.ReadOnly = True
        Me.ErrorText.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ErrorText.Text = "Error"
        '
        'ErrorDateDataGridViewTextBoxColumn
        '
        Me.ErrorDateDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ErrorDateDataGridViewTextBoxColumn.DataPropertyName = "ErrorDate"
        resources.ApplyResources(Me.ErrorDateDataGridViewTextBoxColumn, "ErrorDateDataGridViewTextBoxColumn")
        Me.ErrorDateDataGridViewTextBoxColumn.Name = "ErrorDateDataGridViewTextBoxColumn"
        '
        'IsEdit
        '
        Me.IsEdit.DataPropertyName = "IsEdit"
        resources.ApplyResources(Me.IsEdit, "IsEdit")
        Me.IsEdit.Name = "IsEdit"
        Me.IsEdit.ReadOnly = True
        Me.IsEdit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'IsDelete
        '
        Me.IsDelete.DataPropertyName = "IsDelete"
        resources.ApplyResources(Me.IsDelete, "IsDelete")
        Me.IsDelete.Name = "IsDelete"
        Me.IsDelete.ReadOnly = True
        Me.IsDelete.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ErrorBindingSource
        '
        Me.ErrorBindingSource.DataMember = "ErrorTable"
        Me.ErrorBindingSource.DataSource = Me.ErrorDataSet
        '
        'ErrorDataSet
        '
        Me.ErrorDataSet.DataSetName = "ErrorDataSet"
        Me.ErrorDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ErrorsProgressBar
        '
        resources.ApplyResources(Me.ErrorsProgressBar, "ErrorsProgressBar")
        Me.ErrorsProgressBar.MarqueeAnimationSpeed = 30
        Me.ErrorsProgressBar.Name = "ErrorsProgressBar"
        Me.ErrorsProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'ErrorsToolStrip
        '
        Me.ErrorsToolStrip.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ErrorsToolStrip, "ErrorsToolStrip")
        Me.ErrorsToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ErrorsToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ErrorSelectAllToolStripButton, Me.ToolStripSeparator6, Me.DownloadSelectedToolStripButton, Me.ResendSelectedToolStripButton, Me.DeleteSelectedToolStripButton})
        Me.ErrorsToolStrip.Name = "ErrorsToolStrip"
        '
        'ErrorSelectAllToolStripButton
        '
        Me.ErrorSelectAllToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ErrorSelectAllToolStripButton, "ErrorSelectAllToolStripButton")
        Me.ErrorSelectAllToolStripButton.Name = "ErrorSelectAllToolStripButton"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'DownloadSelectedToolStripButton
        '
        Me.DownloadSelectedToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.DownloadSelectedToolStripButton, "DownloadSelectedToolStripButton")
        Me.DownloadSelectedToolStripButton.Name = "DownloadSelectedToolStripButton"
        '
        'ResendSelectedToolStripButton
        '
        Me.ResendSelectedToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ResendSelectedToolStripButton, "ResendSelectedToolStripButton")
        Me.ResendSelectedToolStripButton.Name = "ResendSelectedToolStripButton"
        '
        'DeleteSelectedToolStripButton
        '
        Me.DeleteSelectedToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.DeleteSelectedToolStripButton, "DeleteSelectedToolStripButton")
        Me.DeleteSelectedToolStripButton.Name = "DeleteSelectedToolStripButton"
        '
        'LogTabPage
        '
        Me.LogTabPage.BackColor = System.Drawing.Color.White
        Me.LogTabPage.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.LogTabPage, "LogTabPage")
        Me.LogTabPage.Name = "LogTabPage"
        Me.LogTabPage.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ReportViewer1)
        Me.Panel1.Controls.Add(Me.LogToolStrip)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'ReportViewer1
        '
        Me.ReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.ReportViewer1, "ReportViewer1")
        ReportDataSource1.Name = "DataSet1"
        ReportDataSource1.Value = Me.LogBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "dalreVex.Sync.UI.LogReport.rdlc"
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.PageCountMode = Microsoft.Reporting.WinForms.PageCountMode.Estimate
        '
        'LogToolStrip
        '
        Me.LogToolStrip.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.LogToolStrip, "LogToolStrip")
        Me.LogToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.LogToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefreshToolStripButton, Me.LoadAllLogToolStripButton, Me.ToolStripSeparator2, Me.JobIDToolStripLabel})
        Me.LogToolStrip.Name = "LogToolStrip"
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.RefreshToolStripButton, "RefreshToolStripButton")
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        '
        'LoadAllLogToolStripButton
        '
        Me.LoadAllLogToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.LoadAllLogToolStripButton, "LoadAllLogToolStripButton")
        Me.LoadAllLogToolStripButton.Name = "LoadAllLogToolStripButton"
        Me.LoadAllLogToolStripButton.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'JobIDToolStripLabel
        '
        resources.ApplyResources(Me.JobIDToolStripLabel, "JobIDToolStripLabel")
        Me.JobIDToolStripLabel.Name = "JobIDToolStripLabel"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.SplitContainer3)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        resources.ApplyResources(Me.SplitContainer3, "SplitContainer3")
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.ExportOptionsGroupBox)
        Me.SplitContainer3.Panel1.Controls.Add(Me.GeneralOptionsGroupBox)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SubmissionGroupBox)
        Me.SplitContainer3.Panel2.Controls.Add(Me.NotificationGroupBox)
        '
        'ExportOptionsGroupBox
        '
        Me.ExportOptionsGroupBox.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.ExportOptionsGroupBox, "ExportOptionsGroupBox")
        Me.ExportOptionsGroupBox.Name = "ExportOptionsGroupBox"
        Me.ExportOptionsGroupBox.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.DeletePreviousTableCheckBox, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.IncludeColumnHeadersCheckBox, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.BackUpPreviousFilesCheckBox, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.UseEncryptionCheckBox, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ExportNullsCheckBox, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.OverwriteAttachmentsCheckBox, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.BlankDateValueTextBox, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.BlankDateValueLabel, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.SyncEditsCheckBox, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.SyncDeletesCheckBox, 1, 7)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'DeletePreviousTableCheckBox
        '
        resources.ApplyResources(Me.DeletePreviousTableCheckBox, "DeletePreviousTableCheckBox")
        Me.DeletePreviousTableCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "DeletePreviousTable", True))
        Me.DeletePreviousTableCheckBox.Name = "DeletePreviousTableCheckBox"
        Me.ToolTip1.SetToolTip(Me.DeletePreviousTableCheckBox, resources.GetString("DeletePreviousTableCheckBox.ToolTip"))
        Me.DeletePreviousTableCheckBox.UseVisualStyleBackColor = True
        '
        'IncludeColumnHeadersCheckBox
        '
        resources.ApplyResources(Me.IncludeColumnHeadersCheckBox, "IncludeColumnHeadersCheckBox")
        Me.IncludeColumnHeadersCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "IncludeColumnHeaders", True))
        Me.IncludeColumnHeadersCheckBox.Name = "IncludeColumnHeadersCheckBox"
        Me.ToolTip1.SetToolTip(Me.IncludeColumnHeadersCheckBox, resources.GetString("IncludeColumnHeadersCheckBox.ToolTip"))
        Me.IncludeColumnHeadersCheckBox.UseVisualStyleBackColor = True
        '
        'UseEncryptionCheckBox
        '
        resources.ApplyResources(Me.UseEncryptionCheckBox, "UseEncryptionCheckBox")
        Me.UseEncryptionCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "UseEncryption", True))
        Me.UseEncryptionCheckBox.Name = "UseEncryptionCheckBox"
        Me.UseEncryptionCheckBox.UseVisualStyleBackColor = True
        '
        'ExportNullsCheckBox
        '
        resources.ApplyResources(Me.ExportNullsCheckBox, "ExportNullsCheckBox")
        Me.ExportNullsCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "ExportNulls", True))
        Me.ExportNullsCheckBox.Name = "ExportNullsCheckBox"
        Me.ToolTip1.SetToolTip(Me.ExportNullsCheckBox, resources.GetString("ExportNullsCheckBox.ToolTip"))
        Me.ExportNullsCheckBox.UseVisualStyleBackColor = True
        '
        'OverwriteAttachmentsCheckBox
        '
        resources.ApplyResources(Me.OverwriteAttachmentsCheckBox, "OverwriteAttachmentsCheckBox")
        Me.OverwriteAttachmentsCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "OverwriteAttachments", True))
        Me.OverwriteAttachmentsCheckBox.Name = "OverwriteAttachmentsCheckBox"
        Me.ToolTip1.SetToolTip(Me.OverwriteAttachmentsCheckBox, resources.GetString("OverwriteAttachmentsCheckBox.ToolTip"))
        Me.OverwriteAttachmentsCheckBox.UseVisualStyleBackColor = True
        '
        'BlankDateValueTextBox
        '
        Me.BlankDateValueTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "BlankDateValue", True))
        resources.ApplyResources(Me.BlankDateValueTextBox, "BlankDateValueTextBox")
        Me.BlankDateValueTextBox.Name = "BlankDateValueTextBox"
        Me.ToolTip1.SetToolTip(Me.BlankDateValueTextBox, resources.GetString("BlankDateValueTextBox.ToolTip"))
        '
        'BlankDateValueLabel
        '
        resources.ApplyResources(Me.BlankDateValueLabel, "BlankDateValueLabel")
        Me.BlankDateValueLabel.Name = "BlankDateValueLabel"
        '
        'SyncEditsCheckBox
        '
        resources.ApplyResources(Me.SyncEditsCheckBox, "SyncEditsCheckBox")
        Me.SyncEditsCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "SyncEdits", True))
        Me.SyncEditsCheckBox.Name = "SyncEditsCheckBox"
        Me.ToolTip1.SetToolTip(Me.SyncEditsCheckBox, resources.GetString("SyncEditsCheckBox.ToolTip"))
        Me.SyncEditsCheckBox.UseVisualStyleBackColor = True
        '
        'SyncDeletesCheckBox
        '
        resources.ApplyResources(Me.SyncDeletesCheckBox, "SyncDeletesCheckBox")
        Me.SyncDeletesCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "SyncDeletes", True))
        Me.SyncDeletesCheckBox.Name = "SyncDeletesCheckBox"
        Me.ToolTip1.SetToolTip(Me.SyncDeletesCheckBox, resources.GetString("SyncDeletesCheckBox.ToolTip"))
        Me.SyncDeletesCheckBox.UseVisualStyleBackColor = True
        '
        'GeneralOptionsGroupBox
        '
        Me.GeneralOptionsGroupBox.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.GeneralOptionsGroupBox, "GeneralOptionsGroupBox")
        Me.GeneralOptionsGroupBox.Name = "GeneralOptionsGroupBox"
        Me.GeneralOptionsGroupBox.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.ChainToLabel, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ChainToComboBox, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ChainFromLabel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ChainFromTextBox, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelCustom1, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.JobIDTextBox, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.CommandButton, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CommandLineJobLabel, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.CommandLineJobTextBox, 1, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ChainToLabel
        '
        resources.ApplyResources(Me.ChainToLabel, "ChainToLabel")
        Me.ChainToLabel.Name = "ChainToLabel"
        '
        'ChainToComboBox
        '
        resources.ApplyResources(Me.ChainToComboBox, "ChainToComboBox")
        Me.ChainToComboBox.DataSource = Me.JobBindingSource1
        Me.ChainToComboBox.DisplayMember = "JobName"
        Me.ChainToComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ChainToComboBox.FormattingEnabled = True
        Me.ChainToComboBox.Name = "ChainToComboBox"
        Me.ToolTip1.SetToolTip(Me.ChainToComboBox, resources.GetString("ChainToComboBox.ToolTip"))
        Me.ChainToComboBox.ValueMember = "JobID"
        '
        'JobBindingSource1
        '
        Me.JobBindingSource1.DataMember = "Job"
        Me.JobBindingSource1.DataSource = Me.JobDataSet1
        '
        'JobDataSet1
        '
        Me.JobDataSet1.DataSetName = "JobDataSet1"
        Me.JobDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ChainFromLabel
        '
        resources.ApplyResources(Me.ChainFromLabel, "ChainFromLabel")
        Me.ChainFromLabel.Name = "ChainFromLabel"
        '
        'ChainFromTextBox
        '
        resources.ApplyResources(Me.ChainFromTextBox, "ChainFromTextBox")
        Me.ChainFromTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "ChainFromJobName", True))
        Me.ChainFromTextBox.Name = "ChainFromTextBox"
        Me.ChainFromTextBox.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.ChainFromTextBox, resources.GetString("ChainFromTextBox.ToolTip"))
        '
        'LabelCustom1
        '
        resources.ApplyResources(Me.LabelCustom1, "LabelCustom1")
        Me.LabelCustom1.Name = "LabelCustom1"
        '
        'JobIDTextBox
        '
        resources.ApplyResources(Me.JobIDTextBox, "JobIDTextBox")
        Me.JobIDTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "JobID", True))
        Me.JobIDTextBox.Name = "JobIDTextBox"
        Me.JobIDTextBox.ReadOnly = True
        '
        'CommandButton
        '
        resources.ApplyResources(Me.CommandButton, "CommandButton")
        Me.CommandButton.Name = "CommandButton"
        Me.ToolTip1.SetToolTip(Me.CommandButton, resources.GetString("CommandButton.ToolTip"))
        Me.CommandButton.UseVisualStyleBackColor = True
        '
        'CommandLineJobLabel
        '
        resources.ApplyResources(Me.CommandLineJobLabel, "CommandLineJobLabel")
        Me.CommandLineJobLabel.Name = "CommandLineJobLabel"
        '
        'CommandLineJobTextBox
        '
        resources.ApplyResources(Me.CommandLineJobTextBox, "CommandLineJobTextBox")
        Me.CommandLineJobTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "CommandLineJob", True))
        Me.CommandLineJobTextBox.Name = "CommandLineJobTextBox"
        Me.ToolTip1.SetToolTip(Me.CommandLineJobTextBox, resources.GetString("CommandLineJobTextBox.ToolTip"))
        '
        'SubmissionGroupBox
        '
        Me.SubmissionGroupBox.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.SubmissionGroupBox, "SubmissionGroupBox")
        Me.SubmissionGroupBox.Name = "SubmissionGroupBox"
        Me.SubmissionGroupBox.TabStop = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.GetEditedSubmissionsCheckBox, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.RemoveFromServerCheckBox, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.GetDeletedSubmissionsCheckBox, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.ExportOnceCheckBox, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ConvertGridToTableCheckBox, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.UseUnreadDataCheckBox, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.ExpandSingleRepeatsCheckBoxCustom, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ArchiveSubmissionsCheckBox, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.DownloadBackgroundCheckBox, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.DetailProcessTypeLabel, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.DetailProcessTypeComboBox, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.SubmissionExportLabel, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.SubmissionExportTextBox, 1, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.SubmissionBrowseButton, 3, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.RefreshTemplateButton, 1, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.ReportTemplateComboBox, 1, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.ReportTemplateLabel, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.ReportTemplateButton, 3, 7)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'GetEditedSubmissionsCheckBox
        '
        resources.ApplyResources(Me.GetEditedSubmissionsCheckBox, "GetEditedSubmissionsCheckBox")
        Me.GetEditedSubmissionsCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "GetEditedSubmissions", True))
        Me.GetEditedSubmissionsCheckBox.Name = "GetEditedSubmissionsCheckBox"
        Me.GetEditedSubmissionsCheckBox.UseVisualStyleBackColor = True
        '
        'RemoveFromServerCheckBox
        '
        resources.ApplyResources(Me.RemoveFromServerCheckBox, "RemoveFromServerCheckBox")
        Me.RemoveFromServerCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "RemoveFromServer", True))
        Me.RemoveFromServerCheckBox.Name = "RemoveFromServerCheckBox"
        Me.ToolTip1.SetToolTip(Me.RemoveFromServerCheckBox, resources.GetString("RemoveFromServerCheckBox.ToolTip"))
        Me.RemoveFromServerCheckBox.UseVisualStyleBackColor = True
        '
        'GetDeletedSubmissionsCheckBox
        '
        resources.ApplyResources(Me.GetDeletedSubmissionsCheckBox, "GetDeletedSubmissionsCheckBox")
        Me.GetDeletedSubmissionsCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "GetDeletes", True))
        Me.GetDeletedSubmissionsCheckBox.Name = "GetDeletedSubmissionsCheckBox"
        Me.GetDeletedSubmissionsCheckBox.UseVisualStyleBackColor = True
        '
        'RemoveFromServerOnExportCheckBox
        '
        resources.ApplyResources(Me.RemoveFromServerOnExportCheckBox, "RemoveFromServerOnExportCheckBox")
        Me.RemoveFromServerOnExportCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "RemoveFromServerOnExport", True))
        Me.RemoveFromServerOnExportCheckBox.Name = "RemoveFromServerOnExportCheckBox"
        Me.ToolTip1.SetToolTip(Me.RemoveFromServerOnExportCheckBox, resources.GetString("RemoveFromServerOnExportCheckBox.ToolTip"))
        Me.RemoveFromServerOnExportCheckBox.UseVisualStyleBackColor = True
        '
        'ExportOnceCheckBox
        '
        resources.ApplyResources(Me.ExportOnceCheckBox, "ExportOnceCheckBox")
        Me.ExportOnceCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "ExportOnce", True))
        Me.ExportOnceCheckBox.Name = "ExportOnceCheckBox"
        Me.ExportOnceCheckBox.UseVisualStyleBackColor = True
        '
        'ConvertGridToTableCheckBox
        '
        resources.ApplyResources(Me.ConvertGridToTableCheckBox, "ConvertGridToTableCheckBox")
        Me.ConvertGridToTableCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "ConvertGridToTable", True))
        Me.ConvertGridToTableCheckBox.Name = "ConvertGridToTableCheckBox"
        Me.ToolTip1.SetToolTip(Me.ConvertGridToTableCheckBox, resources.GetString("ConvertGridToTableCheckBox.ToolTip"))
        Me.ConvertGridToTableCheckBox.UseVisualStyleBackColor = True
        '
        'UseUnreadDataCheckBox
        '
        resources.ApplyResources(Me.UseUnreadDataCheckBox, "UseUnreadDataCheckBox")
        Me.UseUnreadDataCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "UseUnReadData", True))
        Me.UseUnreadDataCheckBox.Name = "UseUnreadDataCheckBox"
        Me.ToolTip1.SetToolTip(Me.UseUnreadDataCheckBox, resources.GetString("UseUnreadDataCheckBox.ToolTip"))
        Me.UseUnreadDataCheckBox.UseVisualStyleBackColor = True
        '
        'ExpandSingleRepeatsCheckBoxCustom
        '
        resources.ApplyResources(Me.ExpandSingleRepeatsCheckBoxCustom, "ExpandSingleRepeatsCheckBoxCustom")
        Me.ExpandSingleRepeatsCheckBoxCustom.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "ExpandSingleRepeats", True))
        Me.ExpandSingleRepeatsCheckBoxCustom.Name = "ExpandSingleRepeatsCheckBoxCustom"
        Me.ExpandSingleRepeatsCheckBoxCustom.UseVisualStyleBackColor = True
        '
        'ArchiveSubmissionsCheckBox
        '
        resources.ApplyResources(Me.ArchiveSubmissionsCheckBox, "ArchiveSubmissionsCheckBox")
        Me.ArchiveSubmissionsCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "ArchiveSubmissions", True))
        Me.ArchiveSubmissionsCheckBox.Name = "ArchiveSubmissionsCheckBox"
        Me.ArchiveSubmissionsCheckBox.UseVisualStyleBackColor = True
        '
        'DownloadBackgroundCheckBox
        '
        resources.ApplyResources(Me.DownloadBackgroundCheckBox, "DownloadBackgroundCheckBox")
        Me.DownloadBackgroundCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "DownloadBackground", True))
        Me.DownloadBackgroundCheckBox.Name = "DownloadBackgroundCheckBox"
        Me.ToolTip1.SetToolTip(Me.DownloadBackgroundCheckBox, resources.GetString("DownloadBackgroundCheckBox.ToolTip"))
        Me.DownloadBackgroundCheckBox.UseVisualStyleBackColor = True
        '
        'DetailProcessTypeLabel
        '
        resources.ApplyResources(Me.DetailProcessTypeLabel, "DetailProcessTypeLabel")
        Me.DetailProcessTypeLabel.Name = "DetailProcessTypeLabel"
        '
        'DetailProcessTypeComboBox
        '
        resources.ApplyResources(Me.DetailProcessTypeComboBox, "DetailProcessTypeComboBox")
        Me.TableLayoutPanel4.SetColumnSpan(Me.DetailProcessTypeComboBox, 2)
        Me.DetailProcessTypeComboBox.DataSource = Me.DetailProcessTypeBindingSource
        Me.DetailProcessTypeComboBox.DisplayMember = "DetailProcessTypeName"
        Me.DetailProcessTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DetailProcessTypeComboBox.FormattingEnabled = True
        Me.DetailProcessTypeComboBox.Name = "DetailProcessTypeComboBox"
        Me.DetailProcessTypeComboBox.ValueMember = "DetailProcessTypeID"
        '
        'DetailProcessTypeBindingSource
        '
        Me.DetailProcessTypeBindingSource.DataMember = "DetailProcessType"
        Me.DetailProcessTypeBindingSource.DataSource = Me.DetailProcessTypeDataSet
        '
        'DetailProcessTypeDataSet
        '
        Me.DetailProcessTypeDataSet.DataSetName = "DetailProcessTypeDataSet"
        Me.DetailProcessTypeDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SubmissionExportLabel
        '
        resources.ApplyResources(Me.SubmissionExportLabel, "SubmissionExportLabel")
        Me.SubmissionExportLabel.Name = "SubmissionExportLabel"
        '
        'SubmissionExportTextBox
        '
        resources.ApplyResources(Me.SubmissionExportTextBox, "SubmissionExportTextBox")
        Me.TableLayoutPanel4.SetColumnSpan(Me.SubmissionExportTextBox, 2)
        Me.SubmissionExportTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "SubmissionExportFolder", True))
        Me.SubmissionExportTextBox.Name = "SubmissionExportTextBox"
        Me.ToolTip1.SetToolTip(Me.SubmissionExportTextBox, resources.GetString("SubmissionExportTextBox.ToolTip"))
        '
        'SubmissionBrowseButton
        '
        resources.ApplyResources(Me.SubmissionBrowseButton, "SubmissionBrowseButton")
        Me.SubmissionBrowseButton.Name = "SubmissionBrowseButton"
        Me.SubmissionBrowseButton.UseVisualStyleBackColor = True
        '
        'RefreshTemplateButton
        '
        resources.ApplyResources(Me.RefreshTemplateButton, "RefreshTemplateButton")
        Me.RefreshTemplateButton.Name = "RefreshTemplateButton"
        Me.RefreshTemplateButton.UseVisualStyleBackColor = True
        '
        'ReportTemplateComboBox
        '
        resources.ApplyResources(Me.ReportTemplateComboBox, "ReportTemplateComboBox")
        Me.TableLayoutPanel4.SetColumnSpan(Me.ReportTemplateComboBox, 2)
        Me.ReportTemplateComboBox.DataSource = Me.ReportTemplateBindingSource
        Me.ReportTemplateComboBox.DisplayMember = "Name"
        Me.ReportTemplateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReportTemplateComboBox.FormattingEnabled = True
        Me.ReportTemplateComboBox.Name = "ReportTemplateComboBox"
        Me.ReportTemplateComboBox.ValueMember = "Key"
        '
        'ReportTemplateBindingSource
        '
        Me.ReportTemplateBindingSource.DataMember = "ReportTemplate"
        Me.ReportTemplateBindingSource.DataSource = Me.ReportTemplateDataSet
        '
        'ReportTemplateDataSet
        '
        Me.ReportTemplateDataSet.DataSetName = "ReportTemplateDataSet"
        Me.ReportTemplateDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ReportTemplateLabel
        '
        resources.ApplyResources(Me.ReportTemplateLabel, "ReportTemplateLabel")
        Me.ReportTemplateLabel.Name = "ReportTemplateLabel"
        '
        'ReportTemplateButton
        '
        resources.ApplyResources(Me.ReportTemplateButton, "ReportTemplateButton")
        Me.ReportTemplateButton.Image = My.Resources.Resources.Refresh_16x16
        Me.ReportTemplateButton.Name = "ReportTemplateButton"
        Me.ReportTemplateButton.UseVisualStyleBackColor = True
        '
        'NotificationGroupBox
        '
        Me.NotificationGroupBox.Controls.Add(Me.TableLayoutPanelCustom3)
        resources.ApplyResources(Me.NotificationGroupBox, "NotificationGroupBox")
        Me.NotificationGroupBox.Name = "NotificationGroupBox"
        Me.NotificationGroupBox.TabStop = False
        '
        'TableLayoutPanelCustom3
        '
        Me.TableLayoutPanelCustom3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom3, "TableLayoutPanelCustom3")
        Me.TableLayoutPanelCustom3.Controls.Add(Me.EmailNotificationCheckBox, 0, 0)
        Me.TableLayoutPanelCustom3.Controls.Add(Me.EmailOnlyOnFailureCheckBox, 1, 1)
        Me.TableLayoutPanelCustom3.Controls.Add(Me.EmailAttachFileCheckBox, 1, 2)
        Me.TableLayoutPanelCustom3.Controls.Add(Me.EmailToLabel, 1, 3)
        Me.TableLayoutPanelCustom3.Controls.Add(Me.EmailToTextBox, 2, 3)
        Me.TableLayoutPanelCustom3.Controls.Add(Me.EmailSettingsAdvancedButton, 1, 4)
        Me.TableLayoutPanelCustom3.Name = "TableLayoutPanelCustom3"
        '
        'EmailNotificationCheckBox
        '
        resources.ApplyResources(Me.EmailNotificationCheckBox, "EmailNotificationCheckBox")
        Me.TableLayoutPanelCustom3.SetColumnSpan(Me.EmailNotificationCheckBox, 3)
        Me.EmailNotificationCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "EmailNotification", True))
        Me.EmailNotificationCheckBox.Name = "EmailNotificationCheckBox"
        Me.ToolTip1.SetToolTip(Me.EmailNotificationCheckBox, resources.GetString("EmailNotificationCheckBox.ToolTip"))
        Me.EmailNotificationCheckBox.UseVisualStyleBackColor = True
        '
        'EmailOnlyOnFailureCheckBox
        '
        resources.ApplyResources(Me.EmailOnlyOnFailureCheckBox, "EmailOnlyOnFailureCheckBox")
        Me.TableLayoutPanelCustom3.SetColumnSpan(Me.EmailOnlyOnFailureCheckBox, 2)
        Me.EmailOnlyOnFailureCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "EmailOnlyOnFailure", True))
        Me.EmailOnlyOnFailureCheckBox.Name = "EmailOnlyOnFailureCheckBox"
        Me.EmailOnlyOnFailureCheckBox.UseVisualStyleBackColor = True
        '
        'EmailAttachFileCheckBox
        '
        resources.ApplyResources(Me.EmailAttachFileCheckBox, "EmailAttachFileCheckBox")
        Me.TableLayoutPanelCustom3.SetColumnSpan(Me.EmailAttachFileCheckBox, 2)
        Me.EmailAttachFileCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "EmailAttachFile", True))
        Me.EmailAttachFileCheckBox.Name = "EmailAttachFileCheckBox"
        Me.EmailAttachFileCheckBox.UseVisualStyleBackColor = True
        '
        'EmailToLabel
        '
        resources.ApplyResources(Me.EmailToLabel, "EmailToLabel")
        Me.EmailToLabel.Name = "EmailToLabel"
        '
        'EmailToTextBox
        '
        resources.ApplyResources(Me.EmailToTextBox, "EmailToTextBox")
        Me.EmailToTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "EmailTo", True))
        Me.EmailToTextBox.Name = "EmailToTextBox"
        '
        'EmailSettingsAdvancedButton
        '
        resources.ApplyResources(Me.EmailSettingsAdvancedButton, "EmailSettingsAdvancedButton")
        Me.TableLayoutPanelCustom3.SetColumnSpan(Me.EmailSettingsAdvancedButton, 2)
        Me.EmailSettingsAdvancedButton.Name = "EmailSettingsAdvancedButton"
        Me.ToolTip1.SetToolTip(Me.EmailSettingsAdvancedButton, resources.GetString("EmailSettingsAdvancedButton.ToolTip"))
        Me.EmailSettingsAdvancedButton.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.MainTabControl)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelToolStripButton, Me.OKToolStripButton, Me.RunJobToolStripButton, Me.IconToolStripButton, Me.StatusToolStripLabel})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'CancelToolStripButton
        '
        Me.CancelToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CancelToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.CancelToolStripButton, "CancelToolStripButton")
        Me.CancelToolStripButton.Name = "CancelToolStripButton"
        Me.CancelToolStripButton.Padding = New System.Windows.Forms.Padding(8)
        '
        'OKToolStripButton
        '
        Me.OKToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.OKToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.OKToolStripButton, "OKToolStripButton")
        Me.OKToolStripButton.Name = "OKToolStripButton"
        Me.OKToolStripButton.Padding = New System.Windows.Forms.Padding(8)
        '
        'RunJobToolStripButton
        '
        Me.RunJobToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.RunJobToolStripButton, "RunJobToolStripButton")
        Me.RunJobToolStripButton.Image = My.Resources.Resources.Run_16x16
        Me.RunJobToolStripButton.Name = "RunJobToolStripButton"
        Me.RunJobToolStripButton.Padding = New System.Windows.Forms.Padding(8)
        '
        'IconToolStripButton
        '
        Me.IconToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.IconToolStripButton, "IconToolStripButton")
        Me.IconToolStripButton.Image = My.Resources.Resources.Download_16x16
        Me.IconToolStripButton.Name = "IconToolStripButton"
        '
        'StatusToolStripLabel
        '
        resources.ApplyResources(Me.StatusToolStripLabel, "StatusToolStripLabel")
        Me.StatusToolStripLabel.Name = "StatusToolStripLabel"
        '
        'JobForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "JobForm"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.RecordsToolStrip.ResumeLayout(False)
        Me.RecordsToolStrip.PerformLayout()
        Me.SubmissionToolStrip.ResumeLayout(False)
        Me.SubmissionToolStrip.PerformLayout()
        Me.FormatTabControl.ResumeLayout(False)
        Me.FieldsTabPage.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTypeDataSetBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTypeDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FieldsContextMenuStrip.ResumeLayout(False)
        CType(Me.SchemaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchemaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        ' Mono's BindingSource takes a sort only once it and its data set are initialized.
        Me.SchemaBindingSource.Sort = "Column"
        Me.SourceToolStrip.ResumeLayout(False)
        Me.SourceToolStrip.PerformLayout()
        Me.AttachmentsTabPage.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.ImageDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AttachmentsContextMenuStrip.ResumeLayout(False)
        CType(Me.ImageBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JobBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JobDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FilterTabPage.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.EmailTabPage.ResumeLayout(False)
        Me.TableLayoutPanelCustom4.ResumeLayout(False)
        Me.TableLayoutPanelCustom4.PerformLayout()
        Me.NetworkfleetTabPage.ResumeLayout(False)
        Me.TableLayoutPanelCustom5.ResumeLayout(False)
        Me.TableLayoutPanelCustom5.PerformLayout()
        Me.NetworkfleetGroupBox.ResumeLayout(False)
        Me.NetworkfleetFlowLayoutPanel.ResumeLayout(False)
        Me.NetworkfleetFlowLayoutPanel.PerformLayout()
        CType(Me.NetworkfleetBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NetworkfleetDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NetworkfleetVehicleQueryTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NetworkfleetVehicleQueryTypeDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FleetmaticsTabPage.ResumeLayout(False)
        Me.TableLayoutPanelCustom6.ResumeLayout(False)
        Me.TableLayoutPanelCustom6.PerformLayout()
        Me.FleetmaticsGroupBox.ResumeLayout(False)
        Me.FlowLayoutPanelCustom1.ResumeLayout(False)
        Me.FlowLayoutPanelCustom1.PerformLayout()
        CType(Me.FleetmaticsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FleetmaticsDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FleetmaticsVehicleQueryTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FleetmaticsVehicleQueryTypeDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportTypeDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainTabControl.ResumeLayout(False)
        Me.SettingsTabPage.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ExportGroupBox.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.LineEndingBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineEndingDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralGroupBox.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.ParametersGroupBox.ResumeLayout(False)
        Me.FormatTabPage.ResumeLayout(False)
        Me.SubmissionsTabPage.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.SubmissionsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubmissionListDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SubmissionsToolStrip2.ResumeLayout(False)
        Me.SubmissionsToolStrip2.PerformLayout()
        Me.SubmissionsToolStrip1.ResumeLayout(False)
        Me.SubmissionsToolStrip1.PerformLayout()
        Me.ScheduleTabPage.ResumeLayout(False)
        Me.ScheduleGroupBox.ResumeLayout(False)
        Me.TableLayoutPanelCustom2.ResumeLayout(False)
        Me.TableLayoutPanelCustom2.PerformLayout()
        CType(Me.ScheduleTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScheduleTypeDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IntervalNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelCustom1.ResumeLayout(False)
        Me.TableLayoutPanelCustom1.PerformLayout()
        Me.ErrorsTabPage.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.ErrorDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ErrorsToolStrip.ResumeLayout(False)
        Me.ErrorsToolStrip.PerformLayout()
        Me.LogTabPage.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.LogToolStrip.ResumeLayout(False)
        Me.LogToolStrip.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.ExportOptionsGroupBox.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GeneralOptionsGroupBox.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.JobBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JobDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        ' Mono's BindingSource takes a sort only once it and its data set are initialized.
        Me.JobBindingSource1.Sort = "JobName"
        Me.SubmissionGroupBox.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.DetailProcessTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DetailProcessTypeDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportTemplateBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportTemplateDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NotificationGroupBox.ResumeLayout(False)
        Me.TableLayoutPanelCustom3.ResumeLayout(False)
        Me.TableLayoutPanelCustom3.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
