<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailSettingsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmailSettingsForm))
        Me.FromLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.FromTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.ServerTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.ServerLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.PortTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.PortLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.PasswordTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.PasswordLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.UserNameTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.UserNameLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New dalreVex.Sync.UI.ToolStripCustomBottom()
        Me.CancelToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.OKToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.TestToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.TableLayoutPanel1 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.Label1 = New dalreVex.Sync.UI.LabelCustom()
        Me.SSLCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.ShowPasswordCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.LabelCustom1 = New dalreVex.Sync.UI.LabelCustom()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FromLabel
        '
        resources.ApplyResources(Me.FromLabel, "FromLabel")
        Me.FromLabel.Name = "FromLabel"
        '
        'FromTextBox
        '
        resources.ApplyResources(Me.FromTextBox, "FromTextBox")
        Me.FromTextBox.Name = "FromTextBox"
        Me.ToolTip1.SetToolTip(Me.FromTextBox, resources.GetString("FromTextBox.ToolTip"))
        '
        'ServerTextBox
        '
        resources.ApplyResources(Me.ServerTextBox, "ServerTextBox")
        Me.ServerTextBox.Name = "ServerTextBox"
        Me.ToolTip1.SetToolTip(Me.ServerTextBox, resources.GetString("ServerTextBox.ToolTip"))
        '
        'ServerLabel
        '
        resources.ApplyResources(Me.ServerLabel, "ServerLabel")
        Me.ServerLabel.Name = "ServerLabel"
        '
        'PortTextBox
        '
        resources.ApplyResources(Me.PortTextBox, "PortTextBox")
        Me.PortTextBox.Name = "PortTextBox"
        Me.ToolTip1.SetToolTip(Me.PortTextBox, resources.GetString("PortTextBox.ToolTip"))
        '
        'PortLabel
        '
        resources.ApplyResources(Me.PortLabel, "PortLabel")
        Me.PortLabel.Name = "PortLabel"
        '
        'PasswordTextBox
        '
        resources.ApplyResources(Me.PasswordTextBox, "PasswordTextBox")
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.ToolTip1.SetToolTip(Me.PasswordTextBox, resources.GetString("PasswordTextBox.ToolTip"))
        Me.PasswordTextBox.UseSystemPasswordChar = True
        '
        'PasswordLabel
        '
        resources.ApplyResources(Me.PasswordLabel, "PasswordLabel")
        Me.PasswordLabel.Name = "PasswordLabel"
        '
        'UserNameTextBox
        '
        resources.ApplyResources(Me.UserNameTextBox, "UserNameTextBox")
        Me.UserNameTextBox.Name = "UserNameTextBox"
        Me.ToolTip1.SetToolTip(Me.UserNameTextBox, resources.GetString("UserNameTextBox.ToolTip"))
        '
        'UserNameLabel
        '
        resources.ApplyResources(Me.UserNameLabel, "UserNameLabel")
        Me.UserNameLabel.Name = "UserNameLabel"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelToolStripButton, Me.OKToolStripButton, Me.TestToolStripButton})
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
        'TestToolStripButton
        '
        Me.TestToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TestToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TestToolStripButton, "TestToolStripButton")
        Me.TestToolStripButton.Name = "TestToolStripButton"
        Me.TestToolStripButton.Padding = New System.Windows.Forms.Padding(8)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.PasswordTextBox, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.UserNameTextBox, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PasswordLabel, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.FromLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.UserNameLabel, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.FromTextBox, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PortTextBox, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ServerLabel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PortLabel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ServerTextBox, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.SSLCheckBox, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.ShowPasswordCheckBox, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelCustom1, 1, 7)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'SSLCheckBox
        '
        resources.ApplyResources(Me.SSLCheckBox, "SSLCheckBox")
        Me.SSLCheckBox.Name = "SSLCheckBox"
        Me.SSLCheckBox.UseVisualStyleBackColor = True
        '
        'ShowPasswordCheckBox
        '
        resources.ApplyResources(Me.ShowPasswordCheckBox, "ShowPasswordCheckBox")
        Me.ShowPasswordCheckBox.Name = "ShowPasswordCheckBox"
        Me.ShowPasswordCheckBox.UseVisualStyleBackColor = True
        '
        'LabelCustom1
        '
        resources.ApplyResources(Me.LabelCustom1, "LabelCustom1")
        Me.LabelCustom1.Name = "LabelCustom1"
        '
        'EmailSettingsForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "EmailSettingsForm"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FromLabel As LabelCustom
    Friend WithEvents FromTextBox As TextBoxCustom
    Friend WithEvents ServerTextBox As TextBoxCustom
    Friend WithEvents ServerLabel As LabelCustom
    Friend WithEvents PortTextBox As TextBoxCustom
    Friend WithEvents PortLabel As LabelCustom
    Friend WithEvents PasswordTextBox As TextBoxCustom
    Friend WithEvents PasswordLabel As LabelCustom
    Friend WithEvents UserNameTextBox As TextBoxCustom
    Friend WithEvents UserNameLabel As LabelCustom
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip1 As ToolStripCustomBottom
    Friend WithEvents OKToolStripButton As ToolStripButtonCustom
    Friend WithEvents CancelToolStripButton As ToolStripButtonCustom
    Friend WithEvents TestToolStripButton As ToolStripButtonCustom
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanelCustom
    Friend WithEvents Label1 As LabelCustom
    Friend WithEvents SSLCheckBox As CheckBoxCustom
    Friend WithEvents ShowPasswordCheckBox As CheckBoxCustom
    Friend WithEvents LabelCustom1 As LabelCustom
End Class
