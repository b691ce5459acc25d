' Builds a new job from a two-page wizard: a web service user and password on the first page, a
' job name on the second. The constructor lays the three text boxes into the two inherited table
' panels through AddRow, and GoForward checks each page before moving on or finishing. On finish a
' job row is filled, added to a standalone JobDataTable and sent as an Edit JobMessage over the
' message bus, and then the form closes. Option Compare Text makes string comparisons here
' case-insensitive.
Option Compare Text
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Shared

''' <summary>
''' New upload job wizard on WizardForm, as WelcomeForm is for submission jobs: the web service user
''' and password, then the job name. Finish sends the new job (role and source = JobSource) to
''' MainForm, which opens its job form. WelcomeDispatchForm and WelcomeGpsForm set another type.
''' </summary>
Public Class WelcomeUploadForm
    Inherits WizardForm

    ''' <summary>
    ''' These are upload defaults, protected so that a subclass can overwrite both after MyBase.New
    ''' and before GoForward copies them into the row and the message.
    ''' </summary>
    Protected JobType As SharedConstants.JobType = SharedConstants.JobType.Upload
    Protected JobSource As SharedConstants.JobSourceType = SharedConstants.JobSourceType.WelcomeUploadForm
    Private ServiceType As Integer
    Private UserNameTextBox As New TextBoxCustom With {.Dock = DockStyle.Fill}
    Private PasswordTextBox As New TextBoxCustom With {.Dock = DockStyle.Top, .UseSystemPasswordChar = True}
    Private JobNameTextBox As New TextBoxCustom With {.Dock = DockStyle.Fill}

    ''' <summary>
    ''' Panel 1 gets the prompt label in row 0, the user box in row 1 and the password box in row 2;
    ''' panel 2 gets the job name prompt and its box.
    ''' </summary>
    Public Sub New(ByVal _ServiceType As Integer)
        ServiceType = _ServiceType
        AddRow(TableLayoutPanel1, 0, Nothing, New LabelCustom With {.Text = My.Resources.Welcome.WebService1, .AutoSize = True})
        AddRow(TableLayoutPanel1, 1, My.Resources.Welcome.WebService2, UserNameTextBox)
        AddRow(TableLayoutPanel1, 2, My.Resources.Welcome.Password, PasswordTextBox)
        AddRow(TableLayoutPanel2, 0, Nothing, New LabelCustom With {.Text = My.Resources.Welcome.JobName1, .AutoSize = True})
        AddRow(TableLayoutPanel2, 1, Nothing, JobNameTextBox)
    End Sub

    ''' <summary>
    ''' Only columns 2 and 3 are used: with no caption the control sits in column 2 spanning both,
    ''' otherwise a new label takes column 2 and the control column 3, so row 1 of panel 1 gets its
    ''' caption at (2,1) and the user box at (3,1).
    ''' </summary>
    Private Sub AddRow(Panel As TableLayoutPanel, Row As Integer, Caption As String, Value As Control)
        If Caption Is Nothing Then
            Panel.Controls.Add(Value, 2, Row)
            Panel.SetColumnSpan(Value, 2)
        Else
            Panel.Controls.Add(New LabelCustom With {.Text = Caption, .AutoSize = True}, 2, Row)
            Panel.Controls.Add(Value, 3, Row)
        End If
    End Sub

    Private Sub WelcomeUploadForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = My.Application.Info.Title
        UserNameTextBox.Select()
    End Sub

    ''' <summary>
    ''' Only the welcome and start pages are handled; on any other selected page Next does nothing.
    ''' </summary>
    Public Overrides Sub GoForward()
        Select Case WizardPages1.SelectedIndex
            Case inWelcome
                ' Both fields must be non-empty; otherwise the first page's prompt text is shown
                ' again and the page stays.
                If UserNameTextBox.Text <> "" And PasswordTextBox.Text <> "" Then
                    WizardPages1.SelectTab(inStart)
                    JobNameTextBox.Select()
                Else
                    MessageBox.Show(My.Resources.Welcome.WebService1)
                End If
            Case inStart
                If JobNameTextBox.Text = "" Then
                    MessageBox.Show(My.Resources.Welcome.JobName2)
                    Exit Sub
                End If
                Try
                    Dim value As New JobDataSet.JobDataTable
                    Dim newJob = value.NewJobRow()
                    newJob.ServiceType = ServiceType
                    newJob.JobType = JobType
                    newJob.JobName = JobNameTextBox.Text
                    ' UserName holds the ID that DFParser extracts from the entry, and AccountName
                    ' is then derived from that stored ID, so this order matters.
                    newJob.UserName = DFParser.GetWSIDFromEntry(UserNameTextBox.Text)
                    newJob.Password = New Encryption().Encrypt(PasswordTextBox.Text)
                    newJob.AccountName = DFParser.GetAccountFromRecordIdOrWebserviceId(newJob.UserName)
                    JobHelper.InitializeJob(newJob)
                    value.AddJobRow(newJob)
                    Dim sender As New MessageBus.cSender(JobSource.ToString)
                    sender.SendMessage(New JobMessage(SharedConstants.JobCommandType.Edit, JobSource, newJob, Nothing))
                    ' Close runs only after SendMessage returns; a throw anywhere above skips it,
                    ' is logged to the UI by the Catch, and leaves the form open.
                    Close()
                Catch ex As Exception
                    My.Application.LogToUi(ex, Text, True)
                End Try
        End Select
    End Sub

End Class
