<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FolderBrowserForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FolderBrowserForm))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ToolStrip2 = New dalreVex.Sync.UI.ToolStripCustomBottom()
        Me.CancelToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.OKToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.ToolStrip1 = New dalreVex.Sync.UI.ToolStripCustomTop()
        Me.UpToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PathToolStripTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Folder")
        Me.ImageList1.Images.SetKeyName(1, "File")
        '
        'ListView1
        '
        Me.ListView1.Activation = System.Windows.Forms.ItemActivation.TwoClick
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.ListView1, "ListView1")
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelToolStripButton, Me.OKToolStripButton})
        Me.ToolStrip2.Name = "ToolStrip2"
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
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpToolStripButton, Me.ToolStripSeparator1, Me.PathToolStripTextBox})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Table
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'UpToolStripButton
        '
        resources.ApplyResources(Me.UpToolStripButton, "UpToolStripButton")
        Me.UpToolStripButton.Name = "UpToolStripButton"
        Me.UpToolStripButton.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'PathToolStripTextBox
        '
        Me.PathToolStripTextBox.Name = "PathToolStripTextBox"
        Me.PathToolStripTextBox.ReadOnly = True
        resources.ApplyResources(Me.PathToolStripTextBox, "PathToolStripTextBox")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.ListView1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'FolderBrowserForm
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FolderBrowserForm"
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip1 As ToolStripCustomTop
    Friend WithEvents UpToolStripButton As ToolStripButtonCustom
    Friend WithEvents ToolStrip2 As ToolStripCustomBottom
    Friend WithEvents OKToolStripButton As ToolStripButtonCustom
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents CancelToolStripButton As ToolStripButtonCustom
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PathToolStripTextBox As System.Windows.Forms.ToolStripTextBox
End Class
