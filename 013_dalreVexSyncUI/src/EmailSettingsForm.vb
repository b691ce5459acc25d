' Lets the user edit a job's email notification settings, loading each field from the job row or,
' where the row has no value, from the saved application defaults. SaveData writes the edited
' values back to both the job row and those defaults, then passes the row to the _ReturnRow
' callback if one is set. The Test button builds a notification from the unsaved field values and
' sends it through the message bus sender made in the constructor.
Option Compare Text

Imports dalreVex.Sync.Interfaces
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus
Imports dalreVex.Sync.Shared

Public Class EmailSettingsForm
    Inherits BaseForm
    Private HasChanges As Boolean
    Public Delegate Sub ReturnRow(sender As Object)
    ''' <summary>
    ''' Set by the caller before the form is shown; SaveData invokes it with the updated job row,
    ''' and it is skipped when left Nothing.
    ''' </summary>
    Public _ReturnRow As ReturnRow
    Private Job As JobDataSet.JobRow
    Private WithEvents MsgSender As cSender = Nothing
    Private Role As String = "EmailForm"
#Region "Properties"
    Public ReadOnly Property JobID As Guid
        Get
            Return Job.JobID
        End Get
    End Property
#End Region
#Region "Methods"
    Public Sub New(ByVal _Job As JobDataSet.JobRow)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Job = _Job

        'Create a new Message Bus
        MsgSender = New cSender(Role)
    End Sub
#End Region
#Region "Load Save"
    Private Sub EmailSettingsForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Add job name to title
        Me.Text = Me.Text & " | " & Job.JobName
        'Load Data
        If Job.EmailServer = "" Then ServerTextBox.Text = My.Settings.DefaultEmailServer Else ServerTextBox.Text = Job.EmailServer
        If Job.EmailPort = "" Then PortTextBox.Text = My.Settings.DefaultEmailPort Else PortTextBox.Text = Job.EmailPort
        If Job.EmailFrom = "" Then FromTextBox.Text = My.Settings.DefaultEmailFrom Else FromTextBox.Text = Job.EmailFrom
        If Job.EmailUserName = "" Then UserNameTextBox.Text = My.Settings.DefaultEmailUserName Else UserNameTextBox.Text = Job.EmailUserName

        ' The stored password is encrypted, so it is decrypted for display; an empty job value
        ' falls back to the decrypted saved default.
        If Job.EmailPassword = "" Then
            PasswordTextBox.Text = New Encryption().Decrypt(My.Settings.DefaultEmailPassword)
        Else
            PasswordTextBox.Text = New Encryption().Decrypt(Job.EmailPassword)
        End If

        ' SSL is a Boolean column, so a missing value is detected with the null check rather than
        ' an empty-string test.
        If Job.IsEmailSSLNull Then
            SSLCheckBox.Checked = My.Settings.DefaultEmailSSL
        Else
            SSLCheckBox.Checked = Job.EmailSSL
        End If

        ' Only an empty password field enables the show-password box, so a loaded password is not
        ' enabled for display here.
        If PasswordTextBox.Text = "" Then ShowPasswordCheckBox.Enabled = True
    End Sub
    Private Sub SaveData()
        Job.EmailServer = ServerTextBox.Text
        My.Settings.DefaultEmailServer = ServerTextBox.Text

        Job.EmailPort = PortTextBox.Text
        My.Settings.DefaultEmailPort = PortTextBox.Text

        Job.EmailFrom = FromTextBox.Text
        My.Settings.DefaultEmailFrom = FromTextBox.Text

        ' An empty password field leaves both the job's and the default's stored password
        ' unchanged, so clearing the box does not erase a saved password.
        If PasswordTextBox.Text <> "" Then
            Job.EmailPassword = New Encryption().Encrypt(PasswordTextBox.Text)
            My.Settings.DefaultEmailPassword = New Encryption().Encrypt(PasswordTextBox.Text)
        End If

        Job.EmailUserName = UserNameTextBox.Text
        My.Settings.DefaultEmailUserName = UserNameTextBox.Text

        Job.EmailSSL = SSLCheckBox.Checked
        My.Settings.DefaultEmailSSL = SSLCheckBox.Checked

        HasChanges = False

        ' Runs after every field is written, so the callback always receives the fully updated
        ' row.
        If _ReturnRow IsNot Nothing Then _ReturnRow.Invoke(Job)
    End Sub
#End Region
#Region "ToolStrip"

    Private Sub OKToolStripButton_Click(sender As Object, e As EventArgs) Handles OKToolStripButton.Click
        SaveData()
        Me.Close()
    End Sub

    Private Sub CancelToolStripButton_Click(sender As Object, e As EventArgs) Handles CancelToolStripButton.Click
        ' Nothing is written to the job row, so it keeps the values it had when the form opened.
        HasChanges = False
        Me.Close()
    End Sub
#End Region
#Region "Test"

    Private Sub TestToolStripButton_Click(sender As Object, e As EventArgs) Handles TestToolStripButton.Click
        Dim emailsettings As New EmailToForm
        If emailsettings.ShowDialog() = DialogResult.OK Then
            ' Uses the current, possibly unsaved, field values and the plain-text password, so
            ' settings can be tried before OK is pressed.
            Dim notificationMSG As New SendNotificationMessage(JobID,
                           ServerTextBox.Text,
                           PortTextBox.Text,
                           UserNameTextBox.Text,
                           PasswordTextBox.Text,
                           FromTextBox.Text,
                           emailsettings.EmailTo,
                           My.Resources.EmailSettings.Title,
                           My.Resources.EmailSettings.MessageFrom,
                           SSLCheckBox.Checked,
                           False, False, Nothing, True, NotificationProvider.Users)
            MsgSender.SendMessage(notificationMSG)
            ClickFeedback()
        End If
    End Sub

#End Region
#Region "Form"
    Private Sub EmailSettingsForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then HelpHelper.ViewHelp(HelpHelper.HelpScreen.EmailSettings)
    End Sub
#End Region
#Region "Password"
    Private Sub ShowPasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ShowPasswordCheckBox.CheckedChanged
        PasswordTextBox.UseSystemPasswordChar = Not ShowPasswordCheckBox.Checked
    End Sub

    Private Sub PasswordTextBox_TextChanged(sender As Object, e As EventArgs) Handles PasswordTextBox.TextChanged
        If PasswordTextBox.Text = "" Then ShowPasswordCheckBox.Enabled = True
    End Sub
#End Region
#Region "Click Feedback"
    Private Sub ClickFeedback()
        ' Shows a wait cursor for 100 ms on the UI thread, briefly blocking the form as visible
        ' confirmation that the test was sent.
        Cursor.Current = Cursors.WaitCursor
        System.Threading.Thread.Sleep(100)
        Cursor.Current = Cursors.Default
    End Sub
#End Region
End Class
