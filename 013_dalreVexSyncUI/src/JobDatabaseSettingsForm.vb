' Lets the user edit a job row's connection credentials: the username, the password (stored
' encrypted), the SharePoint authorization type and the Salesforce sandbox flag. Load copies the
' row into the controls, decrypting the password, and shows the authorization picker or the
' sandbox box depending on the export type. SaveData validates, encrypts and writes the values
' back into the same row, then passes it to the _ReturnRow callback. OK saves and then closes.
' Cancel closes without asking. Closing while HasChanges is True asks whether to save first.
Option Compare Text

Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities

Public Class JobDatabaseSettingsForm

#Region " Declarations "
    ''' <summary>
    ''' The close prompt appears only while this is True; load, save and cancel all reset it to
    ''' False.
    ''' </summary>
    Private HasChanges As Boolean
    ''' <summary>
    ''' Optional callback from the caller; SaveData invokes it with the updated row, and nothing is
    ''' notified when it is Nothing.
    ''' </summary>
    Public _ReturnRow As ReturnRow
    ''' <summary>
    ''' The caller's row is edited in place, so saved values land directly in the caller's dataset.
    ''' </summary>
    Private Job As JobDataSet.JobRow
#End Region
    Public Delegate Sub ReturnRow(ByVal sender As Object)

    Public ReadOnly Property JobID() As Guid
        Get
            Return Job.JobID
        End Get
    End Property

    Public Sub New(ByVal _Job As JobDataSet.JobRow)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Job = _Job
    End Sub

    Private Sub JobDatabaseSettingsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text &= " | " & Job.JobName
        If Not Job.IsDatabaseUsernameNull Then UsernameTextBox.Text = Job.DatabaseUsername
        If Not Job.IsDatabasePasswordNull Then
            ' The row holds the encrypted password; it is decrypted for display here, and SaveData
            ' encrypts it again before storing it.
            PasswordTextbox.Text = (New Encryption()).Decrypt(Job.DatabasePassword)
            If PasswordTextbox.Text = "" Then ShowPasswordCheckBox.Enabled = True
        End If
        ' Adds the four SharePoint authorization choices, each an AuthType value with a resource
        ' caption, before a selection is made below.
        AuthorizationType._AuthorizationType.AddAuthorizationTypeRow(ConnectionSP.AuthType.SharePointAccessToken, My.Resources.JobDatabaseSettings.SPAccessToken)
        AuthorizationType._AuthorizationType.AddAuthorizationTypeRow(ConnectionSP.AuthType.SharePointClaims, My.Resources.JobDatabaseSettings.SPClaims)
        AuthorizationType._AuthorizationType.AddAuthorizationTypeRow(ConnectionSP.AuthType.SharePointFormsBased, My.Resources.JobDatabaseSettings.SPForms)
        AuthorizationType._AuthorizationType.AddAuthorizationTypeRow(ConnectionSP.AuthType.SharePointWindows, My.Resources.JobDatabaseSettings.SPWindows)
        ' A job with no stored authorization type defaults to SharePoint claims.
        If Not Job.IsAuthorizationTypeNull Then
            Me.AuthenticationTypeComboBox.SelectedValue = Job.AuthorizationType
        Else
            Me.AuthenticationTypeComboBox.SelectedValue = ConnectionSP.AuthType.SharePointClaims
        End If

        ' Custom and SharePoint exports make the authorization picker visible, and Salesforce
        ' exports make the sandbox box visible; any other export type changes neither.
        Select Case Job.ExportType
            Case JobDataSet.ExportTypes.Custom, JobDataSet.ExportTypes.SharePointList, JobDataSet.ExportTypes.SharePointListItems
                Me.AuthenticationTypeComboBox.Visible = True
                Me.AuthenticationTypeLabel.Visible = True
            Case JobDataSet.ExportTypes.Salesforce, JobDataSet.ExportTypes.BatchSalesforce
                Me.SalesforceSandboxCheckBox.Visible = True
                Me.SalesforceSandboxCheckBox.Checked = Job.SalesforceSandbox
        End Select
        ' Reset after filling the controls, so loading does not count as an edit.
        Me.HasChanges = False
        Me.UsernameTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Yes saves and keeps the form open if validation fails, No closes without saving, and Cancel
    ''' aborts the close.
    ''' </summary>
    Private Sub JobDatabaseSettingsForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.HasChanges = True Then
            Select Case MessageBox.Show(My.Resources.JobDatabaseSettings.Save, _
                                        My.Resources.JobDatabaseSettings.Title, _
                                        MessageBoxButtons.YesNoCancel, _
                                        MessageBoxIcon.Question, _
                                        MessageBoxDefaultButton.Button1)
                Case System.Windows.Forms.DialogResult.Yes
                    e.Cancel = Not SaveData()
                Case System.Windows.Forms.DialogResult.No
                    'do nothing
                Case System.Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Function SaveData() As Boolean
        SaveData = True

        Select Case Job.ExportType
            Case JobDataSet.ExportTypes.Custom,
            JobDataSet.ExportTypes.SharePointList,
            JobDataSet.ExportTypes.SharePointListItems
                If Me.AuthenticationTypeComboBox.SelectedValue = ConnectionSP.AuthType.SharePointWindows AndAlso Not Me.UsernameTextBox.Text.Contains("\") Then
                    MessageBox.Show(My.Resources.JobDatabaseSettings.ValidWindowsUser, My.Resources.JobDatabaseSettings.Title)
                    Me.UsernameTextBox.Focus()
                    Return False
                End If
        End Select

        ' An empty box leaves the stored password unchanged. If encryption throws, the error is
        ' logged, the old value is kept, and the save still returns True.
        If Me.PasswordTextbox.Text <> "" Then
            Try
                Dim encryptedValue As String = (New Encryption).Encrypt(Me.PasswordTextbox.Text)
                Job.DatabasePassword = encryptedValue
            Catch ex As Exception
                My.Application.LogToUi(ex, My.Resources.JobDatabaseSettings.Title, False, Job.JobID)
            End Try
        End If

        Job.DatabaseUsername = Me.UsernameTextBox.Text
        ' Written for every export type, even when the picker is hidden; in that case it holds
        ' whatever Load selected.
        Job.AuthorizationType = Me.AuthenticationTypeComboBox.SelectedValue
        Job.SalesforceSandbox = Me.SalesforceSandboxCheckBox.Checked

        Me.HasChanges = False
        If _ReturnRow IsNot Nothing Then _ReturnRow(Job)

    End Function

    Private Sub OKToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKToolStripButton.Click
        ' The form closes only after a successful save; because SaveData cleared HasChanges,
        ' FormClosing does not prompt again.
        If SaveData() Then Close()
    End Sub

    Private Sub CancelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelToolStripButton.Click
        ' Clearing the flag before Close skips the save prompt, discarding edits.
        Me.HasChanges = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' F1 opens the help screen for the job's type, and other job types get no help. Enter acts
    ''' like pressing OK.
    ''' </summary>
    Private Sub JobDatabaseSettingsForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Select Case Job.JobType
                Case JobDataSet.TaskTypes.Export
                    HelpHelper.ViewHelp(HelpHelper.HelpScreen.ExportForm)
                Case JobDataSet.TaskTypes.Sync
                    HelpHelper.ViewHelp(HelpHelper.HelpScreen.SyncForm)
                Case JobDataSet.TaskTypes.Manual
                    HelpHelper.ViewHelp(HelpHelper.HelpScreen.ManualForm)
            End Select
        ElseIf e.KeyCode = Keys.Enter Then
            OKToolStripButton.PerformClick()
        End If
    End Sub

    Private Sub AuthenticationTypeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuthenticationTypeComboBox.SelectedIndexChanged
        ' In access-token mode the same two text boxes hold a client ID and a client secret, so
        ' only the captions change.
        If Me.AuthenticationTypeComboBox.SelectedValue = ConnectionSP.AuthType.SharePointAccessToken Then
            Me.UserNameLabel.Text = My.Resources.JobDatabaseSettings.ClientId
            Me.PasswordLabel.Text = My.Resources.JobDatabaseSettings.ClientSecret
            Me.ShowPasswordCheckBox.Text = My.Resources.JobDatabaseSettings.ShowClientSecret
        Else
            Me.UserNameLabel.Text = My.Resources.JobDatabaseSettings.UserName
            Me.PasswordLabel.Text = My.Resources.JobDatabaseSettings.Password
            Me.ShowPasswordCheckBox.Text = My.Resources.JobDatabaseSettings.ShowPassword
        End If
    End Sub

    Private Sub ShowPasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ShowPasswordCheckBox.CheckedChanged
        ' When the box is checked, the password is shown as plain text.
        Me.PasswordTextbox.UseSystemPasswordChar = Not Me.ShowPasswordCheckBox.Checked
    End Sub

    Private Sub PasswordTextbox_TextChanged(sender As Object, e As EventArgs) Handles PasswordTextbox.TextChanged
        If Me.PasswordTextbox.Text = "" Then Me.ShowPasswordCheckBox.Enabled = True
    End Sub
End Class
