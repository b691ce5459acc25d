Imports dalreVex.Sync.Model

Partial Class JobGpsForm
    Inherits BaseForm

    Friend WithEvents LineEndingLabel As LabelCustom
    Friend WithEvents DelimiterLabel As LabelCustom
    Friend WithEvents DelimiterTextBox As TextBoxCustom
    Friend WithEvents LineEndingBindingSource As BindingSource
    Friend WithEvents LineEndingDataSet As Global.dalreVex.Sync.Model.LineEndingDataSet
    Friend WithEvents DelimiterUseUnicodeCheckBox As CheckBoxCustom
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents JobIDToolStripLabel As ToolStripLabelCustom
    Friend WithEvents TabControl2 As TabControlCustom
    Friend WithEvents TabPage3 As TabPageCustom
    Friend WithEvents Panel9 As Panel
    Friend WithEvents DataGridView1 As DataGridViewCustom
    Friend WithEvents Column As DataGridViewTextBoxColumn
    Friend WithEvents ValueDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ColumnName As DataGridViewTextBoxColumn
    Friend WithEvents Calculated As DataGridViewCheckBoxColumn
    Friend WithEvents LengthDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents LeftJustifiedDataGridViewCheckBoxColumn As DataGridViewCheckBoxColumn
    Friend WithEvents DataType As DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents FieldsProgressBar As ProgressBar
    Friend WithEvents SourceToolStrip As ToolStripCustomBottom
    Friend WithEvents PopulateFormatToolStripButton As ToolStripButtonCustom
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanelCustom
    Friend WithEvents ClearUnsetValuesCheckBox As CheckBoxCustom
    Friend WithEvents ExportNullsCheckBox As CheckBoxCustom
    Friend WithEvents DeletePreviousTableCheckBox As CheckBoxCustom
    Friend WithEvents BackUpPreviousFilesCheckBox As CheckBoxCustom
    Friend WithEvents IncludeColumnHeadersCheckBox As CheckBoxCustom
    Friend WithEvents TabPage4 As TabPageCustom
    Friend WithEvents Panel2 As Panel
    Friend WithEvents DataGridView2 As DataGridViewCustom
    Friend WithEvents MobileNumberDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents MobileNicknameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents SelectedDataGridViewCheckBoxColumn As DataGridViewCheckBoxColumn
    Friend WithEvents DevicesBindingSource As BindingSource
    Friend WithEvents DeviceDataSetBindingSource As BindingSource
    Friend WithEvents DeviceDataSet As Global.dalreVex.Sync.Model.DeviceDataSet
    Friend WithEvents DeviceToolStrip As ToolStripCustomBottom
    Friend WithEvents DeviceRefreshToolStripButton As ToolStripButtonCustom
    Friend WithEvents SelectColumn As DataGridViewCheckBoxColumn
    Friend WithEvents DataPath As DataGridViewLinkColumn
    Friend WithEvents GpsIndex As DataGridViewTextBoxColumn
    Friend WithEvents ErrorText As DataGridViewLinkColumn
    Friend WithEvents ErrorDateDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents IsEdit As DataGridViewCheckBoxColumn
    Friend WithEvents GpsFormatComboBox As ComboBoxCustom
    Friend WithEvents GpsFormatBindingSource As BindingSource
    Friend WithEvents GpsFormatDataSet As Global.dalreVex.Sync.Model.GpsFormatDataSet
    Friend WithEvents Label1 As LabelCustom
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents ParametersGroupBox As GroupBoxCustom
    Friend WithEvents ParametersTextBox As TextBoxCustom
    Friend WithEvents LabelCustom1 As LabelCustom
    Friend WithEvents JobIDTextBox As TextBoxCustom
    Friend WithEvents TableLayoutPanelCustom2 As TableLayoutPanelCustom
    Friend WithEvents TableLayoutPanelCustom1 As TableLayoutPanelCustom
    Friend WithEvents SplitContainer3 As SplitContainer
    Friend WithEvents CommandLineJobLabel As LabelCustom
    Friend WithEvents CommandLineJobTextBox As TextBoxCustom

End Class
