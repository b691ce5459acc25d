' Runs a tabbed license wizard that validates a user's account, then either refreshes an existing
' license, requests a demo license or activates an entered serial number, and finally opens a
' follow-on setup form. Next and Back choose tabs by fixed indexes, and every tab change calls
' ConfigureTab to set up the buttons and fields for the new page. The slow account and license
' calls run on BackgroundWorkers while the Status tab is shown. Each worker puts the index of the
' next tab in e.Result, and its completion handler selects that tab. The shared ck result and the
' outcome flags carry state between pages, and the message bus reports a license reload and any
' errors.
Option Compare Text

Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.[Shared]

Public Class LicenseWizardForm

    ''' <summary>
    ''' Latest license check result. Load fills it, and the workers replace it after registering or
    ''' requesting a license. ConfigureTab and the Next/Back routing read it to decide which pages
    ''' apply.
    ''' </summary>
    Dim ck As CheckResult

    ''' <summary>
    ''' Tab indexes that Select Case and SelectTab compare against TabControl1.SelectedIndex. They
    ''' must match the order of the pages in the TabControl.
    ''' </summary>
    Dim inWelcome As Integer = 0
    Dim inHasLicense As Integer = 1
    Dim inAccount As Integer = 2
    Dim inLicense As Integer = 3
    Dim inResult As Integer = 4
    Dim inNext As Integer = 5
    Dim inStatus As Integer = 6

    ''' <summary>
    ''' Created in Load before any page can start a worker. The workers and PostException send
    ''' through it.
    ''' </summary>
    Dim WithEvents MsgSender As MessageBus.cSender = Nothing

    ''' <summary>
    ''' Outcome flags that only the Result page reads. Nothing in this form sets them back to False
    ''' once they are True.
    ''' </summary>
    Dim accountValidated As Boolean = False
    Dim willRequestLicense As Boolean = False
    Dim licenseAdded As Boolean = False
    Dim licenseEntered As Boolean = False
    Dim licenseActivated As Boolean = False

    Dim title As String = "License Wizard"

    Private Sub LicenseWizardForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.LicenseWizard.Welcome

        LogHelper.Log("Starting license wizard.", title, Nothing, TraceEventType.Information)

        '<message bus>
        MsgSender = New MessageBus.cSender(title)
        '</message bus>

        ck = dalreVex.Sync.Shared.ApplicationHelper.Check(True)
        ' Runs after ck is assigned because the Account and Next pages read it.
        ' SelectedIndexChanged may not fire for the initial tab.
        ConfigureTab()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ConfigureTab()
    End Sub

    ''' <summary>
    ''' Sets the Next/Back captions and enabled state for the current page and focuses its main
    ''' input. While the Status tab shows, both buttons are disabled and the progress bar restarts
    ''' at 0, so the user cannot navigate during a worker run.
    ''' </summary>
    Private Sub ConfigureTab()
        Select Case TabControl1.SelectedIndex
            Case inWelcome
                NextToolStripButton.Text = My.Resources.Welcome.Next1
                NextToolStripButton.Enabled = True
                BackToolStripButton.Enabled = False
            Case inHasLicense
                NextToolStripButton.Text = My.Resources.Welcome.Next1
                NextToolStripButton.Enabled = True
                BackToolStripButton.Enabled = True

                ' The demo-license choice is reselected every time this page is entered, so an
                ' earlier choice does not survive a Back.
                NoLicenseRadioButton.Select()
            Case inAccount
                NextToolStripButton.Text = My.Resources.Welcome.Next1
                NextToolStripButton.Enabled = True
                BackToolStripButton.Enabled = True

                ' With a valid license the name is not asked for; it is only passed to the demo
                ' request. Account and email are prefilled from ck only when empty, so user edits
                ' survive going back and forth.
                If ck.Valid = True Then
                    NameLabel.Visible = False
                    NameTextBox.Visible = False

                    If AccountTextBox.Text = "" Then AccountTextBox.Text = ck.AccountCode
                    If EmailTextBox.Text = "" Then EmailTextBox.Text = ck.Email

                    AccountTextBox.Select()
                Else
                    NameTextBox.Select()
                End If
            Case inLicense
                NextToolStripButton.Text = My.Resources.Welcome.Next1
                NextToolStripButton.Enabled = True
                BackToolStripButton.Enabled = True
                SerialNumberTextBox.Select()
            Case inResult
                NextToolStripButton.Text = My.Resources.Welcome.Next1
                NextToolStripButton.Enabled = True
                BackToolStripButton.Enabled = True
                ' Builds the summary from the flags, with paragraphs separated by blank lines.
                ' Example: account validated, demo requested but rejected, no serial entered gives
                ' the account-success text, then the license-fail text, and no activation line.
                If accountValidated Then
                    ResultLabel.Text = My.Resources.LicenseWizard.ResultAccountSuccess
                Else
                    ResultLabel.Text = My.Resources.LicenseWizard.ResultAccountFail
                End If

                ' Only the demo path in AccountBackgroundWorker sets willRequestLicense.
                If willRequestLicense Then
                    If licenseAdded Then
                        ResultLabel.Text &= vbCrLf & vbCrLf & My.Resources.LicenseWizard.ResultLicenseSuccess
                    Else
                        ResultLabel.Text &= vbCrLf & vbCrLf & My.Resources.LicenseWizard.ResultLicenseFail
                    End If
                End If

                If licenseEntered Then
                    If licenseActivated Then
                        ResultLabel.Text &= vbCrLf & vbCrLf & My.Resources.LicenseWizard.ResultActivateSuccess
                    Else
                        ResultLabel.Text &= vbCrLf & vbCrLf & My.Resources.LicenseWizard.ResultActivateFail
                    End If
                End If
            Case inNext
                NextToolStripButton.Text = My.Resources.Welcome.Finish
                NextToolStripButton.Enabled = True
                BackToolStripButton.Enabled = True

                ' The Features enum converts to Boolean here, so any nonzero flag set shows the
                ' lookup option. The next lines test single flags instead.
                LookupLabel.Visible = ck.Features
                LookupRadioButton.Visible = ck.Features
                DispatchLabel.Visible = ck.Features.HasFlag(Sync.Model.SharedConstants.Features.FieldDispatch)
                DispatchRadioButton.Visible = ck.Features.HasFlag(Sync.Model.SharedConstants.Features.FieldDispatch)
                GpsLabel.Visible = ck.Features.HasFlag(Sync.Model.SharedConstants.Features.FieldTrack)
                GpsRadioButton.Visible = ck.Features.HasFlag(Sync.Model.SharedConstants.Features.FieldTrack)

                SubmissionsRadioButton.Select()
            Case inStatus
                NextToolStripButton.Text = My.Resources.Welcome.Next1
                NextToolStripButton.Enabled = False
                BackToolStripButton.Enabled = False
                StatusProgressBar.Value = 0
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors the Next routing. From Account it returns to Welcome when the license is valid,
    ''' because Next skipped the HasLicense page in that case.
    ''' </summary>
    Private Sub BackToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackToolStripButton.Click

        Select Case TabControl1.SelectedIndex
            Case inHasLicense
                TabControl1.SelectTab(inWelcome)
            Case inAccount
                If ck.Valid Then
                    TabControl1.SelectTab(inWelcome)
                Else
                    TabControl1.SelectTab(inHasLicense)
                End If
            Case inLicense
                TabControl1.SelectTab(inAccount)
            Case inResult
                TabControl1.SelectTab(inLicense)
            Case inNext
                TabControl1.SelectTab(inResult)
            Case inStatus
                'ignore
        End Select
    End Sub

    ''' <summary>
    ''' Account and License pages do not change tabs directly. Their Process methods either flag
    ''' input errors and stay, or move to Status and start a worker.
    ''' </summary>
    Private Sub NextToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NextToolStripButton.Click
        Select Case TabControl1.SelectedIndex
            Case inWelcome
                ' A valid license skips the question about having a license.
                If ck.Valid Then
                    TabControl1.SelectTab(inAccount)
                Else
                    TabControl1.SelectTab(inHasLicense)
                End If
            Case inHasLicense
                TabControl1.SelectTab(inAccount)
            Case inAccount
                ' Closes without validating or saving anything. Exit Sub keeps AccountProcess from
                ' running after Close.
                If AskLaterCheckBox.Checked() Then
                    Me.Close()
                    Exit Sub
                End If

                AccountProcess()
            Case inLicense
                LicenseProcess()
            Case inResult
                TabControl1.SelectTab(inNext)
            Case inNext
                DoNextWizard()
            Case inStatus
                'ignore
        End Select
    End Sub

    Private Sub LicenseWizardForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Return acts as Next on whatever page is current; on the Status page the Next handler
        ' ignores it.
        If e.KeyCode = Keys.Return Then
            NextToolStripButton_Click(Me, New System.EventArgs)
        End If
    End Sub

    Private Sub NoLicenseCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles NoLicenseCheckBox.CheckedChanged
        ' When checked, LicenseProcess skips activation and goes straight to the Result page.
        SerialNumberTextBox.Enabled = Not NoLicenseCheckBox.Checked
    End Sub

