<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorForm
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
        Me.MessageTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.ToolStripCustomBottom1 = New dalreVex.Sync.UI.ToolStripCustomBottom()
        Me.CloseToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.EmailToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripCustomBottom1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MessageTextBox
        '
        Me.MessageTextBox.BackColor = System.Drawing.Color.White
        Me.MessageTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessageTextBox.Location = New System.Drawing.Point(0, 0)
        Me.MessageTextBox.Multiline = True
        Me.MessageTextBox.Name = "MessageTextBox"
        Me.MessageTextBox.ReadOnly = True
        Me.MessageTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MessageTextBox.Size = New System.Drawing.Size(520, 258)
        Me.MessageTextBox.TabIndex = 0
        '
        'ToolStripCustomBottom1
        '
        Me.ToolStripCustomBottom1.BackColor = System.Drawing.Color.White
        Me.ToolStripCustomBottom1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStripCustomBottom1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripCustomBottom1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripButton, Me.EmailToolStripButton})
        Me.ToolStripCustomBottom1.Location = New System.Drawing.Point(0, 258)
        Me.ToolStripCustomBottom1.Name = "ToolStripCustomBottom1"
        Me.ToolStripCustomBottom1.Padding = New System.Windows.Forms.Padding(0, 2, 6, 2)
        Me.ToolStripCustomBottom1.Size = New System.Drawing.Size(520, 42)
        Me.ToolStripCustomBottom1.TabIndex = 1
        '
        'CloseToolStripButton
        '
        Me.CloseToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CloseToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CloseToolStripButton.Name = "CloseToolStripButton"
        Me.CloseToolStripButton.Padding = New System.Windows.Forms.Padding(8)
        Me.CloseToolStripButton.Size = New System.Drawing.Size(56, 35)
        Me.CloseToolStripButton.Text = "Close"
        '
        'EmailToolStripButton
        '
        Me.EmailToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.EmailToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.EmailToolStripButton.Name = "EmailToolStripButton"
        Me.EmailToolStripButton.Padding = New System.Windows.Forms.Padding(8)
        Me.EmailToolStripButton.Size = New System.Drawing.Size(100, 35)
        Me.EmailToolStripButton.Text = "Email Support"
        '
        'ErrorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(520, 300)
        Me.Controls.Add(Me.MessageTextBox)
        Me.Controls.Add(Me.ToolStripCustomBottom1)
        Me.Name = "ErrorForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Error"
        Me.ToolStripCustomBottom1.ResumeLayout(False)
        Me.ToolStripCustomBottom1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MessageTextBox As TextBoxCustom
    Friend WithEvents ToolStripCustomBottom1 As ToolStripCustomBottom
    Friend WithEvents CloseToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EmailToolStripButton As System.Windows.Forms.ToolStripButton
End Class
