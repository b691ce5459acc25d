<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LicenseForm
    Inherits BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseForm))
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New dalreVex.Sync.UI.ToolStripCustomBottom()
        Me.CancelToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.ViewLicenseToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.UpdateToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.ActivateToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.ExpireLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.StatusTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.ExpireTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.SerialNumberTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.NameTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.SerialNumberLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.NameLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.StatusLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.TableLayoutPanel1 = New TableLayoutPanelCustom()
        Me.Label1 = New dalreVex.Sync.UI.LabelCustom()
        Me.FeatureTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Icon_64x64
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.dalreVex_250x85
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelToolStripButton, Me.ViewLicenseToolStripButton, Me.UpdateToolStripButton, Me.ActivateToolStripButton})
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
        'ViewLicenseToolStripButton
        '
        Me.ViewLicenseToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ViewLicenseToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ViewLicenseToolStripButton, "ViewLicenseToolStripButton")
        Me.ViewLicenseToolStripButton.Name = "ViewLicenseToolStripButton"
        Me.ViewLicenseToolStripButton.Padding = New System.Windows.Forms.Padding(8)
        '
        'UpdateToolStripButton
        '
        Me.UpdateToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.UpdateToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.UpdateToolStripButton, "UpdateToolStripButton")
        Me.UpdateToolStripButton.Name = "UpdateToolStripButton"
        Me.UpdateToolStripButton.Padding = New System.Windows.Forms.Padding(8)
        '
        'ActivateToolStripButton
        '
        Me.ActivateToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ActivateToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ActivateToolStripButton, "ActivateToolStripButton")
        Me.ActivateToolStripButton.Name = "ActivateToolStripButton"
        Me.ActivateToolStripButton.Padding = New System.Windows.Forms.Padding(8)
        '
        'ExpireLabel
        '
        resources.ApplyResources(Me.ExpireLabel, "ExpireLabel")
        Me.ExpireLabel.Name = "ExpireLabel"
        '
        'StatusTextBox
        '
        resources.ApplyResources(Me.StatusTextBox, "StatusTextBox")
        Me.StatusTextBox.Name = "StatusTextBox"
        '
        'ExpireTextBox
        '
        resources.ApplyResources(Me.ExpireTextBox, "ExpireTextBox")
        Me.ExpireTextBox.Name = "ExpireTextBox"
        '
        'SerialNumberTextBox
        '
        resources.ApplyResources(Me.SerialNumberTextBox, "SerialNumberTextBox")
        Me.SerialNumberTextBox.Name = "SerialNumberTextBox"
        '
        'NameTextBox
        '
        resources.ApplyResources(Me.NameTextBox, "NameTextBox")
        Me.NameTextBox.Name = "NameTextBox"
        '
        'SerialNumberLabel
        '
        resources.ApplyResources(Me.SerialNumberLabel, "SerialNumberLabel")
        Me.SerialNumberLabel.Name = "SerialNumberLabel"
        '
        'NameLabel
        '
        resources.ApplyResources(Me.NameLabel, "NameLabel")
        Me.NameLabel.Name = "NameLabel"
        '
        'StatusLabel
        '
        resources.ApplyResources(Me.StatusLabel, "StatusLabel")
        Me.StatusLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StatusLabel.Name = "StatusLabel"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ExpireTextBox, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.ExpireLabel, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.StatusLabel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.StatusTextBox, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.NameTextBox, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.SerialNumberTextBox, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.NameLabel, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.SerialNumberLabel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FeatureTextBox, 1, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'FeatureTextBox
        '
        resources.ApplyResources(Me.FeatureTextBox, "FeatureTextBox")
        Me.FeatureTextBox.Name = "FeatureTextBox"
        '
        'LicenseForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "LicenseForm"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusLabel As LabelCustom
    Friend WithEvents StatusTextBox As TextBoxCustom
    Friend WithEvents SerialNumberTextBox As TextBoxCustom
    Friend WithEvents SerialNumberLabel As LabelCustom
    Friend WithEvents ExpireLabel As LabelCustom
    Friend WithEvents ExpireTextBox As TextBoxCustom
    Friend WithEvents NameTextBox As TextBoxCustom
    Friend WithEvents NameLabel As LabelCustom
    Friend WithEvents ToolStrip1 As dalreVex.Sync.UI.ToolStripCustomBottom
    Friend WithEvents ActivateToolStripButton As dalreVex.Sync.UI.ToolStripButtonCustom
    Friend WithEvents CancelToolStripButton As dalreVex.Sync.UI.ToolStripButtonCustom
    Friend WithEvents ViewLicenseToolStripButton As dalreVex.Sync.UI.ToolStripButtonCustom
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanelCustom
    Friend WithEvents UpdateToolStripButton As ToolStripButtonCustom
    Friend WithEvents FeatureTextBox As TextBoxCustom
    Friend WithEvents Label1 As LabelCustom
End Class