#Region "Account"

    ''' <summary>
    ''' Checks every required field before stopping, so all empty fields get an error at once and
    ''' fields that are now filled have their error cleared. The name is only required while its box
    ''' is visible, that is, when no valid license exists.
    ''' </summary>
    Private Sub AccountProcess()
        Dim hasError As Boolean = False

        If NameTextBox.Visible Then
            If NameTextBox.Text = "" Then
                ErrorProvider1.SetError(NameTextBox, My.Resources.LicenseWizard.ErrorContact)
                hasError = True
            Else
                ErrorProvider1.SetError(NameTextBox, "")
            End If
        End If

        If AccountTextBox.Text = "" Then
            ErrorProvider1.SetError(AccountTextBox, My.Resources.LicenseWizard.ErrorAccount)
            hasError = True
        Else
            ErrorProvider1.SetError(AccountTextBox, "")
        End If

        If EmailTextBox.Text = "" Then
            ErrorProvider1.SetError(EmailTextBox, My.Resources.LicenseWizard.ErrorEmail)
            hasError = True
        Else
            ErrorProvider1.SetError(EmailTextBox, "")
        End If

        If PasswordTextBox.Text = "" Then
            ErrorProvider1.SetError(PasswordTextBox, My.Resources.LicenseWizard.ErrorPassword)
            hasError = True
        Else
            ErrorProvider1.SetError(PasswordTextBox, "")
        End If

        If hasError Then Exit Sub

        'else
        StatusLabel.Text = My.Resources.LicenseWizard.StatusAccount
        ' Switching to Status first disables Next, which keeps the running worker from being
        ' started a second time.
        TabControl1.SelectTab(inStatus)
        AccountBackgroundWorker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs off the UI thread. It reports progress in steps (20, 40, 60, then up to 100) and sets
    ''' e.Result to the tab to show: Account on failure, License when a serial still has to be
    ''' activated, otherwise Result.
    ''' </summary>
    Private Sub AccountBackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles AccountBackgroundWorker.DoWork

        'validate dalreVex account
        Try
            AccountBackgroundWorker.ReportProgress(20)
            ' If this call throws, accountValidated keeps whatever value it had before.
            accountValidated = DFImport.AuthenticateProjectForm(AccountTextBox.Text, EmailTextBox.Text, PasswordTextBox.Text, Nothing)
        Catch ex As Exception
            PostException(ex, Me.title, Nothing)
        End Try

        If accountValidated = False Then
            ErrorProvider1.SetError(AccountTextBox, My.Resources.LicenseWizard.ErrorValidateAccount)
            ErrorProvider1.SetError(EmailTextBox, My.Resources.LicenseWizard.ErrorValidateAccount)
            ErrorProvider1.SetError(PasswordTextBox, My.Resources.LicenseWizard.ErrorValidateAccount)
            LogHelper.Log("Could not validate dalreVex account: " + AccountTextBox.Text + " - " + EmailTextBox.Text, Me.title, Nothing, TraceEventType.Information)
            ' Sends the user back to correct the credentials; nothing is saved.
            e.Result = inAccount
            Exit Sub
        End If

        'all good, save account and email
        AccountBackgroundWorker.ReportProgress(40)
        Try
            Vars.Inst.Vals.AccountCode = AccountTextBox.Text
            Vars.Inst.Vals.AccountEmail = EmailTextBox.Text
            ' The password is stored only in encrypted form. A failure while saving is logged and
            ' posted, but the flow continues.
            Vars.Inst.Vals.AccountPassword = New Sync.Utilities.Encryption().Encrypt(PasswordTextBox.Text)
            Vars.Inst.Save()
        Catch ex As Exception
            PostException(ex, Me.title, Nothing)
        End Try

        'update serial number?
        AccountBackgroundWorker.ReportProgress(60)
        ' An existing license is moved to the entered account and then registered again so ck
        ' reflects the update. The License page is skipped.
        If ck.Valid Then
            Try
                LogHelper.Log("Updating license " + Vars.Inst.Vals.SerialNumber, Me.title, Nothing, TraceEventType.Information)
                Sync.Shared.ApplicationHelper.UpdateAccount(Vars.Inst.Vals.SerialNumber, AccountTextBox.Text)
                AccountBackgroundWorker.ReportProgress(80)
                Dim ds As New Model.AccountsDataSet
                Sync.Shared.FileHelper.LoadAccountsDataSet(ds)
                ' Registration needs the locally stored accounts data set, loaded into ds just
                ' before.
                ck = dalreVex.Sync.Shared.ApplicationHelper.Register(Vars.Inst.Vals.SerialNumber, ds)
                Vars.Inst.License = ck
                AccountBackgroundWorker.ReportProgress(90)
            Catch ex As Exception
                PostException(ex, Me.title, Nothing)
            End Try

            ' If Update or Register threw, ck still holds the earlier valid result, so nothing is
            ' logged here.
            If ck.Valid = False Then
                LogHelper.Log("Update existing license error: " + ck.ErrorMessage, Me.title, Nothing, TraceEventType.Information)
            End If

            AccountBackgroundWorker.ReportProgress(100)

            'perform 'load license' command message
            MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.LoadLicense))
            e.Result = inResult
        Else
            'no license yet
            If NoLicenseRadioButton.Checked Then
                'add seven day demo license

                'perform 'load license' command message
                willRequestLicense = True
                Try
                    ' A demo request is the only use of the name field.
                    ck = Sync.Shared.ApplicationHelper.RequestDemoLicense(AccountTextBox.Text, NameTextBox.Text, EmailTextBox.Text)
                    Vars.Inst.License = ck
                    AccountBackgroundWorker.ReportProgress(80)
                Catch ex As Exception
                    PostException(ex, Me.title, Nothing)
                End Try

                ' If the request threw, ck is still the earlier invalid result, so licenseAdded
                ' stays False.
                If ck.Valid Then
                    licenseAdded = True
                Else
                    LogHelper.Log("Eval license could not be added: " + ck.ErrorMessage, Me.title, Nothing, TraceEventType.Information)
                End If
                AccountBackgroundWorker.ReportProgress(100)

                'update UI
                MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.LoadLicense))
                ' The other branch sends the user to the License page, where the serial they said
                ' they have is entered and activated.
                e.Result = inResult
            Else
                'already entered serial number, next let's process it
                e.Result = inLicense
            End If
        End If
    End Sub

    Private Sub AccountBackgroundWorker_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles AccountBackgroundWorker.ProgressChanged
        ' Raised on the UI thread, so the progress bar can be updated directly.
        StatusProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub AccountBackgroundWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles AccountBackgroundWorker.RunWorkerCompleted
        ' Selecting the tab chosen in DoWork fires SelectedIndexChanged, which runs ConfigureTab
        ' for that page.
        TabControl1.SelectTab(CInt(e.Result))
    End Sub

