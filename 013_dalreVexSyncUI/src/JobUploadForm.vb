' Declares the designer-generated half of a Windows Forms window built on BaseForm, holding its
' toolbar, log, layout, encryption, move-to and email-notification controls as WithEvents fields.
' Beside the controls it keeps per-job state: a read-only job Guid, a job row, a public return
' row, a message and four label-text strings. The Dispose override releases the components
' container first, then lets the base form dispose itself.
Imports dalreVex.Sync.Utilities
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities.MessageBus
Imports Google.Apis
Imports System.Data.SqlClient
Imports dalreVex.Sync.NetworkFleet
Imports System.ServiceModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class JobUploadForm
    Inherits BaseForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with a Handles clause bind to these controls, and assigning
    ''' a new instance to a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents RunJobToolStripButton As ToolStripButtonCustom
    Friend WithEvents IconToolStripButton As ToolStripButtonCustom
    Friend WithEvents StatusToolStripLabel As ToolStripLabelCustom
    Friend WithEvents SQLStatementEditCheckBox As CheckBoxCustom
    Friend WithEvents SnapshotViewButton As ButtonCustom
    Friend WithEvents TabPage3 As TabPageCustom
    Friend WithEvents LogToolStrip As ToolStripCustomBottom
    Friend WithEvents LoadAllLogToolStripButton As ToolStripButtonCustom
    Friend WithEvents LogBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LogDataSet As Model.LogDataSet
    Friend WithEvents RefreshToolStripButton As ToolStripButtonCustom
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanelCustom
    Friend WithEvents DatabaseServerLabel As LabelCustom
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanelCustom
    Friend WithEvents DescriptionLabel As LabelCustom
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanelCustom
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanelCustom
    Friend WithEvents PreviewTableHeadersButton As ButtonCustom
    Friend WithEvents TableNameTopLabel As LabelCustom
    Friend WithEvents TableNameTopTextBox As TextBoxCustom
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents JobIDToolStripLabel As ToolStripLabelCustom
    Friend WithEvents UseEncryptionCheckBox As CheckBoxCustom
    Friend WithEvents TabPage4 As TabPageCustom
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents MoveToLabel As LabelCustom
    Friend WithEvents MoveToTextBox As TextBoxCustom
    Friend WithEvents MoveToButton As ButtonCustom
    Friend WithEvents GroupBoxCustom1 As GroupBoxCustom
    Friend WithEvents TableLayoutPanelCustom1 As TableLayoutPanelCustom
    Friend WithEvents ExportOnceCheckBox As CheckBoxCustom
    Friend WithEvents ClearLookupButton As ButtonCustom
    Friend WithEvents DeleteFileCheckBox As CheckBoxCustom
    Friend WithEvents LabelCustom1 As LabelCustom
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents LabelCustom2 As LabelCustom
    Friend WithEvents JobIDTextBox As TextBoxCustom
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents TableLayoutPanelCustom2 As TableLayoutPanelCustom
    Friend WithEvents IncludeInactiveCheckBox As CheckBoxCustom
    Friend WithEvents CommandLineJobLabel As LabelCustom
    Friend WithEvents CommandLineJobTextBox As TextBoxCustom
    Friend WithEvents NotificationGroupBox As GroupBoxCustom
    Friend WithEvents TableLayoutPanelCustom3 As TableLayoutPanelCustom
    Friend WithEvents EmailNotificationCheckBox As CheckBoxCustom
    Friend WithEvents EmailOnlyOnFailureCheckBox As CheckBoxCustom
    Friend WithEvents EmailToLabel As LabelCustom
    Friend WithEvents EmailToTextBox As TextBoxCustom
    Friend WithEvents EmailSettingsAdvancedButton As ButtonCustom

    ''' <summary>
    ''' Public field rather than a property, so any caller holding the form can read or replace it
    ''' directly without validation.
    ''' </summary>
    Public _ReturnRow As ReturnRow
    Dim Msg As JobMessage

    ''' <summary>
    ''' ReadOnly means it can be set only in its declaration or in a constructor of this class, so
    ''' the Guid stays fixed for the form's lifetime.
    ''' </summary>
    Public ReadOnly JobID As Guid
    Dim JobRow As JobDataSet.JobRow

    ''' <summary>
    ''' Class-level Dim fields are Private and start as Nothing until something assigns them.
    ''' </summary>
    Dim DatabaseServerLabelText As String
    Dim FileNameLabelText As String
    Dim ExportPathLabelText As String
    Dim SQLStatementLabelText As String

    ''' <summary>
    ''' Marks the method so the debugger steps over it by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips the Dispose call when the container was never created, and the disposing
        ' check limits it to explicit disposal rather than finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs for both disposing values, after this class's own cleanup, so the base form
        ' releases its resources last.
        MyBase.Dispose(disposing)
    End Sub

End Class
