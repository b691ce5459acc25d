<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailToForm
    Inherits BaseForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmailToForm))
        Me.TableLayoutPanelCustom1 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.LabelCustom1 = New dalreVex.Sync.UI.LabelCustom()
        Me.EmailToTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.ToolStripCustomBottom1 = New dalreVex.Sync.UI.ToolStripCustomBottom()
        Me.CancelToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OkToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanelCustom1.SuspendLayout()
        Me.ToolStripCustomBottom1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelCustom1
        '
        Me.TableLayoutPanelCustom1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelCustom1.ColumnCount = 2
        Me.TableLayoutPanelCustom1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelCustom1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCustom1.Controls.Add(Me.LabelCustom1, 0, 1)
        Me.TableLayoutPanelCustom1.Controls.Add(Me.EmailToTextBox, 1, 1)
        Me.TableLayoutPanelCustom1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCustom1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCustom1.Name = "TableLayoutPanelCustom1"
        Me.TableLayoutPanelCustom1.Padding = New System.Windows.Forms.Padding(10)
        Me.TableLayoutPanelCustom1.RowCount = 3
        Me.TableLayoutPanelCustom1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelCustom1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCustom1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCustom1.Size = New System.Drawing.Size(353, 132)
        Me.TableLayoutPanelCustom1.TabIndex = 0
        '
        'LabelCustom1
        '
        Me.LabelCustom1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelCustom1.AutoSize = True
        Me.LabelCustom1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LabelCustom1.Location = New System.Drawing.Point(13, 37)
        Me.LabelCustom1.Name = "LabelCustom1"
        Me.LabelCustom1.Size = New System.Drawing.Size(69, 15)
        Me.LabelCustom1.TabIndex = 0
        Me.LabelCustom1.Text = "Send test to"
        '
        'EmailToTextBox
        '
        Me.EmailToTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EmailToTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.EmailToTextBox.Location = New System.Drawing.Point(88, 33)
        Me.EmailToTextBox.Name = "EmailToTextBox"
        Me.EmailToTextBox.Size = New System.Drawing.Size(252, 23)
        Me.EmailToTextBox.TabIndex = 1
        '
        'ToolStripCustomBottom1
        '
        Me.ToolStripCustomBottom1.BackColor = System.Drawing.Color.White
        Me.ToolStripCustomBottom1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStripCustomBottom1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripCustomBottom1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelToolStripButton, Me.OkToolStripButton})
        Me.ToolStripCustomBottom1.Location = New System.Drawing.Point(0, 90)
        Me.ToolStripCustomBottom1.Name = "ToolStripCustomBottom1"
        Me.ToolStripCustomBottom1.Padding = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me.ToolStripCustomBottom1.Size = New System.Drawing.Size(353, 42)
        Me.ToolStripCustomBottom1.TabIndex = 1
        Me.ToolStripCustomBottom1.Text = "ToolStripCustomBottom1"
        '
        'CancelToolStripButton
        '
        Me.CancelToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CancelToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CancelToolStripButton.Image = CType(resources.GetObject("CancelToolStripButton.Image"), System.Drawing.Image)
        Me.CancelToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CancelToolStripButton.Name = "CancelToolStripButton"
        Me.CancelToolStripButton.Padding = New System.Windows.Forms.Padding(8)
        Me.CancelToolStripButton.Size = New System.Drawing.Size(63, 35)
        Me.CancelToolStripButton.Text = "Cancel"
        '
        'OkToolStripButton
        '
        Me.OkToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.OkToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.OkToolStripButton.Image = CType(resources.GetObject("OkToolStripButton.Image"), System.Drawing.Image)
        Me.OkToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OkToolStripButton.Name = "OkToolStripButton"
        Me.OkToolStripButton.Padding = New System.Windows.Forms.Padding(8)
        Me.OkToolStripButton.Size = New System.Drawing.Size(43, 35)
        Me.OkToolStripButton.Text = "OK"
        '
        'EmailToForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(353, 132)
        Me.Controls.Add(Me.ToolStripCustomBottom1)
        Me.Controls.Add(Me.TableLayoutPanelCustom1)
        Me.KeyPreview = True
        Me.Name = "EmailToForm"
        Me.Text = "Email Test"
        Me.TableLayoutPanelCustom1.ResumeLayout(False)
        Me.TableLayoutPanelCustom1.PerformLayout()
        Me.ToolStripCustomBottom1.ResumeLayout(False)
        Me.ToolStripCustomBottom1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanelCustom1 As TableLayoutPanelCustom
    Friend WithEvents ToolStripCustomBottom1 As ToolStripCustomBottom
    Friend WithEvents CancelToolStripButton As ToolStripButton
    Friend WithEvents OkToolStripButton As ToolStripButton
    Friend WithEvents LabelCustom1 As LabelCustom
    Friend WithEvents EmailToTextBox As TextBoxCustom
End Class
