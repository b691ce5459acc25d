' Declares part of a designer-generated form class that inherits BaseForm: WithEvents custom
' controls, a report template dataset and binding source, job state, drag tracking values and
' toolstrip hosts. No methods appear here, so these fields are filled and used by the rest of the
' class.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Timers
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model
Imports System.Net.Mail
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Interfaces

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class JobForm
    Inherits BaseForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets the class attach handlers to these controls' events with Handles clauses,
    ''' and Friend exposes them anywhere in the assembly.
    ''' </summary>
    Friend WithEvents FleetmaticsVehicleQueryComboBox As ComboBoxCustom
    Friend WithEvents FleetmaticsQueryTypeLabel As LabelCustom
    Friend WithEvents OverwriteAttachmentsCheckBox As CheckBoxCustom
    Friend WithEvents SMSProviderComboBox As ComboBoxCustom
    Friend WithEvents SMSProviderLabel As LabelCustom
    Friend WithEvents DownloadBackgroundCheckBox As CheckBoxCustom
    Friend WithEvents CommandLineJobLabel As LabelCustom
    Friend WithEvents CommandLineJobTextBox As TextBoxCustom
    Friend WithEvents SyncEditsCheckBox As CheckBoxCustom
    Friend WithEvents SyncDeletesCheckBox As CheckBoxCustom
    Friend WithEvents ReportTemplateDataSet As dalreVex.Sync.Model.ReportTemplateDataSet
    Friend WithEvents ReportTemplateBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ReportTemplateComboBox As ComboBoxCustom
    Friend WithEvents ReportTemplateLabel As LabelCustom
    Friend WithEvents ReportTemplateButton As ButtonCustom

    ''' <summary>
    ''' These public fields can be read and reassigned by any caller.
    ''' </summary>
    Public _ReturnRow As ReturnRow
    ''' <summary>
    ''' ReadOnly allows assignment only at declaration or in a constructor, so JobID stays fixed
    ''' once the form is built.
    ''' </summary>
    Public ReadOnly JobID As Guid
    Public IsActive As Boolean
    Private Msg As JobMessage
    Private JobRow As JobDataSet.JobRow
    Private inSubmissionIndex As Integer

    Private boAddingNewRow As Boolean

    'FieldsDataGridView DragDrop Members
    Private dragBoxFromMouseDown As Rectangle
    Private rowIndexFromMouseDown As Integer

    Private DataTextBox As System.Windows.Forms.TextBox

    Private ImageTextBox As System.Windows.Forms.TextBox

    Private CurrentSubmissionsDate As Date

    Private Trees As List(Of TreeNode)

    ''' <summary>
    ''' Dim at class level declares a private field, the same as Private.
    ''' </summary>
    Dim PreviewDataTable As DataTable

    Dim LastHighlightNodesDate As Date

    ''' <summary>
    ''' A ToolStripControlHost wraps an ordinary control so it can sit on a ToolStrip.
    ''' </summary>
    Dim host1 As ToolStripControlHost
    Dim host2 As ToolStripControlHost
    Dim host3 As ToolStripControlHost
    Dim host4 As ToolStripControlHost
    Dim host5 As ToolStripControlHost
End Class
