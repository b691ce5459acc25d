<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WelcomeForm
    Inherits dalreVex.Sync.UI.BaseForm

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
    Friend WithEvents Welcome0Label As LabelCustom
    Friend WithEvents UserNameLabel As LabelCustom
    Friend WithEvents UserNameTextBox As TextBoxCustom
    Friend WithEvents PasswordTextBox As TextBoxCustom
    Friend WithEvents PasswordLabel As LabelCustom
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WelcomeForm))
        Me.Welcome0Label = New LabelCustom()
        Me.UserNameLabel = New LabelCustom()
        Me.UserNameTextBox = New TextBoxCustom()
        Me.PasswordTextBox = New TextBoxCustom()
        Me.PasswordLabel = New LabelCustom()
        Me.TabControl1 = New WizardPages()
        Me.TabPage0 = New TabPageCustom()
        Me.TableLayoutPanel1 = New TableLayoutPanelCustom()
        Me.ShowPasswordCheckBox = New CheckBoxCustom()
        Me.TabPage1 = New TabPageCustom()
        Me.TableLayoutPanel2 = New TableLayoutPanelCustom()
        Me.Welcome1Label = New LabelCustom()
        Me.JobNameTextBox = New TextBoxCustom()
        Me.JobNameLabel = New LabelCustom()
        Me.TabPage2 = New TabPageCustom()
        Me.TableLayoutPanel3 = New TableLayoutPanelCustom()
        Me.Welcome2Label = New LabelCustom()
        Me.FormComboBox = New ComboBoxCustom()
        Me.FormDataSet1 = New Model.FormDataSet()
        Me.FormLabel = New LabelCustom()
        Me.ToolStrip1 = New ToolStripCustomBottom()
        Me.CancelToolStripButton = New ToolStripButtonCustom()
        Me.NextToolStripButton = New ToolStripButtonCustom()
        Me.BackToolStripButton = New ToolStripButtonCustom()
        Me.TabControl1.SuspendLayout()
        Me.TabPage0.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.FormDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Welcome0Label
        '
        resources.ApplyResources(Me.Welcome0Label, "Welcome0Label")
        Me.TableLayoutPanel1.SetColumnSpan(Me.Welcome0Label, 2)
        Me.Welcome0Label.Name = "Welcome0Label"
        '
        'UserNameLabel
        '
        resources.ApplyResources(Me.UserNameLabel, "UserNameLabel")
        Me.UserNameLabel.Name = "UserNameLabel"
        '
        'UserNameTextBox
        '
        resources.ApplyResources(Me.UserNameTextBox, "UserNameTextBox")
        Me.UserNameTextBox.Name = "UserNameTextBox"
        '
        'PasswordTextBox
        '
        resources.ApplyResources(Me.PasswordTextBox, "PasswordTextBox")
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.UseSystemPasswordChar = True
        '
        'PasswordLabel
        '
        resources.ApplyResources(Me.PasswordLabel, "PasswordLabel")
        Me.PasswordLabel.Name = "PasswordLabel"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage0)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TabPage0
        '
        Me.TabPage0.BackColor = System.Drawing.Color.White
        Me.TabPage0.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.TabPage0, "TabPage0")
        Me.TabPage0.Name = "TabPage0"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Welcome0Label, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PasswordTextBox, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.UserNameTextBox, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.UserNameLabel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PasswordLabel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ShowPasswordCheckBox, 1, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ShowPasswordCheckBox
        '
        resources.ApplyResources(Me.ShowPasswordCheckBox, "ShowPasswordCheckBox")
        Me.ShowPasswordCheckBox.Name = "ShowPasswordCheckBox"
        Me.ShowPasswordCheckBox.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Welcome1Label, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.JobNameTextBox, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.JobNameLabel, 0, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Welcome1Label
        '
        resources.ApplyResources(Me.Welcome1Label, "Welcome1Label")
        Me.TableLayoutPanel2.SetColumnSpan(Me.Welcome1Label, 2)
        Me.Welcome1Label.Name = "Welcome1Label"
        '
        'JobNameTextBox
        '
        resources.ApplyResources(Me.JobNameTextBox, "JobNameTextBox")
        Me.JobNameTextBox.Name = "JobNameTextBox"
        '
        'JobNameLabel
        '
        resources.ApplyResources(Me.JobNameLabel, "JobNameLabel")
        Me.JobNameLabel.Name = "JobNameLabel"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.Welcome2Label, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.FormComboBox, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.FormLabel, 0, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'Welcome2Label
        '
        resources.ApplyResources(Me.Welcome2Label, "Welcome2Label")
        Me.TableLayoutPanel3.SetColumnSpan(Me.Welcome2Label, 2)
        Me.Welcome2Label.Name = "Welcome2Label"
        '
        'FormComboBox
        '
        resources.ApplyResources(Me.FormComboBox, "FormComboBox")
        Me.FormComboBox.DataSource = Me.FormDataSet1
        Me.FormComboBox.DisplayMember = "Form.Name"
        Me.FormComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormComboBox.FormattingEnabled = True
        Me.FormComboBox.Name = "FormComboBox"
        Me.FormComboBox.ValueMember = "Form.ID"
        '
        'FormDataSet1
        '
        Me.FormDataSet1.DataSetName = "FormDataSet"
        Me.FormDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'FormLabel
        '
        resources.ApplyResources(Me.FormLabel, "FormLabel")
        Me.FormLabel.Name = "FormLabel"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelToolStripButton, Me.NextToolStripButton, Me.BackToolStripButton})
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
        'NextToolStripButton
        '
        Me.NextToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.NextToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.NextToolStripButton, "NextToolStripButton")
        Me.NextToolStripButton.Name = "NextToolStripButton"
        Me.NextToolStripButton.Padding = New System.Windows.Forms.Padding(8)
        '
        'BackToolStripButton
        '
        Me.BackToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.BackToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.BackToolStripButton, "BackToolStripButton")
        Me.BackToolStripButton.Name = "BackToolStripButton"
        Me.BackToolStripButton.Padding = New System.Windows.Forms.Padding(8)
        '
        'WelcomeForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.Name = "WelcomeForm"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage0.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.FormDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As WizardPages
    Friend WithEvents TabPage0 As TabPageCustom
    Friend WithEvents TabPage2 As TabPageCustom
    Friend WithEvents Welcome2Label As LabelCustom
    Friend WithEvents FormComboBox As ComboBoxCustom
    Friend WithEvents FormLabel As LabelCustom
    Friend WithEvents FormDataSet1 As Model.FormDataSet
    Friend WithEvents TabPage1 As TabPageCustom
    Friend WithEvents Welcome1Label As LabelCustom
    Friend WithEvents JobNameLabel As LabelCustom
    Friend WithEvents JobNameTextBox As TextBoxCustom
    Friend WithEvents ToolStrip1 As ToolStripCustomBottom
    Friend WithEvents BackToolStripButton As ToolStripButtonCustom
    Friend WithEvents CancelToolStripButton As ToolStripButtonCustom
    Friend WithEvents NextToolStripButton As ToolStripButtonCustom
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanelCustom
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanelCustom
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanelCustom
    Friend WithEvents ShowPasswordCheckBox As CheckBoxCustom
End Class
