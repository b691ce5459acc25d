' Declares the state of an options dialog derived from BaseForm: a component container, the
' controls on its email, lookup, HL7 and LanraZo tab pages, a scheduler-type value and a byte
' array. The controls are Friend WithEvents fields. Any method in the class that names one of them
' in a Handles clause is attached to that control's events when the field is assigned. It is
' detached again if the field is reassigned. Each field starts as Nothing, or as zero for the
' enum, until something assigns it.
Imports System.ComponentModel
Imports System.Web
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Shared.SharedEnums
Imports dalreVex.Sync.UI.Converters
Imports dalreVex.Sync.Utilities
Imports Microsoft.Win32.TaskScheduler
Imports dalreVex.Sync.UI.My.Resources
Imports System.Data.OleDb
Imports dalreVex.Sync.Utilities.Secure

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class OptionsForm
    Inherits BaseForm

    ''' <summary>
    ''' Holds non-control components in the Windows Forms designer pattern, and stays Nothing until
    ''' it is assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#Region "Windows Form Designer generated code "

    ''' <summary>
    ''' This tab page uses the custom tab page class, while the lookup, HL7 and LanraZo tab pages
    ''' below use the standard TabPage type.
    ''' </summary>
    Friend WithEvents EmailTabPage As dalreVex.Sync.UI.TabPageCustom
    Friend WithEvents TableLayoutPanel13 As dalreVex.Sync.UI.TableLayoutPanelCustom
    Friend WithEvents Label67 As dalreVex.Sync.UI.LabelCustom
    Friend WithEvents Label69 As dalreVex.Sync.UI.LabelCustom
    Friend WithEvents Label70 As dalreVex.Sync.UI.LabelCustom
    Friend WithEvents Label71 As dalreVex.Sync.UI.LabelCustom
    Friend WithEvents Label72 As dalreVex.Sync.UI.LabelCustom
    Friend WithEvents EmailFromTextBox As dalreVex.Sync.UI.TextBoxCustom
    Friend WithEvents EmailServerTextBox As dalreVex.Sync.UI.TextBoxCustom
    Friend WithEvents EmailUsernameTextBox As dalreVex.Sync.UI.TextBoxCustom
    Friend WithEvents EmailPasswordTextBox As dalreVex.Sync.UI.TextBoxCustom
    Friend WithEvents EmailPortTextBox As dalreVex.Sync.UI.TextBoxCustom
    Friend WithEvents Label73 As dalreVex.Sync.UI.LabelCustom
    Friend WithEvents EmailSSLCheckBox As dalreVex.Sync.UI.CheckBoxCustom
    Friend WithEvents EmailShowPasswordCheckBox As dalreVex.Sync.UI.CheckBoxCustom
    Friend WithEvents Label77 As dalreVex.Sync.UI.LabelCustom
    Friend WithEvents EmailTestButton As dalreVex.Sync.UI.ButtonCustom
    Friend WithEvents LabelCustom14 As dalreVex.Sync.UI.LabelCustom
    Friend WithEvents ClickatellButton As ButtonCustom
    Friend WithEvents BackgroundDownloadCheckBox As CheckBoxCustom
    Friend WithEvents JobMonitorFolderLabel As LabelCustom
    Friend WithEvents JobMonitorFolderTextBox As TextBoxCustom
    Friend WithEvents JobMonitorFolderButton As ButtonCustom
    ''' <summary>
    ''' This is the only standard LinkLabel here; apart from the three plain TabPage fields, the
    ''' other controls use the custom UI control classes.
    ''' </summary>
    Friend WithEvents JobMonitorFolderLinkLabel As LinkLabel
    Friend WithEvents NumericUpDownCustom2 As NumericUpDownCustom
    Friend WithEvents UniqueFileNameTriesLabel As LabelCustom
    Friend WithEvents LabelCustom15 As LabelCustom
    Friend WithEvents DateFormatGroupBox As GroupBoxCustom
    Friend WithEvents TableLayoutPanelCustom8 As TableLayoutPanelCustom
    Friend WithEvents LabelCustom17 As LabelCustom
    Friend WithEvents CalculatedDateFormatComboBox As ComboBoxCustom
    Friend WithEvents CalculatedDateFormatLabel As LabelCustom
    Friend WithEvents CalculatedDateFormatLabel2 As LabelCustom
    ''' <summary>
    ''' This is a plain TabPage, so it has none of the members that the custom tab page type adds.
    ''' </summary>
    Friend WithEvents LookupTabPage As TabPage
    Friend WithEvents TableLayoutPanelCustom9 As TableLayoutPanelCustom
    Friend WithEvents MaxLookupDeleteAttemptsNumericUpDown As NumericUpDownCustom
    Friend WithEvents MaxLookupDeleteAttemptsLabel As LabelCustom
    Friend WithEvents HL7TabPage As TabPage
    Friend WithEvents TableLayoutPanelCustom10 As TableLayoutPanelCustom
    Friend WithEvents LabelCustom18 As LabelCustom
    Friend WithEvents HL7MonitorLabelCustom As LabelCustom
    Friend WithEvents HL7MonitorTextBox As TextBoxCustom
    Friend WithEvents HL7MoveToLabelCustom As LabelCustom
    Friend WithEvents HL7MoveToTextBox As TextBoxCustom
    Friend WithEvents HL7MonitorButtonCustom As ButtonCustom
    Friend WithEvents HL7MoveToButtonCustom As ButtonCustom
    Friend WithEvents LanraZoTabPage As TabPage
    Friend WithEvents TableLayoutPanelCustom11 As TableLayoutPanelCustom
    Friend WithEvents LabelCustom19 As LabelCustom
    Friend WithEvents LanraZoPasswordTextBox As TextBoxCustom
    Friend WithEvents QRyrdePasswordLabel As LabelCustom
    Friend WithEvents LanraZoUserLabel As LabelCustom
    Friend WithEvents LanraZoUserTextBox As TextBoxCustom
    Friend WithEvents LanraZoTestButton As ButtonCustom
    Friend WithEvents LanraZoShowPasswordCheckBox As CheckBoxCustom
    Friend WithEvents LanraZoSiteUrlLabel As LabelCustom
    Friend WithEvents LanraZoSiteUrlTextBox As TextBoxCustom

#End Region

    ''' <summary>
    ''' Only members of this class can read or write this field, and as an enum field it holds the
    ''' zero value of SchedulerType until it is assigned.
    ''' </summary>
    Private OriginalBackgroundProcessType As dalreVex.Sync.Model.SharedConstants.SchedulerType

    ''' <summary>
    ''' The byte array stays Nothing until it is assigned, so any code that reads it must handle the
    ''' case where it has not been set.
    ''' </summary>
    Private _EncryptionKey As Byte()
End Class
