' Runs a two-page setup wizard. The first page collects web service credentials and the second
' collects a job name. Finishing builds an upload-submission job row and sends it over the message
' bus as an Edit message, then closes the form. The service type comes from the constructor, and
' the sender is created on Load, so it exists before Finish can use it. Button labels and the Back
' button's state follow the selected tab through ConfigureButtons.
Option Compare Text
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus
Imports dalreVex.Sync.Shared
Public Class WelcomeForm

    ''' <summary>
    ''' Stays Nothing until the form loads; the Finish step relies on Load having run first.
    ''' </summary>
    Private WithEvents MsgSender As cSender = Nothing
    ''' <summary>
    ''' Copied unchanged into every job row this form creates.
    ''' </summary>
    Private ServiceType As Integer

    Public Sub New(ByVal _ServiceType As Integer)

        ' This call is required by the designer.
        ServiceType = _ServiceType
        InitializeComponent()

    End Sub

    Private Sub Welcome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MsgSender = New cSender("WelcomeForm")

        Welcome0Label.Text = My.Resources.Welcome.WebService1
        Welcome1Label.Text = My.Resources.Welcome.JobName1
        UserNameLabel.Text = My.Resources.Welcome.WebService2
        PasswordLabel.Text = My.Resources.Welcome.Password
        ' Puts the cursor in the user name box so the user can start typing right away.
        UserNameTextBox.Select()
        ConfigureButtons()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ConfigureButtons()
    End Sub

    ''' <summary>
    ''' Page 0 shows Next with Back disabled, and page 1 shows Finish with Back enabled. Any other
    ''' index leaves the buttons as they were.
    ''' </summary>
    Private Sub ConfigureButtons()
        Select Case TabControl1.SelectedIndex
            Case 0
                NextToolStripButton.Text = My.Resources.Welcome.Next1
                BackToolStripButton.Enabled = False
            Case 1
                NextToolStripButton.Text = My.Resources.Welcome.Finish
                BackToolStripButton.Enabled = True
            Case 2
        End Select
    End Sub

    Private Sub CancelToolStripButton_Click(sender As Object, e As EventArgs) Handles CancelToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub BackToolStripButton_Click(sender As Object, e As EventArgs) Handles BackToolStripButton.Click
        TabControl1.SelectedIndex = TabControl1.SelectedIndex - 1
    End Sub

    Private Sub NextToolStripButton_Click(sender As Object, e As EventArgs) Handles NextToolStripButton.Click
        Select Case TabControl1.SelectedIndex
            Case 0
                ' Both credentials must be non-empty before the job name page opens.
                If UserNameTextBox.Text <> "" And PasswordTextBox.Text <> "" Then
                    TabControl1.SelectTab(1)
                    JobNameTextBox.Select()
                Else
                    MessageBox.Show(My.Resources.Welcome.WebService1)
                End If
            Case 1
                If JobNameTextBox.Text <> "" Then
                    ' The default cursor is restored after both success and a caught failure.
                    Cursor.Current = Cursors.WaitCursor
                    Try

                        ' The table only hosts the new row, which is added to it once
                        ' initialization is done.
                        Dim value As New Sync.Model.JobDataSet.JobDataTable
                        Dim newJob = value.NewJobRow()
                        newJob.ServiceType = ServiceType
                        newJob.JobType = Sync.Model.SharedConstants.JobType.UploadSubmission
                        newJob.JobName = JobNameTextBox.Text
                        ' The account name is derived from this parsed ID, so it must be set
                        ' first.
                        newJob.UserName = DFParser.GetWSIDFromEntry(UserNameTextBox.Text)
                        Dim encrypt As Encryption = New Encryption()
                        ' The row holds the output of Encrypt, not the typed text.
                        newJob.Password = encrypt.Encrypt(PasswordTextBox.Text)

                        newJob.AccountName = DFParser.GetAccountFromRecordIdOrWebserviceId(newJob.UserName)
                        newJob.ExportType = Sync.Model.SharedConstants.ExportTypeConstants.FormsDotNet
                        newJob.DetailProcessType = Sync.Model.SharedConstants.ProcessType.CURRENT_TO_HISTORY
                        newJob.ClearUnsetValues = True
                        ' Runs after every explicit field is set and before the row joins its
                        ' table.
                        JobHelper.InitializeJob(newJob)
                        value.AddJobRow(newJob)
                        Dim jm As New Utilities.JobMessage(Sync.Model.SharedConstants.JobCommandType.Edit,
                                                           Sync.Model.SharedConstants.JobSourceType.Localhost, newJob, Nothing)
                        MsgSender.SendMessage(jm)
                        ' The form closes only after the message is sent; on an exception it stays
                        ' open with the input kept.
                        Me.Close()
                    Catch ex As Exception
                        My.Application.LogToUi(ex, "New Submission Job", True)
                    End Try
                    Cursor.Current = Cursors.Default
                Else
                    MessageBox.Show(My.Resources.Welcome.JobName2)
                End If

            Case 2

        End Select
    End Sub

    Private Sub WelcomeForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter acts as Next, so on page 1 it submits the job.
                NextToolStripButton_Click(Me, New EventArgs)
            Case Keys.F1
                HelpHelper.ViewHelp(HelpHelper.HelpScreen.Blank)
        End Select
    End Sub

    Private Sub ShowPasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ShowPasswordCheckBox.CheckedChanged
        ' Unmasks the password while the box is checked and masks it again when unchecked.
        If ShowPasswordCheckBox.Checked Then
            PasswordTextBox.UseSystemPasswordChar = False
        Else
            PasswordTextBox.UseSystemPasswordChar = True
        End If

    End Sub
End Class
