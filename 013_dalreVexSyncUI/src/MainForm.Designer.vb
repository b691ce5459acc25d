Partial Class MainForm
    Inherits BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.JobListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.JobListDataSet1 = New dalreVex.Sync.Model.JobListDataSet()
        Me.LogBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LogDataSet = New dalreVex.Sync.Model.LogDataSet()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.ExitToolStripMenuItem1 = New ToolStripMenuItemCustom()
        Me.RunScheduledJobsToolStripMenuItem1 = New ToolStripMenuItemCustom()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.JobDataGridView = New DataGridViewCustom()
        Me.Column1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.SelectColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.JobType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastRunDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NextRunDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RunCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubmissionCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JobTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JobStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusColumn = New System.Windows.Forms.DataGridViewImageColumn()
        Me.JobStatusMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChainGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogDataGridView = New DataGridViewCustom()
        Me.LogDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogTitleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogMessageDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LicenseStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.LicenseToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip2 = New ToolStripCustomNoBorder()
        Me.StopToolStripButton = New ToolStripButtonCustom()
        Me.JobStatusToolStripLabel = New ToolStripLabelCustom()
        Me.JobStatusToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusToolStripLabel = New ToolStripLabelCustom()
        Me.CurrentVersionToolStripLabel = New ToolStripLabelCustom()
        Me.JobCountToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.JobCountToolStripLabel = New System.Windows.Forms.ToolStripLabel()
        Me.SchedulerToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SchedulerToolStripLabel = New System.Windows.Forms.ToolStripLabel()
        Me.NewVersionToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.NewVersionToolStripButton = New ToolStripButtonCustom()
        Me.ToolStrip1 = New ToolStripCustomNoBorder()
        Me.RunToolStripButton = New ToolStripButtonCustom()
        Me.EditToolStripButton = New ToolStripButtonCustom()
        Me.CopyToolStripButton = New ToolStripButtonCustom()
        Me.ExportToolStripButton = New ToolStripButtonCustom()
        Me.DeleteToolStripButton = New ToolStripButtonCustom()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewJobToolStripButton = New ToolStripButtonCustom()
        Me.NewUploadJobToolStripButton = New ToolStripButtonCustom()
        Me.NewDispatchJobToolStripButton = New ToolStripButtonCustom()
        Me.NewGpsToolStripButton = New ToolStripButtonCustom()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.RunScheduledToolStripButton = New ToolStripButtonCustom()
        Me.DalreVexToolStripButton = New ToolStripButtonCustom()
        Me.ServiceToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.StartServiceToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.NewJobToolStripMenuItem1 = New ToolStripMenuItemCustom()
        Me.NewUploadJobToolStripMenuItem1 = New ToolStripMenuItemCustom()
        Me.NewDispatchJobToolStripMenuItem1 = New ToolStripMenuItemCustom()
        Me.NewGPSTrackJobToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.ImportJobToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.ExitToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.ToolsToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.CheckForUpdatesToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.RunScheduledJobsToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.DebugToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConnectToQuickBooksOnlineToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.ConnectToDropboxToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.ConnectToBoxToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.ConnectToGoogleDriveToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.ConnectToEvernoteToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConfigurationDataToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.ViewLogToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.OptionsToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.LanguageToolStripMenuItem1 = New ToolStripMenuItemCustom()
        Me.EnglishToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.EspañolToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.HelpToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.SendLogsToSupportToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.OnlineManualToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.ReleaseNotesToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.LicenseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New ToolStripMenuItemCustom()
        Me.TimeToolStripTextBox = New ToolStripTextBoxCustom()
        CType(Me.JobListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JobListDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.JobDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LicenseStatusStrip.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'JobListBindingSource
        '
        Me.JobListBindingSource.DataMember = "JobList"
        Me.JobListBindingSource.DataSource = Me.JobListDataSet1
        '
        'JobListDataSet1
        '
        Me.JobListDataSet1.DataSetName = "JobListDataSet"
        Me.JobListDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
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
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.NotifyIcon1, "NotifyIcon1")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.ExitToolStripMenuItem1, Me.RunScheduledJobsToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'OpenToolStripMenuItem
        '
        resources.ApplyResources(Me.OpenToolStripMenuItem, "OpenToolStripMenuItem")
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        '
        'ExitToolStripMenuItem1
        '
        resources.ApplyResources(Me.ExitToolStripMenuItem1, "ExitToolStripMenuItem1")
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        '
        'RunScheduledJobsToolStripMenuItem1
        '
        Me.RunScheduledJobsToolStripMenuItem1.CheckOnClick = True
        resources.ApplyResources(Me.RunScheduledJobsToolStripMenuItem1, "RunScheduledJobsToolStripMenuItem1")
        Me.RunScheduledJobsToolStripMenuItem1.Name = "RunScheduledJobsToolStripMenuItem1"
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.JobDataGridView)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.LogDataGridView)
        '
        'JobDataGridView
        '
        Me.JobDataGridView.AllowUserToAddRows = False
        Me.JobDataGridView.AutoGenerateColumns = False
        Me.JobDataGridView.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.JobDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.JobDataGridView.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.JobDataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.JobDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.JobDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.DataGridViewImageColumn1, Me.SelectColumn, Me.JobType, Me.AccountName, Me.CreateDate, Me.LastRunDate, Me.NextRunDate, Me.RunCount, Me.SubmissionCount, Me.ErrorCount, Me.JobTypeDataGridViewTextBoxColumn, Me.JobStatus, Me.StatusColumn, Me.JobStatusMessage, Me.ChainGroup})
        Me.JobDataGridView.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.JobDataGridView.DataSource = Me.JobListBindingSource
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.JobDataGridView.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.JobDataGridView, "JobDataGridView")
        Me.JobDataGridView.GridColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.JobDataGridView.MultiSelect = False
        Me.JobDataGridView.Name = "JobDataGridView"
        Me.JobDataGridView.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.JobDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.JobDataGridView.ShowEditingIcon = False
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "JobType"
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.DataPropertyName = "ChainGroupOrder"
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'SelectColumn
        '
        Me.SelectColumn.DataPropertyName = "Select"
        resources.ApplyResources(Me.SelectColumn, "SelectColumn")
        Me.SelectColumn.Name = "SelectColumn"
        Me.SelectColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SelectColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'JobType
        '
        Me.JobType.DataPropertyName = "JobName"
        resources.ApplyResources(Me.JobType, "JobType")
        Me.JobType.Name = "JobType"
        Me.JobType.ReadOnly = True
        '
        'AccountName
        '
        Me.AccountName.DataPropertyName = "AccountName"
        resources.ApplyResources(Me.AccountName, "AccountName")
        Me.AccountName.Name = "AccountName"
        Me.AccountName.ReadOnly = True
        '
        'CreateDate
        '
        Me.CreateDate.DataPropertyName = "CreateDate"
        resources.ApplyResources(Me.CreateDate, "CreateDate")
        Me.CreateDate.Name = "CreateDate"
        Me.CreateDate.ReadOnly = True
        '
        'LastRunDate
        '
        Me.LastRunDate.DataPropertyName = "LastRunDate"
        resources.ApplyResources(Me.LastRunDate, "LastRunDate")
        Me.LastRunDate.Name = "LastRunDate"
        Me.LastRunDate.ReadOnly = True
        '
        'NextRunDate
        '
        Me.NextRunDate.DataPropertyName = "NextRunDate"
        resources.ApplyResources(Me.NextRunDate, "NextRunDate")
        Me.NextRunDate.Name = "NextRunDate"
        Me.NextRunDate.ReadOnly = True
        '
        'RunCount
        '
        Me.RunCount.DataPropertyName = "RunCount"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N0"
        Me.RunCount.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.RunCount, "RunCount")
        Me.RunCount.Name = "RunCount"
        Me.RunCount.ReadOnly = True
        '
        'SubmissionCount
        '
        Me.SubmissionCount.DataPropertyName = "SubmissionCount"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        Me.SubmissionCount.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.SubmissionCount, "SubmissionCount")
        Me.SubmissionCount.Name = "SubmissionCount"
        Me.SubmissionCount.ReadOnly = True
        '
        'ErrorCount
        '
        Me.ErrorCount.DataPropertyName = "ErrorCount"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N0"
        Me.ErrorCount.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ErrorCount, "ErrorCount")
        Me.ErrorCount.Name = "ErrorCount"
        Me.ErrorCount.ReadOnly = True
        '
        'JobTypeDataGridViewTextBoxColumn
        '
        Me.JobTypeDataGridViewTextBoxColumn.DataPropertyName = "JobType"
        resources.ApplyResources(Me.JobTypeDataGridViewTextBoxColumn, "JobTypeDataGridViewTextBoxColumn")
        Me.JobTypeDataGridViewTextBoxColumn.Name = "JobTypeDataGridViewTextBoxColumn"
        Me.JobTypeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'JobStatus
        '
        Me.JobStatus.DataPropertyName = "JobStatus"
        resources.ApplyResources(Me.JobStatus, "JobStatus")
        Me.JobStatus.Name = "JobStatus"
        '
        'StatusColumn
        '
        Me.StatusColumn.DataPropertyName = "JobStatus"
        resources.ApplyResources(Me.StatusColumn, "StatusColumn")
        Me.StatusColumn.Name = "StatusColumn"
        Me.StatusColumn.ReadOnly = True
        Me.StatusColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.StatusColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'JobStatusMessage
        '
        Me.JobStatusMessage.DataPropertyName = "JobStatusMessage"
        resources.ApplyResources(Me.JobStatusMessage, "JobStatusMessage")
        Me.JobStatusMessage.Name = "JobStatusMessage"
        '
        'ChainGroup
        '
        Me.ChainGroup.DataPropertyName = "ChainGroup"
        resources.ApplyResources(Me.ChainGroup, "ChainGroup")
        Me.ChainGroup.Name = "ChainGroup"
        '
        'LogDataGridView
        '
        Me.LogDataGridView.AllowUserToAddRows = False
        Me.LogDataGridView.AllowUserToDeleteRows = False
        Me.LogDataGridView.AutoGenerateColumns = False
        Me.LogDataGridView.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.LogDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LogDataGridView.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.LogDataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.LogDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LogDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LogDateDataGridViewTextBoxColumn, Me.LogTitleDataGridViewTextBoxColumn, Me.LogMessageDataGridViewTextBoxColumn})
        Me.LogDataGridView.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.LogDataGridView.DataSource = Me.LogBindingSource
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LogDataGridView.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.LogDataGridView, "LogDataGridView")
        Me.LogDataGridView.GridColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.LogDataGridView.Name = "LogDataGridView"
        Me.LogDataGridView.ReadOnly = True
        Me.LogDataGridView.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.LogDataGridView.ShowEditingIcon = False
        '
        'LogDateDataGridViewTextBoxColumn
        '
        Me.LogDateDataGridViewTextBoxColumn.DataPropertyName = "LogDate"
        resources.ApplyResources(Me.LogDateDataGridViewTextBoxColumn, "LogDateDataGridViewTextBoxColumn")
        Me.LogDateDataGridViewTextBoxColumn.Name = "LogDateDataGridViewTextBoxColumn"
        Me.LogDateDataGridViewTextBoxColumn.ReadOnly = True
        '
        'LogTitleDataGridViewTextBoxColumn
        '
        Me.LogTitleDataGridViewTextBoxColumn.DataPropertyName = "LogTitle"
        resources.ApplyResources(Me.LogTitleDataGridViewTextBoxColumn, "LogTitleDataGridViewTextBoxColumn")
        Me.LogTitleDataGridViewTextBoxColumn.Name = "LogTitleDataGridViewTextBoxColumn"
        Me.LogTitleDataGridViewTextBoxColumn.ReadOnly = True
        '
        'LogMessageDataGridViewTextBoxColumn
        '
        Me.LogMessageDataGridViewTextBoxColumn.DataPropertyName = "LogMessage"
        resources.ApplyResources(Me.LogMessageDataGridViewTextBoxColumn, "LogMessageDataGridViewTextBoxColumn")
        Me.LogMessageDataGridViewTextBoxColumn.Name = "LogMessageDataGridViewTextBoxColumn"
        Me.LogMessageDataGridViewTextBoxColumn.ReadOnly = True
        '
        'LicenseStatusStrip
        '
        Me.LicenseStatusStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.LicenseStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LicenseToolStripStatusLabel})
        resources.ApplyResources(Me.LicenseStatusStrip, "LicenseStatusStrip")
        Me.LicenseStatusStrip.Name = "LicenseStatusStrip"
        Me.LicenseStatusStrip.SizingGrip = False
        '
        'LicenseToolStripStatusLabel
        '
        Me.LicenseToolStripStatusLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.LicenseToolStripStatusLabel.ForeColor = System.Drawing.Color.White
        Me.LicenseToolStripStatusLabel.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.LicenseToolStripStatusLabel.Name = "LicenseToolStripStatusLabel"
        resources.ApplyResources(Me.LicenseToolStripStatusLabel, "LicenseToolStripStatusLabel")
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(148, Byte), Integer))
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StopToolStripButton, Me.JobStatusToolStripLabel, Me.JobStatusToolStripSeparator, Me.StatusToolStripLabel, Me.CurrentVersionToolStripLabel, Me.JobCountToolStripSeparator, Me.JobCountToolStripLabel, Me.SchedulerToolStripSeparator, Me.SchedulerToolStripLabel, Me.NewVersionToolStripSeparator, Me.NewVersionToolStripButton})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'StopToolStripButton
        '
        Me.StopToolStripButton.AutoToolTip = False
        Me.StopToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.StopToolStripButton, "StopToolStripButton")
        Me.StopToolStripButton.Image = My.Resources.Resources.DeleteReverse_16x16
        Me.StopToolStripButton.Name = "StopToolStripButton"
        '
        'JobStatusToolStripLabel
        '
        Me.JobStatusToolStripLabel.ForeColor = System.Drawing.Color.White
        Me.JobStatusToolStripLabel.Name = "JobStatusToolStripLabel"
        resources.ApplyResources(Me.JobStatusToolStripLabel, "JobStatusToolStripLabel")
        '
        'JobStatusToolStripSeparator
        '
        Me.JobStatusToolStripSeparator.ForeColor = System.Drawing.Color.White
        Me.JobStatusToolStripSeparator.Name = "JobStatusToolStripSeparator"
        resources.ApplyResources(Me.JobStatusToolStripSeparator, "JobStatusToolStripSeparator")
        '
        'StatusToolStripLabel
        '
        resources.ApplyResources(Me.StatusToolStripLabel, "StatusToolStripLabel")
        Me.StatusToolStripLabel.ForeColor = System.Drawing.Color.White
        Me.StatusToolStripLabel.Name = "StatusToolStripLabel"
        '
        'CurrentVersionToolStripLabel
        '
        Me.CurrentVersionToolStripLabel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.CurrentVersionToolStripLabel, "CurrentVersionToolStripLabel")
        Me.CurrentVersionToolStripLabel.ForeColor = System.Drawing.Color.White
        Me.CurrentVersionToolStripLabel.Name = "CurrentVersionToolStripLabel"
        '
        'JobCountToolStripSeparator
        '
        Me.JobCountToolStripSeparator.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.JobCountToolStripSeparator.ForeColor = System.Drawing.Color.White
        Me.JobCountToolStripSeparator.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.JobCountToolStripSeparator.Name = "JobCountToolStripSeparator"
        resources.ApplyResources(Me.JobCountToolStripSeparator, "JobCountToolStripSeparator")
        '
        'JobCountToolStripLabel
        '
        Me.JobCountToolStripLabel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.JobCountToolStripLabel.ForeColor = System.Drawing.Color.White
        Me.JobCountToolStripLabel.Name = "JobCountToolStripLabel"
        resources.ApplyResources(Me.JobCountToolStripLabel, "JobCountToolStripLabel")
        '
        'SchedulerToolStripSeparator
        '
        Me.SchedulerToolStripSeparator.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SchedulerToolStripSeparator.ForeColor = System.Drawing.Color.White
        Me.SchedulerToolStripSeparator.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.SchedulerToolStripSeparator.Name = "SchedulerToolStripSeparator"
        resources.ApplyResources(Me.SchedulerToolStripSeparator, "SchedulerToolStripSeparator")
        '
        'SchedulerToolStripLabel
        '
        Me.SchedulerToolStripLabel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SchedulerToolStripLabel.ForeColor = System.Drawing.Color.White
        Me.SchedulerToolStripLabel.Name = "SchedulerToolStripLabel"
        resources.ApplyResources(Me.SchedulerToolStripLabel, "SchedulerToolStripLabel")
        '
        'NewVersionToolStripSeparator
        '
        Me.NewVersionToolStripSeparator.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.NewVersionToolStripSeparator.ForeColor = System.Drawing.Color.White
        Me.NewVersionToolStripSeparator.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.NewVersionToolStripSeparator.Name = "NewVersionToolStripSeparator"
        resources.ApplyResources(Me.NewVersionToolStripSeparator, "NewVersionToolStripSeparator")
        '
        'NewVersionToolStripButton
        '
        Me.NewVersionToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.NewVersionToolStripButton.AutoToolTip = False
        resources.ApplyResources(Me.NewVersionToolStripButton, "NewVersionToolStripButton")
        Me.NewVersionToolStripButton.ForeColor = System.Drawing.Color.White
        Me.NewVersionToolStripButton.Image = My.Resources.Resources.UpdateAvailableReverse_16x16
        Me.NewVersionToolStripButton.Name = "NewVersionToolStripButton"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunToolStripButton, Me.EditToolStripButton, Me.CopyToolStripButton, Me.ExportToolStripButton, Me.DeleteToolStripButton, Me.ToolStripSeparator1, Me.NewJobToolStripButton, Me.NewUploadJobToolStripButton, Me.NewDispatchJobToolStripButton, Me.NewGpsToolStripButton, Me.ToolStripSeparator2, Me.RunScheduledToolStripButton, Me.DalreVexToolStripButton, Me.ServiceToolStripSeparator, Me.StartServiceToolStripButton})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'RunToolStripButton
        '
        resources.ApplyResources(Me.RunToolStripButton, "RunToolStripButton")
        Me.RunToolStripButton.Image = My.Resources.Resources.Run_32x32
        Me.RunToolStripButton.Name = "RunToolStripButton"
        Me.RunToolStripButton.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        '
        'EditToolStripButton
        '
        resources.ApplyResources(Me.EditToolStripButton, "EditToolStripButton")
        Me.EditToolStripButton.Image = My.Resources.Resources.Edit_32x32
        Me.EditToolStripButton.Name = "EditToolStripButton"
        Me.EditToolStripButton.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        '
        'CopyToolStripButton
        '
        resources.ApplyResources(Me.CopyToolStripButton, "CopyToolStripButton")
        Me.CopyToolStripButton.Image = My.Resources.Resources.Copy_32x32
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        '
        'ExportToolStripButton
        '
        resources.ApplyResources(Me.ExportToolStripButton, "ExportToolStripButton")
        Me.ExportToolStripButton.Image = My.Resources.Resources.Export_32x32
        Me.ExportToolStripButton.Name = "ExportToolStripButton"
        Me.ExportToolStripButton.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        '
        'DeleteToolStripButton
        '
        resources.ApplyResources(Me.DeleteToolStripButton, "DeleteToolStripButton")
        Me.DeleteToolStripButton.Image = My.Resources.Resources.Delete_32x32
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'NewJobToolStripButton
        '
        resources.ApplyResources(Me.NewJobToolStripButton, "NewJobToolStripButton")
        Me.NewJobToolStripButton.Image = My.Resources.Resources.Download_32x32
        Me.NewJobToolStripButton.Name = "NewJobToolStripButton"
        '
        'NewUploadJobToolStripButton
        '
        resources.ApplyResources(Me.NewUploadJobToolStripButton, "NewUploadJobToolStripButton")
        Me.NewUploadJobToolStripButton.Image = My.Resources.Resources.Upload_32x32
        Me.NewUploadJobToolStripButton.Name = "NewUploadJobToolStripButton"
        '
        'NewDispatchJobToolStripButton
        '
        resources.ApplyResources(Me.NewDispatchJobToolStripButton, "NewDispatchJobToolStripButton")
        Me.NewDispatchJobToolStripButton.Image = My.Resources.Resources.Dispatch_32x32
        Me.NewDispatchJobToolStripButton.Name = "NewDispatchJobToolStripButton"
        '
        'NewGpsToolStripButton
        '
        resources.ApplyResources(Me.NewGpsToolStripButton, "NewGpsToolStripButton")
        Me.NewGpsToolStripButton.Image = My.Resources.Resources.GPS_32x32
        Me.NewGpsToolStripButton.Name = "NewGpsToolStripButton"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'RunScheduledToolStripButton
        '
        resources.ApplyResources(Me.RunScheduledToolStripButton, "RunScheduledToolStripButton")
        Me.RunScheduledToolStripButton.Image = My.Resources.Resources.Timesheets_32x32
        Me.RunScheduledToolStripButton.Name = "RunScheduledToolStripButton"
        '
        'DalreVexToolStripButton
        '
        Me.DalreVexToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.DalreVexToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.DalreVexToolStripButton, "DalreVexToolStripButton")
        Me.DalreVexToolStripButton.Image = My.Resources.Resources.dalreVex_118x40
        Me.DalreVexToolStripButton.Margin = New System.Windows.Forms.Padding(0, 1, 0, 6)
        Me.DalreVexToolStripButton.Name = "DalreVexToolStripButton"
        '
        'ServiceToolStripSeparator
        '
        Me.ServiceToolStripSeparator.Name = "ServiceToolStripSeparator"
        resources.ApplyResources(Me.ServiceToolStripSeparator, "ServiceToolStripSeparator")
        '
        'StartServiceToolStripButton
        '
        Me.StartServiceToolStripButton.Image = My.Resources.Resources.Settings_32x32
        resources.ApplyResources(Me.StartServiceToolStripButton, "StartServiceToolStripButton")
        Me.StartServiceToolStripButton.Name = "StartServiceToolStripButton"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.LanguageToolStripMenuItem1, Me.HelpToolStripMenuItem, Me.TimeToolStripTextBox})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewJobToolStripMenuItem1, Me.NewUploadJobToolStripMenuItem1, Me.NewDispatchJobToolStripMenuItem1, Me.NewGPSTrackJobToolStripMenuItem, Me.ImportJobToolStripMenuItem, Me.ExitToolStripMenuItem})
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        '
        'NewJobToolStripMenuItem1
        '
        resources.ApplyResources(Me.NewJobToolStripMenuItem1, "NewJobToolStripMenuItem1")
        Me.NewJobToolStripMenuItem1.Name = "NewJobToolStripMenuItem1"
        '
        'NewUploadJobToolStripMenuItem1
        '
        resources.ApplyResources(Me.NewUploadJobToolStripMenuItem1, "NewUploadJobToolStripMenuItem1")
        Me.NewUploadJobToolStripMenuItem1.Name = "NewUploadJobToolStripMenuItem1"
        '
        'NewDispatchJobToolStripMenuItem1
        '
        resources.ApplyResources(Me.NewDispatchJobToolStripMenuItem1, "NewDispatchJobToolStripMenuItem1")
        Me.NewDispatchJobToolStripMenuItem1.Name = "NewDispatchJobToolStripMenuItem1"
        '
        'NewGPSTrackJobToolStripMenuItem
        '
        resources.ApplyResources(Me.NewGPSTrackJobToolStripMenuItem, "NewGPSTrackJobToolStripMenuItem")
        Me.NewGPSTrackJobToolStripMenuItem.Name = "NewGPSTrackJobToolStripMenuItem"
        '
        'ImportJobToolStripMenuItem
        '
        resources.ApplyResources(Me.ImportJobToolStripMenuItem, "ImportJobToolStripMenuItem")
        Me.ImportJobToolStripMenuItem.Name = "ImportJobToolStripMenuItem"
        '
        'ExitToolStripMenuItem
        '
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckForUpdatesToolStripMenuItem, Me.ToolStripSeparator5, Me.RunScheduledJobsToolStripMenuItem, Me.DebugToolStripMenuItem, Me.ToolStripSeparator4, Me.ConnectToQuickBooksOnlineToolStripMenuItem, Me.ConnectToDropboxToolStripMenuItem, Me.ConnectToBoxToolStripMenuItem, Me.ConnectToGoogleDriveToolStripMenuItem, Me.ConnectToEvernoteToolStripMenuItem, Me.ToolStripSeparator3, Me.ConfigurationDataToolStripMenuItem, Me.ViewLogToolStripMenuItem, Me.OptionsToolStripMenuItem})
        resources.ApplyResources(Me.ToolsToolStripMenuItem, "ToolsToolStripMenuItem")
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        resources.ApplyResources(Me.CheckForUpdatesToolStripMenuItem, "CheckForUpdatesToolStripMenuItem")
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'RunScheduledJobsToolStripMenuItem
        '
        Me.RunScheduledJobsToolStripMenuItem.CheckOnClick = True
        resources.ApplyResources(Me.RunScheduledJobsToolStripMenuItem, "RunScheduledJobsToolStripMenuItem")
        Me.RunScheduledJobsToolStripMenuItem.Name = "RunScheduledJobsToolStripMenuItem"
        '
        'DebugToolStripMenuItem
        '
        Me.DebugToolStripMenuItem.CheckOnClick = True
        resources.ApplyResources(Me.DebugToolStripMenuItem, "DebugToolStripMenuItem")
        Me.DebugToolStripMenuItem.Name = "DebugToolStripMenuItem"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'ConnectToQuickBooksOnlineToolStripMenuItem
        '
        resources.ApplyResources(Me.ConnectToQuickBooksOnlineToolStripMenuItem, "ConnectToQuickBooksOnlineToolStripMenuItem")
        Me.ConnectToQuickBooksOnlineToolStripMenuItem.Image = My.Resources.Resources.QBO_16x16
        Me.ConnectToQuickBooksOnlineToolStripMenuItem.Name = "ConnectToQuickBooksOnlineToolStripMenuItem"
        '
        'ConnectToDropboxToolStripMenuItem
        '
        resources.ApplyResources(Me.ConnectToDropboxToolStripMenuItem, "ConnectToDropboxToolStripMenuItem")
        Me.ConnectToDropboxToolStripMenuItem.Image = My.Resources.Resources.dropbox_windows_16x16
        Me.ConnectToDropboxToolStripMenuItem.Name = "ConnectToDropboxToolStripMenuItem"
        '
        'ConnectToBoxToolStripMenuItem
        '
        resources.ApplyResources(Me.ConnectToBoxToolStripMenuItem, "ConnectToBoxToolStripMenuItem")
        Me.ConnectToBoxToolStripMenuItem.Image = My.Resources.Resources.box_navy_16x16
        Me.ConnectToBoxToolStripMenuItem.Name = "ConnectToBoxToolStripMenuItem"
        '
        'ConnectToGoogleDriveToolStripMenuItem
        '
        resources.ApplyResources(Me.ConnectToGoogleDriveToolStripMenuItem, "ConnectToGoogleDriveToolStripMenuItem")
        Me.ConnectToGoogleDriveToolStripMenuItem.Image = My.Resources.Resources.drive_16
        Me.ConnectToGoogleDriveToolStripMenuItem.Name = "ConnectToGoogleDriveToolStripMenuItem"
        '
        'ConnectToEvernoteToolStripMenuItem
        '
        resources.ApplyResources(Me.ConnectToEvernoteToolStripMenuItem, "ConnectToEvernoteToolStripMenuItem")
        Me.ConnectToEvernoteToolStripMenuItem.Image = My.Resources.Resources.Evernote
        Me.ConnectToEvernoteToolStripMenuItem.Name = "ConnectToEvernoteToolStripMenuItem"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ConfigurationDataToolStripMenuItem
        '
        resources.ApplyResources(Me.ConfigurationDataToolStripMenuItem, "ConfigurationDataToolStripMenuItem")
        Me.ConfigurationDataToolStripMenuItem.Name = "ConfigurationDataToolStripMenuItem"
        '
        'ViewLogToolStripMenuItem
        '
        resources.ApplyResources(Me.ViewLogToolStripMenuItem, "ViewLogToolStripMenuItem")
        Me.ViewLogToolStripMenuItem.Name = "ViewLogToolStripMenuItem"
        '
        'OptionsToolStripMenuItem
        '
        resources.ApplyResources(Me.OptionsToolStripMenuItem, "OptionsToolStripMenuItem")
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        '
        'LanguageToolStripMenuItem1
        '
        Me.LanguageToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishToolStripMenuItem, Me.EspañolToolStripMenuItem})
        resources.ApplyResources(Me.LanguageToolStripMenuItem1, "LanguageToolStripMenuItem1")
        Me.LanguageToolStripMenuItem1.Name = "LanguageToolStripMenuItem1"
        '
        'EnglishToolStripMenuItem
        '
        resources.ApplyResources(Me.EnglishToolStripMenuItem, "EnglishToolStripMenuItem")
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        '
        'EspañolToolStripMenuItem
        '
        resources.ApplyResources(Me.EspañolToolStripMenuItem, "EspañolToolStripMenuItem")
        Me.EspañolToolStripMenuItem.Name = "EspañolToolStripMenuItem"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SendLogsToSupportToolStripMenuItem, Me.OnlineManualToolStripMenuItem, Me.ReleaseNotesToolStripMenuItem, Me.LicenseToolStripMenuItem1, Me.AboutToolStripMenuItem})
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        '
        'SendLogsToSupportToolStripMenuItem
        '
        resources.ApplyResources(Me.SendLogsToSupportToolStripMenuItem, "SendLogsToSupportToolStripMenuItem")
        Me.SendLogsToSupportToolStripMenuItem.Name = "SendLogsToSupportToolStripMenuItem"
        '
        'OnlineManualToolStripMenuItem
        '
        resources.ApplyResources(Me.OnlineManualToolStripMenuItem, "OnlineManualToolStripMenuItem")
        Me.OnlineManualToolStripMenuItem.Name = "OnlineManualToolStripMenuItem"
        '
        'ReleaseNotesToolStripMenuItem
        '
        resources.ApplyResources(Me.ReleaseNotesToolStripMenuItem, "ReleaseNotesToolStripMenuItem")
        Me.ReleaseNotesToolStripMenuItem.Name = "ReleaseNotesToolStripMenuItem"
        '
        'LicenseToolStripMenuItem1
        '
        Me.LicenseToolStripMenuItem1.Name = "LicenseToolStripMenuItem1"
        resources.ApplyResources(Me.LicenseToolStripMenuItem1, "LicenseToolStripMenuItem1")
        '
        'AboutToolStripMenuItem
        '
        resources.ApplyResources(Me.AboutToolStripMenuItem, "AboutToolStripMenuItem")
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        '
        'TimeToolStripTextBox
        '
        Me.TimeToolStripTextBox.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.TimeToolStripTextBox, "TimeToolStripTextBox")
        Me.TimeToolStripTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.TimeToolStripTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TimeToolStripTextBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TimeToolStripTextBox.Margin = New System.Windows.Forms.Padding(1, 0, 15, 0)
        Me.TimeToolStripTextBox.Name = "TimeToolStripTextBox"
        Me.TimeToolStripTextBox.ReadOnly = True
        '
        'MainForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.LicenseStatusStrip)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        CType(Me.JobListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JobListDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        ' Mono sorts a binding source only once its list is bound, after EndInit.
        Me.JobListBindingSource.Sort = "JobName"
        Me.LogBindingSource.Sort = "LogDate DESC"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.JobDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LicenseStatusStrip.ResumeLayout(False)
        Me.LicenseStatusStrip.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
