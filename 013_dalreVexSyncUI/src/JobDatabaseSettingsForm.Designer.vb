<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JobDatabaseSettingsForm
    Inherits BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JobDatabaseSettingsForm))
        Me.UserNameLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.PasswordLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.UsernameTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.PasswordTextbox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.AuthenticationTypeComboBox = New dalreVex.Sync.UI.ComboBoxCustom()
        Me.AuthorizationTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AuthorizationType = New dalreVex.Sync.Model.AuthorizationType()
        Me.AuthenticationTypeLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.ToolStrip1 = New dalreVex.Sync.UI.ToolStripCustomBottom()
        Me.CancelToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.OKToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.TableLayoutPanel1 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.ShowPasswordCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.SalesforceSandboxCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        CType(Me.AuthorizationTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuthorizationType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UserNameLabel
        '
        resources.ApplyResources(Me.UserNameLabel, "UserNameLabel")
        Me.UserNameLabel.Name = "UserNameLabel"
        '
        'PasswordLabel
        '
        resources.ApplyResources(Me.PasswordLabel, "PasswordLabel")
        Me.PasswordLabel.Name = "PasswordLabel"
        '
        'UsernameTextBox
        '
        resources.ApplyResources(Me.UsernameTextBox, "UsernameTextBox")
        Me.UsernameTextBox.Name = "UsernameTextBox"
        '
        'PasswordTextbox
        '
        resources.ApplyResources(Me.PasswordTextbox, "PasswordTextbox")
        Me.PasswordTextbox.Name = "PasswordTextbox"
        Me.PasswordTextbox.UseSystemPasswordChar = True
        '
        'AuthenticationTypeComboBox
        '
        resources.ApplyResources(Me.AuthenticationTypeComboBox, "AuthenticationTypeComboBox")
        Me.AuthenticationTypeComboBox.DataSource = Me.AuthorizationTypeBindingSource
        Me.AuthenticationTypeComboBox.DisplayMember = "AuthorizationTypeName"
        Me.AuthenticationTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AuthenticationTypeComboBox.FormattingEnabled = True
        Me.AuthenticationTypeComboBox.Name = "AuthenticationTypeComboBox"
        Me.AuthenticationTypeComboBox.ValueMember = "AuthorizationType"
        '
        'AuthorizationTypeBindingSource
        '
        Me.AuthorizationTypeBindingSource.DataMember = "AuthorizationType"
        Me.AuthorizationTypeBindingSource.DataSource = Me.AuthorizationType
        '
        'AuthorizationType
        '
        Me.AuthorizationType.DataSetName = "AuthorizationType"
        Me.AuthorizationType.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'AuthenticationTypeLabel
        '
        resources.ApplyResources(Me.AuthenticationTypeLabel, "AuthenticationTypeLabel")
        Me.AuthenticationTypeLabel.Name = "AuthenticationTypeLabel"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelToolStripButton, Me.OKToolStripButton})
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.UserNameLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.UsernameTextBox, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.AuthenticationTypeComboBox, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.AuthenticationTypeLabel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PasswordLabel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PasswordTextbox, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ShowPasswordCheckBox, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.SalesforceSandboxCheckBox, 1, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ShowPasswordCheckBox
        '
        resources.ApplyResources(Me.ShowPasswordCheckBox, "ShowPasswordCheckBox")
        Me.ShowPasswordCheckBox.Name = "ShowPasswordCheckBox"
        Me.ShowPasswordCheckBox.UseVisualStyleBackColor = True
        '
        'SalesforceSandboxCheckBox
        '
        resources.ApplyResources(Me.SalesforceSandboxCheckBox, "SalesforceSandboxCheckBox")
        Me.SalesforceSandboxCheckBox.Name = "SalesforceSandboxCheckBox"
        Me.SalesforceSandboxCheckBox.UseVisualStyleBackColor = True
        '
        'JobDatabaseSettingsForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "JobDatabaseSettingsForm"
        CType(Me.AuthorizationTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuthorizationType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UserNameLabel As dalreVex.Sync.UI.LabelCustom
    Friend WithEvents PasswordLabel As dalreVex.Sync.UI.LabelCustom
    Friend WithEvents UsernameTextBox As dalreVex.Sync.UI.TextBoxCustom
    Friend WithEvents PasswordTextbox As dalreVex.Sync.UI.TextBoxCustom
    Friend WithEvents AuthenticationTypeComboBox As dalreVex.Sync.UI.ComboBoxCustom
    Friend WithEvents AuthenticationTypeLabel As dalreVex.Sync.UI.LabelCustom
    Friend WithEvents AuthorizationTypeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents AuthorizationType As dalreVex.Sync.Model.AuthorizationType
    Friend WithEvents ToolStrip1 As dalreVex.Sync.UI.ToolStripCustomBottom
    Friend WithEvents OKToolStripButton As dalreVex.Sync.UI.ToolStripButtonCustom
    Friend WithEvents CancelToolStripButton As dalreVex.Sync.UI.ToolStripButtonCustom
    Friend WithEvents TableLayoutPanel1 As dalreVex.Sync.UI.TableLayoutPanelCustom
    Friend WithEvents ShowPasswordCheckBox As dalreVex.Sync.UI.CheckBoxCustom
    Friend WithEvents SalesforceSandboxCheckBox As dalreVex.Sync.UI.CheckBoxCustom
End Class
