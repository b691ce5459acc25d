' Edits the user name, password and account name of one job row in a dialog, with labels and help
' chosen by job type. Load fills the text boxes from the row, and edits stay in the boxes until
' SaveData writes them back. OK, or Yes at the close prompt, runs SaveData, then hands the row to
' the optional callback. When an HTTP or QuickBooks job gets a new web service id, SaveData also
' sends a message through the sender created in Load, so Load must run before any save. Text
' comparison here ignores case.
Option Compare Text

Imports System.ComponentModel
Imports System.Drawing
Imports dalreVex.Sync.[Shared]
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus

Public Class JobSettingsForm
    ''' <summary>
    ''' Callback type used to pass the saved row back to whoever opened the form.
    ''' </summary>
    Public Delegate Sub ReturnRow(sender As Object)
    ''' <summary>
    ''' Called by SaveData with the edited row. If it is left as Nothing, the call is skipped.
    ''' </summary>
    Public _ReturnRow As ReturnRow
    ''' <summary>
    ''' Decides whether closing asks to save. Load, SaveData and Cancel clear it.
    ''' </summary>
    Private HasChanges As Boolean

    ' Properties
    Dim Job As JobDataSet.JobRow
    Public ReadOnly Property JobID As Guid
        Get
            Return Job.JobID
        End Get
    End Property

#Region " Private Field And Constants "
    ''' <summary>
    ''' Created in Load and used by SaveData to send job messages.
    ''' </summary>
    Dim WithEvents MsgSender As cSender = Nothing
    Dim Role As String = "JobSettingsForm"
#End Region

#Region " Constructor "
    Public Sub New(Job As JobDataSet.JobRow)
        InitializeComponent()

        Me.Job = Job
    End Sub
#End Region