#End Region

#Region "License"

    ''' <summary>
    ''' Checks the serial field and starts activation, or skips to the Result page when the user
    ''' chose to have no serial. In that case licenseEntered keeps its previous value.
    ''' </summary>
    Private Sub LicenseProcess()
        Dim hasError As Boolean = False

        If NoLicenseCheckBox.Checked Then
            ErrorProvider1.SetError(SerialNumberTextBox, "")
            TabControl1.SelectTab(inResult)
            Exit Sub
        End If

        If SerialNumberTextBox.Text = "" Then
            ErrorProvider1.SetError(SerialNumberTextBox, My.Resources.LicenseWizard.ErrorLicense)
            hasError = True
        Else
            ErrorProvider1.SetError(SerialNumberTextBox, "")
            ' Set before activation so the Result page always reports the activation outcome,
            ' whether it succeeds or not.
            licenseEntered = True
        End If

        If hasError Then Exit Sub

        'else
        StatusLabel.Text = My.Resources.LicenseWizard.StatusLicense
        TabControl1.SelectTab(inStatus)
        LicenseBackgroundWorker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Registers the entered serial against the local accounts data set and always continues to the
    ''' Result page. licenseActivated becomes True only when the returned check is valid.
    ''' </summary>
    Private Sub LicenseBackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LicenseBackgroundWorker.DoWork
        LicenseBackgroundWorker.ReportProgress(50)

        Try
            Dim ds As New Model.AccountsDataSet
            Sync.Shared.FileHelper.LoadAccountsDataSet(ds)
            ck = dalreVex.Sync.Shared.ApplicationHelper.Register(SerialNumberTextBox.Text, ds)
            Vars.Inst.License = ck
            LicenseBackgroundWorker.ReportProgress(80)

            If ck.Valid Then 'successfully activated
                licenseActivated = True
            Else
                LogHelper.Log("Could not activate license: " + ck.ErrorMessage, Me.title, Nothing, TraceEventType.Information)
            End If

        Catch ex As Exception
            PostException(ex, Me.title, Nothing)
        End Try
        LicenseBackgroundWorker.ReportProgress(100)

        'update UI
        MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.LoadLicense))
        ' Success or failure is shown by the Result page from the flags rather than by a different
        ' tab.
        e.Result = inResult
    End Sub

    Private Sub LicenseBackgroundWorker_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles LicenseBackgroundWorker.ProgressChanged
        StatusProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub LicenseBackgroundWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LicenseBackgroundWorker.RunWorkerCompleted
        TabControl1.SelectTab(CInt(e.Result))
    End Sub

