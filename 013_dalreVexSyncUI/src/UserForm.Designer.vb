<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserForm
    Inherits dalreVex.Sync.UI.BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserForm))
        Me.TableLayoutPanel1 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.PasswordTextbox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.UsernameTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label1 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label2 = New dalreVex.Sync.UI.LabelCustom()
        Me.ShowPasswordCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.ToolStrip1 = New dalreVex.Sync.UI.ToolStripCustomBottom()
        Me.CancelToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.OKToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.PasswordTextbox, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.UsernameTextBox, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ShowPasswordCheckBox, 1, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'PasswordTextbox
        '
        resources.ApplyResources(Me.PasswordTextbox, "PasswordTextbox")
        Me.PasswordTextbox.Name = "PasswordTextbox"
        Me.PasswordTextbox.UseSystemPasswordChar = True
        '
        'UsernameTextBox
        '
        resources.ApplyResources(Me.UsernameTextBox, "UsernameTextBox")
        Me.UsernameTextBox.Name = "UsernameTextBox"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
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
        'UserForm
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "UserForm"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As dalreVex.Sync.UI.ToolStripCustomBottom
    Friend WithEvents OKToolStripButton As dalreVex.Sync.UI.ToolStripButtonCustom
    Friend WithEvents CancelToolStripButton As dalreVex.Sync.UI.ToolStripButtonCustom
    Friend WithEvents TableLayoutPanel1 As dalreVex.Sync.UI.TableLayoutPanelCustom
    Friend WithEvents Label1 As LabelCustom
    Friend WithEvents Label2 As LabelCustom
    Friend WithEvents UsernameTextBox As TextBoxCustom
    Friend WithEvents PasswordTextbox As TextBoxCustom
    Friend WithEvents ShowPasswordCheckBox As CheckBoxCustom
End Class
