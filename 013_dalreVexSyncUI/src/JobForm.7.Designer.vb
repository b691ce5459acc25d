Imports dalreVex.Sync.Shared.Utilities
Imports dalreVex.Sync.Utilities

Partial Class JobForm
    Inherits BaseForm

    Friend WithEvents NetworkfleetGpsTripStopLabel As LabelCustom
    Friend WithEvents NetworkfleetGpsTripStopTextBox As TextBoxCustom
    Friend WithEvents NetworkfleetDataSet As dalreVex.Sync.Model.NetworkfleetDataSet
    Friend WithEvents NetworkfleetBindingSource As BindingSource
    Friend WithEvents ToolStripSeparator1 As Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewTemplateToolStripButton As Windows.Forms.ToolStripButton
    Friend WithEvents NetworkfleetGroupBox As GroupBoxCustom
    Friend WithEvents NetworkfleetFlowLayoutPanel As FlowLayoutPanelCustom
    Friend WithEvents NetworkfleetVehicleCheckBox As CheckBoxCustom
    Friend WithEvents NetworkfleetGpsTripCheckBox As CheckBoxCustom
    Friend WithEvents NetworkfleetDriverCheckBox As CheckBoxCustom
    Friend WithEvents NetworkfleetAlertsMaintenanceCheckBox As CheckBoxCustom
    Friend WithEvents NetworkfleetAlertsDeviceCheckBox As CheckBoxCustom
    Friend WithEvents NetworkfleetDiagnosticsCheckBox As CheckBoxCustom
    Friend WithEvents NetworkfleetSensorCheckBox As CheckBoxCustom
    Friend WithEvents NetworkfleetDrivingStatisticsCheckBox As CheckBoxCustom
    Friend WithEvents NetworkfleetServiceRecordsCheckBox As CheckBoxCustom
    Friend WithEvents NetworkfleetHealthBufferCheckBox As CheckBoxCustom
    Friend WithEvents NetworkfleetInspectionsCheckBox As CheckBoxCustom
    Friend WithEvents NetworkfleetVehicleAttributesCheckBox As CheckBoxCustom
    Friend WithEvents NetworkfleetLastBufferCheckBox As CheckBoxCustom
    Friend WithEvents NetworkfleetGpsMessagesCheckBox As CheckBoxCustom
    Friend WithEvents NetworkfleetVehicleGroupsCheckBox As CheckBoxCustom
    Friend WithEvents ImageKeyDataGridViewTextBoxColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExportPathDataGridViewTextBoxColumn As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Browse As Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents NetworkfleetVehicleQueryLabel As LabelCustom
    Friend WithEvents NetworkFleetVehicleQueryComboBox As ComboBoxCustom
    Friend WithEvents NetworkfleetVehicleQueryTypeDataSet As dalreVex.Sync.Model.NetworkfleetVehicleQueryTypeDataSet
    Friend WithEvents NetworkfleetVehicleQueryTypeBindingSource As BindingSource
    Friend WithEvents SubmissionSelectColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SubmissionIdColumn As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents NameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RcdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Out As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Err As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FleetmaticsDataSet As dalreVex.Sync.Model.FleetmaticsDataSet
    Friend WithEvents FleetmaticsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents NameTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FleetmaticsVehicleQueryTypeDataSet As dalreVex.Sync.Model.FleetmaticsVehicleQueryTypeDataSet
    Friend WithEvents FleetmaticsVehicleQueryTypeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents FleetmaticsTabPage As TabPageCustom
    Friend WithEvents TableLayoutPanelCustom6 As TableLayoutPanelCustom
    Friend WithEvents FleetmaticsCheckBox As CheckBoxCustom
    Friend WithEvents FleetmaticsGroupBox As GroupBoxCustom
    Friend WithEvents FlowLayoutPanelCustom1 As FlowLayoutPanelCustom
    Friend WithEvents FleetmaticsGpsMessagesCheckBox As CheckBoxCustom
    Friend WithEvents FleetmaticsVehicleCheckBox As CheckBoxCustom
    Friend WithEvents FleetmaticsVehicleLabel As LabelCustom
    Friend WithEvents FleetmaticsVehicleTextBox As TextBoxCustom
    Friend WithEvents FleetmaticsStartLabel As LabelCustom
    Friend WithEvents FleetmaticsStartTextBox As TextBoxCustom
    Friend WithEvents FleetmaticsStopLabel As LabelCustom
    Friend WithEvents FleetmaticsStopTextBox As TextBoxCustom
End Class