#End Region

#Region "Next"
    ''' <summary>
    ''' Opens the follow-on wizard for each checked option, then records the wizard as completed and
    ''' closes this form.
    ''' </summary>
    Private Sub DoNextWizard()
        If SubmissionsRadioButton.Checked Then
            Dim f As WelcomeForm = New WelcomeForm(1)
            f.Show()
            f.Activate()
        End If

        If LookupRadioButton.Checked Then
            Dim f As WelcomeUploadForm = New WelcomeUploadForm(1)
            f.Show()
            f.Activate()
        End If

        If DispatchRadioButton.Checked Then
            Dim f As WelcomeDispatchForm = New WelcomeDispatchForm(1)
            f.Show()
            f.Activate()
        End If

        If GpsRadioButton.Checked Then
            Dim f As WelcomeGpsForm = New WelcomeGpsForm(1)
            f.Show()
            f.Activate()
        End If

        ' The wizard was gone through to its end: the main window no longer opens it at start.
        My.Settings.AccountsDialogCompleted = True
        Me.Close()
    End Sub
#End Region

#Region "Errors"
    'post error message
    Public Sub PostException(ex As Exception, Title As String, JobID As Guid)
        ' Nothing passed for JobID arrives as an empty Guid. The error is both logged and sent on
        ' the bus so other parts of the program can show it. Called from the worker threads as
        ' well.
        LogHelper.Log(ex, Title, JobID)
        Dim msg As New ErrorMessage(ex, Title, JobID)
        MsgSender.SendMessage(msg)
    End Sub
#End Region

#Region "Account page"
    Private Sub ShowPasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ShowPasswordCheckBox.CheckedChanged
        ' Checking the box reveals the typed password.
        PasswordTextBox.UseSystemPasswordChar = Not ShowPasswordCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Asking later disables every account input. Next is relabelled Finish because it then closes
    ''' the form instead of validating.
    ''' </summary>
    Private Sub AskLaterCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles AskLaterCheckBox.CheckedChanged
        NameTextBox.Enabled = Not AskLaterCheckBox.Checked
        AccountTextBox.Enabled = Not AskLaterCheckBox.Checked
        EmailTextBox.Enabled = Not AskLaterCheckBox.Checked
        PasswordTextBox.Enabled = Not AskLaterCheckBox.Checked
        ShowPasswordCheckBox.Enabled = Not AskLaterCheckBox.Checked
        If AskLaterCheckBox.Checked Then
            NextToolStripButton.Text = My.Resources.Welcome.Finish
        Else
            NextToolStripButton.Text = My.Resources.Welcome.Next1
        End If
    End Sub
#End Region
End Class
