<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JobSettingsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JobSettingsForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.AccountNameTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.PasswordTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.TableLayoutPanel1 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.UserNameLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.PasswordLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.AccountNameLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.UserNameTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.ShowPasswordCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.ToolStrip1 = New dalreVex.Sync.UI.ToolStripCustomBottom()
        Me.CancelToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.OKToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AccountNameTextBox
        '
        resources.ApplyResources(Me.AccountNameTextBox, "AccountNameTextBox")
        Me.AccountNameTextBox.Name = "AccountNameTextBox"
        Me.ToolTip1.SetToolTip(Me.AccountNameTextBox, resources.GetString("AccountNameTextBox.ToolTip"))
        '
        'PasswordTextBox
        '
        resources.ApplyResources(Me.PasswordTextBox, "PasswordTextBox")
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.ToolTip1.SetToolTip(Me.PasswordTextBox, resources.GetString("PasswordTextBox.ToolTip"))
        Me.PasswordTextBox.UseSystemPasswordChar = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.UserNameLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PasswordLabel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.AccountNameTextBox, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.AccountNameLabel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PasswordTextBox, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.UserNameTextBox, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ShowPasswordCheckBox, 1, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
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
        'AccountNameLabel
        '
        resources.ApplyResources(Me.AccountNameLabel, "AccountNameLabel")
        Me.AccountNameLabel.Name = "AccountNameLabel"
        '
        'UserNameTextBox
        '
        resources.ApplyResources(Me.UserNameTextBox, "UserNameTextBox")
        Me.UserNameTextBox.Name = "UserNameTextBox"
        '
        'ShowPasswordCheckBox
        '
        resources.ApplyResources(Me.ShowPasswordCheckBox, "ShowPasswordCheckBox")
        Me.ShowPasswordCheckBox.Name = "ShowPasswordCheckBox"
        Me.ShowPasswordCheckBox.UseVisualStyleBackColor = True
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
        'JobSettingsForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "JobSettingsForm"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UserNameLabel As LabelCustom
    Friend WithEvents PasswordLabel As LabelCustom
    Friend WithEvents UserNameTextBox As TextBoxCustom
    Friend WithEvents PasswordTextBox As TextBoxCustom
    Friend WithEvents AccountNameTextBox As TextBoxCustom
    Friend WithEvents AccountNameLabel As LabelCustom
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip1 As ToolStripCustomBottom
    Friend WithEvents OKToolStripButton As ToolStripButtonCustom
    Friend WithEvents CancelToolStripButton As ToolStripButtonCustom
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanelCustom
    Friend WithEvents ShowPasswordCheckBox As CheckBoxCustom
End Class
