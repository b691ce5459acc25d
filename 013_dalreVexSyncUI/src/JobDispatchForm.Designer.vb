<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JobDispatchForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JobDispatchForm))
        Me.JobBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.JobDataSet = New dalreVex.Sync.Model.JobDataSet()
        Me.ExportTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ExportTypeDataSet = New dalreVex.Sync.Model.ExportTypeDataSet()
        Me.TableLayoutPanel1 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.JobNameLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.JobNameTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.ExportTypeLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.ExportTypeComboBox = New dalreVex.Sync.UI.ComboBoxCustom()
        Me.ExportPathLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.ExportPathTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.TableNameLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.TableNameTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.SQLStatementLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SQLStatementTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.FilterLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.FilterTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.PostSQLStatementLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.PostSQLStatementTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.StatusSQLStatementLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.StatusSQLStatementTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.IncludeColumnHeadersCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.SettingsButton = New dalreVex.Sync.UI.ButtonCustom()
        Me.ToolStrip1 = New dalreVex.Sync.UI.ToolStripCustomNoBorder()
        Me.CancelToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.OKToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.RunJobToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.StatusToolStripLabel = New dalreVex.Sync.UI.ToolStripLabelCustom()
        Me.JobIDToolStripLabel = New dalreVex.Sync.UI.ToolStripLabelCustom()
        CType(Me.JobBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JobDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportTypeDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'JobBindingSource
        '
        Me.JobBindingSource.DataMember = "Job"
        Me.JobBindingSource.DataSource = Me.JobDataSet
        '
        'JobDataSet
        '
        Me.JobDataSet.DataSetName = "JobDataSet"
        Me.JobDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ExportTypeBindingSource
        '
        Me.ExportTypeBindingSource.DataMember = "ExportType"
        Me.ExportTypeBindingSource.DataSource = Me.ExportTypeDataSet
        '
        'ExportTypeDataSet
        '
        Me.ExportTypeDataSet.DataSetName = "ExportTypeDataSet"
        Me.ExportTypeDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.JobNameLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.JobNameTextBox, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ExportTypeLabel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ExportTypeComboBox, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ExportPathLabel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ExportPathTextBox, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableNameLabel, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableNameTextBox, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.SQLStatementLabel, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.SQLStatementTextBox, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.FilterLabel, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.FilterTextBox, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.PostSQLStatementLabel, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.PostSQLStatementTextBox, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.StatusSQLStatementLabel, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.StatusSQLStatementTextBox, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.SettingsButton, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.IncludeColumnHeadersCheckBox, 1, 8)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'JobNameLabel
        '
        resources.ApplyResources(Me.JobNameLabel, "JobNameLabel")
        Me.JobNameLabel.Name = "JobNameLabel"
        '
        'JobNameTextBox
        '
        Me.JobNameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "JobName", True))
        resources.ApplyResources(Me.JobNameTextBox, "JobNameTextBox")
        Me.JobNameTextBox.Name = "JobNameTextBox"
        '
        'ExportTypeLabel
        '
        resources.ApplyResources(Me.ExportTypeLabel, "ExportTypeLabel")
        Me.ExportTypeLabel.Name = "ExportTypeLabel"
        '
        'ExportTypeComboBox
        '
        Me.ExportTypeComboBox.DataSource = Me.ExportTypeBindingSource
        Me.ExportTypeComboBox.DisplayMember = "Name"
        Me.ExportTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ExportTypeComboBox, "ExportTypeComboBox")
        Me.ExportTypeComboBox.Name = "ExportTypeComboBox"
        Me.ExportTypeComboBox.ValueMember = "ID"
        '
        'ExportPathLabel
        '
        resources.ApplyResources(Me.ExportPathLabel, "ExportPathLabel")
        Me.ExportPathLabel.Name = "ExportPathLabel"
        '
        'ExportPathTextBox
        '
        Me.ExportPathTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "ExportPath", True))
        resources.ApplyResources(Me.ExportPathTextBox, "ExportPathTextBox")
        Me.ExportPathTextBox.Name = "ExportPathTextBox"
        '
        'TableNameLabel
        '
        resources.ApplyResources(Me.TableNameLabel, "TableNameLabel")
        Me.TableNameLabel.Name = "TableNameLabel"
        '
        'TableNameTextBox
        '
        Me.TableNameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "TableName", True))
        resources.ApplyResources(Me.TableNameTextBox, "TableNameTextBox")
        Me.TableNameTextBox.Name = "TableNameTextBox"
        '
        'SQLStatementLabel
        '
        resources.ApplyResources(Me.SQLStatementLabel, "SQLStatementLabel")
        Me.SQLStatementLabel.Name = "SQLStatementLabel"
        '
        'SQLStatementTextBox
        '
        Me.SQLStatementTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "SQLStatement", True))
        resources.ApplyResources(Me.SQLStatementTextBox, "SQLStatementTextBox")
        Me.SQLStatementTextBox.Multiline = True
        Me.SQLStatementTextBox.Name = "SQLStatementTextBox"
        '
        'FilterLabel
        '
        resources.ApplyResources(Me.FilterLabel, "FilterLabel")
        Me.FilterLabel.Name = "FilterLabel"
        '
        'FilterTextBox
        '
        Me.FilterTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "Filter", True))
        resources.ApplyResources(Me.FilterTextBox, "FilterTextBox")
        Me.FilterTextBox.Name = "FilterTextBox"
        '
        'PostSQLStatementLabel
        '
        resources.ApplyResources(Me.PostSQLStatementLabel, "PostSQLStatementLabel")
        Me.PostSQLStatementLabel.Name = "PostSQLStatementLabel"
        '
        'PostSQLStatementTextBox
        '
        Me.PostSQLStatementTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "PostSQLStatement", True))
        resources.ApplyResources(Me.PostSQLStatementTextBox, "PostSQLStatementTextBox")
        Me.PostSQLStatementTextBox.Multiline = True
        Me.PostSQLStatementTextBox.Name = "PostSQLStatementTextBox"
        '
        'StatusSQLStatementLabel
        '
        resources.ApplyResources(Me.StatusSQLStatementLabel, "StatusSQLStatementLabel")
        Me.StatusSQLStatementLabel.Name = "StatusSQLStatementLabel"
        '
        'StatusSQLStatementTextBox
        '
        Me.StatusSQLStatementTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.JobBindingSource, "StatusSQLStatement", True))
        resources.ApplyResources(Me.StatusSQLStatementTextBox, "StatusSQLStatementTextBox")
        Me.StatusSQLStatementTextBox.Multiline = True
        Me.StatusSQLStatementTextBox.Name = "StatusSQLStatementTextBox"
        '
        'IncludeColumnHeadersCheckBox
        '
        Me.IncludeColumnHeadersCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.JobBindingSource, "IncludeColumnHeaders", True))
        resources.ApplyResources(Me.IncludeColumnHeadersCheckBox, "IncludeColumnHeadersCheckBox")
        Me.IncludeColumnHeadersCheckBox.Name = "IncludeColumnHeadersCheckBox"
        Me.IncludeColumnHeadersCheckBox.UseVisualStyleBackColor = True
        '
        'SettingsButton
        '
        resources.ApplyResources(Me.SettingsButton, "SettingsButton")
        Me.SettingsButton.Name = "SettingsButton"
        Me.SettingsButton.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelToolStripButton, Me.OKToolStripButton, Me.RunJobToolStripButton, Me.StatusToolStripLabel, Me.JobIDToolStripLabel})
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
        'RunJobToolStripButton
        '
        Me.RunJobToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.RunJobToolStripButton, "RunJobToolStripButton")
        Me.RunJobToolStripButton.Image = My.Resources.Resources.Run_16x16
        Me.RunJobToolStripButton.Name = "RunJobToolStripButton"
        Me.RunJobToolStripButton.Padding = New System.Windows.Forms.Padding(8)
        '
        'StatusToolStripLabel
        '
        resources.ApplyResources(Me.StatusToolStripLabel, "StatusToolStripLabel")
        Me.StatusToolStripLabel.Name = "StatusToolStripLabel"
        '
        'JobIDToolStripLabel
        '
        resources.ApplyResources(Me.JobIDToolStripLabel, "JobIDToolStripLabel")
        Me.JobIDToolStripLabel.Name = "JobIDToolStripLabel"
        '
        'JobDispatchForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "JobDispatchForm"
        CType(Me.JobBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JobDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportTypeDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents JobBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents JobDataSet As dalreVex.Sync.Model.JobDataSet
    Friend WithEvents ExportTypeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ExportTypeDataSet As dalreVex.Sync.Model.ExportTypeDataSet
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanelCustom
    Friend WithEvents JobNameLabel As LabelCustom
    Friend WithEvents JobNameTextBox As TextBoxCustom
    Friend WithEvents ExportTypeLabel As LabelCustom
    Friend WithEvents ExportTypeComboBox As ComboBoxCustom
    Friend WithEvents ExportPathLabel As LabelCustom
    Friend WithEvents ExportPathTextBox As TextBoxCustom
    Friend WithEvents TableNameLabel As LabelCustom
    Friend WithEvents TableNameTextBox As TextBoxCustom
    Friend WithEvents SQLStatementLabel As LabelCustom
    Friend WithEvents SQLStatementTextBox As TextBoxCustom
    Friend WithEvents FilterLabel As LabelCustom
    Friend WithEvents FilterTextBox As TextBoxCustom
    Friend WithEvents PostSQLStatementLabel As LabelCustom
    Friend WithEvents PostSQLStatementTextBox As TextBoxCustom
    Friend WithEvents StatusSQLStatementLabel As LabelCustom
    Friend WithEvents StatusSQLStatementTextBox As TextBoxCustom
    Friend WithEvents IncludeColumnHeadersCheckBox As CheckBoxCustom
    Friend WithEvents SettingsButton As ButtonCustom
    Friend WithEvents ToolStrip1 As ToolStripCustomNoBorder
    Friend WithEvents CancelToolStripButton As ToolStripButtonCustom
    Friend WithEvents OKToolStripButton As ToolStripButtonCustom
    Friend WithEvents RunJobToolStripButton As ToolStripButtonCustom
    Friend WithEvents StatusToolStripLabel As ToolStripLabelCustom
    Friend WithEvents JobIDToolStripLabel As ToolStripLabelCustom
End Class
