<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileSystemForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileSystemForm))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ComputerToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.SftpToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.DropboxToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.BoxToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.GoogleDriveToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComputerToolStripButton, Me.SftpToolStripButton, Me.DropboxToolStripButton, Me.BoxToolStripButton, Me.GoogleDriveToolStripButton})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ComputerToolStripButton
        '
        resources.ApplyResources(Me.ComputerToolStripButton, "ComputerToolStripButton")
        Me.ComputerToolStripButton.Image = My.Resources.Resources.BrowseFolder_32x32
        Me.ComputerToolStripButton.Name = "ComputerToolStripButton"
        '
        'SftpToolStripButton
        '
        Me.SftpToolStripButton.Image = My.Resources.Resources.BrowseSftp_32x32
        resources.ApplyResources(Me.SftpToolStripButton, "SftpToolStripButton")
        Me.SftpToolStripButton.Name = "SftpToolStripButton"
        '
        'DropboxToolStripButton
        '
        resources.ApplyResources(Me.DropboxToolStripButton, "DropboxToolStripButton")
        Me.DropboxToolStripButton.Image = My.Resources.Resources.dropbox_windows_32x32
        Me.DropboxToolStripButton.Name = "DropboxToolStripButton"
        '
        'BoxToolStripButton
        '
        resources.ApplyResources(Me.BoxToolStripButton, "BoxToolStripButton")
        Me.BoxToolStripButton.Image = My.Resources.Resources.box_navy_32x32
        Me.BoxToolStripButton.Name = "BoxToolStripButton"
        '
        'GoogleDriveToolStripButton
        '
        resources.ApplyResources(Me.GoogleDriveToolStripButton, "GoogleDriveToolStripButton")
        Me.GoogleDriveToolStripButton.Image = My.Resources.Resources.drive_32
        Me.GoogleDriveToolStripButton.Name = "GoogleDriveToolStripButton"
        '
        'FileSystemForm
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FileSystemForm"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ComputerToolStripButton As ToolStripButtonCustom
    Friend WithEvents DropboxToolStripButton As ToolStripButtonCustom
    Friend WithEvents BoxToolStripButton As ToolStripButtonCustom
    Friend WithEvents GoogleDriveToolStripButton As ToolStripButtonCustom
    Friend WithEvents SftpToolStripButton As ToolStripButtonCustom
End Class
