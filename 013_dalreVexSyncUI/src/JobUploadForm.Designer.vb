Partial Class JobUploadForm
    Inherits BaseForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JobUploadForm))
        Dim ReportDataSource2 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.LogBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LogDataSet = New dalreVex.Sync.Model.LogDataSet()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New dalreVex.Sync.UI.TabControlCustom()
        Me.TabPage1 = New dalreVex.Sync.UI.TabPageCustom()
        Me.SourceGroupBox = New dalreVex.Sync.UI.GroupBoxCustom()
        Me.TableLayoutPanel1 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.ExportTypeComboBox = New dalreVex.Sync.UI.ComboBoxCustom()
        Me.ExportTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ExportTypeDataSet = New dalreVex.Sync.Model.ExportTypeDataSet()
        Me.PreviewTableHeadersButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.ExportTypeLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.JobDatabaseSettingsButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.DatabaseIntegratedAuthCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.JobBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.JobDataSet = New dalreVex.Sync.Model.JobDataSet()
        Me.SQLStatementLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SQLStatementTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.TableNameTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.TableNameLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.DatabasePortTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.DatabasePortLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.FileNameLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.ExportFileTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.DatabaseServerLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.DatabaseServerTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.TableNameTopLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.ExportPathLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.TableNameTopTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.ExportPathTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.BrowseButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.MoveToLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.MoveToTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.MoveToButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.SQLStatementEditCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.GeneralGroupBox = New dalreVex.Sync.UI.GroupBoxCustom()
        Me.TableLayoutPanel3 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.UploadTargetLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.UploadTargetTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.JobNameTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.JobNameLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SettingsButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.TabPage2 = New dalreVex.Sync.UI.TabPageCustom()
        Me.ScheduleGroupBox = New dalreVex.Sync.UI.GroupBoxCustom()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.IntervalComboBox = New dalreVex.Sync.UI.ComboBoxCustom()
        Me.ScheduleTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ScheduleTypeDataSet = New dalreVex.Sync.Model.ScheduleTypeDataSet()
        Me.DateTimePicker2 = New dalreVex.Sync.UI.DateTimePickerCustom()
        Me.Time2Label = New dalreVex.Sync.UI.LabelCustom()
        Me.MondayCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.Time1Label = New dalreVex.Sync.UI.LabelCustom()
        Me.DateTimePicker1 = New dalreVex.Sync.UI.DateTimePickerCustom()
        Me.TuesdayCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.WednesdayCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.IntervalNumericUpDown = New dalreVex.Sync.UI.NumericUpDownCustom()
        Me.ThursdayCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.IntervalLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.FridayCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.SaturdayCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.SundayCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.Label8 = New dalreVex.Sync.UI.LabelCustom()
        Me.TableLayoutPanelCustom2 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.ScheduleCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.TabPage3 = New dalreVex.Sync.UI.TabPageCustom()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.LogToolStrip = New dalreVex.Sync.UI.ToolStripCustomBottom()
        Me.RefreshToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.LoadAllLogToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.JobIDToolStripLabel = New dalreVex.Sync.UI.ToolStripLabelCustom()
        Me.TabPage4 = New dalreVex.Sync.UI.TabPageCustom()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TargetGroupBox = New dalreVex.Sync.UI.GroupBoxCustom()
        Me.TableLayoutPanel2 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.UseEncryptionCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.DescriptionTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.ClearLookupButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.DescriptionLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.GeneralOptionsGroupBox = New dalreVex.Sync.UI.GroupBoxCustom()
        Me.TableLayoutPanel4 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.CommandLineButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.LabelCustom2 = New dalreVex.Sync.UI.LabelCustom()
        Me.JobIDTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.CommandLineJobLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.CommandLineJobTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.GroupBoxCustom1 = New dalreVex.Sync.UI.GroupBoxCustom()
        Me.TableLayoutPanelCustom1 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.UploadTargetSourceTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.UploadTargetSourceLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.ColumnHeadersCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.DeleteFileCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.LabelCustom1 = New dalreVex.Sync.UI.LabelCustom()
        Me.SnapshotCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.ExportOnceCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.SnapshotDateTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.SnapshotTableButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.IncludeInactiveCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.NotificationGroupBox = New dalreVex.Sync.UI.GroupBoxCustom()
        Me.TableLayoutPanelCustom3 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.EmailNotificationCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.EmailOnlyOnFailureCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.EmailToLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.EmailToTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.EmailSettingsAdvancedButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SnapshotViewButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.ToolStrip1 = New dalreVex.Sync.UI.ToolStripCustomNoBorder()
        Me.CancelToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.OKToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.RunJobToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.IconToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.StatusToolStripLabel = New dalreVex.Sync.UI.ToolStripLabelCustom()
        CType(Me.LogBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SourceGroupBox.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ExportTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportTypeDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JobBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JobDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralGroupBox.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.ScheduleGroupBox.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.ScheduleTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScheduleTypeDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IntervalNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelCustom2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.LogToolStrip.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TargetGroupBox.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GeneralOptionsGroupBox.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupBoxCustom1.SuspendLayout()
        Me.TableLayoutPanelCustom1.SuspendLayout()
        Me.NotificationGroupBox.SuspendLayout()
        Me.TableLayoutPanelCustom3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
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
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TabControl1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.SourceGroupBox)
        Me.TabPage1.Controls.Add(Me.GeneralGroupBox)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SourceGroupBox
        '
        Me.SourceGroupBox.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.SourceGroupBox, "SourceGroupBox")
        Me.SourceGroupBox.Name = "SourceGroupBox"
        Me.SourceGroupBox.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.ExportTypeComboBox, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PreviewTableHeadersButton, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ExportTypeLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.JobDatabaseSettingsButton, 3, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.DatabaseIntegratedAuthCheckBox, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.SQLStatementLabel, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.SQLStatementTextBox, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TableNameTextBox, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TableNameLabel, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.DatabasePortTextBox, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.DatabasePortLabel, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.FileNameLabel, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.ExportFileTextBox, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.DatabaseServerLabel, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.DatabaseServerTextBox, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TableNameTopLabel, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ExportPathLabel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableNameTopTextBox, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ExportPathTextBox, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BrowseButton, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.MoveToLabel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.MoveToTextBox, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.MoveToButton, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SQLStatementEditCheckBox, 4, 6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ExportTypeComboBox
        '
        resources.ApplyResources(Me.ExportTypeComboBox, "ExportTypeComboBox")
        Me.TableLayoutPanel1.SetColumnSpan(Me.ExportTypeComboBox, 3)
        Me.ExportTypeComboBox.DataSource = Me.ExportTypeBindingSource
        Me.ExportTypeComboBox.DisplayMember = "Name"
        Me.ExportTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ExportTypeComboBox.FormattingEnabled = True
        Me.ExportTypeComboBox.Name = "ExportTypeComboBox"
        Me.ExportTypeComboBox.ValueMember = "ID"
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
        'PreviewTableHeadersButton
        '
        resources.ApplyResources(Me.PreviewTableHeadersButton, "PreviewTableHeadersButton")
        Me.PreviewTableHeadersButton.Image = My.Resources.Resources.Preview_16x16
        Me.PreviewTableHeadersButton.Name = "PreviewTableHeadersButton"
        Me.ToolTip1.SetToolTip(Me.PreviewTableHeadersButton, resources.GetString("PreviewTableHeadersButton.ToolTip"))
        Me.PreviewTableHeadersButton.UseVisualStyleBackColor = True
        '
        'ExportTypeLabel
        '
        resources.ApplyResources(Me.ExportTypeLabel, "ExportTypeLabel")
        Me.ExportTypeLabel.Name = "ExportTypeLabel"
        '
        'JobDatabaseSettingsButton
        '
        resources.ApplyResources(Me.JobDatabaseSettingsButton, "JobDatabaseSettingsButton")
        Me.JobDatabaseSettingsButton.Name = "JobDatabaseSettingsButton"
        Me.JobDatabaseSettingsButton.UseVisualStyleBackColor = True
        '
        'DatabaseIntegratedAuthCheckBox
        '
        resources.ApplyResources(Me.DatabaseIntegratedAuthCheckBox, "DatabaseIntegratedAuthCheckBox")
        Me.TableLayoutPanel1.SetColumnSpan(Me.DatabaseIntegratedAuthCheckBox, 2)
        Me.DatabaseIntegratedAuthCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "DatabaseIntegratedAuth", True))
        Me.DatabaseIntegratedAuthCheckBox.Name = "DatabaseIntegratedAuthCheckBox"
        Me.DatabaseIntegratedAuthCheckBox.UseVisualStyleBackColor = True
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
        'SQLStatementLabel
        '
        resources.ApplyResources(Me.SQLStatementLabel, "SQLStatementLabel")
        Me.SQLStatementLabel.Name = "SQLStatementLabel"
        '
        'SQLStatementTextBox
        '
        resources.ApplyResources(Me.SQLStatementTextBox, "SQLStatementTextBox")
        Me.TableLayoutPanel1.SetColumnSpan(Me.SQLStatementTextBox, 3)
        Me.SQLStatementTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "SQLStatement", True))
        Me.SQLStatementTextBox.Name = "SQLStatementTextBox"
        Me.TableLayoutPanel1.SetRowSpan(Me.SQLStatementTextBox, 2)
        '
        'TableNameTextBox
        '
        resources.ApplyResources(Me.TableNameTextBox, "TableNameTextBox")
        Me.TableNameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "TableName", True))
        Me.TableNameTextBox.Name = "TableNameTextBox"
        '
        'TableNameLabel
        '
        resources.ApplyResources(Me.TableNameLabel, "TableNameLabel")
        Me.TableNameLabel.Name = "TableNameLabel"
        '
        'DatabasePortTextBox
        '
        resources.ApplyResources(Me.DatabasePortTextBox, "DatabasePortTextBox")
        Me.DatabasePortTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "DatabasePort", True))
        Me.DatabasePortTextBox.Name = "DatabasePortTextBox"
        Me.ToolTip1.SetToolTip(Me.DatabasePortTextBox, resources.GetString("DatabasePortTextBox.ToolTip"))
        '
        'DatabasePortLabel
        '
        resources.ApplyResources(Me.DatabasePortLabel, "DatabasePortLabel")
        Me.DatabasePortLabel.Name = "DatabasePortLabel"
        '
        'FileNameLabel
        '
        resources.ApplyResources(Me.FileNameLabel, "FileNameLabel")
        Me.FileNameLabel.Name = "FileNameLabel"
        '
        'ExportFileTextBox
        '
        resources.ApplyResources(Me.ExportFileTextBox, "ExportFileTextBox")
        Me.ExportFileTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "ExportFile", True))
        Me.ExportFileTextBox.Name = "ExportFileTextBox"
        '
        'DatabaseServerLabel
        '
        resources.ApplyResources(Me.DatabaseServerLabel, "DatabaseServerLabel")
        Me.DatabaseServerLabel.Name = "DatabaseServerLabel"
        '
        'DatabaseServerTextBox
        '
        resources.ApplyResources(Me.DatabaseServerTextBox, "DatabaseServerTextBox")
        Me.DatabaseServerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "DatabaseServer", True))
        Me.DatabaseServerTextBox.Name = "DatabaseServerTextBox"
        '
        'TableNameTopLabel
        '
        resources.ApplyResources(Me.TableNameTopLabel, "TableNameTopLabel")
        Me.TableNameTopLabel.Name = "TableNameTopLabel"
        '
        'ExportPathLabel
        '
        resources.ApplyResources(Me.ExportPathLabel, "ExportPathLabel")
        Me.ExportPathLabel.Name = "ExportPathLabel"
        '
        'TableNameTopTextBox
        '
        resources.ApplyResources(Me.TableNameTopTextBox, "TableNameTopTextBox")
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableNameTopTextBox, 3)
        Me.TableNameTopTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "TableName", True))
        Me.TableNameTopTextBox.Name = "TableNameTopTextBox"
        '
        'ExportPathTextBox
        '
        resources.ApplyResources(Me.ExportPathTextBox, "ExportPathTextBox")
        Me.TableLayoutPanel1.SetColumnSpan(Me.ExportPathTextBox, 3)
        Me.ExportPathTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "ExportPath", True))
        Me.ExportPathTextBox.Name = "ExportPathTextBox"
        '
        'BrowseButton
        '
        Me.BrowseButton.DataBindings.Add(New System.Windows.Forms.Binding("Tag", Me.JobBindingSource, "FileSystemType", True))
        resources.ApplyResources(Me.BrowseButton, "BrowseButton")
        Me.BrowseButton.Image = My.Resources.Resources.BrowseFolder_16x16
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'MoveToLabel
        '
        resources.ApplyResources(Me.MoveToLabel, "MoveToLabel")
        Me.MoveToLabel.Name = "MoveToLabel"
        '
        'MoveToTextBox
        '
        resources.ApplyResources(Me.MoveToTextBox, "MoveToTextBox")
        Me.TableLayoutPanel1.SetColumnSpan(Me.MoveToTextBox, 3)
        Me.MoveToTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "MoveDispatchPath", True))
        Me.MoveToTextBox.Name = "MoveToTextBox"
        '
        'MoveToButton
        '
        Me.MoveToButton.DataBindings.Add(New System.Windows.Forms.Binding("Tag", Me.JobBindingSource, "MoveDispatchFileType", True))
        resources.ApplyResources(Me.MoveToButton, "MoveToButton")
        Me.MoveToButton.Image = My.Resources.Resources.BrowseFolder_16x16
        Me.MoveToButton.Name = "MoveToButton"
        Me.MoveToButton.UseVisualStyleBackColor = True
        '
        'SQLStatementEditCheckBox
        '
        resources.ApplyResources(Me.SQLStatementEditCheckBox, "SQLStatementEditCheckBox")
        Me.SQLStatementEditCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "SQLStatementEdit", True))
        Me.SQLStatementEditCheckBox.Name = "SQLStatementEditCheckBox"
        Me.SQLStatementEditCheckBox.UseVisualStyleBackColor = True
        '
        'GeneralGroupBox
        '
        Me.GeneralGroupBox.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.GeneralGroupBox, "GeneralGroupBox")
        Me.GeneralGroupBox.Name = "GeneralGroupBox"
        Me.GeneralGroupBox.TabStop = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.UploadTargetLabel, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.UploadTargetTextBox, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.JobNameTextBox, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.JobNameLabel, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.SettingsButton, 2, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'UploadTargetLabel
        '
        resources.ApplyResources(Me.UploadTargetLabel, "UploadTargetLabel")
        Me.UploadTargetLabel.Name = "UploadTargetLabel"
        '
        'UploadTargetTextBox
        '
        resources.ApplyResources(Me.UploadTargetTextBox, "UploadTargetTextBox")
        Me.UploadTargetTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "UploadTarget", True))
        Me.UploadTargetTextBox.Name = "UploadTargetTextBox"
        '
        'JobNameTextBox
        '
        resources.ApplyResources(Me.JobNameTextBox, "JobNameTextBox")
        Me.JobNameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "JobName", True))
        Me.JobNameTextBox.Name = "JobNameTextBox"
        '
        'JobNameLabel
        '
        resources.ApplyResources(Me.JobNameLabel, "JobNameLabel")
        Me.JobNameLabel.Name = "JobNameLabel"
        '
        'SettingsButton
        '
        resources.ApplyResources(Me.SettingsButton, "SettingsButton")
        Me.SettingsButton.Name = "SettingsButton"
        Me.SettingsButton.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.ScheduleGroupBox)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanelCustom2)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ScheduleGroupBox
        '
        Me.ScheduleGroupBox.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.ScheduleGroupBox, "ScheduleGroupBox")
        Me.ScheduleGroupBox.Name = "ScheduleGroupBox"
        Me.ScheduleGroupBox.TabStop = False
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.IntervalComboBox, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.DateTimePicker2, 5, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Time2Label, 4, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.MondayCheckBox, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Time1Label, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.DateTimePicker1, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TuesdayCheckBox, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.WednesdayCheckBox, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.IntervalNumericUpDown, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.ThursdayCheckBox, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.IntervalLabel, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.FridayCheckBox, 1, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.SaturdayCheckBox, 1, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.SundayCheckBox, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'IntervalComboBox
        '
        resources.ApplyResources(Me.IntervalComboBox, "IntervalComboBox")
        Me.TableLayoutPanel5.SetColumnSpan(Me.IntervalComboBox, 2)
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
        'DateTimePicker2
        '
        resources.ApplyResources(Me.DateTimePicker2, "DateTimePicker2")
        Me.DateTimePicker2.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.JobBindingSource, "ScheduleStop", True))
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.ShowUpDown = True
        Me.DateTimePicker2.Value = New Date(2012, 6, 7, 23, 59, 59, 0)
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
        Me.DateTimePicker1.Value = New Date(2012, 6, 7, 0, 0, 0, 0)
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
        'IntervalNumericUpDown
        '
        resources.ApplyResources(Me.IntervalNumericUpDown, "IntervalNumericUpDown")
        Me.IntervalNumericUpDown.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.JobBindingSource, "ScheduleInterval", True))
        Me.IntervalNumericUpDown.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.IntervalNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IntervalNumericUpDown.Name = "IntervalNumericUpDown"
        Me.IntervalNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ThursdayCheckBox
        '
        resources.ApplyResources(Me.ThursdayCheckBox, "ThursdayCheckBox")
        Me.ThursdayCheckBox.Name = "ThursdayCheckBox"
        Me.ThursdayCheckBox.UseVisualStyleBackColor = True
        '
        'IntervalLabel
        '
        resources.ApplyResources(Me.IntervalLabel, "IntervalLabel")
        Me.IntervalLabel.Name = "IntervalLabel"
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
        'TableLayoutPanelCustom2
        '
        Me.TableLayoutPanelCustom2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom2, "TableLayoutPanelCustom2")
        Me.TableLayoutPanelCustom2.Controls.Add(Me.ScheduleCheckBox, 0, 0)
        Me.TableLayoutPanelCustom2.Name = "TableLayoutPanelCustom2"
        '
        'ScheduleCheckBox
        '
        resources.ApplyResources(Me.ScheduleCheckBox, "ScheduleCheckBox")
        Me.ScheduleCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "Schedule", True))
        Me.ScheduleCheckBox.Name = "ScheduleCheckBox"
        Me.ScheduleCheckBox.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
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
        resources.ApplyResources(Me.ReportViewer1, "ReportViewer1")
        Me.ReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.None
        ReportDataSource2.Name = "DataSet1"
        ReportDataSource2.Value = Me.LogBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource2)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "dalreVex.Sync.UI.LogReport.rdlc"
        Me.ReportViewer1.Name = "ReportViewer1"
        '
        'LogToolStrip
        '
        Me.LogToolStrip.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.LogToolStrip, "LogToolStrip")
        Me.LogToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.LogToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefreshToolStripButton, Me.LoadAllLogToolStripButton, Me.ToolStripSeparator1, Me.JobIDToolStripLabel})
        Me.LogToolStrip.Name = "LogToolStrip"
        '
        'RefreshToolStripButton
        '
        Me.RefreshToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.RefreshToolStripButton, "RefreshToolStripButton")
        Me.RefreshToolStripButton.Image = My.Resources.Resources.Refresh_16x16
        Me.RefreshToolStripButton.Name = "RefreshToolStripButton"
        '
        'LoadAllLogToolStripButton
        '
        Me.LoadAllLogToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.LoadAllLogToolStripButton, "LoadAllLogToolStripButton")
        Me.LoadAllLogToolStripButton.Name = "LoadAllLogToolStripButton"
        Me.LoadAllLogToolStripButton.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'JobIDToolStripLabel
        '
        resources.ApplyResources(Me.JobIDToolStripLabel, "JobIDToolStripLabel")
        Me.JobIDToolStripLabel.Name = "JobIDToolStripLabel"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TargetGroupBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GeneralOptionsGroupBox)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBoxCustom1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.NotificationGroupBox)
        '
        'TargetGroupBox
        '
        Me.TargetGroupBox.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.TargetGroupBox, "TargetGroupBox")
        Me.TargetGroupBox.Name = "TargetGroupBox"
        Me.TargetGroupBox.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.UseEncryptionCheckBox, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.DescriptionTextBox, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ClearLookupButton, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.DescriptionLabel, 0, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'UseEncryptionCheckBox
        '
        resources.ApplyResources(Me.UseEncryptionCheckBox, "UseEncryptionCheckBox")
        Me.UseEncryptionCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "UseEncryption", True))
        Me.UseEncryptionCheckBox.Name = "UseEncryptionCheckBox"
        Me.UseEncryptionCheckBox.UseVisualStyleBackColor = True
        '
        'DescriptionTextBox
        '
        resources.ApplyResources(Me.DescriptionTextBox, "DescriptionTextBox")
        Me.DescriptionTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "UploadDescription", True))
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        '
        'ClearLookupButton
        '
        resources.ApplyResources(Me.ClearLookupButton, "ClearLookupButton")
        Me.ClearLookupButton.Name = "ClearLookupButton"
        Me.ClearLookupButton.UseVisualStyleBackColor = True
        '
        'DescriptionLabel
        '
        resources.ApplyResources(Me.DescriptionLabel, "DescriptionLabel")
        Me.DescriptionLabel.Name = "DescriptionLabel"
        '
        'GeneralOptionsGroupBox
        '
        Me.GeneralOptionsGroupBox.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.GeneralOptionsGroupBox, "GeneralOptionsGroupBox")
        Me.GeneralOptionsGroupBox.Name = "GeneralOptionsGroupBox"
        Me.GeneralOptionsGroupBox.TabStop = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.CommandLineButton, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelCustom2, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.JobIDTextBox, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.CommandLineJobLabel, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.CommandLineJobTextBox, 1, 4)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'CommandLineButton
        '
        resources.ApplyResources(Me.CommandLineButton, "CommandLineButton")
        Me.CommandLineButton.Name = "CommandLineButton"
        Me.CommandLineButton.UseVisualStyleBackColor = True
        '
        'LabelCustom2
        '
        resources.ApplyResources(Me.LabelCustom2, "LabelCustom2")
        Me.LabelCustom2.Name = "LabelCustom2"
        '
        'JobIDTextBox
        '
        resources.ApplyResources(Me.JobIDTextBox, "JobIDTextBox")
        Me.JobIDTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "JobID", True))
        Me.JobIDTextBox.Name = "JobIDTextBox"
        Me.JobIDTextBox.ReadOnly = True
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
        'GroupBoxCustom1
        '
        Me.GroupBoxCustom1.Controls.Add(Me.TableLayoutPanelCustom1)
        resources.ApplyResources(Me.GroupBoxCustom1, "GroupBoxCustom1")
        Me.GroupBoxCustom1.Name = "GroupBoxCustom1"
        Me.GroupBoxCustom1.TabStop = False
        '
        'TableLayoutPanelCustom1
        '
        Me.TableLayoutPanelCustom1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom1, "TableLayoutPanelCustom1")
        Me.TableLayoutPanelCustom1.Controls.Add(Me.UploadTargetSourceTextBox, 1, 6)
        Me.TableLayoutPanelCustom1.Controls.Add(Me.UploadTargetSourceLabel, 1, 7)
        Me.TableLayoutPanelCustom1.Controls.Add(Me.ColumnHeadersCheckBox, 1, 0)
        Me.TableLayoutPanelCustom1.Controls.Add(Me.DeleteFileCheckBox, 1, 1)
        Me.TableLayoutPanelCustom1.Controls.Add(Me.LabelCustom1, 0, 5)
        Me.TableLayoutPanelCustom1.Controls.Add(Me.SnapshotCheckBox, 1, 3)
        Me.TableLayoutPanelCustom1.Controls.Add(Me.ExportOnceCheckBox, 1, 2)
        Me.TableLayoutPanelCustom1.Controls.Add(Me.SnapshotDateTextBox, 1, 5)
        Me.TableLayoutPanelCustom1.Controls.Add(Me.SnapshotTableButton, 2, 5)
        Me.TableLayoutPanelCustom1.Controls.Add(Me.IncludeInactiveCheckBox, 1, 4)
        Me.TableLayoutPanelCustom1.Name = "TableLayoutPanelCustom1"
        '
        'UploadTargetSourceTextBox
        '
        resources.ApplyResources(Me.UploadTargetSourceTextBox, "UploadTargetSourceTextBox")
        Me.UploadTargetSourceTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "UploadTargetSource", True))
        Me.UploadTargetSourceTextBox.Name = "UploadTargetSourceTextBox"
        '
        'UploadTargetSourceLabel
        '
        resources.ApplyResources(Me.UploadTargetSourceLabel, "UploadTargetSourceLabel")
        Me.UploadTargetSourceLabel.Name = "UploadTargetSourceLabel"
        '
        'ColumnHeadersCheckBox
        '
        resources.ApplyResources(Me.ColumnHeadersCheckBox, "ColumnHeadersCheckBox")
        Me.ColumnHeadersCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "IncludeColumnHeaders", True))
        Me.ColumnHeadersCheckBox.Name = "ColumnHeadersCheckBox"
        Me.ColumnHeadersCheckBox.UseVisualStyleBackColor = True
        '
        'DeleteFileCheckBox
        '
        resources.ApplyResources(Me.DeleteFileCheckBox, "DeleteFileCheckBox")
        Me.DeleteFileCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "DeletePreviousTable", True))
        Me.DeleteFileCheckBox.Name = "DeleteFileCheckBox"
        Me.DeleteFileCheckBox.UseVisualStyleBackColor = True
        '
        'LabelCustom1
        '
        resources.ApplyResources(Me.LabelCustom1, "LabelCustom1")
        Me.LabelCustom1.Name = "LabelCustom1"
        '
        'SnapshotCheckBox
        '
        resources.ApplyResources(Me.SnapshotCheckBox, "SnapshotCheckBox")
        Me.SnapshotCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "Snapshot", True))
        Me.SnapshotCheckBox.Name = "SnapshotCheckBox"
        Me.ToolTip1.SetToolTip(Me.SnapshotCheckBox, resources.GetString("SnapshotCheckBox.ToolTip"))
        Me.SnapshotCheckBox.UseVisualStyleBackColor = True
        '
        'ExportOnceCheckBox
        '
        resources.ApplyResources(Me.ExportOnceCheckBox, "ExportOnceCheckBox")
        Me.ExportOnceCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "ExportOnce", True))
        Me.ExportOnceCheckBox.Name = "ExportOnceCheckBox"
        Me.ExportOnceCheckBox.UseVisualStyleBackColor = True
        '
        'SnapshotDateTextBox
        '
        resources.ApplyResources(Me.SnapshotDateTextBox, "SnapshotDateTextBox")
        Me.SnapshotDateTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.SnapshotDateTextBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SnapshotDateTextBox.Name = "SnapshotDateTextBox"
        Me.SnapshotDateTextBox.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.SnapshotDateTextBox, resources.GetString("SnapshotDateTextBox.ToolTip"))
        '
        'SnapshotTableButton
        '
        resources.ApplyResources(Me.SnapshotTableButton, "SnapshotTableButton")
        Me.SnapshotTableButton.Image = My.Resources.Resources.Preview_16x16
        Me.SnapshotTableButton.Name = "SnapshotTableButton"
        Me.ToolTip1.SetToolTip(Me.SnapshotTableButton, resources.GetString("SnapshotTableButton.ToolTip"))
        Me.SnapshotTableButton.UseVisualStyleBackColor = True
        '
        'IncludeInactiveCheckBox
        '
        resources.ApplyResources(Me.IncludeInactiveCheckBox, "IncludeInactiveCheckBox")
        Me.IncludeInactiveCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "IncludeInactive", True))
        Me.IncludeInactiveCheckBox.Name = "IncludeInactiveCheckBox"
        Me.IncludeInactiveCheckBox.UseVisualStyleBackColor = True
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
        'SnapshotViewButton
        '
        resources.ApplyResources(Me.SnapshotViewButton, "SnapshotViewButton")
        Me.SnapshotViewButton.Image = My.Resources.Resources.BrowseFolder_16x16
        Me.SnapshotViewButton.Name = "SnapshotViewButton"
        Me.ToolTip1.SetToolTip(Me.SnapshotViewButton, resources.GetString("SnapshotViewButton.ToolTip"))
        Me.SnapshotViewButton.UseVisualStyleBackColor = True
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
        Me.IconToolStripButton.Image = My.Resources.Resources.Upload_16x16
        Me.IconToolStripButton.Name = "IconToolStripButton"
        '
        'StatusToolStripLabel
        '
        resources.ApplyResources(Me.StatusToolStripLabel, "StatusToolStripLabel")
        Me.StatusToolStripLabel.Name = "StatusToolStripLabel"
        '
        'JobUploadForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "JobUploadForm"
        CType(Me.LogBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SourceGroupBox.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.ExportTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportTypeDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JobBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JobDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralGroupBox.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ScheduleGroupBox.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.ScheduleTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScheduleTypeDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IntervalNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelCustom2.ResumeLayout(False)
        Me.TableLayoutPanelCustom2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.LogToolStrip.ResumeLayout(False)
        Me.LogToolStrip.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TargetGroupBox.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GeneralOptionsGroupBox.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.GroupBoxCustom1.ResumeLayout(False)
        Me.TableLayoutPanelCustom1.ResumeLayout(False)
        Me.TableLayoutPanelCustom1.PerformLayout()
        Me.NotificationGroupBox.ResumeLayout(False)
        Me.TableLayoutPanelCustom3.ResumeLayout(False)
        Me.TableLayoutPanelCustom3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
