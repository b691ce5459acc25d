Partial Class OptionsForm
    Inherits BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsForm))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New dalreVex.Sync.UI.TreeViewCustom()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.WizardPages1 = New dalreVex.Sync.UI.WizardPages()
        Me.SystemGeneralTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel8 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.Label55 = New dalreVex.Sync.UI.LabelCustom()
        Me.TimeServerTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.SettingsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SettingsDataSet = New dalreVex.Sync.Model.SettingsDataSet()
        Me.LogDaysToKeepLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.LogDaysToKeepNumericUpDown = New dalreVex.Sync.UI.NumericUpDownCustom()
        Me.LabelCustom8 = New dalreVex.Sync.UI.LabelCustom()
        Me.GroupBoxCustom2 = New dalreVex.Sync.UI.GroupBoxCustom()
        Me.TableLayoutPanelCustom7 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.BackgroundProcessTypeLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.BackgroundProcessTypeComboBox = New dalreVex.Sync.UI.ComboBoxCustom()
        Me.BackgroundProcessTypeDataSet = New dalreVex.Sync.Model.OptionsDataSet()
        Me.UIScheduleAccountLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.UIScheduleAccountTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.UIScheduleAccountButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.RunOnStartupCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.NetworkResetButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.ProxyTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel7 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.Label48 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label49 = New dalreVex.Sync.UI.LabelCustom()
        Me.ProxyAddressTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.ProxyPortNumericUpDown = New dalreVex.Sync.UI.NumericUpDownCustom()
        Me.ProxyExpect100ContinueCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.Label51 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label47 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label50 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label52 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label53 = New dalreVex.Sync.UI.LabelCustom()
        Me.ProxyUserTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.ProxyPasswordTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.ProxyShowPasswordCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.Label54 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label78 = New dalreVex.Sync.UI.LabelCustom()
        Me.WebServiceTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel9 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.Label57 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label56 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label58 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label59 = New dalreVex.Sync.UI.LabelCustom()
        Me.FrontEndUrlTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.BackEndUrlTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label79 = New dalreVex.Sync.UI.LabelCustom()
        Me.FrontEndTimeOutNumericUpDown = New dalreVex.Sync.UI.NumericUpDownCustom()
        Me.BackEndTimeOutNumericUpDown = New dalreVex.Sync.UI.NumericUpDownCustom()
        Me.WebServiceResetButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.LabelCustom10 = New dalreVex.Sync.UI.LabelCustom()
        Me.LabelCustom11 = New dalreVex.Sync.UI.LabelCustom()
        Me.JobsGeneralTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanelCustom2 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.UseExelStyleCalcsCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.LabelCustom12 = New dalreVex.Sync.UI.LabelCustom()
        Me.UseExcelStyleCalcsLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.OLEDBVersionComboBox = New dalreVex.Sync.UI.ComboBoxCustom()
        Me.OLEDBVersionLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.JobMonitorFolderLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.JobMonitorFolderTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.JobMonitorFolderLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.JobMonitorFolderButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.SubmissionTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel10 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.LabelCustom5 = New dalreVex.Sync.UI.LabelCustom()
        Me.NumericUpDownCustom1 = New dalreVex.Sync.UI.NumericUpDownCustom()
        Me.LabelCustom6 = New dalreVex.Sync.UI.LabelCustom()
        Me.SubmissionUseLocalCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.AttachSingleUniqueCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.ArchiveDefaultCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.LabelCustom7 = New dalreVex.Sync.UI.LabelCustom()
        Me.BackgroundDownloadCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.NumericUpDownCustom2 = New dalreVex.Sync.UI.NumericUpDownCustom()
        Me.UniqueFileNameTriesLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.LabelCustom15 = New dalreVex.Sync.UI.LabelCustom()
        Me.DateFormatGroupBox = New dalreVex.Sync.UI.GroupBoxCustom()
        Me.TableLayoutPanelCustom8 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.LabelCustom1 = New dalreVex.Sync.UI.LabelCustom()
        Me.DateFormatTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.LabelCustom3 = New dalreVex.Sync.UI.LabelCustom()
        Me.DateTimeFormatTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.LabelCustom4 = New dalreVex.Sync.UI.LabelCustom()
        Me.TimeFormatTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.LabelCustom17 = New dalreVex.Sync.UI.LabelCustom()
        Me.CalculatedDateFormatComboBox = New dalreVex.Sync.UI.ComboBoxCustom()
        Me.CalculatedDateFormatLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.LabelCustom2 = New dalreVex.Sync.UI.LabelCustom()
        Me.DateFormatLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.CalculatedDateFormatLabel2 = New dalreVex.Sync.UI.LabelCustom()
        Me.DispatchTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel11 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.DispatchUseLocalCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.EncryptionTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel15 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.Label80 = New dalreVex.Sync.UI.LabelCustom()
        Me.EncryptionKeyButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.EncryptionKeyLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.EncryptionKeyClearButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.NotificationTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanelCustom1 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.EmailNotificationCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.EmailOnlyOnFailureCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.EmailAttachFileCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.EmailToLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.EmailToTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.SqlGeneralTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel1 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.Label1 = New dalreVex.Sync.UI.LabelCustom()
        Me.UnicodeModeCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.Label2 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label3 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label4 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label5 = New dalreVex.Sync.UI.LabelCustom()
        Me.AccessTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel3 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.Label16 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label17 = New dalreVex.Sync.UI.LabelCustom()
        Me.AccessBitTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label18 = New dalreVex.Sync.UI.LabelCustom()
        Me.AccessIntTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label19 = New dalreVex.Sync.UI.LabelCustom()
        Me.AccessFloatTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label20 = New dalreVex.Sync.UI.LabelCustom()
        Me.AccessDateTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label21 = New dalreVex.Sync.UI.LabelCustom()
        Me.AccessTextTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label22 = New dalreVex.Sync.UI.LabelCustom()
        Me.AccessLongTextTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.AccessBinTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label24 = New dalreVex.Sync.UI.LabelCustom()
        Me.AccessResetButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.MySqlTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel5 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.Label32 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label33 = New dalreVex.Sync.UI.LabelCustom()
        Me.MySqlBitTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label34 = New dalreVex.Sync.UI.LabelCustom()
        Me.MySqlIntTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label35 = New dalreVex.Sync.UI.LabelCustom()
        Me.MySqlFloatTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label36 = New dalreVex.Sync.UI.LabelCustom()
        Me.MySqlDateTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label37 = New dalreVex.Sync.UI.LabelCustom()
        Me.MySqlTextTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label38 = New dalreVex.Sync.UI.LabelCustom()
        Me.MySqlLongTextTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.MySqlBinTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label39 = New dalreVex.Sync.UI.LabelCustom()
        Me.MySqlResetButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.OracleTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel4 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.Label23 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label25 = New dalreVex.Sync.UI.LabelCustom()
        Me.OracleBitTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label26 = New dalreVex.Sync.UI.LabelCustom()
        Me.OracleIntTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label27 = New dalreVex.Sync.UI.LabelCustom()
        Me.OracleFloatTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label28 = New dalreVex.Sync.UI.LabelCustom()
        Me.OracleDateTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label29 = New dalreVex.Sync.UI.LabelCustom()
        Me.OracleTextTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label30 = New dalreVex.Sync.UI.LabelCustom()
        Me.OracleLongTextTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.OracleBinTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label31 = New dalreVex.Sync.UI.LabelCustom()
        Me.OracleResetButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.SqlServerTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel2 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.Label6 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label7 = New dalreVex.Sync.UI.LabelCustom()
        Me.SqlBitTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label8 = New dalreVex.Sync.UI.LabelCustom()
        Me.SqlIntTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label9 = New dalreVex.Sync.UI.LabelCustom()
        Me.SqlFloatTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label10 = New dalreVex.Sync.UI.LabelCustom()
        Me.SqlDateTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label11 = New dalreVex.Sync.UI.LabelCustom()
        Me.SqlTextTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label12 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label13 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label14 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label15 = New dalreVex.Sync.UI.LabelCustom()
        Me.SqlLongTextTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Sql2000LongTextTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.SqlBinTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Sql2000BinTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.SqlResetButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.ASETabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel6 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.Label40 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label41 = New dalreVex.Sync.UI.LabelCustom()
        Me.AseBitTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label42 = New dalreVex.Sync.UI.LabelCustom()
        Me.AseIntTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label43 = New dalreVex.Sync.UI.LabelCustom()
        Me.AseFloatTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label44 = New dalreVex.Sync.UI.LabelCustom()
        Me.AseDateTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label45 = New dalreVex.Sync.UI.LabelCustom()
        Me.AseTextTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label46 = New dalreVex.Sync.UI.LabelCustom()
        Me.AseLongTextTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.AseResetButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.EmailTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel13 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.Label67 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label69 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label70 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label71 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label72 = New dalreVex.Sync.UI.LabelCustom()
        Me.EmailFromTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.EmailServerTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.EmailUsernameTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.EmailPasswordTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.EmailPortTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label73 = New dalreVex.Sync.UI.LabelCustom()
        Me.EmailSSLCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.EmailShowPasswordCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.Label77 = New dalreVex.Sync.UI.LabelCustom()
        Me.EmailTestButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.LabelCustom14 = New dalreVex.Sync.UI.LabelCustom()
        Me.ClickatellTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel12 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.Label62 = New dalreVex.Sync.UI.LabelCustom()
        Me.ClickatellAppIdLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.ClickatellApiIdTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.ClickatellButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.Label64 = New dalreVex.Sync.UI.LabelCustom()
        Me.ClickatellFromTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label65 = New dalreVex.Sync.UI.LabelCustom()
        Me.FleetmaticsTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanelCustom5 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.FleetmaticsLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.FleetmaticsPasswordCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.FleetmaticsPasswordTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.FleetmaticsPasswordLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.FleetmaticsUsernameLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.FleetmaticsUsernameTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.FleetmaticsLabel2 = New dalreVex.Sync.UI.LabelCustom()
        Me.FleetmaticsTestButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.NetworkfleetTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanelCustom3 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.NetworkfleetLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.NetworkfleetPasswordCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.NetworkfleetPasswordTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.NetworkfleetPasswordLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.NetworkfleetUsernameLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.NetworkfleetUsernameTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.LabelCustom9 = New dalreVex.Sync.UI.LabelCustom()
        Me.NetworkfleetTestButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.SalesforceTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel14 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.SalesforceUserLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SalesforcePasswordLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.TextBox1 = New dalreVex.Sync.UI.TextBoxCustom()
        Me.SalesforcePasswordTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.SalesforceShowPasswordCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.SalesforceSandboxLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SalesforceSandboxCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.Label75 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label76 = New dalreVex.Sync.UI.LabelCustom()
        Me.SftpTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanelCustom4 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.SftpLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SftpHostLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SftpPortLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SftpUsernameLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SftpPasswordLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SftpHostTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.SftpPortNumericUpDown = New dalreVex.Sync.UI.NumericUpDownCustom()
        Me.SftpUsernameTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.SftpPasswordTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.SftpPasswordCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.SharepointTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanelCustom6 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.LabelCustom13 = New dalreVex.Sync.UI.LabelCustom()
        Me.SharepointPasswordTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.SharepointPasswordLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SharepointUserLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SharepointUserTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.SharepointTestButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.SharepointUploadTypeLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SharepointUploadTypeComboBox = New dalreVex.Sync.UI.ComboBoxCustom()
        Me.LabelCustom16 = New dalreVex.Sync.UI.LabelCustom()
        Me.SharepointPasswordCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.SharepointAuthorizationTypeLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SharepointAuthorizationTypeComboBox = New dalreVex.Sync.UI.ComboBoxCustom()
        Me.AuthorizationType = New dalreVex.Sync.Model.AuthorizationType()
        Me.SharepointSiteUrlLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SharepointSiteUrlTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.LookupTabPage = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelCustom9 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.MaxLookupDeleteAttemptsNumericUpDown = New dalreVex.Sync.UI.NumericUpDownCustom()
        Me.MaxLookupDeleteAttemptsLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.HL7TabPage = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelCustom10 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.LabelCustom18 = New dalreVex.Sync.UI.LabelCustom()
        Me.HL7MonitorLabelCustom = New dalreVex.Sync.UI.LabelCustom()
        Me.HL7MonitorTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.HL7MoveToLabelCustom = New dalreVex.Sync.UI.LabelCustom()
        Me.HL7MoveToTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.HL7MonitorButtonCustom = New dalreVex.Sync.UI.ButtonCustom()
        Me.HL7MoveToButtonCustom = New dalreVex.Sync.UI.ButtonCustom()
        Me.LanraZoTabPage = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelCustom11 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.LabelCustom19 = New dalreVex.Sync.UI.LabelCustom()
        Me.LanraZoPasswordTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.QRyrdePasswordLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.LanraZoUserLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.LanraZoUserTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.LanraZoTestButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.LanraZoShowPasswordCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.LanraZoSiteUrlLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.LanraZoSiteUrlTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.ToolStrip1 = New dalreVex.Sync.UI.ToolStripCustomNoBorder()
        Me.CancelToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.OkToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.WizardPages1.SuspendLayout()
        Me.SystemGeneralTabPage.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.SettingsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SettingsDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogDaysToKeepNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxCustom2.SuspendLayout()
        Me.TableLayoutPanelCustom7.SuspendLayout()
        CType(Me.BackgroundProcessTypeDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProxyTabPage.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.ProxyPortNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WebServiceTabPage.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.FrontEndTimeOutNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BackEndTimeOutNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JobsGeneralTabPage.SuspendLayout()
        Me.TableLayoutPanelCustom2.SuspendLayout()
        Me.SubmissionTabPage.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.NumericUpDownCustom1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownCustom2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DateFormatGroupBox.SuspendLayout()
        Me.TableLayoutPanelCustom8.SuspendLayout()
        Me.DispatchTabPage.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.EncryptionTabPage.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.NotificationTabPage.SuspendLayout()
        Me.TableLayoutPanelCustom1.SuspendLayout()
        Me.SqlGeneralTabPage.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.AccessTabPage.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.MySqlTabPage.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.OracleTabPage.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SqlServerTabPage.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ASETabPage.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.EmailTabPage.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.ClickatellTabPage.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.FleetmaticsTabPage.SuspendLayout()
        Me.TableLayoutPanelCustom5.SuspendLayout()
        Me.NetworkfleetTabPage.SuspendLayout()
        Me.TableLayoutPanelCustom3.SuspendLayout()
        Me.SalesforceTabPage.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.SftpTabPage.SuspendLayout()
        Me.TableLayoutPanelCustom4.SuspendLayout()
        CType(Me.SftpPortNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SharepointTabPage.SuspendLayout()
        Me.TableLayoutPanelCustom6.SuspendLayout()
        CType(Me.AuthorizationType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LookupTabPage.SuspendLayout()
        Me.TableLayoutPanelCustom9.SuspendLayout()
        CType(Me.MaxLookupDeleteAttemptsNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HL7TabPage.SuspendLayout()
        Me.TableLayoutPanelCustom10.SuspendLayout()
        Me.LanraZoTabPage.SuspendLayout()
        Me.TableLayoutPanelCustom11.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        resources.ApplyResources(Me.SplitContainer1.Panel1, "SplitContainer1.Panel1")
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.SplitContainer1.Panel2, "SplitContainer1.Panel2")
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TreeView1, "TreeView1")
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {CType(resources.GetObject("TreeView1.Nodes"), System.Windows.Forms.TreeNode), CType(resources.GetObject("TreeView1.Nodes1"), System.Windows.Forms.TreeNode), CType(resources.GetObject("TreeView1.Nodes2"), System.Windows.Forms.TreeNode), CType(resources.GetObject("TreeView1.Nodes3"), System.Windows.Forms.TreeNode)})
        Me.TreeView1.ShowLines = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.WizardPages1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'WizardPages1
        '
        Me.WizardPages1.Controls.Add(Me.SystemGeneralTabPage)
        Me.WizardPages1.Controls.Add(Me.ProxyTabPage)
        Me.WizardPages1.Controls.Add(Me.WebServiceTabPage)
        Me.WizardPages1.Controls.Add(Me.JobsGeneralTabPage)
        Me.WizardPages1.Controls.Add(Me.SubmissionTabPage)
        Me.WizardPages1.Controls.Add(Me.DispatchTabPage)
        Me.WizardPages1.Controls.Add(Me.EncryptionTabPage)
        Me.WizardPages1.Controls.Add(Me.NotificationTabPage)
        Me.WizardPages1.Controls.Add(Me.SqlGeneralTabPage)
        Me.WizardPages1.Controls.Add(Me.AccessTabPage)
        Me.WizardPages1.Controls.Add(Me.MySqlTabPage)
        Me.WizardPages1.Controls.Add(Me.OracleTabPage)
        Me.WizardPages1.Controls.Add(Me.SqlServerTabPage)
        Me.WizardPages1.Controls.Add(Me.ASETabPage)
        Me.WizardPages1.Controls.Add(Me.EmailTabPage)
        Me.WizardPages1.Controls.Add(Me.ClickatellTabPage)
        Me.WizardPages1.Controls.Add(Me.FleetmaticsTabPage)
        Me.WizardPages1.Controls.Add(Me.NetworkfleetTabPage)
        Me.WizardPages1.Controls.Add(Me.SalesforceTabPage)
        Me.WizardPages1.Controls.Add(Me.SftpTabPage)
        Me.WizardPages1.Controls.Add(Me.SharepointTabPage)
        Me.WizardPages1.Controls.Add(Me.LookupTabPage)
        Me.WizardPages1.Controls.Add(Me.HL7TabPage)
        Me.WizardPages1.Controls.Add(Me.LanraZoTabPage)
        resources.ApplyResources(Me.WizardPages1, "WizardPages1")
        Me.WizardPages1.Name = "WizardPages1"
        Me.WizardPages1.SelectedIndex = 0
        Me.WizardPages1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'SystemGeneralTabPage
        '
        Me.SystemGeneralTabPage.BackColor = System.Drawing.Color.White
        Me.SystemGeneralTabPage.Controls.Add(Me.TableLayoutPanel8)
        resources.ApplyResources(Me.SystemGeneralTabPage, "SystemGeneralTabPage")
        Me.SystemGeneralTabPage.Name = "SystemGeneralTabPage"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.Label55, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TimeServerTextBox, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LogDaysToKeepLabel, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.LogDaysToKeepNumericUpDown, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelCustom8, 2, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.GroupBoxCustom2, 0, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.NetworkResetButton, 3, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'TimeServerTextBox
        '
        resources.ApplyResources(Me.TimeServerTextBox, "TimeServerTextBox")
        Me.TableLayoutPanel8.SetColumnSpan(Me.TimeServerTextBox, 2)
        Me.TimeServerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "TimeServer", True))
        Me.TimeServerTextBox.Name = "TimeServerTextBox"
        '
        'SettingsBindingSource
        '
        Me.SettingsBindingSource.DataMember = "Settings"
        Me.SettingsBindingSource.DataSource = Me.SettingsDataSet
        '
        'SettingsDataSet
        '
        Me.SettingsDataSet.DataSetName = "SettingsDataSet"
        Me.SettingsDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'LogDaysToKeepLabel
        '
        resources.ApplyResources(Me.LogDaysToKeepLabel, "LogDaysToKeepLabel")
        Me.LogDaysToKeepLabel.Name = "LogDaysToKeepLabel"
        '
        'LogDaysToKeepNumericUpDown
        '
        resources.ApplyResources(Me.LogDaysToKeepNumericUpDown, "LogDaysToKeepNumericUpDown")
        Me.LogDaysToKeepNumericUpDown.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.SettingsBindingSource, "LogDaysToKeep", True))
        Me.LogDaysToKeepNumericUpDown.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.LogDaysToKeepNumericUpDown.Name = "LogDaysToKeepNumericUpDown"
        '
        'LabelCustom8
        '
        resources.ApplyResources(Me.LabelCustom8, "LabelCustom8")
        Me.TableLayoutPanel8.SetColumnSpan(Me.LabelCustom8, 2)
        Me.LabelCustom8.Name = "LabelCustom8"
        '
        'GroupBoxCustom2
        '
        Me.TableLayoutPanel8.SetColumnSpan(Me.GroupBoxCustom2, 4)
        Me.GroupBoxCustom2.Controls.Add(Me.TableLayoutPanelCustom7)
        resources.ApplyResources(Me.GroupBoxCustom2, "GroupBoxCustom2")
        Me.GroupBoxCustom2.Name = "GroupBoxCustom2"
        Me.GroupBoxCustom2.TabStop = False
        '
        'TableLayoutPanelCustom7
        '
        Me.TableLayoutPanelCustom7.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom7, "TableLayoutPanelCustom7")
        Me.TableLayoutPanelCustom7.Controls.Add(Me.BackgroundProcessTypeLabel, 0, 0)
        Me.TableLayoutPanelCustom7.Controls.Add(Me.BackgroundProcessTypeComboBox, 1, 0)
        Me.TableLayoutPanelCustom7.Controls.Add(Me.UIScheduleAccountLabel, 0, 1)
        Me.TableLayoutPanelCustom7.Controls.Add(Me.UIScheduleAccountTextBox, 1, 1)
        Me.TableLayoutPanelCustom7.Controls.Add(Me.UIScheduleAccountButton, 2, 1)
        Me.TableLayoutPanelCustom7.Controls.Add(Me.RunOnStartupCheckBox, 1, 2)
        Me.TableLayoutPanelCustom7.Name = "TableLayoutPanelCustom7"
        '
        'BackgroundProcessTypeLabel
        '
        resources.ApplyResources(Me.BackgroundProcessTypeLabel, "BackgroundProcessTypeLabel")
        Me.BackgroundProcessTypeLabel.Name = "BackgroundProcessTypeLabel"
        '
        'BackgroundProcessTypeComboBox
        '
        resources.ApplyResources(Me.BackgroundProcessTypeComboBox, "BackgroundProcessTypeComboBox")
        Me.BackgroundProcessTypeComboBox.DataSource = Me.BackgroundProcessTypeDataSet.Options
        Me.BackgroundProcessTypeComboBox.DisplayMember = "OptionName"
        Me.BackgroundProcessTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BackgroundProcessTypeComboBox.FormattingEnabled = True
        Me.BackgroundProcessTypeComboBox.Name = "BackgroundProcessTypeComboBox"
        Me.BackgroundProcessTypeComboBox.ValueMember = "OptionID"
        '
        'BackgroundProcessTypeDataSet
        '
        Me.BackgroundProcessTypeDataSet.DataSetName = "OptionsDataSet"
        Me.BackgroundProcessTypeDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'UIScheduleAccountLabel
        '
        resources.ApplyResources(Me.UIScheduleAccountLabel, "UIScheduleAccountLabel")
        Me.UIScheduleAccountLabel.Name = "UIScheduleAccountLabel"
        '
        'UIScheduleAccountTextBox
        '
        resources.ApplyResources(Me.UIScheduleAccountTextBox, "UIScheduleAccountTextBox")
        Me.UIScheduleAccountTextBox.Name = "UIScheduleAccountTextBox"
        Me.ToolTip1.SetToolTip(Me.UIScheduleAccountTextBox, resources.GetString("UIScheduleAccountTextBox.ToolTip"))
        '
        'UIScheduleAccountButton
        '
        resources.ApplyResources(Me.UIScheduleAccountButton, "UIScheduleAccountButton")
        Me.UIScheduleAccountButton.Name = "UIScheduleAccountButton"
        Me.UIScheduleAccountButton.UseVisualStyleBackColor = True
        '
        'RunOnStartupCheckBox
        '
        resources.ApplyResources(Me.RunOnStartupCheckBox, "RunOnStartupCheckBox")
        Me.RunOnStartupCheckBox.Name = "RunOnStartupCheckBox"
        Me.RunOnStartupCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkResetButton
        '
        resources.ApplyResources(Me.NetworkResetButton, "NetworkResetButton")
        Me.NetworkResetButton.Name = "NetworkResetButton"
        Me.NetworkResetButton.UseVisualStyleBackColor = True
        '
        'ProxyTabPage
        '
        Me.ProxyTabPage.BackColor = System.Drawing.Color.White
        Me.ProxyTabPage.Controls.Add(Me.TableLayoutPanel7)
        resources.ApplyResources(Me.ProxyTabPage, "ProxyTabPage")
        Me.ProxyTabPage.Name = "ProxyTabPage"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.Label48, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Label49, 0, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.ProxyAddressTextBox, 1, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.ProxyPortNumericUpDown, 1, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.ProxyExpect100ContinueCheckBox, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label51, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label47, 2, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label50, 3, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.Label52, 0, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.Label53, 0, 8)
        Me.TableLayoutPanel7.Controls.Add(Me.ProxyUserTextBox, 1, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.ProxyPasswordTextBox, 1, 8)
        Me.TableLayoutPanel7.Controls.Add(Me.ProxyShowPasswordCheckBox, 1, 9)
        Me.TableLayoutPanel7.Controls.Add(Me.Label54, 1, 11)
        Me.TableLayoutPanel7.Controls.Add(Me.Label78, 0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'ProxyAddressTextBox
        '
        resources.ApplyResources(Me.ProxyAddressTextBox, "ProxyAddressTextBox")
        Me.TableLayoutPanel7.SetColumnSpan(Me.ProxyAddressTextBox, 3)
        Me.ProxyAddressTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "ProxyAddress", True))
        Me.ProxyAddressTextBox.Name = "ProxyAddressTextBox"
        '
        'ProxyPortNumericUpDown
        '
        Me.TableLayoutPanel7.SetColumnSpan(Me.ProxyPortNumericUpDown, 2)
        Me.ProxyPortNumericUpDown.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.SettingsBindingSource, "ProxyPort", True))
        resources.ApplyResources(Me.ProxyPortNumericUpDown, "ProxyPortNumericUpDown")
        Me.ProxyPortNumericUpDown.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.ProxyPortNumericUpDown.Name = "ProxyPortNumericUpDown"
        Me.ProxyPortNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ProxyExpect100ContinueCheckBox
        '
        resources.ApplyResources(Me.ProxyExpect100ContinueCheckBox, "ProxyExpect100ContinueCheckBox")
        Me.ProxyExpect100ContinueCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SettingsBindingSource, "ProxyExpect100Continue", True))
        Me.ProxyExpect100ContinueCheckBox.Name = "ProxyExpect100ContinueCheckBox"
        Me.ProxyExpect100ContinueCheckBox.UseVisualStyleBackColor = True
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.TableLayoutPanel7.SetColumnSpan(Me.Label47, 3)
        Me.Label47.Name = "Label47"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.TableLayoutPanel7.SetColumnSpan(Me.Label50, 2)
        Me.Label50.Name = "Label50"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'ProxyUserTextBox
        '
        resources.ApplyResources(Me.ProxyUserTextBox, "ProxyUserTextBox")
        Me.TableLayoutPanel7.SetColumnSpan(Me.ProxyUserTextBox, 3)
        Me.ProxyUserTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "ProxyUser", True))
        Me.ProxyUserTextBox.Name = "ProxyUserTextBox"
        '
        'ProxyPasswordTextBox
        '
        resources.ApplyResources(Me.ProxyPasswordTextBox, "ProxyPasswordTextBox")
        Me.TableLayoutPanel7.SetColumnSpan(Me.ProxyPasswordTextBox, 3)
        Me.ProxyPasswordTextBox.Name = "ProxyPasswordTextBox"
        Me.ProxyPasswordTextBox.UseSystemPasswordChar = True
        '
        'ProxyShowPasswordCheckBox
        '
        resources.ApplyResources(Me.ProxyShowPasswordCheckBox, "ProxyShowPasswordCheckBox")
        Me.TableLayoutPanel7.SetColumnSpan(Me.ProxyShowPasswordCheckBox, 3)
        Me.ProxyShowPasswordCheckBox.Name = "ProxyShowPasswordCheckBox"
        Me.ProxyShowPasswordCheckBox.UseVisualStyleBackColor = True
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.TableLayoutPanel7.SetColumnSpan(Me.Label54, 4)
        Me.Label54.Name = "Label54"
        '
        'Label78
        '
        resources.ApplyResources(Me.Label78, "Label78")
        Me.TableLayoutPanel7.SetColumnSpan(Me.Label78, 5)
        Me.Label78.Name = "Label78"
        '
        'WebServiceTabPage
        '
        Me.WebServiceTabPage.BackColor = System.Drawing.Color.White
        Me.WebServiceTabPage.Controls.Add(Me.TableLayoutPanel9)
        resources.ApplyResources(Me.WebServiceTabPage, "WebServiceTabPage")
        Me.WebServiceTabPage.Name = "WebServiceTabPage"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.Label57, 0, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.Label56, 0, 5)
        Me.TableLayoutPanel9.Controls.Add(Me.Label58, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Label59, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.FrontEndUrlTextBox, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.BackEndUrlTextBox, 1, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.Label79, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.FrontEndTimeOutNumericUpDown, 1, 5)
        Me.TableLayoutPanel9.Controls.Add(Me.BackEndTimeOutNumericUpDown, 1, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.WebServiceResetButton, 1, 8)
        Me.TableLayoutPanel9.Controls.Add(Me.LabelCustom10, 2, 5)
        Me.TableLayoutPanel9.Controls.Add(Me.LabelCustom11, 2, 6)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        '
        'FrontEndUrlTextBox
        '
        resources.ApplyResources(Me.FrontEndUrlTextBox, "FrontEndUrlTextBox")
        Me.TableLayoutPanel9.SetColumnSpan(Me.FrontEndUrlTextBox, 2)
        Me.FrontEndUrlTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "FrontEndUrl", True))
        Me.FrontEndUrlTextBox.Name = "FrontEndUrlTextBox"
        '
        'BackEndUrlTextBox
        '
        resources.ApplyResources(Me.BackEndUrlTextBox, "BackEndUrlTextBox")
        Me.TableLayoutPanel9.SetColumnSpan(Me.BackEndUrlTextBox, 2)
        Me.BackEndUrlTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "BackEndUrl", True))
        Me.BackEndUrlTextBox.Name = "BackEndUrlTextBox"
        '
        'Label79
        '
        resources.ApplyResources(Me.Label79, "Label79")
        Me.TableLayoutPanel9.SetColumnSpan(Me.Label79, 3)
        Me.Label79.Name = "Label79"
        '
        'FrontEndTimeOutNumericUpDown
        '
        Me.FrontEndTimeOutNumericUpDown.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.SettingsBindingSource, "FrontEndTimeOutMinutes", True))
        resources.ApplyResources(Me.FrontEndTimeOutNumericUpDown, "FrontEndTimeOutNumericUpDown")
        Me.FrontEndTimeOutNumericUpDown.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.FrontEndTimeOutNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FrontEndTimeOutNumericUpDown.Name = "FrontEndTimeOutNumericUpDown"
        Me.FrontEndTimeOutNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'BackEndTimeOutNumericUpDown
        '
        Me.BackEndTimeOutNumericUpDown.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.SettingsBindingSource, "BackEndTimeOutMinutes", True))
        resources.ApplyResources(Me.BackEndTimeOutNumericUpDown, "BackEndTimeOutNumericUpDown")
        Me.BackEndTimeOutNumericUpDown.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.BackEndTimeOutNumericUpDown.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.BackEndTimeOutNumericUpDown.Name = "BackEndTimeOutNumericUpDown"
        Me.BackEndTimeOutNumericUpDown.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'WebServiceResetButton
        '
        resources.ApplyResources(Me.WebServiceResetButton, "WebServiceResetButton")
        Me.TableLayoutPanel9.SetColumnSpan(Me.WebServiceResetButton, 2)
        Me.WebServiceResetButton.Name = "WebServiceResetButton"
        Me.WebServiceResetButton.UseVisualStyleBackColor = True
        '
        'LabelCustom10
        '
        resources.ApplyResources(Me.LabelCustom10, "LabelCustom10")
        Me.LabelCustom10.Name = "LabelCustom10"
        '
        'LabelCustom11
        '
        resources.ApplyResources(Me.LabelCustom11, "LabelCustom11")
        Me.LabelCustom11.Name = "LabelCustom11"
        '
        'JobsGeneralTabPage
        '
        Me.JobsGeneralTabPage.BackColor = System.Drawing.Color.White
        Me.JobsGeneralTabPage.Controls.Add(Me.TableLayoutPanelCustom2)
        resources.ApplyResources(Me.JobsGeneralTabPage, "JobsGeneralTabPage")
        Me.JobsGeneralTabPage.Name = "JobsGeneralTabPage"
        Me.JobsGeneralTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelCustom2
        '
        Me.TableLayoutPanelCustom2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom2, "TableLayoutPanelCustom2")
        Me.TableLayoutPanelCustom2.Controls.Add(Me.UseExelStyleCalcsCheckBox, 0, 0)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.LabelCustom12, 0, 1)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.UseExcelStyleCalcsLinkLabel, 2, 0)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.OLEDBVersionComboBox, 1, 1)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.OLEDBVersionLinkLabel, 2, 1)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.JobMonitorFolderLabel, 0, 2)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.JobMonitorFolderTextBox, 1, 2)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.JobMonitorFolderLinkLabel, 4, 2)
        Me.TableLayoutPanelCustom2.Controls.Add(Me.JobMonitorFolderButton, 1, 4)
        Me.TableLayoutPanelCustom2.Name = "TableLayoutPanelCustom2"
        '
        'UseExelStyleCalcsCheckBox
        '
        resources.ApplyResources(Me.UseExelStyleCalcsCheckBox, "UseExelStyleCalcsCheckBox")
        Me.TableLayoutPanelCustom2.SetColumnSpan(Me.UseExelStyleCalcsCheckBox, 2)
        Me.UseExelStyleCalcsCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SettingsBindingSource, "UseExcelStyleCalcs", True))
        Me.UseExelStyleCalcsCheckBox.Name = "UseExelStyleCalcsCheckBox"
        Me.UseExelStyleCalcsCheckBox.UseVisualStyleBackColor = True
        '
        'LabelCustom12
        '
        resources.ApplyResources(Me.LabelCustom12, "LabelCustom12")
        Me.LabelCustom12.Name = "LabelCustom12"
        '
        'UseExcelStyleCalcsLinkLabel
        '
        resources.ApplyResources(Me.UseExcelStyleCalcsLinkLabel, "UseExcelStyleCalcsLinkLabel")
        Me.UseExcelStyleCalcsLinkLabel.Name = "UseExcelStyleCalcsLinkLabel"
        Me.UseExcelStyleCalcsLinkLabel.TabStop = True
        '
        'OLEDBVersionComboBox
        '
        Me.OLEDBVersionComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "OLEDBVersion", True))
        Me.OLEDBVersionComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OLEDBVersionComboBox.FormattingEnabled = True
        Me.OLEDBVersionComboBox.Items.AddRange(New Object() {resources.GetString("OLEDBVersionComboBox.Items"), resources.GetString("OLEDBVersionComboBox.Items1"), resources.GetString("OLEDBVersionComboBox.Items2")})
        resources.ApplyResources(Me.OLEDBVersionComboBox, "OLEDBVersionComboBox")
        Me.OLEDBVersionComboBox.Name = "OLEDBVersionComboBox"
        '
        'OLEDBVersionLinkLabel
        '
        resources.ApplyResources(Me.OLEDBVersionLinkLabel, "OLEDBVersionLinkLabel")
        Me.OLEDBVersionLinkLabel.Name = "OLEDBVersionLinkLabel"
        Me.OLEDBVersionLinkLabel.TabStop = True
        '
        'JobMonitorFolderLabel
        '
        resources.ApplyResources(Me.JobMonitorFolderLabel, "JobMonitorFolderLabel")
        Me.JobMonitorFolderLabel.Name = "JobMonitorFolderLabel"
        '
        'JobMonitorFolderTextBox
        '
        resources.ApplyResources(Me.JobMonitorFolderTextBox, "JobMonitorFolderTextBox")
        Me.TableLayoutPanelCustom2.SetColumnSpan(Me.JobMonitorFolderTextBox, 2)
        Me.JobMonitorFolderTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "JobMonitorFolder", True))
        Me.JobMonitorFolderTextBox.Name = "JobMonitorFolderTextBox"
        Me.ToolTip1.SetToolTip(Me.JobMonitorFolderTextBox, resources.GetString("JobMonitorFolderTextBox.ToolTip"))
        '
        'JobMonitorFolderLinkLabel
        '
        resources.ApplyResources(Me.JobMonitorFolderLinkLabel, "JobMonitorFolderLinkLabel")
        Me.JobMonitorFolderLinkLabel.Name = "JobMonitorFolderLinkLabel"
        Me.JobMonitorFolderLinkLabel.TabStop = True
        '
        'JobMonitorFolderButton
        '
        resources.ApplyResources(Me.JobMonitorFolderButton, "JobMonitorFolderButton")
        Me.TableLayoutPanelCustom2.SetColumnSpan(Me.JobMonitorFolderButton, 2)
        Me.JobMonitorFolderButton.Name = "JobMonitorFolderButton"
        Me.JobMonitorFolderButton.UseVisualStyleBackColor = True
        '
        'SubmissionTabPage
        '
        Me.SubmissionTabPage.BackColor = System.Drawing.Color.White
        Me.SubmissionTabPage.Controls.Add(Me.TableLayoutPanel10)
        resources.ApplyResources(Me.SubmissionTabPage, "SubmissionTabPage")
        Me.SubmissionTabPage.Name = "SubmissionTabPage"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.LabelCustom5, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.NumericUpDownCustom1, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.LabelCustom6, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.SubmissionUseLocalCheckBox, 0, 11)
        Me.TableLayoutPanel10.Controls.Add(Me.AttachSingleUniqueCheckBox, 0, 8)
        Me.TableLayoutPanel10.Controls.Add(Me.ArchiveDefaultCheckBox, 0, 7)
        Me.TableLayoutPanel10.Controls.Add(Me.LabelCustom7, 0, 9)
        Me.TableLayoutPanel10.Controls.Add(Me.BackgroundDownloadCheckBox, 0, 12)
        Me.TableLayoutPanel10.Controls.Add(Me.NumericUpDownCustom2, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.UniqueFileNameTriesLabel, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.LabelCustom15, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.DateFormatGroupBox, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.CalculatedDateFormatComboBox, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.CalculatedDateFormatLabel, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.LabelCustom2, 0, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.DateFormatLinkLabel, 0, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.CalculatedDateFormatLabel2, 2, 2)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'LabelCustom5
        '
        resources.ApplyResources(Me.LabelCustom5, "LabelCustom5")
        Me.LabelCustom5.Name = "LabelCustom5"
        '
        'NumericUpDownCustom1
        '
        Me.NumericUpDownCustom1.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.SettingsBindingSource, "ArchiveDaysToKeep", True))
        resources.ApplyResources(Me.NumericUpDownCustom1, "NumericUpDownCustom1")
        Me.NumericUpDownCustom1.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDownCustom1.Name = "NumericUpDownCustom1"
        '
        'LabelCustom6
        '
        resources.ApplyResources(Me.LabelCustom6, "LabelCustom6")
        Me.LabelCustom6.Name = "LabelCustom6"
        '
        'SubmissionUseLocalCheckBox
        '
        resources.ApplyResources(Me.SubmissionUseLocalCheckBox, "SubmissionUseLocalCheckBox")
        Me.TableLayoutPanel10.SetColumnSpan(Me.SubmissionUseLocalCheckBox, 4)
        Me.SubmissionUseLocalCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SettingsBindingSource, "SubmissionUseLocalTime", True))
        Me.SubmissionUseLocalCheckBox.Name = "SubmissionUseLocalCheckBox"
        Me.SubmissionUseLocalCheckBox.UseVisualStyleBackColor = True
        '
        'AttachSingleUniqueCheckBox
        '
        resources.ApplyResources(Me.AttachSingleUniqueCheckBox, "AttachSingleUniqueCheckBox")
        Me.TableLayoutPanel10.SetColumnSpan(Me.AttachSingleUniqueCheckBox, 4)
        Me.AttachSingleUniqueCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SettingsBindingSource, "AttachSingleUnique", True))
        Me.AttachSingleUniqueCheckBox.Name = "AttachSingleUniqueCheckBox"
        Me.AttachSingleUniqueCheckBox.UseVisualStyleBackColor = True
        '
        'ArchiveDefaultCheckBox
        '
        resources.ApplyResources(Me.ArchiveDefaultCheckBox, "ArchiveDefaultCheckBox")
        Me.TableLayoutPanel10.SetColumnSpan(Me.ArchiveDefaultCheckBox, 4)
        Me.ArchiveDefaultCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SettingsBindingSource, "ArchiveDefault", True))
        Me.ArchiveDefaultCheckBox.Name = "ArchiveDefaultCheckBox"
        Me.ArchiveDefaultCheckBox.UseVisualStyleBackColor = True
        '
        'LabelCustom7
        '
        resources.ApplyResources(Me.LabelCustom7, "LabelCustom7")
        Me.TableLayoutPanel10.SetColumnSpan(Me.LabelCustom7, 4)
        Me.LabelCustom7.Name = "LabelCustom7"
        '
        'BackgroundDownloadCheckBox
        '
        resources.ApplyResources(Me.BackgroundDownloadCheckBox, "BackgroundDownloadCheckBox")
        Me.TableLayoutPanel10.SetColumnSpan(Me.BackgroundDownloadCheckBox, 4)
        Me.BackgroundDownloadCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SettingsBindingSource, "BackgroundDownload", True))
        Me.BackgroundDownloadCheckBox.Name = "BackgroundDownloadCheckBox"
        Me.BackgroundDownloadCheckBox.UseVisualStyleBackColor = True
        '
        'NumericUpDownCustom2
        '
        Me.NumericUpDownCustom2.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.SettingsBindingSource, "UniqueFileNameTries", True))
        resources.ApplyResources(Me.NumericUpDownCustom2, "NumericUpDownCustom2")
        Me.NumericUpDownCustom2.Name = "NumericUpDownCustom2"
        '
        'UniqueFileNameTriesLabel
        '
        resources.ApplyResources(Me.UniqueFileNameTriesLabel, "UniqueFileNameTriesLabel")
        Me.UniqueFileNameTriesLabel.Name = "UniqueFileNameTriesLabel"
        '
        'LabelCustom15
        '
        resources.ApplyResources(Me.LabelCustom15, "LabelCustom15")
        Me.TableLayoutPanel10.SetColumnSpan(Me.LabelCustom15, 2)
        Me.LabelCustom15.Name = "LabelCustom15"
        '
        'DateFormatGroupBox
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.DateFormatGroupBox, 4)
        Me.DateFormatGroupBox.Controls.Add(Me.TableLayoutPanelCustom8)
        resources.ApplyResources(Me.DateFormatGroupBox, "DateFormatGroupBox")
        Me.DateFormatGroupBox.Name = "DateFormatGroupBox"
        Me.DateFormatGroupBox.TabStop = False
        '
        'TableLayoutPanelCustom8
        '
        Me.TableLayoutPanelCustom8.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom8, "TableLayoutPanelCustom8")
        Me.TableLayoutPanelCustom8.Controls.Add(Me.LabelCustom1, 0, 0)
        Me.TableLayoutPanelCustom8.Controls.Add(Me.DateFormatTextBox, 1, 0)
        Me.TableLayoutPanelCustom8.Controls.Add(Me.LabelCustom3, 0, 1)
        Me.TableLayoutPanelCustom8.Controls.Add(Me.DateTimeFormatTextBox, 1, 2)
        Me.TableLayoutPanelCustom8.Controls.Add(Me.LabelCustom4, 0, 2)
        Me.TableLayoutPanelCustom8.Controls.Add(Me.TimeFormatTextBox, 1, 1)
        Me.TableLayoutPanelCustom8.Controls.Add(Me.LabelCustom17, 2, 0)
        Me.TableLayoutPanelCustom8.Name = "TableLayoutPanelCustom8"
        '
        'LabelCustom1
        '
        resources.ApplyResources(Me.LabelCustom1, "LabelCustom1")
        Me.LabelCustom1.Name = "LabelCustom1"
        '
        'DateFormatTextBox
        '
        resources.ApplyResources(Me.DateFormatTextBox, "DateFormatTextBox")
        Me.DateFormatTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "DateFormat", True))
        Me.DateFormatTextBox.Name = "DateFormatTextBox"
        '
        'LabelCustom3
        '
        resources.ApplyResources(Me.LabelCustom3, "LabelCustom3")
        Me.LabelCustom3.Name = "LabelCustom3"
        '
        'DateTimeFormatTextBox
        '
        resources.ApplyResources(Me.DateTimeFormatTextBox, "DateTimeFormatTextBox")
        Me.DateTimeFormatTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "DateTimeFormat", True))
        Me.DateTimeFormatTextBox.Name = "DateTimeFormatTextBox"
        '
        'LabelCustom4
        '
        resources.ApplyResources(Me.LabelCustom4, "LabelCustom4")
        Me.LabelCustom4.Name = "LabelCustom4"
        '
        'TimeFormatTextBox
        '
        resources.ApplyResources(Me.TimeFormatTextBox, "TimeFormatTextBox")
        Me.TimeFormatTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "TimeFormat", True))
        Me.TimeFormatTextBox.Name = "TimeFormatTextBox"
        '
        'LabelCustom17
        '
        resources.ApplyResources(Me.LabelCustom17, "LabelCustom17")
        Me.LabelCustom17.Name = "LabelCustom17"
        Me.TableLayoutPanelCustom8.SetRowSpan(Me.LabelCustom17, 3)
        '
        'CalculatedDateFormatComboBox
        '
        Me.CalculatedDateFormatComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "CalculatedDateFormat", True))
        Me.CalculatedDateFormatComboBox.FormattingEnabled = True
        Me.CalculatedDateFormatComboBox.Items.AddRange(New Object() {resources.GetString("CalculatedDateFormatComboBox.Items"), resources.GetString("CalculatedDateFormatComboBox.Items1")})
        resources.ApplyResources(Me.CalculatedDateFormatComboBox, "CalculatedDateFormatComboBox")
        Me.CalculatedDateFormatComboBox.Name = "CalculatedDateFormatComboBox"
        '
        'CalculatedDateFormatLabel
        '
        resources.ApplyResources(Me.CalculatedDateFormatLabel, "CalculatedDateFormatLabel")
        Me.CalculatedDateFormatLabel.Name = "CalculatedDateFormatLabel"
        '
        'LabelCustom2
        '
        resources.ApplyResources(Me.LabelCustom2, "LabelCustom2")
        Me.TableLayoutPanel10.SetColumnSpan(Me.LabelCustom2, 3)
        Me.LabelCustom2.Name = "LabelCustom2"
        '
        'DateFormatLinkLabel
        '
        resources.ApplyResources(Me.DateFormatLinkLabel, "DateFormatLinkLabel")
        Me.TableLayoutPanel10.SetColumnSpan(Me.DateFormatLinkLabel, 3)
        Me.DateFormatLinkLabel.Name = "DateFormatLinkLabel"
        Me.DateFormatLinkLabel.TabStop = True
        '
        'CalculatedDateFormatLabel2
        '
        resources.ApplyResources(Me.CalculatedDateFormatLabel2, "CalculatedDateFormatLabel2")
        Me.TableLayoutPanel10.SetColumnSpan(Me.CalculatedDateFormatLabel2, 2)
        Me.CalculatedDateFormatLabel2.Name = "CalculatedDateFormatLabel2"
        '
        'DispatchTabPage
        '
        Me.DispatchTabPage.BackColor = System.Drawing.Color.White
        Me.DispatchTabPage.Controls.Add(Me.TableLayoutPanel11)
        resources.ApplyResources(Me.DispatchTabPage, "DispatchTabPage")
        Me.DispatchTabPage.Name = "DispatchTabPage"
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.DispatchUseLocalCheckBox, 1, 1)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'DispatchUseLocalCheckBox
        '
        resources.ApplyResources(Me.DispatchUseLocalCheckBox, "DispatchUseLocalCheckBox")
        Me.DispatchUseLocalCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SettingsBindingSource, "DispatchUseLocalTime", True))
        Me.DispatchUseLocalCheckBox.Name = "DispatchUseLocalCheckBox"
        Me.DispatchUseLocalCheckBox.UseVisualStyleBackColor = True
        '
        'EncryptionTabPage
        '
        Me.EncryptionTabPage.BackColor = System.Drawing.Color.White
        Me.EncryptionTabPage.Controls.Add(Me.TableLayoutPanel15)
        resources.ApplyResources(Me.EncryptionTabPage, "EncryptionTabPage")
        Me.EncryptionTabPage.Name = "EncryptionTabPage"
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel15, "TableLayoutPanel15")
        Me.TableLayoutPanel15.Controls.Add(Me.Label80, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.EncryptionKeyButton, 0, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.EncryptionKeyLabel, 1, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.EncryptionKeyClearButton, 0, 3)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        '
        'Label80
        '
        resources.ApplyResources(Me.Label80, "Label80")
        Me.TableLayoutPanel15.SetColumnSpan(Me.Label80, 2)
        Me.Label80.Name = "Label80"
        '
        'EncryptionKeyButton
        '
        resources.ApplyResources(Me.EncryptionKeyButton, "EncryptionKeyButton")
        Me.EncryptionKeyButton.Name = "EncryptionKeyButton"
        Me.EncryptionKeyButton.UseVisualStyleBackColor = True
        '
        'EncryptionKeyLabel
        '
        resources.ApplyResources(Me.EncryptionKeyLabel, "EncryptionKeyLabel")
        Me.EncryptionKeyLabel.Name = "EncryptionKeyLabel"
        '
        'EncryptionKeyClearButton
        '
        resources.ApplyResources(Me.EncryptionKeyClearButton, "EncryptionKeyClearButton")
        Me.EncryptionKeyClearButton.Name = "EncryptionKeyClearButton"
        Me.EncryptionKeyClearButton.UseVisualStyleBackColor = True
        '
        'NotificationTabPage
        '
        Me.NotificationTabPage.BackColor = System.Drawing.Color.White
        Me.NotificationTabPage.Controls.Add(Me.TableLayoutPanelCustom1)
        resources.ApplyResources(Me.NotificationTabPage, "NotificationTabPage")
        Me.NotificationTabPage.Name = "NotificationTabPage"
        '
        'TableLayoutPanelCustom1
        '
        Me.TableLayoutPanelCustom1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom1, "TableLayoutPanelCustom1")
        Me.TableLayoutPanelCustom1.Controls.Add(Me.EmailNotificationCheckBox, 0, 0)
        Me.TableLayoutPanelCustom1.Controls.Add(Me.EmailOnlyOnFailureCheckBox, 0, 1)
        Me.TableLayoutPanelCustom1.Controls.Add(Me.EmailAttachFileCheckBox, 0, 2)
        Me.TableLayoutPanelCustom1.Controls.Add(Me.EmailToLabel, 0, 3)
        Me.TableLayoutPanelCustom1.Controls.Add(Me.EmailToTextBox, 1, 3)
        Me.TableLayoutPanelCustom1.Name = "TableLayoutPanelCustom1"
        '
        'EmailNotificationCheckBox
        '
        resources.ApplyResources(Me.EmailNotificationCheckBox, "EmailNotificationCheckBox")
        Me.TableLayoutPanelCustom1.SetColumnSpan(Me.EmailNotificationCheckBox, 2)
        Me.EmailNotificationCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SettingsBindingSource, "EmailNotification", True))
        Me.EmailNotificationCheckBox.Name = "EmailNotificationCheckBox"
        Me.EmailNotificationCheckBox.UseVisualStyleBackColor = True
        '
        'EmailOnlyOnFailureCheckBox
        '
        resources.ApplyResources(Me.EmailOnlyOnFailureCheckBox, "EmailOnlyOnFailureCheckBox")
        Me.TableLayoutPanelCustom1.SetColumnSpan(Me.EmailOnlyOnFailureCheckBox, 2)
        Me.EmailOnlyOnFailureCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SettingsBindingSource, "EmailOnlyOnFailure", True))
        Me.EmailOnlyOnFailureCheckBox.Name = "EmailOnlyOnFailureCheckBox"
        Me.EmailOnlyOnFailureCheckBox.UseVisualStyleBackColor = True
        '
        'EmailAttachFileCheckBox
        '
        resources.ApplyResources(Me.EmailAttachFileCheckBox, "EmailAttachFileCheckBox")
        Me.TableLayoutPanelCustom1.SetColumnSpan(Me.EmailAttachFileCheckBox, 2)
        Me.EmailAttachFileCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SettingsBindingSource, "EmailAttachFile", True))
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
        Me.EmailToTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "EmailTo", True))
        Me.EmailToTextBox.Name = "EmailToTextBox"
        '
        'SqlGeneralTabPage
        '
        Me.SqlGeneralTabPage.BackColor = System.Drawing.Color.White
        Me.SqlGeneralTabPage.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.SqlGeneralTabPage, "SqlGeneralTabPage")
        Me.SqlGeneralTabPage.Name = "SqlGeneralTabPage"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.UnicodeModeCheckBox, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'UnicodeModeCheckBox
        '
        resources.ApplyResources(Me.UnicodeModeCheckBox, "UnicodeModeCheckBox")
        Me.UnicodeModeCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SettingsBindingSource, "UnicodeMode", True))
        Me.UnicodeModeCheckBox.Name = "UnicodeModeCheckBox"
        Me.UnicodeModeCheckBox.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'AccessTabPage
        '
        Me.AccessTabPage.BackColor = System.Drawing.Color.White
        Me.AccessTabPage.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.AccessTabPage, "AccessTabPage")
        Me.AccessTabPage.Name = "AccessTabPage"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.Label16, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label17, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.AccessBitTextBox, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label18, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.AccessIntTextBox, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label19, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.AccessFloatTextBox, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label20, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.AccessDateTextBox, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label21, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.AccessTextTextBox, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label22, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.AccessLongTextTextBox, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.AccessBinTextBox, 1, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.Label24, 0, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.AccessResetButton, 1, 11)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label16, 3)
        Me.Label16.Name = "Label16"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'AccessBitTextBox
        '
        resources.ApplyResources(Me.AccessBitTextBox, "AccessBitTextBox")
        Me.AccessBitTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "AccessBit", True))
        Me.AccessBitTextBox.Name = "AccessBitTextBox"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'AccessIntTextBox
        '
        resources.ApplyResources(Me.AccessIntTextBox, "AccessIntTextBox")
        Me.AccessIntTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "AccessInt", True))
        Me.AccessIntTextBox.Name = "AccessIntTextBox"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'AccessFloatTextBox
        '
        resources.ApplyResources(Me.AccessFloatTextBox, "AccessFloatTextBox")
        Me.AccessFloatTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "AccessFloat", True))
        Me.AccessFloatTextBox.Name = "AccessFloatTextBox"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'AccessDateTextBox
        '
        resources.ApplyResources(Me.AccessDateTextBox, "AccessDateTextBox")
        Me.AccessDateTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "AccessDate", True))
        Me.AccessDateTextBox.Name = "AccessDateTextBox"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'AccessTextTextBox
        '
        resources.ApplyResources(Me.AccessTextTextBox, "AccessTextTextBox")
        Me.AccessTextTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "AccessText", True))
        Me.AccessTextTextBox.Name = "AccessTextTextBox"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'AccessLongTextTextBox
        '
        resources.ApplyResources(Me.AccessLongTextTextBox, "AccessLongTextTextBox")
        Me.AccessLongTextTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "AccessLongText", True))
        Me.AccessLongTextTextBox.Name = "AccessLongTextTextBox"
        '
        'AccessBinTextBox
        '
        resources.ApplyResources(Me.AccessBinTextBox, "AccessBinTextBox")
        Me.AccessBinTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "AccessBin", True))
        Me.AccessBinTextBox.Name = "AccessBinTextBox"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'AccessResetButton
        '
        resources.ApplyResources(Me.AccessResetButton, "AccessResetButton")
        Me.AccessResetButton.Name = "AccessResetButton"
        Me.AccessResetButton.UseVisualStyleBackColor = True
        '
        'MySqlTabPage
        '
        Me.MySqlTabPage.BackColor = System.Drawing.Color.White
        Me.MySqlTabPage.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.MySqlTabPage, "MySqlTabPage")
        Me.MySqlTabPage.Name = "MySqlTabPage"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Label32, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label33, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.MySqlBitTextBox, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label34, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.MySqlIntTextBox, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label35, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.MySqlFloatTextBox, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.Label36, 0, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.MySqlDateTextBox, 1, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.Label37, 0, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.MySqlTextTextBox, 1, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.Label38, 0, 7)
        Me.TableLayoutPanel5.Controls.Add(Me.MySqlLongTextTextBox, 1, 7)
        Me.TableLayoutPanel5.Controls.Add(Me.MySqlBinTextBox, 1, 8)
        Me.TableLayoutPanel5.Controls.Add(Me.Label39, 0, 8)
        Me.TableLayoutPanel5.Controls.Add(Me.MySqlResetButton, 1, 11)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.TableLayoutPanel5.SetColumnSpan(Me.Label32, 3)
        Me.Label32.Name = "Label32"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'MySqlBitTextBox
        '
        resources.ApplyResources(Me.MySqlBitTextBox, "MySqlBitTextBox")
        Me.MySqlBitTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "MySqlBit", True))
        Me.MySqlBitTextBox.Name = "MySqlBitTextBox"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'MySqlIntTextBox
        '
        resources.ApplyResources(Me.MySqlIntTextBox, "MySqlIntTextBox")
        Me.MySqlIntTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "MySqlInt", True))
        Me.MySqlIntTextBox.Name = "MySqlIntTextBox"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'MySqlFloatTextBox
        '
        resources.ApplyResources(Me.MySqlFloatTextBox, "MySqlFloatTextBox")
        Me.MySqlFloatTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "MySqlFloat", True))
        Me.MySqlFloatTextBox.Name = "MySqlFloatTextBox"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'MySqlDateTextBox
        '
        resources.ApplyResources(Me.MySqlDateTextBox, "MySqlDateTextBox")
        Me.MySqlDateTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "MySqlDate", True))
        Me.MySqlDateTextBox.Name = "MySqlDateTextBox"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'MySqlTextTextBox
        '
        resources.ApplyResources(Me.MySqlTextTextBox, "MySqlTextTextBox")
        Me.MySqlTextTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "MySqlText", True))
        Me.MySqlTextTextBox.Name = "MySqlTextTextBox"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'MySqlLongTextTextBox
        '
        resources.ApplyResources(Me.MySqlLongTextTextBox, "MySqlLongTextTextBox")
        Me.MySqlLongTextTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "MySqlLongText", True))
        Me.MySqlLongTextTextBox.Name = "MySqlLongTextTextBox"
        '
        'MySqlBinTextBox
        '
        resources.ApplyResources(Me.MySqlBinTextBox, "MySqlBinTextBox")
        Me.MySqlBinTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "MySqlBin", True))
        Me.MySqlBinTextBox.Name = "MySqlBinTextBox"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'MySqlResetButton
        '
        resources.ApplyResources(Me.MySqlResetButton, "MySqlResetButton")
        Me.MySqlResetButton.Name = "MySqlResetButton"
        Me.MySqlResetButton.UseVisualStyleBackColor = True
        '
        'OracleTabPage
        '
        Me.OracleTabPage.BackColor = System.Drawing.Color.White
        Me.OracleTabPage.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.OracleTabPage, "OracleTabPage")
        Me.OracleTabPage.Name = "OracleTabPage"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Label23, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label25, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.OracleBitTextBox, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label26, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.OracleIntTextBox, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label27, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.OracleFloatTextBox, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label28, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.OracleDateTextBox, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label29, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.OracleTextTextBox, 1, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.Label30, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.OracleLongTextTextBox, 1, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.OracleBinTextBox, 1, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.Label31, 0, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.OracleResetButton, 1, 11)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label23, 3)
        Me.Label23.Name = "Label23"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'OracleBitTextBox
        '
        resources.ApplyResources(Me.OracleBitTextBox, "OracleBitTextBox")
        Me.OracleBitTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "OracleBit", True))
        Me.OracleBitTextBox.Name = "OracleBitTextBox"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'OracleIntTextBox
        '
        resources.ApplyResources(Me.OracleIntTextBox, "OracleIntTextBox")
        Me.OracleIntTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "OracleInt", True))
        Me.OracleIntTextBox.Name = "OracleIntTextBox"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'OracleFloatTextBox
        '
        resources.ApplyResources(Me.OracleFloatTextBox, "OracleFloatTextBox")
        Me.OracleFloatTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "OracleFloat", True))
        Me.OracleFloatTextBox.Name = "OracleFloatTextBox"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'OracleDateTextBox
        '
        resources.ApplyResources(Me.OracleDateTextBox, "OracleDateTextBox")
        Me.OracleDateTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "OracleDate", True))
        Me.OracleDateTextBox.Name = "OracleDateTextBox"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'OracleTextTextBox
        '
        resources.ApplyResources(Me.OracleTextTextBox, "OracleTextTextBox")
        Me.OracleTextTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "OracleText", True))
        Me.OracleTextTextBox.Name = "OracleTextTextBox"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'OracleLongTextTextBox
        '
        resources.ApplyResources(Me.OracleLongTextTextBox, "OracleLongTextTextBox")
        Me.OracleLongTextTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "OracleLongText", True))
        Me.OracleLongTextTextBox.Name = "OracleLongTextTextBox"
        '
        'OracleBinTextBox
        '
        resources.ApplyResources(Me.OracleBinTextBox, "OracleBinTextBox")
        Me.OracleBinTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "OracleBin", True))
        Me.OracleBinTextBox.Name = "OracleBinTextBox"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'OracleResetButton
        '
        resources.ApplyResources(Me.OracleResetButton, "OracleResetButton")
        Me.OracleResetButton.Name = "OracleResetButton"
        Me.OracleResetButton.UseVisualStyleBackColor = True
        '
        'SqlServerTabPage
        '
        Me.SqlServerTabPage.BackColor = System.Drawing.Color.White
        Me.SqlServerTabPage.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.SqlServerTabPage, "SqlServerTabPage")
        Me.SqlServerTabPage.Name = "SqlServerTabPage"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.SqlBitTextBox, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.SqlIntTextBox, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.SqlFloatTextBox, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.SqlDateTextBox, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.SqlTextTextBox, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 0, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 0, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.SqlLongTextTextBox, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Sql2000LongTextTextBox, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.SqlBinTextBox, 1, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.Sql2000BinTextBox, 1, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.SqlResetButton, 1, 12)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label6, 3)
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'SqlBitTextBox
        '
        resources.ApplyResources(Me.SqlBitTextBox, "SqlBitTextBox")
        Me.SqlBitTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "SqlBit", True))
        Me.SqlBitTextBox.Name = "SqlBitTextBox"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'SqlIntTextBox
        '
        resources.ApplyResources(Me.SqlIntTextBox, "SqlIntTextBox")
        Me.SqlIntTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "SqlInt", True))
        Me.SqlIntTextBox.Name = "SqlIntTextBox"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'SqlFloatTextBox
        '
        resources.ApplyResources(Me.SqlFloatTextBox, "SqlFloatTextBox")
        Me.SqlFloatTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "SqlFloat", True))
        Me.SqlFloatTextBox.Name = "SqlFloatTextBox"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'SqlDateTextBox
        '
        resources.ApplyResources(Me.SqlDateTextBox, "SqlDateTextBox")
        Me.SqlDateTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "SqlDate", True))
        Me.SqlDateTextBox.Name = "SqlDateTextBox"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'SqlTextTextBox
        '
        resources.ApplyResources(Me.SqlTextTextBox, "SqlTextTextBox")
        Me.SqlTextTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "SqlText", True))
        Me.SqlTextTextBox.Name = "SqlTextTextBox"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'SqlLongTextTextBox
        '
        resources.ApplyResources(Me.SqlLongTextTextBox, "SqlLongTextTextBox")
        Me.SqlLongTextTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "SqlLongText", True))
        Me.SqlLongTextTextBox.Name = "SqlLongTextTextBox"
        '
        'Sql2000LongTextTextBox
        '
        resources.ApplyResources(Me.Sql2000LongTextTextBox, "Sql2000LongTextTextBox")
        Me.Sql2000LongTextTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "Sql2000LongText", True))
        Me.Sql2000LongTextTextBox.Name = "Sql2000LongTextTextBox"
        '
        'SqlBinTextBox
        '
        resources.ApplyResources(Me.SqlBinTextBox, "SqlBinTextBox")
        Me.SqlBinTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "SqlBin", True))
        Me.SqlBinTextBox.Name = "SqlBinTextBox"
        '
        'Sql2000BinTextBox
        '
        resources.ApplyResources(Me.Sql2000BinTextBox, "Sql2000BinTextBox")
        Me.Sql2000BinTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "Sql2000Bin", True))
        Me.Sql2000BinTextBox.Name = "Sql2000BinTextBox"
        '
        'SqlResetButton
        '
        resources.ApplyResources(Me.SqlResetButton, "SqlResetButton")
        Me.SqlResetButton.Name = "SqlResetButton"
        Me.SqlResetButton.UseVisualStyleBackColor = True
        '
        'ASETabPage
        '
        Me.ASETabPage.BackColor = System.Drawing.Color.White
        Me.ASETabPage.Controls.Add(Me.TableLayoutPanel6)
        resources.ApplyResources(Me.ASETabPage, "ASETabPage")
        Me.ASETabPage.Name = "ASETabPage"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.Label40, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label41, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.AseBitTextBox, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label42, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.AseIntTextBox, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Label43, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.AseFloatTextBox, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Label44, 0, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.AseDateTextBox, 1, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.Label45, 0, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.AseTextTextBox, 1, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Label46, 0, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.AseLongTextTextBox, 1, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.AseResetButton, 1, 10)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.TableLayoutPanel6.SetColumnSpan(Me.Label40, 3)
        Me.Label40.Name = "Label40"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'AseBitTextBox
        '
        resources.ApplyResources(Me.AseBitTextBox, "AseBitTextBox")
        Me.AseBitTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "AseBit", True))
        Me.AseBitTextBox.Name = "AseBitTextBox"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'AseIntTextBox
        '
        resources.ApplyResources(Me.AseIntTextBox, "AseIntTextBox")
        Me.AseIntTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "AseInt", True))
        Me.AseIntTextBox.Name = "AseIntTextBox"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'AseFloatTextBox
        '
        resources.ApplyResources(Me.AseFloatTextBox, "AseFloatTextBox")
        Me.AseFloatTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "AseFloat", True))
        Me.AseFloatTextBox.Name = "AseFloatTextBox"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'AseDateTextBox
        '
        resources.ApplyResources(Me.AseDateTextBox, "AseDateTextBox")
        Me.AseDateTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "AseDate", True))
        Me.AseDateTextBox.Name = "AseDateTextBox"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'AseTextTextBox
        '
        resources.ApplyResources(Me.AseTextTextBox, "AseTextTextBox")
        Me.AseTextTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "AseText", True))
        Me.AseTextTextBox.Name = "AseTextTextBox"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'AseLongTextTextBox
        '
        resources.ApplyResources(Me.AseLongTextTextBox, "AseLongTextTextBox")
        Me.AseLongTextTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "AseLongText", True))
        Me.AseLongTextTextBox.Name = "AseLongTextTextBox"
        '
        'AseResetButton
        '
        resources.ApplyResources(Me.AseResetButton, "AseResetButton")
        Me.AseResetButton.Name = "AseResetButton"
        Me.AseResetButton.UseVisualStyleBackColor = True
        '
        'EmailTabPage
        '
        Me.EmailTabPage.BackColor = System.Drawing.Color.White
        Me.EmailTabPage.Controls.Add(Me.TableLayoutPanel13)
        resources.ApplyResources(Me.EmailTabPage, "EmailTabPage")
        Me.EmailTabPage.Name = "EmailTabPage"
        Me.EmailTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
        Me.TableLayoutPanel13.Controls.Add(Me.Label67, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.Label69, 0, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.Label70, 0, 4)
        Me.TableLayoutPanel13.Controls.Add(Me.Label71, 0, 5)
        Me.TableLayoutPanel13.Controls.Add(Me.Label72, 0, 6)
        Me.TableLayoutPanel13.Controls.Add(Me.EmailFromTextBox, 1, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.EmailServerTextBox, 1, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.EmailUsernameTextBox, 1, 5)
        Me.TableLayoutPanel13.Controls.Add(Me.EmailPasswordTextBox, 1, 6)
        Me.TableLayoutPanel13.Controls.Add(Me.EmailPortTextBox, 1, 4)
        Me.TableLayoutPanel13.Controls.Add(Me.Label73, 0, 8)
        Me.TableLayoutPanel13.Controls.Add(Me.EmailSSLCheckBox, 1, 8)
        Me.TableLayoutPanel13.Controls.Add(Me.EmailShowPasswordCheckBox, 1, 7)
        Me.TableLayoutPanel13.Controls.Add(Me.Label77, 1, 12)
        Me.TableLayoutPanel13.Controls.Add(Me.EmailTestButton, 2, 7)
        Me.TableLayoutPanel13.Controls.Add(Me.LabelCustom14, 0, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'Label67
        '
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.Name = "Label67"
        '
        'Label69
        '
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
        '
        'Label70
        '
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.Name = "Label70"
        '
        'Label71
        '
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.Name = "Label71"
        '
        'Label72
        '
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.Name = "Label72"
        '
        'EmailFromTextBox
        '
        resources.ApplyResources(Me.EmailFromTextBox, "EmailFromTextBox")
        Me.EmailFromTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "EmailFrom", True))
        Me.EmailFromTextBox.Name = "EmailFromTextBox"
        '
        'EmailServerTextBox
        '
        resources.ApplyResources(Me.EmailServerTextBox, "EmailServerTextBox")
        Me.EmailServerTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "EmailServer", True))
        Me.EmailServerTextBox.Name = "EmailServerTextBox"
        '
        'EmailUsernameTextBox
        '
        resources.ApplyResources(Me.EmailUsernameTextBox, "EmailUsernameTextBox")
        Me.EmailUsernameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "EmailUsername", True))
        Me.EmailUsernameTextBox.Name = "EmailUsernameTextBox"
        '
        'EmailPasswordTextBox
        '
        resources.ApplyResources(Me.EmailPasswordTextBox, "EmailPasswordTextBox")
        Me.EmailPasswordTextBox.Name = "EmailPasswordTextBox"
        Me.EmailPasswordTextBox.UseSystemPasswordChar = True
        '
        'EmailPortTextBox
        '
        resources.ApplyResources(Me.EmailPortTextBox, "EmailPortTextBox")
        Me.EmailPortTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "EmailPort", True))
        Me.EmailPortTextBox.Name = "EmailPortTextBox"
        '
        'Label73
        '
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.Name = "Label73"
        '
        'EmailSSLCheckBox
        '
        resources.ApplyResources(Me.EmailSSLCheckBox, "EmailSSLCheckBox")
        Me.EmailSSLCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SettingsBindingSource, "EmailSSL", True))
        Me.EmailSSLCheckBox.Name = "EmailSSLCheckBox"
        Me.EmailSSLCheckBox.UseVisualStyleBackColor = True
        '
        'EmailShowPasswordCheckBox
        '
        resources.ApplyResources(Me.EmailShowPasswordCheckBox, "EmailShowPasswordCheckBox")
        Me.EmailShowPasswordCheckBox.Name = "EmailShowPasswordCheckBox"
        Me.EmailShowPasswordCheckBox.UseVisualStyleBackColor = True
        '
        'Label77
        '
        resources.ApplyResources(Me.Label77, "Label77")
        Me.TableLayoutPanel13.SetColumnSpan(Me.Label77, 2)
        Me.Label77.Name = "Label77"
        '
        'EmailTestButton
        '
        resources.ApplyResources(Me.EmailTestButton, "EmailTestButton")
        Me.EmailTestButton.Name = "EmailTestButton"
        Me.TableLayoutPanel13.SetRowSpan(Me.EmailTestButton, 2)
        Me.EmailTestButton.UseVisualStyleBackColor = True
        '
        'LabelCustom14
        '
        resources.ApplyResources(Me.LabelCustom14, "LabelCustom14")
        Me.TableLayoutPanel13.SetColumnSpan(Me.LabelCustom14, 3)
        Me.LabelCustom14.Name = "LabelCustom14"
        '
        'ClickatellTabPage
        '
        Me.ClickatellTabPage.BackColor = System.Drawing.Color.White
        Me.ClickatellTabPage.Controls.Add(Me.TableLayoutPanel12)
        resources.ApplyResources(Me.ClickatellTabPage, "ClickatellTabPage")
        Me.ClickatellTabPage.Name = "ClickatellTabPage"
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.Label62, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.ClickatellAppIdLabel, 0, 6)
        Me.TableLayoutPanel12.Controls.Add(Me.ClickatellApiIdTextBox, 1, 6)
        Me.TableLayoutPanel12.Controls.Add(Me.ClickatellButton, 2, 7)
        Me.TableLayoutPanel12.Controls.Add(Me.Label64, 0, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.ClickatellFromTextBox, 1, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.Label65, 2, 3)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.TableLayoutPanel12.SetColumnSpan(Me.Label62, 3)
        Me.Label62.Name = "Label62"
        '
        'ClickatellAppIdLabel
        '
        resources.ApplyResources(Me.ClickatellAppIdLabel, "ClickatellAppIdLabel")
        Me.ClickatellAppIdLabel.Name = "ClickatellAppIdLabel"
        '
        'ClickatellApiIdTextBox
        '
        resources.ApplyResources(Me.ClickatellApiIdTextBox, "ClickatellApiIdTextBox")
        Me.ClickatellApiIdTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "ClickatellApiId", True))
        Me.ClickatellApiIdTextBox.Name = "ClickatellApiIdTextBox"
        '
        'ClickatellButton
        '
        resources.ApplyResources(Me.ClickatellButton, "ClickatellButton")
        Me.ClickatellButton.Name = "ClickatellButton"
        Me.ClickatellButton.UseVisualStyleBackColor = True
        '
        'Label64
        '
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.Name = "Label64"
        '
        'ClickatellFromTextBox
        '
        resources.ApplyResources(Me.ClickatellFromTextBox, "ClickatellFromTextBox")
        Me.ClickatellFromTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "ClickatellFrom", True))
        Me.ClickatellFromTextBox.Name = "ClickatellFromTextBox"
        '
        'Label65
        '
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        '
        'FleetmaticsTabPage
        '
        Me.FleetmaticsTabPage.BackColor = System.Drawing.Color.White
        Me.FleetmaticsTabPage.Controls.Add(Me.TableLayoutPanelCustom5)
        resources.ApplyResources(Me.FleetmaticsTabPage, "FleetmaticsTabPage")
        Me.FleetmaticsTabPage.Name = "FleetmaticsTabPage"
        Me.FleetmaticsTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelCustom5
        '
        Me.TableLayoutPanelCustom5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom5, "TableLayoutPanelCustom5")
        Me.TableLayoutPanelCustom5.Controls.Add(Me.FleetmaticsLabel, 0, 0)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.FleetmaticsPasswordCheckBox, 1, 4)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.FleetmaticsPasswordTextBox, 1, 3)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.FleetmaticsPasswordLabel, 0, 3)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.FleetmaticsUsernameLabel, 0, 2)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.FleetmaticsUsernameTextBox, 1, 2)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.FleetmaticsLabel2, 1, 6)
        Me.TableLayoutPanelCustom5.Controls.Add(Me.FleetmaticsTestButton, 2, 2)
        Me.TableLayoutPanelCustom5.Name = "TableLayoutPanelCustom5"
        '
        'FleetmaticsLabel
        '
        resources.ApplyResources(Me.FleetmaticsLabel, "FleetmaticsLabel")
        Me.TableLayoutPanelCustom5.SetColumnSpan(Me.FleetmaticsLabel, 3)
        Me.FleetmaticsLabel.Name = "FleetmaticsLabel"
        '
        'FleetmaticsPasswordCheckBox
        '
        resources.ApplyResources(Me.FleetmaticsPasswordCheckBox, "FleetmaticsPasswordCheckBox")
        Me.FleetmaticsPasswordCheckBox.Name = "FleetmaticsPasswordCheckBox"
        Me.FleetmaticsPasswordCheckBox.UseVisualStyleBackColor = True
        '
        'FleetmaticsPasswordTextBox
        '
        resources.ApplyResources(Me.FleetmaticsPasswordTextBox, "FleetmaticsPasswordTextBox")
        Me.FleetmaticsPasswordTextBox.Name = "FleetmaticsPasswordTextBox"
        Me.FleetmaticsPasswordTextBox.UseSystemPasswordChar = True
        '
        'FleetmaticsPasswordLabel
        '
        resources.ApplyResources(Me.FleetmaticsPasswordLabel, "FleetmaticsPasswordLabel")
        Me.FleetmaticsPasswordLabel.Name = "FleetmaticsPasswordLabel"
        '
        'FleetmaticsUsernameLabel
        '
        resources.ApplyResources(Me.FleetmaticsUsernameLabel, "FleetmaticsUsernameLabel")
        Me.FleetmaticsUsernameLabel.Name = "FleetmaticsUsernameLabel"
        '
        'FleetmaticsUsernameTextBox
        '
        resources.ApplyResources(Me.FleetmaticsUsernameTextBox, "FleetmaticsUsernameTextBox")
        Me.FleetmaticsUsernameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "FleetmaticsUsername", True))
        Me.FleetmaticsUsernameTextBox.Name = "FleetmaticsUsernameTextBox"
        '
        'FleetmaticsLabel2
        '
        resources.ApplyResources(Me.FleetmaticsLabel2, "FleetmaticsLabel2")
        Me.TableLayoutPanelCustom5.SetColumnSpan(Me.FleetmaticsLabel2, 2)
        Me.FleetmaticsLabel2.Name = "FleetmaticsLabel2"
        '
        'FleetmaticsTestButton
        '
        resources.ApplyResources(Me.FleetmaticsTestButton, "FleetmaticsTestButton")
        Me.FleetmaticsTestButton.Name = "FleetmaticsTestButton"
        Me.TableLayoutPanelCustom5.SetRowSpan(Me.FleetmaticsTestButton, 2)
        Me.FleetmaticsTestButton.UseVisualStyleBackColor = True
        '
        'NetworkfleetTabPage
        '
        Me.NetworkfleetTabPage.BackColor = System.Drawing.Color.White
        Me.NetworkfleetTabPage.Controls.Add(Me.TableLayoutPanelCustom3)
        resources.ApplyResources(Me.NetworkfleetTabPage, "NetworkfleetTabPage")
        Me.NetworkfleetTabPage.Name = "NetworkfleetTabPage"
        Me.NetworkfleetTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelCustom3
        '
        Me.TableLayoutPanelCustom3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom3, "TableLayoutPanelCustom3")
        Me.TableLayoutPanelCustom3.Controls.Add(Me.NetworkfleetLabel, 0, 0)
        Me.TableLayoutPanelCustom3.Controls.Add(Me.NetworkfleetPasswordCheckBox, 1, 4)
        Me.TableLayoutPanelCustom3.Controls.Add(Me.NetworkfleetPasswordTextBox, 1, 3)
        Me.TableLayoutPanelCustom3.Controls.Add(Me.NetworkfleetPasswordLabel, 0, 3)
        Me.TableLayoutPanelCustom3.Controls.Add(Me.NetworkfleetUsernameLabel, 0, 2)
        Me.TableLayoutPanelCustom3.Controls.Add(Me.NetworkfleetUsernameTextBox, 1, 2)
        Me.TableLayoutPanelCustom3.Controls.Add(Me.LabelCustom9, 1, 6)
        Me.TableLayoutPanelCustom3.Controls.Add(Me.NetworkfleetTestButton, 2, 2)
        Me.TableLayoutPanelCustom3.Name = "TableLayoutPanelCustom3"
        '
        'NetworkfleetLabel
        '
        resources.ApplyResources(Me.NetworkfleetLabel, "NetworkfleetLabel")
        Me.TableLayoutPanelCustom3.SetColumnSpan(Me.NetworkfleetLabel, 3)
        Me.NetworkfleetLabel.Name = "NetworkfleetLabel"
        '
        'NetworkfleetPasswordCheckBox
        '
        resources.ApplyResources(Me.NetworkfleetPasswordCheckBox, "NetworkfleetPasswordCheckBox")
        Me.NetworkfleetPasswordCheckBox.Name = "NetworkfleetPasswordCheckBox"
        Me.NetworkfleetPasswordCheckBox.UseVisualStyleBackColor = True
        '
        'NetworkfleetPasswordTextBox
        '
        resources.ApplyResources(Me.NetworkfleetPasswordTextBox, "NetworkfleetPasswordTextBox")
        Me.NetworkfleetPasswordTextBox.Name = "NetworkfleetPasswordTextBox"
        Me.NetworkfleetPasswordTextBox.UseSystemPasswordChar = True
        '
        'NetworkfleetPasswordLabel
        '
        resources.ApplyResources(Me.NetworkfleetPasswordLabel, "NetworkfleetPasswordLabel")
        Me.NetworkfleetPasswordLabel.Name = "NetworkfleetPasswordLabel"
        '
        'NetworkfleetUsernameLabel
        '
        resources.ApplyResources(Me.NetworkfleetUsernameLabel, "NetworkfleetUsernameLabel")
        Me.NetworkfleetUsernameLabel.Name = "NetworkfleetUsernameLabel"
        '
        'NetworkfleetUsernameTextBox
        '
        resources.ApplyResources(Me.NetworkfleetUsernameTextBox, "NetworkfleetUsernameTextBox")
        Me.NetworkfleetUsernameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "NetworkfleetUsername", True))
        Me.NetworkfleetUsernameTextBox.Name = "NetworkfleetUsernameTextBox"
        '
        'LabelCustom9
        '
        resources.ApplyResources(Me.LabelCustom9, "LabelCustom9")
        Me.TableLayoutPanelCustom3.SetColumnSpan(Me.LabelCustom9, 2)
        Me.LabelCustom9.Name = "LabelCustom9"
        '
        'NetworkfleetTestButton
        '
        resources.ApplyResources(Me.NetworkfleetTestButton, "NetworkfleetTestButton")
        Me.NetworkfleetTestButton.Name = "NetworkfleetTestButton"
        Me.TableLayoutPanelCustom3.SetRowSpan(Me.NetworkfleetTestButton, 2)
        Me.NetworkfleetTestButton.UseVisualStyleBackColor = True
        '
        'SalesforceTabPage
        '
        Me.SalesforceTabPage.BackColor = System.Drawing.Color.White
        Me.SalesforceTabPage.Controls.Add(Me.TableLayoutPanel14)
        resources.ApplyResources(Me.SalesforceTabPage, "SalesforceTabPage")
        Me.SalesforceTabPage.Name = "SalesforceTabPage"
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
        Me.TableLayoutPanel14.Controls.Add(Me.SalesforceUserLabel, 0, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.SalesforcePasswordLabel, 0, 3)
        Me.TableLayoutPanel14.Controls.Add(Me.TextBox1, 1, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.SalesforcePasswordTextBox, 1, 3)
        Me.TableLayoutPanel14.Controls.Add(Me.SalesforceShowPasswordCheckBox, 1, 4)
        Me.TableLayoutPanel14.Controls.Add(Me.SalesforceSandboxLabel, 0, 5)
        Me.TableLayoutPanel14.Controls.Add(Me.SalesforceSandboxCheckBox, 1, 5)
        Me.TableLayoutPanel14.Controls.Add(Me.Label75, 1, 7)
        Me.TableLayoutPanel14.Controls.Add(Me.Label76, 0, 0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        '
        'SalesforceUserLabel
        '
        resources.ApplyResources(Me.SalesforceUserLabel, "SalesforceUserLabel")
        Me.SalesforceUserLabel.Name = "SalesforceUserLabel"
        '
        'SalesforcePasswordLabel
        '
        resources.ApplyResources(Me.SalesforcePasswordLabel, "SalesforcePasswordLabel")
        Me.SalesforcePasswordLabel.Name = "SalesforcePasswordLabel"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "SalesforceUser", True))
        Me.TextBox1.Name = "TextBox1"
        '
        'SalesforcePasswordTextBox
        '
        resources.ApplyResources(Me.SalesforcePasswordTextBox, "SalesforcePasswordTextBox")
        Me.SalesforcePasswordTextBox.Name = "SalesforcePasswordTextBox"
        Me.SalesforcePasswordTextBox.UseSystemPasswordChar = True
        '
        'SalesforceShowPasswordCheckBox
        '
        resources.ApplyResources(Me.SalesforceShowPasswordCheckBox, "SalesforceShowPasswordCheckBox")
        Me.SalesforceShowPasswordCheckBox.Name = "SalesforceShowPasswordCheckBox"
        Me.SalesforceShowPasswordCheckBox.UseVisualStyleBackColor = True
        '
        'SalesforceSandboxLabel
        '
        resources.ApplyResources(Me.SalesforceSandboxLabel, "SalesforceSandboxLabel")
        Me.SalesforceSandboxLabel.Name = "SalesforceSandboxLabel"
        '
        'SalesforceSandboxCheckBox
        '
        resources.ApplyResources(Me.SalesforceSandboxCheckBox, "SalesforceSandboxCheckBox")
        Me.SalesforceSandboxCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SettingsBindingSource, "SalesforceSandbox", True))
        Me.SalesforceSandboxCheckBox.Name = "SalesforceSandboxCheckBox"
        Me.SalesforceSandboxCheckBox.UseVisualStyleBackColor = True
        '
        'Label75
        '
        resources.ApplyResources(Me.Label75, "Label75")
        Me.Label75.Name = "Label75"
        '
        'Label76
        '
        resources.ApplyResources(Me.Label76, "Label76")
        Me.TableLayoutPanel14.SetColumnSpan(Me.Label76, 2)
        Me.Label76.Name = "Label76"
        '
        'SftpTabPage
        '
        Me.SftpTabPage.BackColor = System.Drawing.Color.White
        Me.SftpTabPage.Controls.Add(Me.TableLayoutPanelCustom4)
        resources.ApplyResources(Me.SftpTabPage, "SftpTabPage")
        Me.SftpTabPage.Name = "SftpTabPage"
        Me.SftpTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelCustom4
        '
        Me.TableLayoutPanelCustom4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom4, "TableLayoutPanelCustom4")
        Me.TableLayoutPanelCustom4.Controls.Add(Me.SftpLabel, 0, 0)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.SftpHostLabel, 0, 2)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.SftpPortLabel, 0, 3)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.SftpUsernameLabel, 0, 4)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.SftpPasswordLabel, 0, 5)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.SftpHostTextBox, 1, 2)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.SftpPortNumericUpDown, 1, 3)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.SftpUsernameTextBox, 1, 4)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.SftpPasswordTextBox, 1, 5)
        Me.TableLayoutPanelCustom4.Controls.Add(Me.SftpPasswordCheckBox, 1, 6)
        Me.TableLayoutPanelCustom4.Name = "TableLayoutPanelCustom4"
        '
        'SftpLabel
        '
        resources.ApplyResources(Me.SftpLabel, "SftpLabel")
        Me.TableLayoutPanelCustom4.SetColumnSpan(Me.SftpLabel, 2)
        Me.SftpLabel.Name = "SftpLabel"
        '
        'SftpHostLabel
        '
        resources.ApplyResources(Me.SftpHostLabel, "SftpHostLabel")
        Me.SftpHostLabel.Name = "SftpHostLabel"
        '
        'SftpPortLabel
        '
        resources.ApplyResources(Me.SftpPortLabel, "SftpPortLabel")
        Me.SftpPortLabel.Name = "SftpPortLabel"
        '
        'SftpUsernameLabel
        '
        resources.ApplyResources(Me.SftpUsernameLabel, "SftpUsernameLabel")
        Me.SftpUsernameLabel.Name = "SftpUsernameLabel"
        '
        'SftpPasswordLabel
        '
        resources.ApplyResources(Me.SftpPasswordLabel, "SftpPasswordLabel")
        Me.SftpPasswordLabel.Name = "SftpPasswordLabel"
        '
        'SftpHostTextBox
        '
        resources.ApplyResources(Me.SftpHostTextBox, "SftpHostTextBox")
        Me.SftpHostTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "SftpHost", True))
        Me.SftpHostTextBox.Name = "SftpHostTextBox"
        '
        'SftpPortNumericUpDown
        '
        Me.SftpPortNumericUpDown.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.SettingsBindingSource, "SftpPort", True))
        resources.ApplyResources(Me.SftpPortNumericUpDown, "SftpPortNumericUpDown")
        Me.SftpPortNumericUpDown.Name = "SftpPortNumericUpDown"
        '
        'SftpUsernameTextBox
        '
        resources.ApplyResources(Me.SftpUsernameTextBox, "SftpUsernameTextBox")
        Me.SftpUsernameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "SftpUsername", True))
        Me.SftpUsernameTextBox.Name = "SftpUsernameTextBox"
        '
        'SftpPasswordTextBox
        '
        resources.ApplyResources(Me.SftpPasswordTextBox, "SftpPasswordTextBox")
        Me.SftpPasswordTextBox.Name = "SftpPasswordTextBox"
        Me.SftpPasswordTextBox.UseSystemPasswordChar = True
        '
        'SftpPasswordCheckBox
        '
        resources.ApplyResources(Me.SftpPasswordCheckBox, "SftpPasswordCheckBox")
        Me.SftpPasswordCheckBox.Name = "SftpPasswordCheckBox"
        Me.SftpPasswordCheckBox.UseVisualStyleBackColor = True
        '
        'SharepointTabPage
        '
        Me.SharepointTabPage.BackColor = System.Drawing.Color.White
        Me.SharepointTabPage.Controls.Add(Me.TableLayoutPanelCustom6)
        resources.ApplyResources(Me.SharepointTabPage, "SharepointTabPage")
        Me.SharepointTabPage.Name = "SharepointTabPage"
        Me.SharepointTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelCustom6
        '
        Me.TableLayoutPanelCustom6.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom6, "TableLayoutPanelCustom6")
        Me.TableLayoutPanelCustom6.Controls.Add(Me.LabelCustom13, 0, 0)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.SharepointPasswordTextBox, 1, 4)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.SharepointPasswordLabel, 0, 4)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.SharepointUserLabel, 0, 3)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.SharepointUserTextBox, 1, 3)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.SharepointTestButton, 2, 3)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.SharepointUploadTypeLabel, 0, 10)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.SharepointUploadTypeComboBox, 1, 10)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.LabelCustom16, 1, 8)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.SharepointPasswordCheckBox, 1, 5)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.SharepointAuthorizationTypeLabel, 0, 6)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.SharepointAuthorizationTypeComboBox, 1, 6)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.SharepointSiteUrlLabel, 0, 2)
        Me.TableLayoutPanelCustom6.Controls.Add(Me.SharepointSiteUrlTextBox, 1, 2)
        Me.TableLayoutPanelCustom6.Name = "TableLayoutPanelCustom6"
        '
        'LabelCustom13
        '
        resources.ApplyResources(Me.LabelCustom13, "LabelCustom13")
        Me.TableLayoutPanelCustom6.SetColumnSpan(Me.LabelCustom13, 3)
        Me.LabelCustom13.Name = "LabelCustom13"
        '
        'SharepointPasswordTextBox
        '
        resources.ApplyResources(Me.SharepointPasswordTextBox, "SharepointPasswordTextBox")
        Me.SharepointPasswordTextBox.Name = "SharepointPasswordTextBox"
        Me.SharepointPasswordTextBox.UseSystemPasswordChar = True
        '
        'SharepointPasswordLabel
        '
        resources.ApplyResources(Me.SharepointPasswordLabel, "SharepointPasswordLabel")
        Me.SharepointPasswordLabel.Name = "SharepointPasswordLabel"
        '
        'SharepointUserLabel
        '
        resources.ApplyResources(Me.SharepointUserLabel, "SharepointUserLabel")
        Me.SharepointUserLabel.Name = "SharepointUserLabel"
        '
        'SharepointUserTextBox
        '
        resources.ApplyResources(Me.SharepointUserTextBox, "SharepointUserTextBox")
        Me.SharepointUserTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "SharepointUsername", True))
        Me.SharepointUserTextBox.Name = "SharepointUserTextBox"
        '
        'SharepointTestButton
        '
        resources.ApplyResources(Me.SharepointTestButton, "SharepointTestButton")
        Me.SharepointTestButton.Name = "SharepointTestButton"
        Me.TableLayoutPanelCustom6.SetRowSpan(Me.SharepointTestButton, 2)
        Me.SharepointTestButton.UseVisualStyleBackColor = True
        '
        'SharepointUploadTypeLabel
        '
        resources.ApplyResources(Me.SharepointUploadTypeLabel, "SharepointUploadTypeLabel")
        Me.SharepointUploadTypeLabel.Name = "SharepointUploadTypeLabel"
        '
        'SharepointUploadTypeComboBox
        '
        resources.ApplyResources(Me.SharepointUploadTypeComboBox, "SharepointUploadTypeComboBox")
        Me.SharepointUploadTypeComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "SharepointUploadType", True))
        Me.SharepointUploadTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SharepointUploadTypeComboBox.FormattingEnabled = True
        Me.SharepointUploadTypeComboBox.Items.AddRange(New Object() {resources.GetString("SharepointUploadTypeComboBox.Items"), resources.GetString("SharepointUploadTypeComboBox.Items1")})
        Me.SharepointUploadTypeComboBox.Name = "SharepointUploadTypeComboBox"
        '
        'LabelCustom16
        '
        resources.ApplyResources(Me.LabelCustom16, "LabelCustom16")
        Me.TableLayoutPanelCustom6.SetColumnSpan(Me.LabelCustom16, 2)
        Me.LabelCustom16.Name = "LabelCustom16"
        '
        'SharepointPasswordCheckBox
        '
        resources.ApplyResources(Me.SharepointPasswordCheckBox, "SharepointPasswordCheckBox")
        Me.SharepointPasswordCheckBox.Name = "SharepointPasswordCheckBox"
        Me.SharepointPasswordCheckBox.UseVisualStyleBackColor = True
        '
        'SharepointAuthorizationTypeLabel
        '
        resources.ApplyResources(Me.SharepointAuthorizationTypeLabel, "SharepointAuthorizationTypeLabel")
        Me.SharepointAuthorizationTypeLabel.Name = "SharepointAuthorizationTypeLabel"
        '
        'SharepointAuthorizationTypeComboBox
        '
        resources.ApplyResources(Me.SharepointAuthorizationTypeComboBox, "SharepointAuthorizationTypeComboBox")
        Me.SharepointAuthorizationTypeComboBox.DataSource = Me.AuthorizationType._AuthorizationType
        Me.SharepointAuthorizationTypeComboBox.DisplayMember = "AuthorizationTypeName"
        Me.SharepointAuthorizationTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SharepointAuthorizationTypeComboBox.FormattingEnabled = True
        Me.SharepointAuthorizationTypeComboBox.Name = "SharepointAuthorizationTypeComboBox"
        Me.SharepointAuthorizationTypeComboBox.ValueMember = "AuthorizationType"
        '
        'AuthorizationType
        '
        Me.AuthorizationType.DataSetName = "AuthorizationType"
        Me.AuthorizationType.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SharepointSiteUrlLabel
        '
        resources.ApplyResources(Me.SharepointSiteUrlLabel, "SharepointSiteUrlLabel")
        Me.SharepointSiteUrlLabel.Name = "SharepointSiteUrlLabel"
        '
        'SharepointSiteUrlTextBox
        '
        resources.ApplyResources(Me.SharepointSiteUrlTextBox, "SharepointSiteUrlTextBox")
        Me.SharepointSiteUrlTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "SharepointSiteUrl", True))
        Me.SharepointSiteUrlTextBox.Name = "SharepointSiteUrlTextBox"
        '
        'LookupTabPage
        '
        Me.LookupTabPage.Controls.Add(Me.TableLayoutPanelCustom9)
        resources.ApplyResources(Me.LookupTabPage, "LookupTabPage")
        Me.LookupTabPage.Name = "LookupTabPage"
        Me.LookupTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelCustom9
        '
        Me.TableLayoutPanelCustom9.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom9, "TableLayoutPanelCustom9")
        Me.TableLayoutPanelCustom9.Controls.Add(Me.MaxLookupDeleteAttemptsNumericUpDown, 1, 0)
        Me.TableLayoutPanelCustom9.Controls.Add(Me.MaxLookupDeleteAttemptsLabel, 0, 0)
        Me.TableLayoutPanelCustom9.Name = "TableLayoutPanelCustom9"
        '
        'MaxLookupDeleteAttemptsNumericUpDown
        '
        Me.MaxLookupDeleteAttemptsNumericUpDown.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.SettingsBindingSource, "MaxLookupDeleteAttempts", True))
        resources.ApplyResources(Me.MaxLookupDeleteAttemptsNumericUpDown, "MaxLookupDeleteAttemptsNumericUpDown")
        Me.MaxLookupDeleteAttemptsNumericUpDown.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.MaxLookupDeleteAttemptsNumericUpDown.Name = "MaxLookupDeleteAttemptsNumericUpDown"
        '
        'MaxLookupDeleteAttemptsLabel
        '
        resources.ApplyResources(Me.MaxLookupDeleteAttemptsLabel, "MaxLookupDeleteAttemptsLabel")
        Me.MaxLookupDeleteAttemptsLabel.Name = "MaxLookupDeleteAttemptsLabel"
        '
        'HL7TabPage
        '
        Me.HL7TabPage.Controls.Add(Me.TableLayoutPanelCustom10)
        resources.ApplyResources(Me.HL7TabPage, "HL7TabPage")
        Me.HL7TabPage.Name = "HL7TabPage"
        Me.HL7TabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelCustom10
        '
        Me.TableLayoutPanelCustom10.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom10, "TableLayoutPanelCustom10")
        Me.TableLayoutPanelCustom10.Controls.Add(Me.LabelCustom18, 0, 0)
        Me.TableLayoutPanelCustom10.Controls.Add(Me.HL7MonitorLabelCustom, 0, 2)
        Me.TableLayoutPanelCustom10.Controls.Add(Me.HL7MonitorTextBox, 1, 2)
        Me.TableLayoutPanelCustom10.Controls.Add(Me.HL7MoveToLabelCustom, 0, 3)
        Me.TableLayoutPanelCustom10.Controls.Add(Me.HL7MoveToTextBox, 1, 3)
        Me.TableLayoutPanelCustom10.Controls.Add(Me.HL7MonitorButtonCustom, 2, 2)
        Me.TableLayoutPanelCustom10.Controls.Add(Me.HL7MoveToButtonCustom, 2, 3)
        Me.TableLayoutPanelCustom10.Name = "TableLayoutPanelCustom10"
        '
        'LabelCustom18
        '
        resources.ApplyResources(Me.LabelCustom18, "LabelCustom18")
        Me.TableLayoutPanelCustom10.SetColumnSpan(Me.LabelCustom18, 2)
        Me.LabelCustom18.Name = "LabelCustom18"
        '
        'HL7MonitorLabelCustom
        '
        resources.ApplyResources(Me.HL7MonitorLabelCustom, "HL7MonitorLabelCustom")
        Me.HL7MonitorLabelCustom.Name = "HL7MonitorLabelCustom"
        '
        'HL7MonitorTextBox
        '
        resources.ApplyResources(Me.HL7MonitorTextBox, "HL7MonitorTextBox")
        Me.HL7MonitorTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "HL7Monitor", True))
        Me.HL7MonitorTextBox.Name = "HL7MonitorTextBox"
        '
        'HL7MoveToLabelCustom
        '
        resources.ApplyResources(Me.HL7MoveToLabelCustom, "HL7MoveToLabelCustom")
        Me.HL7MoveToLabelCustom.Name = "HL7MoveToLabelCustom"
        '
        'HL7MoveToTextBox
        '
        resources.ApplyResources(Me.HL7MoveToTextBox, "HL7MoveToTextBox")
        Me.HL7MoveToTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "HL7MoveTo", True))
        Me.HL7MoveToTextBox.Name = "HL7MoveToTextBox"
        '
        'HL7MonitorButtonCustom
        '
        resources.ApplyResources(Me.HL7MonitorButtonCustom, "HL7MonitorButtonCustom")
        Me.HL7MonitorButtonCustom.DataBindings.Add(New System.Windows.Forms.Binding("Tag", Me.SettingsBindingSource, "HL7FileSystemType", True))
        Me.HL7MonitorButtonCustom.Image = My.Resources.Resources.BrowseFolder_16x16
        Me.HL7MonitorButtonCustom.Name = "HL7MonitorButtonCustom"
        Me.HL7MonitorButtonCustom.UseVisualStyleBackColor = True
        '
        'HL7MoveToButtonCustom
        '
        resources.ApplyResources(Me.HL7MoveToButtonCustom, "HL7MoveToButtonCustom")
        Me.HL7MoveToButtonCustom.Image = My.Resources.Resources.BrowseFolder_16x16
        Me.HL7MoveToButtonCustom.Name = "HL7MoveToButtonCustom"
        Me.HL7MoveToButtonCustom.UseVisualStyleBackColor = True
        '
        'LanraZoTabPage
        '
        Me.LanraZoTabPage.Controls.Add(Me.TableLayoutPanelCustom11)
        resources.ApplyResources(Me.LanraZoTabPage, "LanraZoTabPage")
        Me.LanraZoTabPage.Name = "LanraZoTabPage"
        Me.LanraZoTabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelCustom11
        '
        Me.TableLayoutPanelCustom11.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanelCustom11, "TableLayoutPanelCustom11")
        Me.TableLayoutPanelCustom11.Controls.Add(Me.LabelCustom19, 0, 0)
        Me.TableLayoutPanelCustom11.Controls.Add(Me.LanraZoPasswordTextBox, 1, 4)
        Me.TableLayoutPanelCustom11.Controls.Add(Me.QRyrdePasswordLabel, 0, 4)
        Me.TableLayoutPanelCustom11.Controls.Add(Me.LanraZoUserLabel, 0, 3)
        Me.TableLayoutPanelCustom11.Controls.Add(Me.LanraZoUserTextBox, 1, 3)
        Me.TableLayoutPanelCustom11.Controls.Add(Me.LanraZoTestButton, 2, 3)
        Me.TableLayoutPanelCustom11.Controls.Add(Me.LanraZoShowPasswordCheckBox, 1, 5)
        Me.TableLayoutPanelCustom11.Controls.Add(Me.LanraZoSiteUrlLabel, 0, 2)
        Me.TableLayoutPanelCustom11.Controls.Add(Me.LanraZoSiteUrlTextBox, 1, 2)
        Me.TableLayoutPanelCustom11.Name = "TableLayoutPanelCustom11"
        '
        'LabelCustom19
        '
        resources.ApplyResources(Me.LabelCustom19, "LabelCustom19")
        Me.TableLayoutPanelCustom11.SetColumnSpan(Me.LabelCustom19, 3)
        Me.LabelCustom19.Name = "LabelCustom19"
        '
        'LanraZoPasswordTextBox
        '
        resources.ApplyResources(Me.LanraZoPasswordTextBox, "LanraZoPasswordTextBox")
        Me.LanraZoPasswordTextBox.Name = "LanraZoPasswordTextBox"
        Me.LanraZoPasswordTextBox.UseSystemPasswordChar = True
        '
        'QRyrdePasswordLabel
        '
        resources.ApplyResources(Me.QRyrdePasswordLabel, "QRyrdePasswordLabel")
        Me.QRyrdePasswordLabel.Name = "QRyrdePasswordLabel"
        '
        'LanraZoUserLabel
        '
        resources.ApplyResources(Me.LanraZoUserLabel, "LanraZoUserLabel")
        Me.LanraZoUserLabel.Name = "LanraZoUserLabel"
        '
        'LanraZoUserTextBox
        '
        resources.ApplyResources(Me.LanraZoUserTextBox, "LanraZoUserTextBox")
        Me.LanraZoUserTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "LanraZoUsername", True))
        Me.LanraZoUserTextBox.Name = "LanraZoUserTextBox"
        '
        'LanraZoTestButton
        '
        resources.ApplyResources(Me.LanraZoTestButton, "LanraZoTestButton")
        Me.LanraZoTestButton.Name = "LanraZoTestButton"
        Me.TableLayoutPanelCustom11.SetRowSpan(Me.LanraZoTestButton, 2)
        Me.LanraZoTestButton.UseVisualStyleBackColor = True
        '
        'LanraZoShowPasswordCheckBox
        '
        resources.ApplyResources(Me.LanraZoShowPasswordCheckBox, "LanraZoShowPasswordCheckBox")
        Me.LanraZoShowPasswordCheckBox.Name = "LanraZoShowPasswordCheckBox"
        Me.LanraZoShowPasswordCheckBox.UseVisualStyleBackColor = True
        '
        'LanraZoSiteUrlLabel
        '
        resources.ApplyResources(Me.LanraZoSiteUrlLabel, "LanraZoSiteUrlLabel")
        Me.LanraZoSiteUrlLabel.Name = "LanraZoSiteUrlLabel"
        '
        'LanraZoSiteUrlTextBox
        '
        resources.ApplyResources(Me.LanraZoSiteUrlTextBox, "LanraZoSiteUrlTextBox")
        Me.LanraZoSiteUrlTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SettingsBindingSource, "LanraZoSiteUrl", True))
        Me.LanraZoSiteUrlTextBox.Name = "LanraZoSiteUrlTextBox"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelToolStripButton, Me.OkToolStripButton})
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
        'OkToolStripButton
        '
        Me.OkToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.OkToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.OkToolStripButton, "OkToolStripButton")
        Me.OkToolStripButton.Name = "OkToolStripButton"
        Me.OkToolStripButton.Padding = New System.Windows.Forms.Padding(8)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'OptionsForm
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.HelpButton = True
        Me.Name = "OptionsForm"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.WizardPages1.ResumeLayout(False)
        Me.SystemGeneralTabPage.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        CType(Me.SettingsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SettingsDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogDaysToKeepNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxCustom2.ResumeLayout(False)
        Me.TableLayoutPanelCustom7.ResumeLayout(False)
        Me.TableLayoutPanelCustom7.PerformLayout()
        CType(Me.BackgroundProcessTypeDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProxyTabPage.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.ProxyPortNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WebServiceTabPage.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.FrontEndTimeOutNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BackEndTimeOutNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JobsGeneralTabPage.ResumeLayout(False)
        Me.TableLayoutPanelCustom2.ResumeLayout(False)
        Me.TableLayoutPanelCustom2.PerformLayout()
        Me.SubmissionTabPage.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        CType(Me.NumericUpDownCustom1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownCustom2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DateFormatGroupBox.ResumeLayout(False)
        Me.TableLayoutPanelCustom8.ResumeLayout(False)
        Me.TableLayoutPanelCustom8.PerformLayout()
        Me.DispatchTabPage.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.EncryptionTabPage.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.NotificationTabPage.ResumeLayout(False)
        Me.TableLayoutPanelCustom1.ResumeLayout(False)
        Me.TableLayoutPanelCustom1.PerformLayout()
        Me.SqlGeneralTabPage.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.AccessTabPage.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.MySqlTabPage.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.OracleTabPage.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.SqlServerTabPage.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ASETabPage.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.EmailTabPage.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.ClickatellTabPage.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.FleetmaticsTabPage.ResumeLayout(False)
        Me.TableLayoutPanelCustom5.ResumeLayout(False)
        Me.TableLayoutPanelCustom5.PerformLayout()
        Me.NetworkfleetTabPage.ResumeLayout(False)
        Me.TableLayoutPanelCustom3.ResumeLayout(False)
        Me.TableLayoutPanelCustom3.PerformLayout()
        Me.SalesforceTabPage.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.SftpTabPage.ResumeLayout(False)
        Me.TableLayoutPanelCustom4.ResumeLayout(False)
        Me.TableLayoutPanelCustom4.PerformLayout()
        CType(Me.SftpPortNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SharepointTabPage.ResumeLayout(False)
        Me.TableLayoutPanelCustom6.ResumeLayout(False)
        Me.TableLayoutPanelCustom6.PerformLayout()
        CType(Me.AuthorizationType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LookupTabPage.ResumeLayout(False)
        Me.TableLayoutPanelCustom9.ResumeLayout(False)
        Me.TableLayoutPanelCustom9.PerformLayout()
        CType(Me.MaxLookupDeleteAttemptsNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HL7TabPage.ResumeLayout(False)
        Me.TableLayoutPanelCustom10.ResumeLayout(False)
        Me.TableLayoutPanelCustom10.PerformLayout()
        Me.LanraZoTabPage.ResumeLayout(False)
        Me.TableLayoutPanelCustom11.ResumeLayout(False)
        Me.TableLayoutPanelCustom11.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
