<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LicenseWizardForm
    Inherits dalreVex.Sync.UI.BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseWizardForm))
        Me.ToolStrip1 = New dalreVex.Sync.UI.ToolStripCustomBottom()
        Me.NextToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.BackToolStripButton = New dalreVex.Sync.UI.ToolStripButtonCustom()
        Me.TabControl1 = New dalreVex.Sync.UI.WizardPages()
        Me.WelcomeTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel6 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.Label1 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label9 = New dalreVex.Sync.UI.LabelCustom()
        Me.HasLicenseTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel1 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.NoLicenseLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.NoLicenseRadioButton = New System.Windows.Forms.RadioButton()
        Me.YesLicenseRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label4 = New dalreVex.Sync.UI.LabelCustom()
        Me.AccountTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel2 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.NameLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.Label5 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label6 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label7 = New dalreVex.Sync.UI.LabelCustom()
        Me.AccountTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label3 = New dalreVex.Sync.UI.LabelCustom()
        Me.Label11 = New dalreVex.Sync.UI.LabelCustom()
        Me.NameTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.EmailTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.PasswordTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.ShowPasswordCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.AskLaterCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.LicenseTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel4 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.SerialNumberTextBox = New dalreVex.Sync.UI.TextBoxCustom()
        Me.Label2 = New dalreVex.Sync.UI.LabelCustom()
        Me.NoLicenseCheckBox = New dalreVex.Sync.UI.CheckBoxCustom()
        Me.Label = New dalreVex.Sync.UI.LabelCustom()
        Me.ResultTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel3 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.Label10 = New dalreVex.Sync.UI.LabelCustom()
        Me.ResultLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.NextTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel5 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.SubmissionsLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.SubmissionsRadioButton = New System.Windows.Forms.RadioButton()
        Me.LookupRadioButton = New System.Windows.Forms.RadioButton()
        Me.LookupLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.DispatchRadioButton = New System.Windows.Forms.RadioButton()
        Me.DispatchLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.GpsRadioButton = New System.Windows.Forms.RadioButton()
        Me.GpsLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.NothingRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label8 = New dalreVex.Sync.UI.LabelCustom()
        Me.StatusTabPage = New dalreVex.Sync.UI.TabPageCustom()
        Me.TableLayoutPanel7 = New dalreVex.Sync.UI.TableLayoutPanelCustom()
        Me.StatusProgressBar = New System.Windows.Forms.ProgressBar()
        Me.StatusLabel = New dalreVex.Sync.UI.LabelCustom()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.AccountBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.LicenseBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.WelcomeTabPage.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.HasLicenseTabPage.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.AccountTabPage.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.LicenseTabPage.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.ResultTabPage.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.NextTabPage.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.StatusTabPage.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NextToolStripButton, Me.BackToolStripButton})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.TabStop = True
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.WelcomeTabPage)
        Me.TabControl1.Controls.Add(Me.HasLicenseTabPage)
        Me.TabControl1.Controls.Add(Me.AccountTabPage)
        Me.TabControl1.Controls.Add(Me.LicenseTabPage)
        Me.TabControl1.Controls.Add(Me.ResultTabPage)
        Me.TabControl1.Controls.Add(Me.NextTabPage)
        Me.TabControl1.Controls.Add(Me.StatusTabPage)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'WelcomeTabPage
        '
        Me.WelcomeTabPage.BackColor = System.Drawing.Color.White
        Me.WelcomeTabPage.Controls.Add(Me.TableLayoutPanel6)
        resources.ApplyResources(Me.WelcomeTabPage, "WelcomeTabPage")
        Me.WelcomeTabPage.Name = "WelcomeTabPage"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.Label1, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label9, 2, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.TableLayoutPanel6.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Name = "Label1"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'HasLicenseTabPage
        '
        Me.HasLicenseTabPage.BackColor = System.Drawing.Color.White
        Me.HasLicenseTabPage.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.HasLicenseTabPage, "HasLicenseTabPage")
        Me.HasLicenseTabPage.Name = "HasLicenseTabPage"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.NoLicenseLabel, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.NoLicenseRadioButton, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.YesLicenseRadioButton, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 2, 6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'NoLicenseLabel
        '
        resources.ApplyResources(Me.NoLicenseLabel, "NoLicenseLabel")
        Me.TableLayoutPanel1.SetColumnSpan(Me.NoLicenseLabel, 2)
        Me.NoLicenseLabel.Name = "NoLicenseLabel"
        '
        'NoLicenseRadioButton
        '
        resources.ApplyResources(Me.NoLicenseRadioButton, "NoLicenseRadioButton")
        Me.NoLicenseRadioButton.Checked = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.NoLicenseRadioButton, 2)
        Me.NoLicenseRadioButton.Name = "NoLicenseRadioButton"
        Me.NoLicenseRadioButton.TabStop = True
        Me.NoLicenseRadioButton.UseVisualStyleBackColor = True
        '
        'YesLicenseRadioButton
        '
        resources.ApplyResources(Me.YesLicenseRadioButton, "YesLicenseRadioButton")
        Me.TableLayoutPanel1.SetColumnSpan(Me.YesLicenseRadioButton, 2)
        Me.YesLicenseRadioButton.Name = "YesLicenseRadioButton"
        Me.YesLicenseRadioButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'AccountTabPage
        '
        Me.AccountTabPage.BackColor = System.Drawing.Color.White
        Me.AccountTabPage.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.AccountTabPage, "AccountTabPage")
        Me.AccountTabPage.Name = "AccountTabPage"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.NameLabel, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.AccountTextBox, 4, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.NameTextBox, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.EmailTextBox, 3, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.PasswordTextBox, 3, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.ShowPasswordCheckBox, 3, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.AskLaterCheckBox, 3, 10)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'NameLabel
        '
        resources.ApplyResources(Me.NameLabel, "NameLabel")
        Me.NameLabel.Name = "NameLabel"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'AccountTextBox
        '
        resources.ApplyResources(Me.AccountTextBox, "AccountTextBox")
        Me.AccountTextBox.Name = "AccountTextBox"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.TableLayoutPanel2.SetColumnSpan(Me.Label3, 4)
        Me.Label3.Name = "Label3"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'NameTextBox
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.NameTextBox, 2)
        resources.ApplyResources(Me.NameTextBox, "NameTextBox")
        Me.NameTextBox.Name = "NameTextBox"
        '
        'EmailTextBox
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.EmailTextBox, 2)
        resources.ApplyResources(Me.EmailTextBox, "EmailTextBox")
        Me.EmailTextBox.Name = "EmailTextBox"
        '
        'PasswordTextBox
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.PasswordTextBox, 2)
        resources.ApplyResources(Me.PasswordTextBox, "PasswordTextBox")
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.UseSystemPasswordChar = True
        '
        'ShowPasswordCheckBox
        '
        resources.ApplyResources(Me.ShowPasswordCheckBox, "ShowPasswordCheckBox")
        Me.TableLayoutPanel2.SetColumnSpan(Me.ShowPasswordCheckBox, 2)
        Me.ShowPasswordCheckBox.Name = "ShowPasswordCheckBox"
        Me.ShowPasswordCheckBox.UseVisualStyleBackColor = True
        '
        'AskLaterCheckBox
        '
        resources.ApplyResources(Me.AskLaterCheckBox, "AskLaterCheckBox")
        Me.TableLayoutPanel2.SetColumnSpan(Me.AskLaterCheckBox, 2)
        Me.AskLaterCheckBox.Name = "AskLaterCheckBox"
        Me.AskLaterCheckBox.UseVisualStyleBackColor = True
        '
        'LicenseTabPage
        '
        Me.LicenseTabPage.BackColor = System.Drawing.Color.White
        Me.LicenseTabPage.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.LicenseTabPage, "LicenseTabPage")
        Me.LicenseTabPage.Name = "LicenseTabPage"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.SerialNumberTextBox, 3, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.NoLicenseCheckBox, 3, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label, 1, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'SerialNumberTextBox
        '
        resources.ApplyResources(Me.SerialNumberTextBox, "SerialNumberTextBox")
        Me.SerialNumberTextBox.Name = "SerialNumberTextBox"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'NoLicenseCheckBox
        '
        resources.ApplyResources(Me.NoLicenseCheckBox, "NoLicenseCheckBox")
        Me.NoLicenseCheckBox.Name = "NoLicenseCheckBox"
        Me.NoLicenseCheckBox.UseVisualStyleBackColor = True
        '
        'Label
        '
        resources.ApplyResources(Me.Label, "Label")
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label, 3)
        Me.Label.Name = "Label"
        '
        'ResultTabPage
        '
        Me.ResultTabPage.BackColor = System.Drawing.Color.White
        Me.ResultTabPage.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.ResultTabPage, "ResultTabPage")
        Me.ResultTabPage.Name = "ResultTabPage"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ResultLabel, 2, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label10, 2)
        Me.Label10.Name = "Label10"
        '
        'ResultLabel
        '
        resources.ApplyResources(Me.ResultLabel, "ResultLabel")
        Me.ResultLabel.Name = "ResultLabel"
        '
        'NextTabPage
        '
        Me.NextTabPage.BackColor = System.Drawing.Color.White
        Me.NextTabPage.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.NextTabPage, "NextTabPage")
        Me.NextTabPage.Name = "NextTabPage"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.SubmissionsLabel, 3, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.SubmissionsRadioButton, 2, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.LookupRadioButton, 2, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.LookupLabel, 3, 7)
        Me.TableLayoutPanel5.Controls.Add(Me.DispatchRadioButton, 2, 9)
        Me.TableLayoutPanel5.Controls.Add(Me.DispatchLabel, 3, 10)
        Me.TableLayoutPanel5.Controls.Add(Me.GpsRadioButton, 2, 12)
        Me.TableLayoutPanel5.Controls.Add(Me.GpsLabel, 3, 13)
        Me.TableLayoutPanel5.Controls.Add(Me.NothingRadioButton, 2, 15)
        Me.TableLayoutPanel5.Controls.Add(Me.Label8, 1, 1)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'SubmissionsLabel
        '
        resources.ApplyResources(Me.SubmissionsLabel, "SubmissionsLabel")
        Me.SubmissionsLabel.Name = "SubmissionsLabel"
        '
        'SubmissionsRadioButton
        '
        resources.ApplyResources(Me.SubmissionsRadioButton, "SubmissionsRadioButton")
        Me.SubmissionsRadioButton.Checked = True
        Me.TableLayoutPanel5.SetColumnSpan(Me.SubmissionsRadioButton, 2)
        Me.SubmissionsRadioButton.Name = "SubmissionsRadioButton"
        Me.SubmissionsRadioButton.TabStop = True
        Me.SubmissionsRadioButton.UseVisualStyleBackColor = True
        '
        'LookupRadioButton
        '
        resources.ApplyResources(Me.LookupRadioButton, "LookupRadioButton")
        Me.TableLayoutPanel5.SetColumnSpan(Me.LookupRadioButton, 2)
        Me.LookupRadioButton.Name = "LookupRadioButton"
        Me.LookupRadioButton.UseVisualStyleBackColor = True
        '
        'LookupLabel
        '
        resources.ApplyResources(Me.LookupLabel, "LookupLabel")
        Me.LookupLabel.Name = "LookupLabel"
        '
        'DispatchRadioButton
        '
        resources.ApplyResources(Me.DispatchRadioButton, "DispatchRadioButton")
        Me.TableLayoutPanel5.SetColumnSpan(Me.DispatchRadioButton, 2)
        Me.DispatchRadioButton.Name = "DispatchRadioButton"
        Me.DispatchRadioButton.UseVisualStyleBackColor = True
        '
        'DispatchLabel
        '
        resources.ApplyResources(Me.DispatchLabel, "DispatchLabel")
        Me.DispatchLabel.Name = "DispatchLabel"
        '
        'GpsRadioButton
        '
        resources.ApplyResources(Me.GpsRadioButton, "GpsRadioButton")
        Me.TableLayoutPanel5.SetColumnSpan(Me.GpsRadioButton, 2)
        Me.GpsRadioButton.Name = "GpsRadioButton"
        Me.GpsRadioButton.UseVisualStyleBackColor = True
        '
        'GpsLabel
        '
        resources.ApplyResources(Me.GpsLabel, "GpsLabel")
        Me.GpsLabel.Name = "GpsLabel"
        '
        'NothingRadioButton
        '
        resources.ApplyResources(Me.NothingRadioButton, "NothingRadioButton")
        Me.TableLayoutPanel5.SetColumnSpan(Me.NothingRadioButton, 2)
        Me.NothingRadioButton.Name = "NothingRadioButton"
        Me.NothingRadioButton.UseVisualStyleBackColor = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.TableLayoutPanel5.SetColumnSpan(Me.Label8, 3)
        Me.Label8.Name = "Label8"
        '
        'StatusTabPage
        '
        Me.StatusTabPage.BackColor = System.Drawing.Color.White
        Me.StatusTabPage.Controls.Add(Me.TableLayoutPanel7)
        resources.ApplyResources(Me.StatusTabPage, "StatusTabPage")
        Me.StatusTabPage.Name = "StatusTabPage"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.StatusProgressBar, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.StatusLabel, 2, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'StatusProgressBar
        '
        resources.ApplyResources(Me.StatusProgressBar, "StatusProgressBar")
        Me.TableLayoutPanel7.SetColumnSpan(Me.StatusProgressBar, 2)
        Me.StatusProgressBar.MarqueeAnimationSpeed = 10
        Me.StatusProgressBar.Name = "StatusProgressBar"
        Me.StatusProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'StatusLabel
        '
        resources.ApplyResources(Me.StatusLabel, "StatusLabel")
        Me.StatusLabel.Name = "StatusLabel"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.ShapeContainer1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.dalreVex.Sync.UI.My.Resources.Resources.dalreVex_118x40
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        resources.ApplyResources(Me.LineShape1, "LineShape1")
        Me.LineShape1.Name = "LineShape1"
        '
        'AccountBackgroundWorker
        '
        Me.AccountBackgroundWorker.WorkerReportsProgress = True
        '
        'LicenseBackgroundWorker
        '
        Me.LicenseBackgroundWorker.WorkerReportsProgress = True
        '
        'LicenseWizardForm
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "LicenseWizardForm"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.WelcomeTabPage.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.HasLicenseTabPage.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.AccountTabPage.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.LicenseTabPage.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResultTabPage.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.NextTabPage.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.StatusTabPage.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As ToolStripCustomBottom
    Friend WithEvents TabControl1 As WizardPages
    Friend WithEvents HasLicenseTabPage As TabPageCustom
    Friend WithEvents AccountTabPage As TabPageCustom
    Friend WithEvents NextToolStripButton As ToolStripButtonCustom
    Friend WithEvents BackToolStripButton As ToolStripButtonCustom
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanelCustom
    Friend WithEvents NoLicenseLabel As LabelCustom
    Friend WithEvents YesLicenseRadioButton As RadioButton
    Friend WithEvents NoLicenseRadioButton As RadioButton
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanelCustom
    Friend WithEvents Label3 As LabelCustom
    Friend WithEvents NameLabel As LabelCustom
    Friend WithEvents NameTextBox As TextBoxCustom
    Friend WithEvents Label5 As LabelCustom
    Friend WithEvents Label6 As LabelCustom
    Friend WithEvents Label7 As LabelCustom
    Friend WithEvents AccountTextBox As TextBoxCustom
    Friend WithEvents EmailTextBox As TextBoxCustom
    Friend WithEvents PasswordTextBox As TextBoxCustom
    Friend WithEvents LicenseTabPage As TabPageCustom
    Friend WithEvents ResultTabPage As TabPageCustom
    Friend WithEvents NextTabPage As TabPageCustom
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanelCustom
    Friend WithEvents ResultLabel As LabelCustom
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanelCustom
    Friend WithEvents Label As LabelCustom
    Friend WithEvents SerialNumberTextBox As TextBoxCustom
    Friend WithEvents Label2 As LabelCustom
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanelCustom
    Friend WithEvents Label8 As LabelCustom
    Friend WithEvents SubmissionsLabel As LabelCustom
    Friend WithEvents SubmissionsRadioButton As RadioButton
    Friend WithEvents LookupRadioButton As RadioButton
    Friend WithEvents LookupLabel As LabelCustom
    Friend WithEvents DispatchRadioButton As RadioButton
    Friend WithEvents DispatchLabel As LabelCustom
    Friend WithEvents GpsRadioButton As RadioButton
    Friend WithEvents GpsLabel As LabelCustom
    Friend WithEvents NothingRadioButton As RadioButton
    Friend WithEvents NoLicenseCheckBox As CheckBoxCustom
    Friend WithEvents Label4 As LabelCustom
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents WelcomeTabPage As TabPageCustom
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanelCustom
    Friend WithEvents Label1 As LabelCustom
    Friend WithEvents Label9 As LabelCustom
    Friend WithEvents Label10 As LabelCustom
    Friend WithEvents Label11 As LabelCustom
    Friend WithEvents StatusTabPage As TabPageCustom
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanelCustom
    Friend WithEvents StatusProgressBar As ProgressBar
    Friend WithEvents StatusLabel As LabelCustom
    Friend WithEvents AccountBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LicenseBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ShowPasswordCheckBox As CheckBoxCustom
    Friend WithEvents AskLaterCheckBox As CheckBoxCustom
End Class
