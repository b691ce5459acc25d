<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubmissionViewForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SubmissionViewForm))
        Me.SubmissionOutDataSet = New dalreVex.Sync.Model.SubmissionRecDataSet()
        Me.RecBindingSource = New BindingSource(Me.components)
        Me.TabControl1 = New TabControlCustom()
        Me.HistoryTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.DataGridView1 = New DataGridViewCustom()
        Me.RecDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JobNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorMsg = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.SubmissionTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TreeView1 = New dalreVex.Sync.UI.TreeViewCustom()
        Me.RawTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.XmlTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PathTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ViewToolStripButton = New ToolStripButtonCustom()
        CType(Me.SubmissionOutDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.HistoryTabPage.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SubmissionTabPage.SuspendLayout()
        Me.RawTabPage.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SubmissionOutDataSet
        '
        Me.SubmissionOutDataSet.DataSetName = "SubmissionOutDataSet"
        Me.SubmissionOutDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'RecBindingSource
        '
        Me.RecBindingSource.DataMember = "Rec"
        Me.RecBindingSource.DataSource = Me.SubmissionOutDataSet
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.HistoryTabPage)
        Me.TabControl1.Controls.Add(Me.SubmissionTabPage)
        Me.TabControl1.Controls.Add(Me.RawTabPage)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'HistoryTabPage
        '
        Me.HistoryTabPage.BackColor = System.Drawing.Color.White
        Me.HistoryTabPage.Controls.Add(Me.DataGridView1)
        resources.ApplyResources(Me.HistoryTabPage, "HistoryTabPage")
        Me.HistoryTabPage.Name = "HistoryTabPage"
        Me.HistoryTabPage.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RecDateDataGridViewTextBoxColumn, Me.JobNameDataGridViewTextBoxColumn, Me.RecTypeDataGridViewTextBoxColumn, Me.ErrorMsg})
        Me.DataGridView1.DataSource = Me.RecBindingSource
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.GridColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        '
        'RecDateDataGridViewTextBoxColumn
        '
        Me.RecDateDataGridViewTextBoxColumn.DataPropertyName = "RecDate"
        resources.ApplyResources(Me.RecDateDataGridViewTextBoxColumn, "RecDateDataGridViewTextBoxColumn")
        Me.RecDateDataGridViewTextBoxColumn.Name = "RecDateDataGridViewTextBoxColumn"
        Me.RecDateDataGridViewTextBoxColumn.ReadOnly = True
        '
        'JobNameDataGridViewTextBoxColumn
        '
        Me.JobNameDataGridViewTextBoxColumn.DataPropertyName = "JobName"
        resources.ApplyResources(Me.JobNameDataGridViewTextBoxColumn, "JobNameDataGridViewTextBoxColumn")
        Me.JobNameDataGridViewTextBoxColumn.Name = "JobNameDataGridViewTextBoxColumn"
        Me.JobNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'RecTypeDataGridViewTextBoxColumn
        '
        Me.RecTypeDataGridViewTextBoxColumn.DataPropertyName = "RecType"
        resources.ApplyResources(Me.RecTypeDataGridViewTextBoxColumn, "RecTypeDataGridViewTextBoxColumn")
        Me.RecTypeDataGridViewTextBoxColumn.Name = "RecTypeDataGridViewTextBoxColumn"
        Me.RecTypeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ErrorMsg
        '
        Me.ErrorMsg.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ErrorMsg.DataPropertyName = "ErrorMsg"
        resources.ApplyResources(Me.ErrorMsg, "ErrorMsg")
        Me.ErrorMsg.Name = "ErrorMsg"
        Me.ErrorMsg.ReadOnly = True
        '
        'SubmissionTabPage
        '
        Me.SubmissionTabPage.BackColor = System.Drawing.Color.White
        Me.SubmissionTabPage.Controls.Add(Me.TreeView1)
        resources.ApplyResources(Me.SubmissionTabPage, "SubmissionTabPage")
        Me.SubmissionTabPage.Name = "SubmissionTabPage"
        Me.SubmissionTabPage.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        resources.ApplyResources(Me.TreeView1, "TreeView1")
        Me.TreeView1.Name = "TreeView1"
        '
        'RawTabPage
        '
        Me.RawTabPage.BackColor = System.Drawing.Color.White
        Me.RawTabPage.Controls.Add(Me.XmlTextBox)
        Me.RawTabPage.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.RawTabPage, "RawTabPage")
        Me.RawTabPage.Name = "RawTabPage"
        '
        'XmlTextBox
        '
        Me.XmlTextBox.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.XmlTextBox, "XmlTextBox")
        Me.XmlTextBox.Name = "XmlTextBox"
        Me.XmlTextBox.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.PathTextBox)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'PathTextBox
        '
        Me.PathTextBox.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.PathTextBox, "PathTextBox")
        Me.PathTextBox.Name = "PathTextBox"
        Me.PathTextBox.ReadOnly = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewToolStripButton})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ViewToolStripButton
        '
        Me.ViewToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ViewToolStripButton.BackColor = System.Drawing.Color.White
        Me.ViewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ViewToolStripButton, "ViewToolStripButton")
        Me.ViewToolStripButton.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.ViewToolStripButton.Name = "ViewToolStripButton"
        '
        'SubmissionViewForm
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.Name = "SubmissionViewForm"
        CType(Me.SubmissionOutDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.HistoryTabPage.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SubmissionTabPage.ResumeLayout(False)
        Me.RawTabPage.ResumeLayout(False)
        Me.RawTabPage.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents PathTextBox As TextBoxCustom
    Friend WithEvents XmlTextBox As TextBoxCustom
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ViewToolStripButton As ToolStripButtonCustom
    Friend WithEvents TabControl1 As TabControlCustom
    Friend WithEvents SubmissionTabPage As TabPageCustom
    Friend WithEvents TreeView1 As TreeViewCustom
    Friend WithEvents RawTabPage As TabPageCustom
    Friend WithEvents HistoryTabPage As TabPageCustom
    Friend WithEvents DataGridView1 As DataGridViewCustom
    Friend WithEvents RecBindingSource As BindingSource
    Friend WithEvents SubmissionOutDataSet As dalreVex.Sync.Model.SubmissionRecDataSet
    Friend WithEvents OutDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents RecDateDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents JobNameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents RecTypeDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ErrorMsg As DataGridViewLinkColumn
End Class
