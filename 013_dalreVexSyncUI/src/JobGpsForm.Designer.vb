Partial Class JobGpsForm
    Inherits BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(JobGpsForm))
        Dim DataGridViewCellStyle7 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        SplitContainer1 = New SplitContainer()
        Panel4 = New Panel()
        treeResults = New TreeViewCustom()
        TreeProgressBar = New ProgressBar()
        RecordsToolStrip = New ToolStripCustomBottom()
        PreviousToolStripButton = New ToolStripButtonCustom()
        RecordToolStripLabel = New ToolStripLabelCustom()
        NextToolStripButton = New ToolStripButtonCustom()
        AddAllToolStripButton = New ToolStripButtonCustom()
        ExportOneToolStripButton = New ToolStripButtonCustom()
        SubmissionToolStrip = New ToolStripCustomTop()
        ToolStripLabel2 = New ToolStripLabelCustom()
        ExportToolStripButton = New ToolStripButtonCustom()
        PreviewToolStripButton = New ToolStripButtonCustom()
        RefreshSubmissionToolStripButton = New ToolStripButtonCustom()
        BeginDateTimePicker = New DateTimePickerCustom()
        EndDateTimePicker = New DateTimePickerCustom()
        ToLabel = New LabelCustom()
        TabControl2 = New TabControlCustom()
        TabPage3 = New TabPageCustom()
        Panel9 = New Panel()
        DataGridView1 = New DataGridViewCustom()
        Column = New DataGridViewTextBoxColumn()
        ValueDataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        ColumnName = New DataGridViewTextBoxColumn()
        Calculated = New DataGridViewCheckBoxColumn()
        LengthDataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        LeftJustifiedDataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
        DataType = New DataGridViewComboBoxColumn()
        DataTypeBindingSource = New BindingSource(components)
        DataTypeDataSetBindingSource = New BindingSource(components)
        DataTypeDataSet = New Model.DataTypeDataSet()
        DataGridViewTextBoxColumn1 = New DataGridViewTextBoxColumn()
        SchemaBindingSource = New BindingSource(components)
        SchemaDataSet = New Model.SchemaDataSet()
        FieldsProgressBar = New ProgressBar()
        SourceToolStrip = New ToolStripCustomBottom()
        PopulateFormatToolStripButton = New ToolStripButtonCustom()
        LogBindingSource = New BindingSource(components)
        LogDataSet = New Model.LogDataSet()
        JobBindingSource = New BindingSource(components)
        JobDataSet = New Model.JobDataSet()
        JobNameTextBox = New TextBoxCustom()
        FormBindingSource = New BindingSource(components)
        FormDataSet = New Model.FormDataSet()
        JobNameLabel = New LabelCustom()
        TableNameLabel = New LabelCustom()
        TableNameTextBox = New TextBoxCustom()
        IncludeTimeInFileNameCheckBox = New CheckBoxCustom()
        BrowseButton = New ButtonCustom()
        FileNameLabel = New LabelCustom()
        ExportFileTextBox = New TextBoxCustom()
        ExportTypeLabel = New LabelCustom()
        ExportTypeBindingSource = New BindingSource(components)
        ExportTypeDataSet = New Model.ExportTypeDataSet()
        IncludeDateInFileNameCheckBox = New CheckBoxCustom()
        ExportPathLabel = New LabelCustom()
        ExportPathTextBox = New TextBoxCustom()
        SettingsButton = New ButtonCustom()
        TabControl1 = New TabControlCustom()
        TabPage1 = New TabPageCustom()
        SplitContainer2 = New SplitContainer()
        ExportGroupBox = New GroupBoxCustom()
        TableLayoutPanel6 = New TableLayoutPanelCustom()
        GpsFormatComboBox = New ComboBoxCustom()
        GpsFormatBindingSource = New BindingSource(components)
        GpsFormatDataSet = New Model.GpsFormatDataSet()
        Label1 = New LabelCustom()
        ExportTypeComboBox = New ComboBoxCustom()
        DatabasePortTextBox = New TextBoxCustom()
        DelimiterLabel = New LabelCustom()
        LineEndingComboBox = New ComboBoxCustom()
        LineEndingBindingSource = New BindingSource(components)
        LineEndingDataSet = New Model.LineEndingDataSet()
        DatabasePortLabel = New LabelCustom()
        DatabaseServerTextBox = New TextBoxCustom()
        LineEndingLabel = New LabelCustom()
        DatabaseServerLabel = New LabelCustom()
        SQLStatementEditCheckBox = New CheckBoxCustom()
        DelimiterTextBox = New TextBoxCustom()
        DelimiterUseUnicodeCheckBox = New CheckBoxCustom()
        SQLStatementLabel = New LabelCustom()
        SQLStatementTextBox = New TextBoxCustom()
        PreviewSqlButton = New ButtonCustom()
        DatabaseIntegratedAuthCheckBox = New CheckBoxCustom()
        JobDatabaseSettingsButton = New ButtonCustom()
        GeneralGroupBox = New GroupBoxCustom()
        TableLayoutPanel5 = New TableLayoutPanelCustom()
        Label3 = New LabelCustom()
        StartAtDateTimePicker = New DateTimePickerCustom()
        ParametersGroupBox = New GroupBoxCustom()
        ParametersTextBox = New TextBoxCustom()
        TabPage2 = New TabPageCustom()
        TabPage4 = New TabPageCustom()
        Panel2 = New Panel()
        DataGridView2 = New DataGridViewCustom()
        MobileNumberDataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        MobileNicknameDataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        SelectedDataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
        DevicesBindingSource = New BindingSource(components)
        DeviceDataSetBindingSource = New BindingSource(components)
        DeviceDataSet = New Model.DeviceDataSet()
        DeviceToolStrip = New ToolStripCustomBottom()
        DeviceRefreshToolStripButton = New ToolStripButtonCustom()
        TabPage6 = New TabPageCustom()
        ScheduleGroupBox = New GroupBoxCustom()
        TableLayoutPanelCustom2 = New TableLayoutPanelCustom()
        DateTimePicker2 = New DateTimePickerCustom()
        Time2Label = New LabelCustom()
        MondayCheckBox = New CheckBoxCustom()
        Time1Label = New LabelCustom()
        DateTimePicker1 = New DateTimePickerCustom()
        TuesdayCheckBox = New CheckBoxCustom()
        IntervalComboBox = New ComboBoxCustom()
        ScheduleTypeBindingSource = New BindingSource(components)
        ScheduleTypeDataSet = New Model.ScheduleTypeDataSet()
        WednesdayCheckBox = New CheckBoxCustom()
        IntervalNumericUpDown = New NumericUpDownCustom()
        ThursdayCheckBox = New CheckBoxCustom()
        IntervalLabel = New LabelCustom()
        FridayCheckBox = New CheckBoxCustom()
        SaturdayCheckBox = New CheckBoxCustom()
        SundayCheckBox = New CheckBoxCustom()
        Label8 = New LabelCustom()
        TableLayoutPanelCustom1 = New TableLayoutPanelCustom()
        ScheduleCheckBox = New CheckBoxCustom()
        TabPage5 = New TabPageCustom()
        Panel6 = New Panel()
        ErrorDataGridView = New DataGridViewCustom()
        SelectColumn = New DataGridViewCheckBoxColumn()
        DataPath = New DataGridViewLinkColumn()
        GpsIndex = New DataGridViewTextBoxColumn()
        ErrorText = New DataGridViewLinkColumn()
        ErrorDateDataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        IsEdit = New DataGridViewCheckBoxColumn()
        ErrorBindingSource = New BindingSource(components)
        ErrorDataSet = New Model.ErrorDataSet()
        ErrorsToolStrip = New ToolStripCustomBottom()
        ResendAllToolStripButton = New ToolStripButtonCustom()
        ResendSelectedToolStripButton = New ToolStripButtonCustom()
        ToolStripSeparator1 = New ToolStripSeparator()
        DeleteAllToolStripButton = New ToolStripButtonCustom()
        DeleteSelectedToolStripButton = New ToolStripButtonCustom()
        TabPage8 = New TabPageCustom()
        Panel1 = New Panel()
        ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        LogToolStrip = New ToolStripCustomBottom()
        RefreshToolStripButton = New ToolStripButtonCustom()
        LoadAllLogToolStripButton = New ToolStripButtonCustom()
        ToolStripSeparator2 = New ToolStripSeparator()
        JobIDToolStripLabel = New ToolStripLabelCustom()
        TabPage7 = New TabPage()
        SplitContainer3 = New SplitContainer()
        ExportOptionsGroupBox = New GroupBoxCustom()
        TableLayoutPanel2 = New TableLayoutPanelCustom()
        ClearUnsetValuesCheckBox = New CheckBoxCustom()
        ExportNullsCheckBox = New CheckBoxCustom()
        DeletePreviousTableCheckBox = New CheckBoxCustom()
        BackUpPreviousFilesCheckBox = New CheckBoxCustom()
        IncludeColumnHeadersCheckBox = New CheckBoxCustom()
        GeneralOptionsGroupBox = New GroupBoxCustom()
        TableLayoutPanel1 = New TableLayoutPanelCustom()
        EmailNotificationCheckBox = New CheckBoxCustom()
        CommandButton = New ButtonCustom()
        EmailSettingsButton = New ButtonCustom()
        LabelCustom1 = New LabelCustom()
        JobIDTextBox = New TextBoxCustom()
        ToolTip1 = New ToolTip(components)
        Panel3 = New Panel()
        ToolStrip1 = New ToolStripCustomNoBorder()
        CancelToolStripButton = New ToolStripButtonCustom()
        OKToolStripButton = New ToolStripButtonCustom()
        RunJobToolStripButton = New ToolStripButtonCustom()
        IconToolStripButton = New ToolStripButtonCustom()
        StatusToolStripLabel = New ToolStripLabelCustom()
        CommandLineJobLabel = New LabelCustom()
        CommandLineJobTextBox = New TextBoxCustom()
        CType(SplitContainer1, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer1.Panel1.SuspendLayout()
        SplitContainer1.Panel2.SuspendLayout()
        SplitContainer1.SuspendLayout()
        Panel4.SuspendLayout()
        RecordsToolStrip.SuspendLayout()
        SubmissionToolStrip.SuspendLayout()
        TabControl2.SuspendLayout()
        TabPage3.SuspendLayout()
        Panel9.SuspendLayout()
        CType(DataGridView1, ComponentModel.ISupportInitialize).BeginInit()
        CType(DataTypeBindingSource, ComponentModel.ISupportInitialize).BeginInit()
        CType(DataTypeDataSetBindingSource, ComponentModel.ISupportInitialize).BeginInit()
        CType(DataTypeDataSet, ComponentModel.ISupportInitialize).BeginInit()
        CType(SchemaBindingSource, ComponentModel.ISupportInitialize).BeginInit()
        CType(SchemaDataSet, ComponentModel.ISupportInitialize).BeginInit()
        SourceToolStrip.SuspendLayout()
        CType(LogBindingSource, ComponentModel.ISupportInitialize).BeginInit()
        CType(LogDataSet, ComponentModel.ISupportInitialize).BeginInit()
        CType(JobBindingSource, ComponentModel.ISupportInitialize).BeginInit()
        CType(JobDataSet, ComponentModel.ISupportInitialize).BeginInit()
        CType(FormBindingSource, ComponentModel.ISupportInitialize).BeginInit()
        CType(FormDataSet, ComponentModel.ISupportInitialize).BeginInit()
        CType(ExportTypeBindingSource, ComponentModel.ISupportInitialize).BeginInit()
        CType(ExportTypeDataSet, ComponentModel.ISupportInitialize).BeginInit()
        TabControl1.SuspendLayout()
        TabPage1.SuspendLayout()
        CType(SplitContainer2, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer2.Panel1.SuspendLayout()
        SplitContainer2.Panel2.SuspendLayout()
        SplitContainer2.SuspendLayout()
        ExportGroupBox.SuspendLayout()
        TableLayoutPanel6.SuspendLayout()
        CType(GpsFormatBindingSource, ComponentModel.ISupportInitialize).BeginInit()
        CType(GpsFormatDataSet, ComponentModel.ISupportInitialize).BeginInit()
        CType(LineEndingBindingSource, ComponentModel.ISupportInitialize).BeginInit()
        CType(LineEndingDataSet, ComponentModel.ISupportInitialize).BeginInit()
        GeneralGroupBox.SuspendLayout()
        TableLayoutPanel5.SuspendLayout()
        ParametersGroupBox.SuspendLayout()
        TabPage2.SuspendLayout()
        TabPage4.SuspendLayout()
        Panel2.SuspendLayout()
        CType(DataGridView2, ComponentModel.ISupportInitialize).BeginInit()
        CType(DevicesBindingSource, ComponentModel.ISupportInitialize).BeginInit()
        CType(DeviceDataSetBindingSource, ComponentModel.ISupportInitialize).BeginInit()
        CType(DeviceDataSet, ComponentModel.ISupportInitialize).BeginInit()
        DeviceToolStrip.SuspendLayout()
        TabPage6.SuspendLayout()
        ScheduleGroupBox.SuspendLayout()
        TableLayoutPanelCustom2.SuspendLayout()
        CType(ScheduleTypeBindingSource, ComponentModel.ISupportInitialize).BeginInit()
        CType(ScheduleTypeDataSet, ComponentModel.ISupportInitialize).BeginInit()
        CType(IntervalNumericUpDown, ComponentModel.ISupportInitialize).BeginInit()
        TableLayoutPanelCustom1.SuspendLayout()
        TabPage5.SuspendLayout()
        Panel6.SuspendLayout()
        CType(ErrorDataGridView, ComponentModel.ISupportInitialize).BeginInit()
        CType(ErrorBindingSource, ComponentModel.ISupportInitialize).BeginInit()
        CType(ErrorDataSet, ComponentModel.ISupportInitialize).BeginInit()
        ErrorsToolStrip.SuspendLayout()
        TabPage8.SuspendLayout()
        Panel1.SuspendLayout()
        LogToolStrip.SuspendLayout()
        TabPage7.SuspendLayout()
        CType(SplitContainer3, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer3.Panel1.SuspendLayout()
        SplitContainer3.SuspendLayout()
        ExportOptionsGroupBox.SuspendLayout()
        TableLayoutPanel2.SuspendLayout()
        GeneralOptionsGroupBox.SuspendLayout()
        TableLayoutPanel1.SuspendLayout()
        Panel3.SuspendLayout()
        ToolStrip1.SuspendLayout()
        SuspendLayout()
        ' 
        ' SplitContainer1
        ' 
        SplitContainer1.BackColor = Color.Transparent
        resources.ApplyResources(SplitContainer1, "SplitContainer1")
        SplitContainer1.Name = "SplitContainer1"
        ' 
        ' SplitContainer1.Panel1
        ' 
        SplitContainer1.Panel1.Controls.Add(Panel4)
        resources.ApplyResources(SplitContainer1.Panel1, "SplitContainer1.Panel1")
        ' 
        ' SplitContainer1.Panel2
        ' 
        SplitContainer1.Panel2.BackColor = Color.Transparent
        SplitContainer1.Panel2.Controls.Add(TabControl2)
        ' 
        ' Panel4
        ' 
        Panel4.BackColor = SystemColors.Control
        Panel4.BorderStyle = BorderStyle.FixedSingle
        Panel4.Controls.Add(treeResults)
        Panel4.Controls.Add(TreeProgressBar)
        Panel4.Controls.Add(RecordsToolStrip)
        Panel4.Controls.Add(SubmissionToolStrip)
        Panel4.Controls.Add(BeginDateTimePicker)
        Panel4.Controls.Add(EndDateTimePicker)
        Panel4.Controls.Add(ToLabel)
        resources.ApplyResources(Panel4, "Panel4")
        Panel4.Name = "Panel4"
        ' 
        ' treeResults
        ' 
        treeResults.BorderStyle = BorderStyle.None
        resources.ApplyResources(treeResults, "treeResults")
        treeResults.Name = "treeResults"
        ' 
        ' TreeProgressBar
        ' 
        resources.ApplyResources(TreeProgressBar, "TreeProgressBar")
        TreeProgressBar.MarqueeAnimationSpeed = 30
        TreeProgressBar.Name = "TreeProgressBar"
        TreeProgressBar.Style = ProgressBarStyle.Marquee
        ' 
        ' RecordsToolStrip
        ' 
        RecordsToolStrip.BackColor = Color.White
        resources.ApplyResources(RecordsToolStrip, "RecordsToolStrip")
        RecordsToolStrip.GripStyle = ToolStripGripStyle.Hidden
        RecordsToolStrip.Items.AddRange(New ToolStripItem() {PreviousToolStripButton, RecordToolStripLabel, NextToolStripButton, AddAllToolStripButton, ExportOneToolStripButton})
        RecordsToolStrip.Name = "RecordsToolStrip"
        ' 
        ' PreviousToolStripButton
        ' 
        resources.ApplyResources(PreviousToolStripButton, "PreviousToolStripButton")
        PreviousToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
        PreviousToolStripButton.Name = "PreviousToolStripButton"
        ' 
        ' RecordToolStripLabel
        ' 
        resources.ApplyResources(RecordToolStripLabel, "RecordToolStripLabel")
        RecordToolStripLabel.Name = "RecordToolStripLabel"
        ' 
        ' NextToolStripButton
        ' 
        resources.ApplyResources(NextToolStripButton, "NextToolStripButton")
        NextToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
        NextToolStripButton.Name = "NextToolStripButton"
        ' 
        ' AddAllToolStripButton
        ' 
        AddAllToolStripButton.Alignment = ToolStripItemAlignment.Right
        AddAllToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
        resources.ApplyResources(AddAllToolStripButton, "AddAllToolStripButton")
        AddAllToolStripButton.Name = "AddAllToolStripButton"
        ' 
        ' ExportOneToolStripButton
        ' 
        ExportOneToolStripButton.Alignment = ToolStripItemAlignment.Right
        resources.ApplyResources(ExportOneToolStripButton, "ExportOneToolStripButton")
        ExportOneToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
        ExportOneToolStripButton.Image = My.Resources.Resources.Run_16x16
        ExportOneToolStripButton.Name = "ExportOneToolStripButton"
        ' 
        ' SubmissionToolStrip
        ' 
        SubmissionToolStrip.BackColor = Color.White
        SubmissionToolStrip.GripStyle = ToolStripGripStyle.Hidden
        SubmissionToolStrip.Items.AddRange(New ToolStripItem() {ToolStripLabel2, ExportToolStripButton, PreviewToolStripButton, RefreshSubmissionToolStripButton})
        resources.ApplyResources(SubmissionToolStrip, "SubmissionToolStrip")
        SubmissionToolStrip.Name = "SubmissionToolStrip"
        ' 
        ' ToolStripLabel2
        ' 
        resources.ApplyResources(ToolStripLabel2, "ToolStripLabel2")
        ToolStripLabel2.Name = "ToolStripLabel2"
        ' 
        ' ExportToolStripButton
        ' 
        ExportToolStripButton.Alignment = ToolStripItemAlignment.Right
        resources.ApplyResources(ExportToolStripButton, "ExportToolStripButton")
        ExportToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
        ExportToolStripButton.Image = My.Resources.Resources.Run_16x16
        ExportToolStripButton.Name = "ExportToolStripButton"
        ' 
        ' PreviewToolStripButton
        ' 
        PreviewToolStripButton.Alignment = ToolStripItemAlignment.Right
        resources.ApplyResources(PreviewToolStripButton, "PreviewToolStripButton")
        PreviewToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
        PreviewToolStripButton.Name = "PreviewToolStripButton"
        ' 
        ' RefreshSubmissionToolStripButton
        ' 
        RefreshSubmissionToolStripButton.Alignment = ToolStripItemAlignment.Right
        resources.ApplyResources(RefreshSubmissionToolStripButton, "RefreshSubmissionToolStripButton")
        RefreshSubmissionToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
        RefreshSubmissionToolStripButton.Name = "RefreshSubmissionToolStripButton"
        ' 
        ' BeginDateTimePicker
        ' 
        resources.ApplyResources(BeginDateTimePicker, "BeginDateTimePicker")
        BeginDateTimePicker.Format = DateTimePickerFormat.Short
        BeginDateTimePicker.Name = "BeginDateTimePicker"
        ' 
        ' EndDateTimePicker
        ' 
        resources.ApplyResources(EndDateTimePicker, "EndDateTimePicker")
        EndDateTimePicker.Format = DateTimePickerFormat.Short
        EndDateTimePicker.Name = "EndDateTimePicker"
        ' 
        ' ToLabel
        ' 
        resources.ApplyResources(ToLabel, "ToLabel")
        ToLabel.Name = "ToLabel"
        ' 
        ' TabControl2
        ' 
        TabControl2.Controls.Add(TabPage3)
        resources.ApplyResources(TabControl2, "TabControl2")
        TabControl2.Name = "TabControl2"
        TabControl2.SelectedIndex = 0
        ' 
        ' TabPage3
        ' 
        TabPage3.BackColor = Color.White
        TabPage3.Controls.Add(Panel9)
        resources.ApplyResources(TabPage3, "TabPage3")
        TabPage3.Name = "TabPage3"
        TabPage3.UseVisualStyleBackColor = True
        ' 
        ' Panel9
        ' 
        Panel9.BackColor = SystemColors.Control
        Panel9.BorderStyle = BorderStyle.FixedSingle
        Panel9.Controls.Add(DataGridView1)
        Panel9.Controls.Add(FieldsProgressBar)
        Panel9.Controls.Add(SourceToolStrip)
        resources.ApplyResources(Panel9, "Panel9")
        Panel9.Name = "Panel9"
        ' 
        ' DataGridView1
        ' 
        DataGridView1.AllowDrop = True
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DataGridView1.BackgroundColor = Color.FromArgb(CByte(250), CByte(250), CByte(250))
        DataGridView1.BorderStyle = BorderStyle.None
        DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
        DataGridView1.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridView1.Columns.AddRange(New DataGridViewColumn() {Column, ValueDataGridViewTextBoxColumn, ColumnName, Calculated, LengthDataGridViewTextBoxColumn, LeftJustifiedDataGridViewCheckBoxColumn, DataType, DataGridViewTextBoxColumn1})
        DataGridView1.DataSource = SchemaBindingSource
        DataGridViewCellStyle7.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = SystemColors.Window
        DataGridViewCellStyle7.Font = New Font("Segoe UI", 9F)
        DataGridViewCellStyle7.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = Color.FromArgb(CByte(46), CByte(157), CByte(218))
        DataGridViewCellStyle7.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = DataGridViewTriState.[False]
        DataGridView1.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(DataGridView1, "DataGridView1")
        DataGridView1.GridColor = Color.FromArgb(CByte(241), CByte(241), CByte(241))
        DataGridView1.Name = "DataGridView1"
        DataGridView1.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        ' 
        ' Column
        ' 
        resources.ApplyResources(Column, "Column")
        Column.Name = "Column"
        ' 
        ' ValueDataGridViewTextBoxColumn
        ' 
        ValueDataGridViewTextBoxColumn.DataPropertyName = "Value"
        resources.ApplyResources(ValueDataGridViewTextBoxColumn, "ValueDataGridViewTextBoxColumn")
        ValueDataGridViewTextBoxColumn.Name = "ValueDataGridViewTextBoxColumn"
        ' 
        ' ColumnName
        ' 
        ColumnName.DataPropertyName = "ColumnName"
        resources.ApplyResources(ColumnName, "ColumnName")
        ColumnName.Name = "ColumnName"
        ' 
        ' Calculated
        ' 
        Calculated.DataPropertyName = "Calculated"
        resources.ApplyResources(Calculated, "Calculated")
        Calculated.Name = "Calculated"
        ' 
        ' LengthDataGridViewTextBoxColumn
        ' 
        LengthDataGridViewTextBoxColumn.DataPropertyName = "Length"
        DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleRight
        LengthDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(LengthDataGridViewTextBoxColumn, "LengthDataGridViewTextBoxColumn")
        LengthDataGridViewTextBoxColumn.Name = "LengthDataGridViewTextBoxColumn"
        ' 
        ' LeftJustifiedDataGridViewCheckBoxColumn
        ' 
        LeftJustifiedDataGridViewCheckBoxColumn.DataPropertyName = "LeftJustified"
        resources.ApplyResources(LeftJustifiedDataGridViewCheckBoxColumn, "LeftJustifiedDataGridViewCheckBoxColumn")
        LeftJustifiedDataGridViewCheckBoxColumn.Name = "LeftJustifiedDataGridViewCheckBoxColumn"
        ' 
        ' DataType
        ' 
        DataType.DataPropertyName = "DataType"
        DataType.DataSource = DataTypeBindingSource
        DataType.DisplayMember = "DataTypeName"
        DataType.DropDownWidth = 150
        resources.ApplyResources(DataType, "DataType")
        DataType.MaxDropDownItems = 10
        DataType.Name = "DataType"
        DataType.ValueMember = "DataTypeID"
        ' 
        ' DataTypeBindingSource
        ' 
        DataTypeBindingSource.DataMember = "DataType"
        DataTypeBindingSource.DataSource = DataTypeDataSetBindingSource
        ' 
        ' DataTypeDataSetBindingSource
        ' 
        DataTypeDataSetBindingSource.DataSource = DataTypeDataSet
        DataTypeDataSetBindingSource.Position = 0
        ' 
        ' DataTypeDataSet
        ' 
        DataTypeDataSet.DataSetName = "DataTypeDataSet"
        DataTypeDataSet.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        ' 
        ' DataGridViewTextBoxColumn1
        ' 
        DataGridViewTextBoxColumn1.DataPropertyName = "Column"
        resources.ApplyResources(DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        ' 
        ' SchemaBindingSource
        ' 
        SchemaBindingSource.DataMember = "Schema"
        SchemaBindingSource.DataSource = SchemaDataSet
        ' 
        ' SchemaDataSet
        ' 
        SchemaDataSet.DataSetName = "SchemaDataSet"
        SchemaDataSet.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        ' 
        ' FieldsProgressBar
        ' 
        resources.ApplyResources(FieldsProgressBar, "FieldsProgressBar")
        FieldsProgressBar.MarqueeAnimationSpeed = 30
        FieldsProgressBar.Name = "FieldsProgressBar"
        FieldsProgressBar.Style = ProgressBarStyle.Marquee
        ' 
        ' SourceToolStrip
        ' 
        SourceToolStrip.BackColor = Color.White
        resources.ApplyResources(SourceToolStrip, "SourceToolStrip")
        SourceToolStrip.GripStyle = ToolStripGripStyle.Hidden
        SourceToolStrip.Items.AddRange(New ToolStripItem() {PopulateFormatToolStripButton})
        SourceToolStrip.Name = "SourceToolStrip"
        ' 
        ' PopulateFormatToolStripButton
        ' 
        PopulateFormatToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
        resources.ApplyResources(PopulateFormatToolStripButton, "PopulateFormatToolStripButton")
        PopulateFormatToolStripButton.Name = "PopulateFormatToolStripButton"
        ' 
        ' LogBindingSource
        ' 
        LogBindingSource.DataMember = "Log"
        LogBindingSource.DataSource = LogDataSet
        ' 
        ' LogDataSet
        ' 
        LogDataSet.DataSetName = "LogDataSet"
        LogDataSet.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        ' 
        ' JobBindingSource
        ' 
        JobBindingSource.DataMember = "Job"
        JobBindingSource.DataSource = JobDataSet
        ' 
        ' JobDataSet
        ' 
        JobDataSet.DataSetName = "JobDataSet"
        JobDataSet.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        ' 
        ' JobNameTextBox
        ' 
        resources.ApplyResources(JobNameTextBox, "JobNameTextBox")
        TableLayoutPanel5.SetColumnSpan(JobNameTextBox, 2)
        JobNameTextBox.DataBindings.Add(New Binding("Text", JobBindingSource, "JobName", True))
        JobNameTextBox.Name = "JobNameTextBox"
        ToolTip1.SetToolTip(JobNameTextBox, resources.GetString("JobNameTextBox.ToolTip"))
        ' 
        ' FormBindingSource
        ' 
        FormBindingSource.DataMember = "Form"
        FormBindingSource.DataSource = FormDataSet
        ' 
        ' FormDataSet
        ' 
        FormDataSet.DataSetName = "FormDataSet"
        FormDataSet.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        ' 
        ' JobNameLabel
        ' 
        resources.ApplyResources(JobNameLabel, "JobNameLabel")
        JobNameLabel.Name = "JobNameLabel"
        ' 
        ' TableNameLabel
        ' 
        resources.ApplyResources(TableNameLabel, "TableNameLabel")
        TableNameLabel.Name = "TableNameLabel"
        ' 
        ' TableNameTextBox
        ' 
        resources.ApplyResources(TableNameTextBox, "TableNameTextBox")
        TableNameTextBox.DataBindings.Add(New Binding("Text", JobBindingSource, "TableName", True))
        TableNameTextBox.Name = "TableNameTextBox"
        ToolTip1.SetToolTip(TableNameTextBox, resources.GetString("TableNameTextBox.ToolTip"))
        ' 
        ' IncludeTimeInFileNameCheckBox
        ' 
        resources.ApplyResources(IncludeTimeInFileNameCheckBox, "IncludeTimeInFileNameCheckBox")
        TableLayoutPanel6.SetColumnSpan(IncludeTimeInFileNameCheckBox, 2)
        IncludeTimeInFileNameCheckBox.DataBindings.Add(New Binding("Checked", JobBindingSource, "IncludeTimeInFileName", True))
        IncludeTimeInFileNameCheckBox.Name = "IncludeTimeInFileNameCheckBox"
        ' 
        ' BrowseButton
        ' 
        BrowseButton.DataBindings.Add(New Binding("Tag", JobBindingSource, "FileSystemType", True))
        resources.ApplyResources(BrowseButton, "BrowseButton")
        BrowseButton.Name = "BrowseButton"
        BrowseButton.UseVisualStyleBackColor = True
        ' 
        ' FileNameLabel
        ' 
        resources.ApplyResources(FileNameLabel, "FileNameLabel")
        FileNameLabel.Name = "FileNameLabel"
        ' 
        ' ExportFileTextBox
        ' 
        resources.ApplyResources(ExportFileTextBox, "ExportFileTextBox")
        TableLayoutPanel6.SetColumnSpan(ExportFileTextBox, 2)
        ExportFileTextBox.DataBindings.Add(New Binding("Text", JobBindingSource, "ExportFile", True))
        ExportFileTextBox.Name = "ExportFileTextBox"
        ToolTip1.SetToolTip(ExportFileTextBox, resources.GetString("ExportFileTextBox.ToolTip"))
        ' 
        ' ExportTypeLabel
        ' 
        resources.ApplyResources(ExportTypeLabel, "ExportTypeLabel")
        ExportTypeLabel.Name = "ExportTypeLabel"
        ' 
        ' ExportTypeBindingSource
        ' 
        ExportTypeBindingSource.DataMember = "ExportType"
        ExportTypeBindingSource.DataSource = ExportTypeDataSet
        ' 
        ' ExportTypeDataSet
        ' 
        ExportTypeDataSet.DataSetName = "ExportTypeDataSet"
        ExportTypeDataSet.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        ' 
        ' IncludeDateInFileNameCheckBox
        ' 
        resources.ApplyResources(IncludeDateInFileNameCheckBox, "IncludeDateInFileNameCheckBox")
        TableLayoutPanel6.SetColumnSpan(IncludeDateInFileNameCheckBox, 2)
        IncludeDateInFileNameCheckBox.DataBindings.Add(New Binding("Checked", JobBindingSource, "IncludeDateInFileName", True))
        IncludeDateInFileNameCheckBox.Name = "IncludeDateInFileNameCheckBox"
        ToolTip1.SetToolTip(IncludeDateInFileNameCheckBox, resources.GetString("IncludeDateInFileNameCheckBox.ToolTip"))
        IncludeDateInFileNameCheckBox.UseVisualStyleBackColor = True
        ' 
        ' ExportPathLabel
        ' 
        resources.ApplyResources(ExportPathLabel, "ExportPathLabel")
        ExportPathLabel.Name = "ExportPathLabel"
        ' 
        ' ExportPathTextBox
        ' 
        resources.ApplyResources(ExportPathTextBox, "ExportPathTextBox")
        TableLayoutPanel6.SetColumnSpan(ExportPathTextBox, 4)
        ExportPathTextBox.DataBindings.Add(New Binding("Text", JobBindingSource, "ExportPath", True))
        ExportPathTextBox.Name = "ExportPathTextBox"
        ToolTip1.SetToolTip(ExportPathTextBox, resources.GetString("ExportPathTextBox.ToolTip"))
        ' 
        ' SettingsButton
        ' 
        resources.ApplyResources(SettingsButton, "SettingsButton")
        SettingsButton.Name = "SettingsButton"
        ToolTip1.SetToolTip(SettingsButton, resources.GetString("SettingsButton.ToolTip"))
        SettingsButton.UseVisualStyleBackColor = True
        ' 
        ' TabControl1
        ' 
        TabControl1.Controls.Add(TabPage1)
        TabControl1.Controls.Add(TabPage2)
        TabControl1.Controls.Add(TabPage4)
        TabControl1.Controls.Add(TabPage6)
        TabControl1.Controls.Add(TabPage5)
        TabControl1.Controls.Add(TabPage8)
        TabControl1.Controls.Add(TabPage7)
        resources.ApplyResources(TabControl1, "TabControl1")
        TabControl1.Name = "TabControl1"
        TabControl1.SelectedIndex = 0
        ' 
        ' TabPage1
        ' 
        TabPage1.BackColor = Color.White
        TabPage1.Controls.Add(SplitContainer2)
        resources.ApplyResources(TabPage1, "TabPage1")
        TabPage1.Name = "TabPage1"
        TabPage1.UseVisualStyleBackColor = True
        ' 
        ' SplitContainer2
        ' 
        resources.ApplyResources(SplitContainer2, "SplitContainer2")
        SplitContainer2.Name = "SplitContainer2"
        ' 
        ' SplitContainer2.Panel1
        ' 
        SplitContainer2.Panel1.Controls.Add(ExportGroupBox)
        SplitContainer2.Panel1.Controls.Add(GeneralGroupBox)
        ' 
        ' SplitContainer2.Panel2
        ' 
        SplitContainer2.Panel2.Controls.Add(ParametersGroupBox)
        ' 
        ' ExportGroupBox
        ' 
        ExportGroupBox.Controls.Add(TableLayoutPanel6)
        resources.ApplyResources(ExportGroupBox, "ExportGroupBox")
        ExportGroupBox.Name = "ExportGroupBox"
        ExportGroupBox.TabStop = False
        ' 
        ' TableLayoutPanel6
        ' 
        TableLayoutPanel6.BackColor = Color.White
        resources.ApplyResources(TableLayoutPanel6, "TableLayoutPanel6")
        TableLayoutPanel6.Controls.Add(ExportTypeLabel, 0, 0)
        TableLayoutPanel6.Controls.Add(GpsFormatComboBox, 1, 4)
        TableLayoutPanel6.Controls.Add(Label1, 0, 4)
        TableLayoutPanel6.Controls.Add(ExportTypeComboBox, 1, 0)
        TableLayoutPanel6.Controls.Add(ExportPathLabel, 0, 1)
        TableLayoutPanel6.Controls.Add(TableNameTextBox, 4, 3)
        TableLayoutPanel6.Controls.Add(DatabasePortTextBox, 4, 2)
        TableLayoutPanel6.Controls.Add(TableNameLabel, 3, 3)
        TableLayoutPanel6.Controls.Add(ExportPathTextBox, 1, 1)
        TableLayoutPanel6.Controls.Add(DelimiterLabel, 0, 6)
        TableLayoutPanel6.Controls.Add(LineEndingComboBox, 1, 5)
        TableLayoutPanel6.Controls.Add(DatabasePortLabel, 3, 2)
        TableLayoutPanel6.Controls.Add(DatabaseServerTextBox, 1, 2)
        TableLayoutPanel6.Controls.Add(ExportFileTextBox, 1, 3)
        TableLayoutPanel6.Controls.Add(FileNameLabel, 0, 3)
        TableLayoutPanel6.Controls.Add(LineEndingLabel, 0, 5)
        TableLayoutPanel6.Controls.Add(BrowseButton, 5, 1)
        TableLayoutPanel6.Controls.Add(DatabaseServerLabel, 0, 2)
        TableLayoutPanel6.Controls.Add(SQLStatementEditCheckBox, 5, 10)
        TableLayoutPanel6.Controls.Add(IncludeDateInFileNameCheckBox, 1, 7)
        TableLayoutPanel6.Controls.Add(DelimiterTextBox, 1, 6)
        TableLayoutPanel6.Controls.Add(DelimiterUseUnicodeCheckBox, 2, 6)
        TableLayoutPanel6.Controls.Add(SQLStatementLabel, 0, 9)
        TableLayoutPanel6.Controls.Add(SQLStatementTextBox, 1, 9)
        TableLayoutPanel6.Controls.Add(PreviewSqlButton, 5, 9)
        TableLayoutPanel6.Controls.Add(IncludeTimeInFileNameCheckBox, 1, 8)
        TableLayoutPanel6.Controls.Add(DatabaseIntegratedAuthCheckBox, 1, 11)
        TableLayoutPanel6.Controls.Add(JobDatabaseSettingsButton, 4, 11)
        TableLayoutPanel6.Name = "TableLayoutPanel6"
        ' 
        ' GpsFormatComboBox
        ' 
        resources.ApplyResources(GpsFormatComboBox, "GpsFormatComboBox")
        GpsFormatComboBox.DataSource = GpsFormatBindingSource
        GpsFormatComboBox.DisplayMember = "Name"
        GpsFormatComboBox.DropDownStyle = ComboBoxStyle.DropDownList
        GpsFormatComboBox.FormattingEnabled = True
        GpsFormatComboBox.Name = "GpsFormatComboBox"
        GpsFormatComboBox.ValueMember = "ID"
        ' 
        ' GpsFormatBindingSource
        ' 
        GpsFormatBindingSource.DataMember = "GpsFormat"
        GpsFormatBindingSource.DataSource = GpsFormatDataSet
        ' 
        ' GpsFormatDataSet
        ' 
        GpsFormatDataSet.DataSetName = "GpsFormatDataSet"
        GpsFormatDataSet.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        ' 
        ' Label1
        ' 
        resources.ApplyResources(Label1, "Label1")
        Label1.Name = "Label1"
        ' 
        ' ExportTypeComboBox
        ' 
        resources.ApplyResources(ExportTypeComboBox, "ExportTypeComboBox")
        TableLayoutPanel6.SetColumnSpan(ExportTypeComboBox, 4)
        ExportTypeComboBox.DataSource = ExportTypeBindingSource
        ExportTypeComboBox.DisplayMember = "Name"
        ExportTypeComboBox.DropDownStyle = ComboBoxStyle.DropDownList
        ExportTypeComboBox.FormattingEnabled = True
        ExportTypeComboBox.Name = "ExportTypeComboBox"
        ToolTip1.SetToolTip(ExportTypeComboBox, resources.GetString("ExportTypeComboBox.ToolTip"))
        ExportTypeComboBox.ValueMember = "ID"
        ' 
        ' DatabasePortTextBox
        ' 
        resources.ApplyResources(DatabasePortTextBox, "DatabasePortTextBox")
        DatabasePortTextBox.DataBindings.Add(New Binding("Text", JobBindingSource, "DatabasePort", True))
        DatabasePortTextBox.Name = "DatabasePortTextBox"
        ToolTip1.SetToolTip(DatabasePortTextBox, resources.GetString("DatabasePortTextBox.ToolTip"))
        ' 
        ' DelimiterLabel
        ' 
        resources.ApplyResources(DelimiterLabel, "DelimiterLabel")
        DelimiterLabel.Name = "DelimiterLabel"
        ' 
        ' LineEndingComboBox
        ' 
        resources.ApplyResources(LineEndingComboBox, "LineEndingComboBox")
        LineEndingComboBox.DataSource = LineEndingBindingSource
        LineEndingComboBox.DisplayMember = "LineEndingName"
        LineEndingComboBox.DropDownStyle = ComboBoxStyle.DropDownList
        LineEndingComboBox.FormattingEnabled = True
        LineEndingComboBox.Name = "LineEndingComboBox"
        LineEndingComboBox.ValueMember = "LineEndingValue"
        ' 
        ' LineEndingBindingSource
        ' 
        LineEndingBindingSource.DataMember = "LineEnding"
        LineEndingBindingSource.DataSource = LineEndingDataSet
        ' 
        ' LineEndingDataSet
        ' 
        LineEndingDataSet.DataSetName = "LineEndingDataSet"
        LineEndingDataSet.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        ' 
        ' DatabasePortLabel
        ' 
        resources.ApplyResources(DatabasePortLabel, "DatabasePortLabel")
        DatabasePortLabel.Name = "DatabasePortLabel"
        ' 
        ' DatabaseServerTextBox
        ' 
        resources.ApplyResources(DatabaseServerTextBox, "DatabaseServerTextBox")
        TableLayoutPanel6.SetColumnSpan(DatabaseServerTextBox, 2)
        DatabaseServerTextBox.DataBindings.Add(New Binding("Text", JobBindingSource, "DatabaseServer", True))
        DatabaseServerTextBox.Name = "DatabaseServerTextBox"
        ToolTip1.SetToolTip(DatabaseServerTextBox, resources.GetString("DatabaseServerTextBox.ToolTip"))
        ' 
        ' LineEndingLabel
        ' 
        resources.ApplyResources(LineEndingLabel, "LineEndingLabel")
        LineEndingLabel.Name = "LineEndingLabel"
        ' 
        ' DatabaseServerLabel
        ' 
        resources.ApplyResources(DatabaseServerLabel, "DatabaseServerLabel")
        DatabaseServerLabel.Name = "DatabaseServerLabel"
        ' 
        ' SQLStatementEditCheckBox
        ' 
        resources.ApplyResources(SQLStatementEditCheckBox, "SQLStatementEditCheckBox")
        SQLStatementEditCheckBox.DataBindings.Add(New Binding("Checked", JobBindingSource, "SQLStatementEdit", True))
        SQLStatementEditCheckBox.Name = "SQLStatementEditCheckBox"
        SQLStatementEditCheckBox.UseVisualStyleBackColor = True
        ' 
        ' DelimiterTextBox
        ' 
        resources.ApplyResources(DelimiterTextBox, "DelimiterTextBox")
        DelimiterTextBox.DataBindings.Add(New Binding("Text", JobBindingSource, "Delimiter", True))
        DelimiterTextBox.Name = "DelimiterTextBox"
        ' 
        ' DelimiterUseUnicodeCheckBox
        ' 
        resources.ApplyResources(DelimiterUseUnicodeCheckBox, "DelimiterUseUnicodeCheckBox")
        TableLayoutPanel6.SetColumnSpan(DelimiterUseUnicodeCheckBox, 3)
        DelimiterUseUnicodeCheckBox.DataBindings.Add(New Binding("Checked", JobBindingSource, "DelimiterUseUnicode", True))
        DelimiterUseUnicodeCheckBox.Name = "DelimiterUseUnicodeCheckBox"
        ToolTip1.SetToolTip(DelimiterUseUnicodeCheckBox, resources.GetString("DelimiterUseUnicodeCheckBox.ToolTip"))
        DelimiterUseUnicodeCheckBox.UseVisualStyleBackColor = True
        ' 
        ' SQLStatementLabel
        ' 
        resources.ApplyResources(SQLStatementLabel, "SQLStatementLabel")
        SQLStatementLabel.Name = "SQLStatementLabel"
        TableLayoutPanel6.SetRowSpan(SQLStatementLabel, 2)
        ' 
        ' SQLStatementTextBox
        ' 
        resources.ApplyResources(SQLStatementTextBox, "SQLStatementTextBox")
        TableLayoutPanel6.SetColumnSpan(SQLStatementTextBox, 4)
        SQLStatementTextBox.DataBindings.Add(New Binding("Text", JobBindingSource, "SQLStatement", True, DataSourceUpdateMode.OnPropertyChanged))
        SQLStatementTextBox.Name = "SQLStatementTextBox"
        TableLayoutPanel6.SetRowSpan(SQLStatementTextBox, 2)
        ' 
        ' PreviewSqlButton
        ' 
        resources.ApplyResources(PreviewSqlButton, "PreviewSqlButton")
        PreviewSqlButton.Name = "PreviewSqlButton"
        ToolTip1.SetToolTip(PreviewSqlButton, resources.GetString("PreviewSqlButton.ToolTip"))
        PreviewSqlButton.UseVisualStyleBackColor = True
        ' 
        ' DatabaseIntegratedAuthCheckBox
        ' 
        resources.ApplyResources(DatabaseIntegratedAuthCheckBox, "DatabaseIntegratedAuthCheckBox")
        DatabaseIntegratedAuthCheckBox.DataBindings.Add(New Binding("Checked", JobBindingSource, "DatabaseIntegratedAuth", True))
        DatabaseIntegratedAuthCheckBox.Name = "DatabaseIntegratedAuthCheckBox"
        DatabaseIntegratedAuthCheckBox.UseVisualStyleBackColor = True
        ' 
        ' JobDatabaseSettingsButton
        ' 
        resources.ApplyResources(JobDatabaseSettingsButton, "JobDatabaseSettingsButton")
        JobDatabaseSettingsButton.Name = "JobDatabaseSettingsButton"
        ToolTip1.SetToolTip(JobDatabaseSettingsButton, resources.GetString("JobDatabaseSettingsButton.ToolTip"))
        JobDatabaseSettingsButton.UseVisualStyleBackColor = True
        ' 
        ' GeneralGroupBox
        ' 
        GeneralGroupBox.Controls.Add(TableLayoutPanel5)
        resources.ApplyResources(GeneralGroupBox, "GeneralGroupBox")
        GeneralGroupBox.Name = "GeneralGroupBox"
        GeneralGroupBox.TabStop = False
        ' 
        ' TableLayoutPanel5
        ' 
        TableLayoutPanel5.BackColor = Color.White
        resources.ApplyResources(TableLayoutPanel5, "TableLayoutPanel5")
        TableLayoutPanel5.Controls.Add(Label3, 0, 1)
        TableLayoutPanel5.Controls.Add(JobNameLabel, 0, 0)
        TableLayoutPanel5.Controls.Add(SettingsButton, 3, 0)
        TableLayoutPanel5.Controls.Add(JobNameTextBox, 1, 0)
        TableLayoutPanel5.Controls.Add(StartAtDateTimePicker, 1, 1)
        TableLayoutPanel5.Name = "TableLayoutPanel5"
        ' 
        ' Label3
        ' 
        resources.ApplyResources(Label3, "Label3")
        Label3.Name = "Label3"
        ' 
        ' StartAtDateTimePicker
        ' 
        resources.ApplyResources(StartAtDateTimePicker, "StartAtDateTimePicker")
        StartAtDateTimePicker.Format = DateTimePickerFormat.Custom
        StartAtDateTimePicker.Name = "StartAtDateTimePicker"
        ToolTip1.SetToolTip(StartAtDateTimePicker, resources.GetString("StartAtDateTimePicker.ToolTip"))
        ' 
        ' ParametersGroupBox
        ' 
        ParametersGroupBox.Controls.Add(ParametersTextBox)
        resources.ApplyResources(ParametersGroupBox, "ParametersGroupBox")
        ParametersGroupBox.Name = "ParametersGroupBox"
        ParametersGroupBox.TabStop = False
        ' 
        ' ParametersTextBox
        ' 
        resources.ApplyResources(ParametersTextBox, "ParametersTextBox")
        ParametersTextBox.Name = "ParametersTextBox"
        ParametersTextBox.ReadOnly = True
        ' 
        ' TabPage2
        ' 
        TabPage2.BackColor = Color.White
        TabPage2.Controls.Add(SplitContainer1)
        resources.ApplyResources(TabPage2, "TabPage2")
        TabPage2.Name = "TabPage2"
        TabPage2.UseVisualStyleBackColor = True
        ' 
        ' TabPage4
        ' 
        TabPage4.BackColor = Color.White
        TabPage4.Controls.Add(Panel2)
        resources.ApplyResources(TabPage4, "TabPage4")
        TabPage4.Name = "TabPage4"
        TabPage4.UseVisualStyleBackColor = True
        ' 
        ' Panel2
        ' 
        Panel2.BorderStyle = BorderStyle.FixedSingle
        Panel2.Controls.Add(DataGridView2)
        Panel2.Controls.Add(DeviceToolStrip)
        resources.ApplyResources(Panel2, "Panel2")
        Panel2.Name = "Panel2"
        ' 
        ' DataGridView2
        ' 
        DataGridView2.AllowUserToAddRows = False
        DataGridView2.AllowUserToDeleteRows = False
        DataGridView2.AutoGenerateColumns = False
        DataGridView2.BackgroundColor = Color.FromArgb(CByte(250), CByte(250), CByte(250))
        DataGridView2.BorderStyle = BorderStyle.None
        DataGridView2.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
        DataGridView2.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        DataGridView2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridView2.Columns.AddRange(New DataGridViewColumn() {MobileNumberDataGridViewTextBoxColumn, MobileNicknameDataGridViewTextBoxColumn, SelectedDataGridViewCheckBoxColumn})
        DataGridView2.DataSource = DevicesBindingSource
        DataGridViewCellStyle8.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = SystemColors.Window
        DataGridViewCellStyle8.Font = New Font("Segoe UI", 9F)
        DataGridViewCellStyle8.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = Color.FromArgb(CByte(46), CByte(157), CByte(218))
        DataGridViewCellStyle8.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = DataGridViewTriState.[False]
        DataGridView2.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(DataGridView2, "DataGridView2")
        DataGridView2.GridColor = Color.FromArgb(CByte(241), CByte(241), CByte(241))
        DataGridView2.Name = "DataGridView2"
        DataGridView2.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        ' 
        ' MobileNumberDataGridViewTextBoxColumn
        ' 
        MobileNumberDataGridViewTextBoxColumn.DataPropertyName = "MobileNumber"
        resources.ApplyResources(MobileNumberDataGridViewTextBoxColumn, "MobileNumberDataGridViewTextBoxColumn")
        MobileNumberDataGridViewTextBoxColumn.Name = "MobileNumberDataGridViewTextBoxColumn"
        MobileNumberDataGridViewTextBoxColumn.ReadOnly = True
        ' 
        ' MobileNicknameDataGridViewTextBoxColumn
        ' 
        MobileNicknameDataGridViewTextBoxColumn.DataPropertyName = "MobileNickname"
        resources.ApplyResources(MobileNicknameDataGridViewTextBoxColumn, "MobileNicknameDataGridViewTextBoxColumn")
        MobileNicknameDataGridViewTextBoxColumn.Name = "MobileNicknameDataGridViewTextBoxColumn"
        MobileNicknameDataGridViewTextBoxColumn.ReadOnly = True
        ' 
        ' SelectedDataGridViewCheckBoxColumn
        ' 
        SelectedDataGridViewCheckBoxColumn.DataPropertyName = "Selected"
        resources.ApplyResources(SelectedDataGridViewCheckBoxColumn, "SelectedDataGridViewCheckBoxColumn")
        SelectedDataGridViewCheckBoxColumn.Name = "SelectedDataGridViewCheckBoxColumn"
        ' 
        ' DevicesBindingSource
        ' 
        DevicesBindingSource.DataMember = "Devices"
        DevicesBindingSource.DataSource = DeviceDataSetBindingSource
        ' 
        ' DeviceDataSetBindingSource
        ' 
        DeviceDataSetBindingSource.DataSource = DeviceDataSet
        DeviceDataSetBindingSource.Position = 0
        ' 
        ' DeviceDataSet
        ' 
        DeviceDataSet.DataSetName = "DeviceDataSet"
        DeviceDataSet.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        ' 
        ' DeviceToolStrip
        ' 
        DeviceToolStrip.BackColor = Color.White
        resources.ApplyResources(DeviceToolStrip, "DeviceToolStrip")
        DeviceToolStrip.GripStyle = ToolStripGripStyle.Hidden
        DeviceToolStrip.Items.AddRange(New ToolStripItem() {DeviceRefreshToolStripButton})
        DeviceToolStrip.Name = "DeviceToolStrip"
        ' 
        ' DeviceRefreshToolStripButton
        ' 
        resources.ApplyResources(DeviceRefreshToolStripButton, "DeviceRefreshToolStripButton")
        DeviceRefreshToolStripButton.Name = "DeviceRefreshToolStripButton"
        ' 
        ' TabPage6
        ' 
        resources.ApplyResources(TabPage6, "TabPage6")
        TabPage6.BackColor = Color.White
        TabPage6.Controls.Add(ScheduleGroupBox)
        TabPage6.Controls.Add(TableLayoutPanelCustom1)
        TabPage6.Name = "TabPage6"
        TabPage6.UseVisualStyleBackColor = True
        ' 
        ' ScheduleGroupBox
        ' 
        ScheduleGroupBox.Controls.Add(TableLayoutPanelCustom2)
        resources.ApplyResources(ScheduleGroupBox, "ScheduleGroupBox")
        ScheduleGroupBox.Name = "ScheduleGroupBox"
        ScheduleGroupBox.TabStop = False
        ' 
        ' TableLayoutPanelCustom2
        ' 
        TableLayoutPanelCustom2.BackColor = Color.White
        resources.ApplyResources(TableLayoutPanelCustom2, "TableLayoutPanelCustom2")
        TableLayoutPanelCustom2.Controls.Add(DateTimePicker2, 5, 1)
        TableLayoutPanelCustom2.Controls.Add(Time2Label, 4, 1)
        TableLayoutPanelCustom2.Controls.Add(MondayCheckBox, 1, 1)
        TableLayoutPanelCustom2.Controls.Add(Time1Label, 2, 1)
        TableLayoutPanelCustom2.Controls.Add(DateTimePicker1, 3, 1)
        TableLayoutPanelCustom2.Controls.Add(TuesdayCheckBox, 1, 2)
        TableLayoutPanelCustom2.Controls.Add(IntervalComboBox, 4, 0)
        TableLayoutPanelCustom2.Controls.Add(WednesdayCheckBox, 1, 3)
        TableLayoutPanelCustom2.Controls.Add(IntervalNumericUpDown, 3, 0)
        TableLayoutPanelCustom2.Controls.Add(ThursdayCheckBox, 1, 4)
        TableLayoutPanelCustom2.Controls.Add(IntervalLabel, 2, 0)
        TableLayoutPanelCustom2.Controls.Add(FridayCheckBox, 1, 5)
        TableLayoutPanelCustom2.Controls.Add(SaturdayCheckBox, 1, 6)
        TableLayoutPanelCustom2.Controls.Add(SundayCheckBox, 1, 0)
        TableLayoutPanelCustom2.Controls.Add(Label8, 0, 0)
        TableLayoutPanelCustom2.Name = "TableLayoutPanelCustom2"
        ' 
        ' DateTimePicker2
        ' 
        resources.ApplyResources(DateTimePicker2, "DateTimePicker2")
        DateTimePicker2.DataBindings.Add(New Binding("Value", JobBindingSource, "ScheduleStop", True))
        DateTimePicker2.Format = DateTimePickerFormat.Time
        DateTimePicker2.Name = "DateTimePicker2"
        DateTimePicker2.ShowUpDown = True
        DateTimePicker2.Value = New Date(2000, 1, 1, 23, 59, 0, 0)
        ' 
        ' Time2Label
        ' 
        resources.ApplyResources(Time2Label, "Time2Label")
        Time2Label.Name = "Time2Label"
        ' 
        ' MondayCheckBox
        ' 
        resources.ApplyResources(MondayCheckBox, "MondayCheckBox")
        MondayCheckBox.Name = "MondayCheckBox"
        MondayCheckBox.UseVisualStyleBackColor = True
        ' 
        ' Time1Label
        ' 
        resources.ApplyResources(Time1Label, "Time1Label")
        Time1Label.Name = "Time1Label"
        ' 
        ' DateTimePicker1
        ' 
        resources.ApplyResources(DateTimePicker1, "DateTimePicker1")
        DateTimePicker1.DataBindings.Add(New Binding("Value", JobBindingSource, "ScheduleStart", True))
        DateTimePicker1.Format = DateTimePickerFormat.Time
        DateTimePicker1.Name = "DateTimePicker1"
        DateTimePicker1.ShowUpDown = True
        DateTimePicker1.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        ' 
        ' TuesdayCheckBox
        ' 
        resources.ApplyResources(TuesdayCheckBox, "TuesdayCheckBox")
        TuesdayCheckBox.Name = "TuesdayCheckBox"
        TuesdayCheckBox.UseVisualStyleBackColor = True
        ' 
        ' IntervalComboBox
        ' 
        resources.ApplyResources(IntervalComboBox, "IntervalComboBox")
        TableLayoutPanelCustom2.SetColumnSpan(IntervalComboBox, 2)
        IntervalComboBox.DataSource = ScheduleTypeBindingSource
        IntervalComboBox.DisplayMember = "Name"
        IntervalComboBox.DropDownStyle = ComboBoxStyle.DropDownList
        IntervalComboBox.FormattingEnabled = True
        IntervalComboBox.Name = "IntervalComboBox"
        IntervalComboBox.ValueMember = "ID"
        ' 
        ' ScheduleTypeBindingSource
        ' 
        ScheduleTypeBindingSource.DataMember = "ScheduleType"
        ScheduleTypeBindingSource.DataSource = ScheduleTypeDataSet
        ' 
        ' ScheduleTypeDataSet
        ' 
        ScheduleTypeDataSet.DataSetName = "ScheduleTypeDataSet"
        ScheduleTypeDataSet.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        ' 
        ' WednesdayCheckBox
        ' 
        resources.ApplyResources(WednesdayCheckBox, "WednesdayCheckBox")
        WednesdayCheckBox.Name = "WednesdayCheckBox"
        WednesdayCheckBox.UseVisualStyleBackColor = True
        ' 
        ' IntervalNumericUpDown
        ' 
        resources.ApplyResources(IntervalNumericUpDown, "IntervalNumericUpDown")
        IntervalNumericUpDown.DataBindings.Add(New Binding("Value", JobBindingSource, "ScheduleInterval", True))
        IntervalNumericUpDown.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        IntervalNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        IntervalNumericUpDown.Name = "IntervalNumericUpDown"
        IntervalNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        ' 
        ' ThursdayCheckBox
        ' 
        resources.ApplyResources(ThursdayCheckBox, "ThursdayCheckBox")
        ThursdayCheckBox.Name = "ThursdayCheckBox"
        ThursdayCheckBox.UseVisualStyleBackColor = True
        ' 
        ' IntervalLabel
        ' 
        resources.ApplyResources(IntervalLabel, "IntervalLabel")
        IntervalLabel.Name = "IntervalLabel"
        ' 
        ' FridayCheckBox
        ' 
        resources.ApplyResources(FridayCheckBox, "FridayCheckBox")
        FridayCheckBox.Name = "FridayCheckBox"
        FridayCheckBox.UseVisualStyleBackColor = True
        ' 
        ' SaturdayCheckBox
        ' 
        resources.ApplyResources(SaturdayCheckBox, "SaturdayCheckBox")
        SaturdayCheckBox.Name = "SaturdayCheckBox"
        SaturdayCheckBox.UseVisualStyleBackColor = True
        ' 
        ' SundayCheckBox
        ' 
        resources.ApplyResources(SundayCheckBox, "SundayCheckBox")
        SundayCheckBox.Name = "SundayCheckBox"
        SundayCheckBox.UseVisualStyleBackColor = True
        ' 
        ' Label8
        ' 
        resources.ApplyResources(Label8, "Label8")
        Label8.Name = "Label8"
        ' 
        ' TableLayoutPanelCustom1
        ' 
        TableLayoutPanelCustom1.BackColor = Color.White
        resources.ApplyResources(TableLayoutPanelCustom1, "TableLayoutPanelCustom1")
        TableLayoutPanelCustom1.Controls.Add(ScheduleCheckBox, 0, 0)
        TableLayoutPanelCustom1.Name = "TableLayoutPanelCustom1"
        ' 
        ' ScheduleCheckBox
        ' 
        resources.ApplyResources(ScheduleCheckBox, "ScheduleCheckBox")
        ScheduleCheckBox.DataBindings.Add(New Binding("Checked", JobBindingSource, "Schedule", True))
        ScheduleCheckBox.Name = "ScheduleCheckBox"
        ScheduleCheckBox.UseVisualStyleBackColor = True
        ' 
        ' TabPage5
        ' 
        TabPage5.BackColor = Color.White
        TabPage5.Controls.Add(Panel6)
        resources.ApplyResources(TabPage5, "TabPage5")
        TabPage5.Name = "TabPage5"
        TabPage5.UseVisualStyleBackColor = True
        ' 
        ' Panel6
        ' 
        Panel6.BorderStyle = BorderStyle.FixedSingle
        Panel6.Controls.Add(ErrorDataGridView)
        Panel6.Controls.Add(ErrorsToolStrip)
        resources.ApplyResources(Panel6, "Panel6")
        Panel6.Name = "Panel6"
        ' 
        ' ErrorDataGridView
        ' 
        ErrorDataGridView.AllowUserToAddRows = False
        ErrorDataGridView.AutoGenerateColumns = False
        ErrorDataGridView.BackgroundColor = Color.FromArgb(CByte(250), CByte(250), CByte(250))
        ErrorDataGridView.BorderStyle = BorderStyle.None
        ErrorDataGridView.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
        ErrorDataGridView.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        ErrorDataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        ErrorDataGridView.Columns.AddRange(New DataGridViewColumn() {SelectColumn, DataPath, GpsIndex, ErrorText, ErrorDateDataGridViewTextBoxColumn, IsEdit})
        ErrorDataGridView.DataSource = ErrorBindingSource
        DataGridViewCellStyle9.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = SystemColors.Window
        DataGridViewCellStyle9.Font = New Font("Segoe UI", 9F)
        DataGridViewCellStyle9.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = Color.FromArgb(CByte(46), CByte(157), CByte(218))
        DataGridViewCellStyle9.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = DataGridViewTriState.[False]
        ErrorDataGridView.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(ErrorDataGridView, "ErrorDataGridView")
        ErrorDataGridView.GridColor = Color.FromArgb(CByte(241), CByte(241), CByte(241))
        ErrorDataGridView.Name = "ErrorDataGridView"
        ErrorDataGridView.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        ' 
        ' SelectColumn
        ' 
        SelectColumn.DataPropertyName = "SelectColumn"
        resources.ApplyResources(SelectColumn, "SelectColumn")
        SelectColumn.Name = "SelectColumn"
        ' 
        ' DataPath
        ' 
        DataPath.DataPropertyName = "DataPath"
        resources.ApplyResources(DataPath, "DataPath")
        DataPath.Name = "DataPath"
        DataPath.ReadOnly = True
        ' 
        ' GpsIndex
        ' 
        GpsIndex.DataPropertyName = "GpsIndex"
        resources.ApplyResources(GpsIndex, "GpsIndex")
        GpsIndex.Name = "GpsIndex"
        GpsIndex.ReadOnly = True
        ' 
        ' ErrorText
        ' 
        ErrorText.DataPropertyName = "ErrorText"
        resources.ApplyResources(ErrorText, "ErrorText")
        ErrorText.Name = "ErrorText"
        ErrorText.ReadOnly = True
        ' 
        ' ErrorDateDataGridViewTextBoxColumn
        ' 
        ErrorDateDataGridViewTextBoxColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        ErrorDateDataGridViewTextBoxColumn.DataPropertyName = "ErrorDate"
        resources.ApplyResources(ErrorDateDataGridViewTextBoxColumn, "ErrorDateDataGridViewTextBoxColumn")
        ErrorDateDataGridViewTextBoxColumn.Name = "ErrorDateDataGridViewTextBoxColumn"
        ' 
        ' IsEdit
        ' 
        IsEdit.DataPropertyName = "IsEdit"
        resources.ApplyResources(IsEdit, "IsEdit")
        IsEdit.Name = "IsEdit"
        IsEdit.ReadOnly = True
        ' 
        ' ErrorBindingSource
        ' 
        ErrorBindingSource.DataMember = "ErrorTable"
        ErrorBindingSource.DataSource = ErrorDataSet
        ' 
        ' ErrorDataSet
        ' 
        ErrorDataSet.DataSetName = "ErrorDataSet"
        ErrorDataSet.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        ' 
        ' ErrorsToolStrip
        ' 
        ErrorsToolStrip.BackColor = Color.White
        resources.ApplyResources(ErrorsToolStrip, "ErrorsToolStrip")
        ErrorsToolStrip.GripStyle = ToolStripGripStyle.Hidden
        ErrorsToolStrip.Items.AddRange(New ToolStripItem() {ResendAllToolStripButton, ResendSelectedToolStripButton, ToolStripSeparator1, DeleteAllToolStripButton, DeleteSelectedToolStripButton})
        ErrorsToolStrip.Name = "ErrorsToolStrip"
        ' 
        ' ResendAllToolStripButton
        ' 
        ResendAllToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
        resources.ApplyResources(ResendAllToolStripButton, "ResendAllToolStripButton")
        ResendAllToolStripButton.Name = "ResendAllToolStripButton"
        ' 
        ' ResendSelectedToolStripButton
        ' 
        ResendSelectedToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
        resources.ApplyResources(ResendSelectedToolStripButton, "ResendSelectedToolStripButton")
        ResendSelectedToolStripButton.Name = "ResendSelectedToolStripButton"
        ' 
        ' ToolStripSeparator1
        ' 
        ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(ToolStripSeparator1, "ToolStripSeparator1")
        ' 
        ' DeleteAllToolStripButton
        ' 
        DeleteAllToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
        resources.ApplyResources(DeleteAllToolStripButton, "DeleteAllToolStripButton")
        DeleteAllToolStripButton.Name = "DeleteAllToolStripButton"
        ' 
        ' DeleteSelectedToolStripButton
        ' 
        DeleteSelectedToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
        resources.ApplyResources(DeleteSelectedToolStripButton, "DeleteSelectedToolStripButton")
        DeleteSelectedToolStripButton.Name = "DeleteSelectedToolStripButton"
        ' 
        ' TabPage8
        ' 
        TabPage8.BackColor = Color.White
        TabPage8.Controls.Add(Panel1)
        resources.ApplyResources(TabPage8, "TabPage8")
        TabPage8.Name = "TabPage8"
        TabPage8.UseVisualStyleBackColor = True
        ' 
        ' Panel1
        ' 
        Panel1.BorderStyle = BorderStyle.FixedSingle
        Panel1.Controls.Add(ReportViewer1)
        Panel1.Controls.Add(LogToolStrip)
        resources.ApplyResources(Panel1, "Panel1")
        Panel1.Name = "Panel1"
        ' 
        ' ReportViewer1
        ' 
        ReportViewer1.BorderStyle = BorderStyle.None
        resources.ApplyResources(ReportViewer1, "ReportViewer1")
        ReportDataSource1.Name = "DataSet1"
        ReportDataSource1.Value = LogBindingSource
        ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        ReportViewer1.LocalReport.ReportEmbeddedResource = "dalreVex.Sync.UI.LogReport.rdlc"
        ReportViewer1.Name = "ReportViewer1"
        ' 
        ' LogToolStrip
        ' 
        LogToolStrip.BackColor = Color.White
        resources.ApplyResources(LogToolStrip, "LogToolStrip")
        LogToolStrip.GripStyle = ToolStripGripStyle.Hidden
        LogToolStrip.Items.AddRange(New ToolStripItem() {RefreshToolStripButton, LoadAllLogToolStripButton, ToolStripSeparator2, JobIDToolStripLabel})
        LogToolStrip.Name = "LogToolStrip"
        ' 
        ' RefreshToolStripButton
        ' 
        RefreshToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
        resources.ApplyResources(RefreshToolStripButton, "RefreshToolStripButton")
        RefreshToolStripButton.Name = "RefreshToolStripButton"
        ' 
        ' LoadAllLogToolStripButton
        ' 
        LoadAllLogToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
        resources.ApplyResources(LoadAllLogToolStripButton, "LoadAllLogToolStripButton")
        LoadAllLogToolStripButton.Name = "LoadAllLogToolStripButton"
        LoadAllLogToolStripButton.Padding = New Padding(5, 0, 0, 0)
        ' 
        ' ToolStripSeparator2
        ' 
        ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(ToolStripSeparator2, "ToolStripSeparator2")
        ' 
        ' JobIDToolStripLabel
        ' 
        resources.ApplyResources(JobIDToolStripLabel, "JobIDToolStripLabel")
        JobIDToolStripLabel.Name = "JobIDToolStripLabel"
        ' 
        ' TabPage7
        ' 
        TabPage7.Controls.Add(SplitContainer3)
        resources.ApplyResources(TabPage7, "TabPage7")
        TabPage7.Name = "TabPage7"
        TabPage7.UseVisualStyleBackColor = True
        ' 
        ' SplitContainer3
        ' 
        resources.ApplyResources(SplitContainer3, "SplitContainer3")
        SplitContainer3.Name = "SplitContainer3"
        ' 
        ' SplitContainer3.Panel1
        ' 
        SplitContainer3.Panel1.Controls.Add(ExportOptionsGroupBox)
        SplitContainer3.Panel1.Controls.Add(GeneralOptionsGroupBox)
        ' 
        ' ExportOptionsGroupBox
        ' 
        ExportOptionsGroupBox.Controls.Add(TableLayoutPanel2)
        resources.ApplyResources(ExportOptionsGroupBox, "ExportOptionsGroupBox")
        ExportOptionsGroupBox.Name = "ExportOptionsGroupBox"
        ExportOptionsGroupBox.TabStop = False
        ' 
        ' TableLayoutPanel2
        ' 
        TableLayoutPanel2.BackColor = Color.White
        resources.ApplyResources(TableLayoutPanel2, "TableLayoutPanel2")
        TableLayoutPanel2.Controls.Add(ClearUnsetValuesCheckBox, 0, 0)
        TableLayoutPanel2.Controls.Add(ExportNullsCheckBox, 0, 4)
        TableLayoutPanel2.Controls.Add(DeletePreviousTableCheckBox, 0, 1)
        TableLayoutPanel2.Controls.Add(BackUpPreviousFilesCheckBox, 0, 3)
        TableLayoutPanel2.Controls.Add(IncludeColumnHeadersCheckBox, 0, 2)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        ' 
        ' ClearUnsetValuesCheckBox
        ' 
        resources.ApplyResources(ClearUnsetValuesCheckBox, "ClearUnsetValuesCheckBox")
        TableLayoutPanel2.SetColumnSpan(ClearUnsetValuesCheckBox, 2)
        ClearUnsetValuesCheckBox.DataBindings.Add(New Binding("Checked", JobBindingSource, "ClearUnsetValues", True))
        ClearUnsetValuesCheckBox.Name = "ClearUnsetValuesCheckBox"
        ToolTip1.SetToolTip(ClearUnsetValuesCheckBox, resources.GetString("ClearUnsetValuesCheckBox.ToolTip"))
        ClearUnsetValuesCheckBox.UseVisualStyleBackColor = True
        ' 
        ' ExportNullsCheckBox
        ' 
        resources.ApplyResources(ExportNullsCheckBox, "ExportNullsCheckBox")
        TableLayoutPanel2.SetColumnSpan(ExportNullsCheckBox, 2)
        ExportNullsCheckBox.DataBindings.Add(New Binding("Checked", JobBindingSource, "ExportNulls", True))
        ExportNullsCheckBox.Name = "ExportNullsCheckBox"
        ToolTip1.SetToolTip(ExportNullsCheckBox, resources.GetString("ExportNullsCheckBox.ToolTip"))
        ExportNullsCheckBox.UseVisualStyleBackColor = True
        ' 
        ' DeletePreviousTableCheckBox
        ' 
        resources.ApplyResources(DeletePreviousTableCheckBox, "DeletePreviousTableCheckBox")
        TableLayoutPanel2.SetColumnSpan(DeletePreviousTableCheckBox, 2)
        DeletePreviousTableCheckBox.DataBindings.Add(New Binding("Checked", JobBindingSource, "DeletePreviousTable", True))
        DeletePreviousTableCheckBox.Name = "DeletePreviousTableCheckBox"
        ToolTip1.SetToolTip(DeletePreviousTableCheckBox, resources.GetString("DeletePreviousTableCheckBox.ToolTip"))
        DeletePreviousTableCheckBox.UseVisualStyleBackColor = True
        ' 
        ' BackUpPreviousFilesCheckBox
        ' 
        resources.ApplyResources(BackUpPreviousFilesCheckBox, "BackUpPreviousFilesCheckBox")
        TableLayoutPanel2.SetColumnSpan(BackUpPreviousFilesCheckBox, 2)
        BackUpPreviousFilesCheckBox.DataBindings.Add(New Binding("Checked", JobBindingSource, "BackUpPreviousFiles", True))
        BackUpPreviousFilesCheckBox.Name = "BackUpPreviousFilesCheckBox"
        ' 
        ' IncludeColumnHeadersCheckBox
        ' 
        resources.ApplyResources(IncludeColumnHeadersCheckBox, "IncludeColumnHeadersCheckBox")
        TableLayoutPanel2.SetColumnSpan(IncludeColumnHeadersCheckBox, 2)
        IncludeColumnHeadersCheckBox.DataBindings.Add(New Binding("Checked", JobBindingSource, "IncludeColumnHeaders", True))
        IncludeColumnHeadersCheckBox.Name = "IncludeColumnHeadersCheckBox"
        ToolTip1.SetToolTip(IncludeColumnHeadersCheckBox, resources.GetString("IncludeColumnHeadersCheckBox.ToolTip"))
        IncludeColumnHeadersCheckBox.UseVisualStyleBackColor = True
        ' 
        ' GeneralOptionsGroupBox
        ' 
        GeneralOptionsGroupBox.Controls.Add(TableLayoutPanel1)
        resources.ApplyResources(GeneralOptionsGroupBox, "GeneralOptionsGroupBox")
        GeneralOptionsGroupBox.Name = "GeneralOptionsGroupBox"
        GeneralOptionsGroupBox.TabStop = False
        ' 
        ' TableLayoutPanel1
        ' 
        TableLayoutPanel1.BackColor = Color.White
        resources.ApplyResources(TableLayoutPanel1, "TableLayoutPanel1")
        TableLayoutPanel1.Controls.Add(EmailNotificationCheckBox, 1, 0)
        TableLayoutPanel1.Controls.Add(CommandButton, 1, 2)
        TableLayoutPanel1.Controls.Add(EmailSettingsButton, 1, 1)
        TableLayoutPanel1.Controls.Add(LabelCustom1, 0, 3)
        TableLayoutPanel1.Controls.Add(JobIDTextBox, 1, 3)
        TableLayoutPanel1.Controls.Add(CommandLineJobLabel, 0, 4)
        TableLayoutPanel1.Controls.Add(CommandLineJobTextBox, 1, 4)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        ' 
        ' EmailNotificationCheckBox
        ' 
        resources.ApplyResources(EmailNotificationCheckBox, "EmailNotificationCheckBox")
        EmailNotificationCheckBox.DataBindings.Add(New Binding("Checked", JobBindingSource, "EmailNotification", True))
        EmailNotificationCheckBox.Name = "EmailNotificationCheckBox"
        ToolTip1.SetToolTip(EmailNotificationCheckBox, resources.GetString("EmailNotificationCheckBox.ToolTip"))
        EmailNotificationCheckBox.UseVisualStyleBackColor = True
        ' 
        ' CommandButton
        ' 
        resources.ApplyResources(CommandButton, "CommandButton")
        CommandButton.Name = "CommandButton"
        ToolTip1.SetToolTip(CommandButton, resources.GetString("CommandButton.ToolTip"))
        CommandButton.UseVisualStyleBackColor = True
        ' 
        ' EmailSettingsButton
        ' 
        resources.ApplyResources(EmailSettingsButton, "EmailSettingsButton")
        EmailSettingsButton.Name = "EmailSettingsButton"
        ToolTip1.SetToolTip(EmailSettingsButton, resources.GetString("EmailSettingsButton.ToolTip"))
        EmailSettingsButton.UseVisualStyleBackColor = True
        ' 
        ' LabelCustom1
        ' 
        resources.ApplyResources(LabelCustom1, "LabelCustom1")
        LabelCustom1.Name = "LabelCustom1"
        ' 
        ' JobIDTextBox
        ' 
        resources.ApplyResources(JobIDTextBox, "JobIDTextBox")
        JobIDTextBox.DataBindings.Add(New Binding("Text", JobBindingSource, "JobID", True))
        JobIDTextBox.Name = "JobIDTextBox"
        JobIDTextBox.ReadOnly = True
        ' 
        ' Panel3
        ' 
        Panel3.Controls.Add(TabControl1)
        resources.ApplyResources(Panel3, "Panel3")
        Panel3.Name = "Panel3"
        ' 
        ' ToolStrip1
        ' 
        ToolStrip1.BackColor = Color.White
        resources.ApplyResources(ToolStrip1, "ToolStrip1")
        ToolStrip1.GripStyle = ToolStripGripStyle.Hidden
        ToolStrip1.Items.AddRange(New ToolStripItem() {CancelToolStripButton, OKToolStripButton, RunJobToolStripButton, IconToolStripButton, StatusToolStripLabel})
        ToolStrip1.Name = "ToolStrip1"
        ' 
        ' CancelToolStripButton
        ' 
        CancelToolStripButton.Alignment = ToolStripItemAlignment.Right
        CancelToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
        resources.ApplyResources(CancelToolStripButton, "CancelToolStripButton")
        CancelToolStripButton.Name = "CancelToolStripButton"
        CancelToolStripButton.Padding = New Padding(8)
        ' 
        ' OKToolStripButton
        ' 
        OKToolStripButton.Alignment = ToolStripItemAlignment.Right
        OKToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
        resources.ApplyResources(OKToolStripButton, "OKToolStripButton")
        OKToolStripButton.Name = "OKToolStripButton"
        OKToolStripButton.Padding = New Padding(8)
        ' 
        ' RunJobToolStripButton
        ' 
        RunJobToolStripButton.Alignment = ToolStripItemAlignment.Right
        resources.ApplyResources(RunJobToolStripButton, "RunJobToolStripButton")
        RunJobToolStripButton.Image = My.Resources.Resources.Run_16x16
        RunJobToolStripButton.Name = "RunJobToolStripButton"
        RunJobToolStripButton.Padding = New Padding(8)
        ' 
        ' IconToolStripButton
        ' 
        IconToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
        resources.ApplyResources(IconToolStripButton, "IconToolStripButton")
        IconToolStripButton.Image = My.Resources.Resources.GPS_16x16
        IconToolStripButton.Name = "IconToolStripButton"
        ' 
        ' StatusToolStripLabel
        ' 
        resources.ApplyResources(StatusToolStripLabel, "StatusToolStripLabel")
        StatusToolStripLabel.Name = "StatusToolStripLabel"
        ' 
        ' CommandLineJobLabel
        ' 
        resources.ApplyResources(CommandLineJobLabel, "CommandLineJobLabel")
        CommandLineJobLabel.Name = "CommandLineJobLabel"
        ' 
        ' CommandLineJobTextBox
        ' 
        resources.ApplyResources(CommandLineJobTextBox, "CommandLineJobTextBox")
        CommandLineJobTextBox.DataBindings.Add(New Binding("Text", JobBindingSource, "CommandLineJob", True))
        CommandLineJobTextBox.Name = "CommandLineJobTextBox"
        ToolTip1.SetToolTip(CommandLineJobTextBox, resources.GetString("CommandLineJobTextBox.ToolTip"))
        ' 
        ' JobGpsForm
        ' 
        AutoScaleMode = AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Controls.Add(Panel3)
        Controls.Add(ToolStrip1)
        KeyPreview = True
        Name = "JobGpsForm"
        SplitContainer1.Panel1.ResumeLayout(False)
        SplitContainer1.Panel2.ResumeLayout(False)
        CType(SplitContainer1, ComponentModel.ISupportInitialize).EndInit()
        SplitContainer1.ResumeLayout(False)
        Panel4.ResumeLayout(False)
        Panel4.PerformLayout()
        RecordsToolStrip.ResumeLayout(False)
        RecordsToolStrip.PerformLayout()
        SubmissionToolStrip.ResumeLayout(False)
        SubmissionToolStrip.PerformLayout()
        TabControl2.ResumeLayout(False)
        TabPage3.ResumeLayout(False)
        Panel9.ResumeLayout(False)
        Panel9.PerformLayout()
        CType(DataGridView1, ComponentModel.ISupportInitialize).EndInit()
        CType(DataTypeBindingSource, ComponentModel.ISupportInitialize).EndInit()
        CType(DataTypeDataSetBindingSource, ComponentModel.ISupportInitialize).EndInit()
        CType(DataTypeDataSet, ComponentModel.ISupportInitialize).EndInit()
        CType(SchemaBindingSource, ComponentModel.ISupportInitialize).EndInit()
        CType(SchemaDataSet, ComponentModel.ISupportInitialize).EndInit()
        ' Mono's BindingSource takes a sort only once it and its data set are initialized.
        SchemaBindingSource.Sort = "Column"
        SourceToolStrip.ResumeLayout(False)
        SourceToolStrip.PerformLayout()
        CType(LogBindingSource, ComponentModel.ISupportInitialize).EndInit()
        CType(LogDataSet, ComponentModel.ISupportInitialize).EndInit()
        CType(JobBindingSource, ComponentModel.ISupportInitialize).EndInit()
        CType(JobDataSet, ComponentModel.ISupportInitialize).EndInit()
        CType(FormBindingSource, ComponentModel.ISupportInitialize).EndInit()
        CType(FormDataSet, ComponentModel.ISupportInitialize).EndInit()
        CType(ExportTypeBindingSource, ComponentModel.ISupportInitialize).EndInit()
        CType(ExportTypeDataSet, ComponentModel.ISupportInitialize).EndInit()
        TabControl1.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        SplitContainer2.Panel1.ResumeLayout(False)
        SplitContainer2.Panel2.ResumeLayout(False)
        CType(SplitContainer2, ComponentModel.ISupportInitialize).EndInit()
        SplitContainer2.ResumeLayout(False)
        ExportGroupBox.ResumeLayout(False)
        TableLayoutPanel6.ResumeLayout(False)
        TableLayoutPanel6.PerformLayout()
        CType(GpsFormatBindingSource, ComponentModel.ISupportInitialize).EndInit()
        CType(GpsFormatDataSet, ComponentModel.ISupportInitialize).EndInit()
        CType(LineEndingBindingSource, ComponentModel.ISupportInitialize).EndInit()
        CType(LineEndingDataSet, ComponentModel.ISupportInitialize).EndInit()
        GeneralGroupBox.ResumeLayout(False)
        TableLayoutPanel5.ResumeLayout(False)
        TableLayoutPanel5.PerformLayout()
        ParametersGroupBox.ResumeLayout(False)
        ParametersGroupBox.PerformLayout()
        TabPage2.ResumeLayout(False)
        TabPage4.ResumeLayout(False)
        Panel2.ResumeLayout(False)
        Panel2.PerformLayout()
        CType(DataGridView2, ComponentModel.ISupportInitialize).EndInit()
        CType(DevicesBindingSource, ComponentModel.ISupportInitialize).EndInit()
        CType(DeviceDataSetBindingSource, ComponentModel.ISupportInitialize).EndInit()
        CType(DeviceDataSet, ComponentModel.ISupportInitialize).EndInit()
        DeviceToolStrip.ResumeLayout(False)
        DeviceToolStrip.PerformLayout()
        TabPage6.ResumeLayout(False)
        ScheduleGroupBox.ResumeLayout(False)
        TableLayoutPanelCustom2.ResumeLayout(False)
        TableLayoutPanelCustom2.PerformLayout()
        CType(ScheduleTypeBindingSource, ComponentModel.ISupportInitialize).EndInit()
        CType(ScheduleTypeDataSet, ComponentModel.ISupportInitialize).EndInit()
        CType(IntervalNumericUpDown, ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanelCustom1.ResumeLayout(False)
        TableLayoutPanelCustom1.PerformLayout()
        TabPage5.ResumeLayout(False)
        Panel6.ResumeLayout(False)
        Panel6.PerformLayout()
        CType(ErrorDataGridView, ComponentModel.ISupportInitialize).EndInit()
        CType(ErrorBindingSource, ComponentModel.ISupportInitialize).EndInit()
        CType(ErrorDataSet, ComponentModel.ISupportInitialize).EndInit()
        ErrorsToolStrip.ResumeLayout(False)
        ErrorsToolStrip.PerformLayout()
        TabPage8.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        LogToolStrip.ResumeLayout(False)
        LogToolStrip.PerformLayout()
        TabPage7.ResumeLayout(False)
        SplitContainer3.Panel1.ResumeLayout(False)
        CType(SplitContainer3, ComponentModel.ISupportInitialize).EndInit()
        SplitContainer3.ResumeLayout(False)
        ExportOptionsGroupBox.ResumeLayout(False)
        TableLayoutPanel2.ResumeLayout(False)
        TableLayoutPanel2.PerformLayout()
        GeneralOptionsGroupBox.ResumeLayout(False)
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        Panel3.ResumeLayout(False)
        ToolStrip1.ResumeLayout(False)
        ToolStrip1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