#Region " Event Handlers "
    Private Sub JobSettingsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        MsgSender = New cSender(Role)

        If Not Job.IsUserNameNull Then
            UserNameTextBox.Text = Job.UserName
        End If
        ' The password is stored encrypted and decrypted only for display.
        If Not Job.IsPasswordNull Then
            PasswordTextBox.Text = (New Encryption).Decrypt(Job.Password)
        End If
        If Not Job.IsAccountNameNull Then
            AccountNameTextBox.Text = Job.AccountName
        End If
        ' The reveal checkbox is enabled only when no password is shown, here or later when the
        ' box is emptied.
        If PasswordTextBox.Text = "" Then
            ShowPasswordCheckBox.Enabled = True
        End If
        Me.Text = My.Resources.JobSettings.Title + " | " + Job.JobName

        ' HTTP and QuickBooks jobs treat the user name as a web service entry and hide the account
        ' name. Email and FTP jobs keep the account field. Other types keep the default labels.
        Select Case Job.JobType
            Case SharedConstants.JobType.HTTP 'Box Cloud
                UserNameLabel.Text = My.Resources.JobSettings.WebService
                AccountNameLabel.Visible = False
                AccountNameTextBox.Visible = False
            Case SharedConstants.JobType.Email
                UserNameLabel.Text = My.Resources.JobSettings.Email
                If Not Job.IsAccountNameNull Then
                    AccountNameTextBox.Text = Job.AccountName
                End If
            Case SharedConstants.JobType.QuickBooks
                UserNameLabel.Text = My.Resources.JobSettings.WebService
                AccountNameLabel.Visible = False
                AccountNameTextBox.Visible = False
            Case SharedConstants.JobType.FTP
                UserNameLabel.Text = My.Resources.JobSettings.Email
                If Not Job.IsAccountNameNull Then
                    AccountNameTextBox.Text = Job.AccountName
                End If
        End Select

        ' Clear the flag that changes have been made
        HasChanges = False

        ' Give user name the focus
        UserNameTextBox.Focus()

    End Sub

    Private Sub JobSettingsForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If HasChanges Then
            ' Yes saves and lets the form close, and No closes without touching the row. Cancel
            ' keeps the dialog open.
            Select Case MessageBox.Show(My.Resources.JobSettings.Save,
                My.Resources.JobSettings.Title,
                MessageBoxButtons.YesNoCancel,
                MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button1)
                Case Windows.Forms.DialogResult.Yes
                    SaveData()
                Case Windows.Forms.DialogResult.No
                    ' Forget the changes.
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub SaveData()
        Dim UserName As String = UserNameTextBox.Text
        Dim JobNameChange As Boolean = False
        Dim OldUserName As String = Nothing
        ' For HTTP and QuickBooks jobs, the entry is reduced to a web service id before comparing.
        ' Because comparison ignores case, a change in case alone counts as no change.
        Select Case Job.JobType
            Case SharedConstants.JobType.HTTP, SharedConstants.JobType.QuickBooks
                UserName = DFParser.GetWSIDFromEntry(UserName)
                OldUserName = Job.UserName
                If Job.UserName <> UserName Then
                    JobNameChange = True
                End If
        End Select
        ' A blank password box leaves the stored password as it was, so blanking does not erase
        ' it.
        If PasswordTextBox.Text <> "" Then
            Job.Password = (New Encryption).Encrypt(PasswordTextBox.Text)
        End If
        Job.UserName = UserName
        Job.AccountName = AccountNameTextBox.Text
        If JobNameChange Then

            LogHelper.Log("Changing web service from " & OldUserName & " to " & UserName, "Change Web Service", Job.JobID, TraceEventType.Information)

            ' A QuickBooks job loads its schema and asks for OAuth validation. Other job types
            ' clear every preview and ask for a schema update, because the old schema belongs to
            ' the previous web service.
            Select Case Job.JobType
                Case SharedConstants.JobType.QuickBooks
                    ' validate new web service

                    Dim JobSchema As New SchemaDataSet
                    FileHelper.LoadSchemaDataSet(Job.JobID, JobSchema)

                    Dim Message As New JobMessage(SharedConstants.JobCommandType.ValidOAuth,
                                           SharedConstants.JobSourceType.Jobs,
                                           Job,
                                           JobSchema,
                                           Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                                           Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                    MsgSender.SendMessage(Message)

                Case Else
                    ' remove WS.xml
                    FileHelper.ClearPreview(JobID, Model.SharedConstants.PreviewType.AllPreviews)
                    ' remove schema
                    Dim Message As New JobMessage(SharedConstants.JobCommandType.UpdateSchema,
                                          SharedConstants.JobSourceType.JobSettings,
                                          Job,
                                          Nothing, Nothing,
                                          Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                                          "", Nothing, Nothing, Nothing, Nothing)
                    MsgSender.SendMessage(Message)
            End Select
        End If
        ' Cleared so the FormClosing that follows OK does not prompt a second time.
        HasChanges = False
        If _ReturnRow IsNot Nothing Then
            _ReturnRow(Job)
        End If
    End Sub

    Private Sub CancelToolStripButton_Click(sender As Object, e As EventArgs) Handles CancelToolStripButton.Click
        ' Clearing the flag first makes the close discard the edits without a prompt.
        HasChanges = False
        Me.Close()
    End Sub

    Private Sub OKToolStripButton_Click(sender As Object, e As EventArgs) Handles OKToolStripButton.Click
        ' The save runs before Close, so FormClosing sees a cleared flag.
        SaveData()
        Me.Close()
    End Sub

    Private Sub JobSettingsForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F1 opens the help page for the job type, and Enter acts like OK.
        If e.KeyCode = Keys.F1 Then
            Select Case Job.JobType
                Case SharedConstants.JobType.HTTP 'Cloud
                    HelpHelper.ViewHelp(HelpHelper.HelpScreen.Job_Settings_Dialog_Cloud)
                Case SharedConstants.JobType.Email 'Email
                    HelpHelper.ViewHelp(HelpHelper.HelpScreen.Job_Settings_Dialog_Email)
                Case SharedConstants.JobType.QuickBooks
                    HelpHelper.ViewHelp(HelpHelper.HelpScreen.Job_Settings_Dialog_QuickBooks)
                Case SharedConstants.JobType.FTP 'FTP
                    HelpHelper.ViewHelp(HelpHelper.HelpScreen.Job_Settings_Dialog_FTP)
            End Select
        ElseIf e.KeyCode = Keys.Enter Then
            OKToolStripButton.PerformClick()
        End If
    End Sub

    Private Sub ShowPasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ShowPasswordCheckBox.CheckedChanged
        ' When checked, the password is shown as plain text.
        PasswordTextBox.UseSystemPasswordChar = Not ShowPasswordCheckBox.Checked
    End Sub

    Private Sub PasswordTextBox_TextChanged(sender As Object, e As EventArgs) Handles PasswordTextBox.TextChanged
        If PasswordTextBox.Text = "" Then
            ShowPasswordCheckBox.Enabled = True
        End If
    End Sub

#End Region

#Region " User Interface "

#End Region

End Class
