' Handles loading, editing and saving of the application settings in the options form, and tests
' connections from it. Load copies the stored settings row and decrypted secrets into the form and
' prunes the navigation tree by license. It then hooks validation handlers onto the editing
' controls and fills the lookup combo boxes. Selecting a tree node switches the wizard tab, and
' the OK button writes everything back into Vars.Inst and saves. _EncryptionKey carries the key
' bytes between load, import or clear, and save. Option Compare Text makes every = and <> string
' test here case-insensitive, including the node-name checks and Select Case.
Option Compare Text

#Region " Imports "

Imports dalreVex.Sync.ModelCs
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Shared.HelpHelper
Imports dalreVex.Sync.Utilities

#End Region

Partial Public Class OptionsForm
    Inherits BaseForm

#Region "Private Methods"

    Private Sub SettingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ImportRow copies the stored row into the form's own Settings table, so bound controls
        ' edit that copy and Vars.Inst is only changed when OK is pressed.
        SettingsDataSet.Settings.ImportRow(Vars.Inst.Vals)

        ' Secrets are held in clear text in the boxes for the life of the form; the OK handler
        ' writes each one back through the same _Clear property.
        EmailPasswordTextBox.Text = Vars.Inst.EmailPassword_Clear
        ProxyPasswordTextBox.Text = Vars.Inst.ProxyPassword_Clear
        SalesforcePasswordTextBox.Text = Vars.Inst.SalesforcePassword_Clear
        NetworkfleetPasswordTextBox.Text = Vars.Inst.NetworkfleetPassword_Clear
        FleetmaticsPasswordTextBox.Text = Vars.Inst.FleetmaticsPassword_Clear
        SftpPasswordTextBox.Text = Vars.Inst.SftpPassword_Clear
        SharepointPasswordTextBox.Text = Vars.Inst.SharepointPassword_Clear
        LanraZoPasswordTextBox.Text = Vars.Inst.LanraZoPassword_Clear

        ' Encrypted fields
        MaxLookupDeleteAttemptsNumericUpDown.Value = SettingsDataSet.Settings(0).MaxLookupDeleteAttempts
        ' Holds the raw key bytes; an empty array means no key, which is what the Length test
        ' below and the clear button rely on.
        _EncryptionKey = Vars.Inst.EncryptionKey_Clear

        ' When a password was already stored, its show-password box is disabled so the loaded
        ' secret stays masked; a box that starts empty keeps the toggle, so only newly typed text
        ' can be revealed.
        If EmailPasswordTextBox.Text <> "" Then
            EmailShowPasswordCheckBox.Enabled = False
        End If
        If ProxyPasswordTextBox.Text <> "" Then
            ProxyShowPasswordCheckBox.Enabled = False
        End If
        If SalesforcePasswordTextBox.Text <> "" Then
            SalesforceShowPasswordCheckBox.Enabled = False
        End If
        If NetworkfleetPasswordTextBox.Text <> "" Then
            NetworkfleetPasswordCheckBox.Enabled = False
        End If
        If FleetmaticsPasswordTextBox.Text <> "" Then
            FleetmaticsPasswordCheckBox.Enabled = False
        End If
        If SftpPasswordTextBox.Text <> "" Then
            SftpPasswordCheckBox.Enabled = False
        End If
        If SharepointPasswordTextBox.Text <> "" Then
            SharepointPasswordCheckBox.Enabled = False
        End If
        If LanraZoPasswordTextBox.Text <> "" Then
            LanraZoShowPasswordCheckBox.Enabled = False
        End If
        ' With a non-empty key the label reports an existing key and clearing is allowed; with no
        ' key the controls keep their designer state.
        If _EncryptionKey.Length > 0 Then
            EncryptionKeyLabel.Text = My.Resources.Options.KeyExists
            EncryptionKeyClearButton.Enabled = True
        End If

        ' Translate 
        TranslateNodes(TreeView1.Nodes)
        ' TranslateNodes runs first because it may remove nodes; selecting the first remaining
        ' node raises AfterSelect, which shows its tab page.
        TreeView1.SelectedNode = TreeView1.Nodes(0)

        ' Add event handler to all controls
        Dim ctrl As Control = SplitContainer1.GetNextControl(WizardPages1, True)
        ' GetNextControl walks the tab order of SplitContainer1's descendants starting after
        ' WizardPages1 and returns Nothing past the last control, which ends the loop.
        Do Until ctrl Is Nothing
            If TypeOf ctrl Is TextBoxCustom Then
                AddHandler ctrl.Validated, Sub(sender1, e1) TextBox_Validated(sender1, e1)
            ElseIf TypeOf ctrl Is CheckBoxCustom Then
                AddHandler ctrl.Validated, AddressOf CheckBox_Validated
            ElseIf TypeOf ctrl Is NumericUpDownCustom Then
                AddHandler ctrl.Validated, AddressOf NumericUpDown_Validated
            ElseIf TypeOf ctrl Is ComboBoxCustom Then
                ' Combo boxes are hooked on SelectedIndexChanged rather than Validated, so they
                ' react as soon as the selection changes instead of on leaving the control.
                AddHandler DirectCast(ctrl, ComboBoxCustom).SelectedIndexChanged, AddressOf ComboBox_SelectedIndexChanged
            End If
            ctrl = SplitContainer1.GetNextControl(ctrl, True)
        Loop

        Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.SMS)

        ' Rows are added in a fixed order, giving indices 0, 1 and 2; SelectedValue then picks the
        ' row whose value equals the stored type.
        BackgroundProcessTypeDataSet.Options.AddOptionsRow(Model.SharedConstants.SchedulerType.UI, My.Resources.General.SchedulerTypeUI) '0
        BackgroundProcessTypeDataSet.Options.AddOptionsRow(Model.SharedConstants.SchedulerType.Task, My.Resources.General.SchedulerTypeTask) '1
        BackgroundProcessTypeDataSet.Options.AddOptionsRow(Model.SharedConstants.SchedulerType.Service, My.Resources.General.SchedulerTypeService) '2
        BackgroundProcessTypeComboBox.SelectedValue = Vars.Inst.Vals.BackgroundProcessType
        ' Keeps the type as loaded, before any edit, so it can be compared with the choice made
        ' later.
        OriginalBackgroundProcessType = CType(Vars.Inst.Vals.BackgroundProcessType, Model.SharedConstants.SchedulerType)

        BackgroundDownloadCheckBox.Visible = True

        SetUIScheduleAccount()

        AuthorizationType._AuthorizationType.AddAuthorizationTypeRow(ConnectionSP.AuthType.AzureAccessToken, My.Resources.JobDatabaseSettings.SPAccessToken)
        AuthorizationType._AuthorizationType.AddAuthorizationTypeRow(ConnectionSP.AuthType.Claims, My.Resources.JobDatabaseSettings.SPClaims)
        AuthorizationType._AuthorizationType.AddAuthorizationTypeRow(ConnectionSP.AuthType.Forms, My.Resources.JobDatabaseSettings.SPForms)
        AuthorizationType._AuthorizationType.AddAuthorizationTypeRow(ConnectionSP.AuthType.Windows, My.Resources.JobDatabaseSettings.SPWindows)

        ' A null stored authorization type falls back to Claims.
        If Not Vars.Inst.Vals.IsSharepointAuthorizationTypeNull Then
            SharepointAuthorizationTypeComboBox.SelectedValue = Vars.Inst.Vals.SharepointAuthorizationType
        Else
            SharepointAuthorizationTypeComboBox.SelectedValue = ConnectionSP.AuthType.Claims
        End If

        ' Access-token mode reuses the same user and password boxes for the client id and client
        ' secret, so only the captions change.
        If SharepointAuthorizationTypeComboBox.SelectedValue = ConnectionSP.AuthType.AzureAccessToken Then
            SharepointUserLabel.Text = My.Resources.Options.ClientId
            SharepointPasswordLabel.Text = My.Resources.Options.ClientSecret
            SharepointPasswordCheckBox.Text = My.Resources.Options.ShowClientSecret
        Else
            SharepointUserLabel.Text = My.Resources.Options.Username
            SharepointPasswordLabel.Text = My.Resources.Options.Password
            SharepointPasswordCheckBox.Text = My.Resources.Options.ShowPassword
        End If

        EmailNotificationEnable()

        ' Checked exactly when GetStartupLinkPath returns a non-empty path.
        RunOnStartupCheckBox.Checked = GetStartupLinkPath() <> ""

        ' Set last, after every field and handler is in place.
        Active = True
    End Sub

#Region "Save"

    Private Sub OkToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkToolStripButton.Click
        ' EndEdit commits the pending edit of the focused bound control into the dataset row
        ' before that dataset is handed over.
        SettingsBindingSource.EndEdit()

        ' This value is copied by hand, mirroring how load filled the control from the same row.
        SettingsDataSet.Settings(0).MaxLookupDeleteAttempts = MaxLookupDeleteAttemptsNumericUpDown.Value
        Vars.Inst.Settings = SettingsDataSet

        ' Encrypted fields
        Vars.Inst.ProxyPassword_Clear = ProxyPasswordTextBox.Text
        Vars.Inst.EmailPassword_Clear = EmailPasswordTextBox.Text
        Vars.Inst.SalesforcePassword_Clear = SalesforcePasswordTextBox.Text
        Vars.Inst.NetworkfleetPassword_Clear = NetworkfleetPasswordTextBox.Text
        Vars.Inst.FleetmaticsPassword_Clear = FleetmaticsPasswordTextBox.Text
        Vars.Inst.EncryptionKey_Clear = _EncryptionKey
        Vars.Inst.SftpPassword_Clear = SftpPasswordTextBox.Text
        Vars.Inst.SharepointPassword_Clear = SharepointPasswordTextBox.Text
        Vars.Inst.LanraZoPassword_Clear = LanraZoPasswordTextBox.Text

        Vars.Inst.Vals.BackgroundProcessType = BackgroundProcessTypeComboBox.SelectedValue

        Vars.Inst.Vals.SharepointAuthorizationType = SharepointAuthorizationTypeComboBox.SelectedValue

        ' Only when the box still shows the AnyAccount caption is the stored account blanked; any
        ' other text is left to whatever already set it.
        If UIScheduleAccountTextBox.Text = My.Resources.Options.AnyAccount Then
            Vars.Inst.Vals.UIScheduleAccount = ""
        End If

        LogHelper.Log("Save", Title, Nothing, Diagnostics.TraceEventType.Information)

        ' Save persists what was just written into Vars.Inst; Close follows only once Save
        ' returns.
        Vars.Inst.Save()
        Close()
    End Sub

    ''' <summary>
    ''' Closes without writing back, so the imported copy and any edited secrets are discarded.
    ''' </summary>
    Private Sub CancelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelToolStripButton.Click
        Close()
    End Sub

#End Region

    Private Sub TranslateNodes(ByVal tnc As TreeNodeCollection)
        Try
            ' Walks backwards so RemoveAt only shifts nodes already visited; with three nodes,
            ' removing index 2 leaves indices 0 and 1 valid for the next passes.
            For c = tnc.Count - 1 To 0 Step -1
                Dim doRemove As Boolean = False
                ' A node is dropped when its name matches a feature the license lacks; dropping it
                ' also drops all its child nodes.
                If tnc.Item(c).Name = "SMS" AndAlso Not Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.SMS) Then
                    doRemove = True
                End If
                If tnc.Item(c).Name = "Salesforce" AndAlso Not Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.Salesforce) Then
                    doRemove = True
                End If
                If tnc.Item(c).Name = "Encryption" AndAlso Not Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.Encryption) Then
                    doRemove = True
                End If
                If tnc.Item(c).Name = "Dispatch" AndAlso Not Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.Dispatch) Then
                    doRemove = True
                End If
                If tnc.Item(c).Name = "Networkfleet" AndAlso Not Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.Networkfleet) Then
                    doRemove = True
                End If
                If tnc.Item(c).Name = "Fleetmatics" AndAlso Not Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.Fleetmatics) Then
                    doRemove = True
                End If
                If tnc.Item(c).Name = "Sharepoint" AndAlso Not Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.Sharepoint) Then
                    doRemove = True
                End If
                ' HL7 starts marked for removal and survives only when the license has the feature
                ' and the plugin list contains the HL7 assembly name.
                If tnc.Item(c).Name = "HL7" Then
                    doRemove = True
                    If Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.HL7) Then
                        Dim AllPluginsPath As New List(Of String)
                        Dim CustomPlugIns = FileHelper.GetPlugins()
                        If CustomPlugIns.Contains("dalreVex.Sync.HL7.dll") Then
                            doRemove = False
                        End If
                    End If
                End If
                If tnc.Item(c).Name = "LanraZo" AndAlso Not Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.LanraZo) Then
                    doRemove = True
                End If
                If doRemove Then
                    tnc.RemoveAt(c)
                Else
                    ' Kept nodes take their caption from the resource string named after the node,
                    ' then their children get the same pruning and translation.
                    tnc.Item(c).Text = My.Resources.Options.ResourceManager.GetString(tnc.Item(c).Name)
                    TranslateNodes(tnc.Item(c).Nodes)
                End If
            Next
        Catch ex As Exception
            ' An exception stops the loop at this level; nodes not yet visited keep their designer
            ' text and are not pruned.
            LogHelper.Log(ex, "Options Translate Nodes", Nothing)
        End Try
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Parent nodes such as Jobs, System, Sql and Accounts show the same page as their general
        ' child; a name not listed leaves the current tab. Under Option Compare Text "SharePoint"
        ' also matches a node named "Sharepoint".
        Select Case TreeView1.SelectedNode.Name
            Case "Jobs", "JobsGeneral"
                WizardPages1.SelectTab(JobsGeneralTabPage)
            Case "Notifications"
                WizardPages1.SelectTab(NotificationTabPage)
            Case "Submission"
                WizardPages1.SelectTab(SubmissionTabPage)
            Case "Lookup"
                WizardPages1.SelectTab(LookupTabPage)
            Case "Dispatch"
                WizardPages1.SelectTab(DispatchTabPage)
            Case "System", "SystemGeneral"
                WizardPages1.SelectTab(SystemGeneralTabPage)
            Case "Webservice"
                WizardPages1.SelectTab(WebServiceTabPage)
            Case "Proxy"
                WizardPages1.SelectTab(ProxyTabPage)
            Case "Sql", "SqlGeneral"
                WizardPages1.SelectTab(SqlGeneralTabPage)
            Case "Access"
                WizardPages1.SelectTab(AccessTabPage)
            Case "SqlServer"
                WizardPages1.SelectTab(SqlServerTabPage)
            Case "Oracle"
                WizardPages1.SelectTab(OracleTabPage)
            Case "MySql"
                WizardPages1.SelectTab(MySqlTabPage)
            Case "Sybase"
                WizardPages1.SelectTab(ASETabPage)
            Case "Accounts", "Email"
                WizardPages1.SelectTab(EmailTabPage)
            Case "Clickatell"
                WizardPages1.SelectTab(ClickatellTabPage)
            Case "Salesforce"
                WizardPages1.SelectTab(SalesforceTabPage)
            Case "Networkfleet"
                WizardPages1.SelectTab(NetworkfleetTabPage)
            Case "Fleetmatics"
                WizardPages1.SelectTab(FleetmaticsTabPage)
            Case "SFTP"
                WizardPages1.SelectTab(SftpTabPage)
            Case "Encryption"
                WizardPages1.SelectTab(EncryptionTabPage)
            Case "SharePoint"
                WizardPages1.SelectTab(SharepointTabPage)
            Case "HL7"
                WizardPages1.SelectTab(HL7TabPage)
                ' The HL7 page gets its buttons configured each time it is shown.
                ConfigureHL7Buttons()
            Case "LanraZo"
                WizardPages1.SelectTab(LanraZoTabPage)
        End Select
    End Sub

    Private Sub OptionsForm_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' ViewHelp is called only for the jobs general and proxy pages; the other listed pages
        ' fall into empty cases and show nothing.
        Select Case WizardPages1.SelectedTab.Name
            Case JobsGeneralTabPage.Name
                ViewHelp(HelpScreen.SettingsJobs)
            Case SystemGeneralTabPage.Name
            Case WebServiceTabPage.Name
            Case ProxyTabPage.Name
                ViewHelp(HelpScreen.SettingsProxy)
            Case SqlGeneralTabPage.Name
            Case AccessTabPage.Name
            Case SqlServerTabPage.Name
            Case OracleTabPage.Name
            Case MySqlTabPage.Name
            Case ASETabPage.Name
            Case SftpTabPage.Name
        End Select
    End Sub

#End Region

#Region "Notifications"

    Private Sub EmailNotificationCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailNotificationCheckBox.CheckedChanged
        ' Keeps the dependent email controls in step with the check box; load calls the same
        ' method so the initial state matches the stored setting.
        EmailNotificationEnable()
    End Sub

    Private Sub EmailNotificationEnable()
        Try
            ' All four dependent controls take the check box state, so unchecking disables the
            ' recipient and option fields together.
            EmailOnlyOnFailureCheckBox.Enabled = EmailNotificationCheckBox.Checked
            EmailAttachFileCheckBox.Enabled = EmailNotificationCheckBox.Checked
            EmailToLabel.Enabled = EmailNotificationCheckBox.Checked
            EmailToTextBox.Enabled = EmailNotificationCheckBox.Checked
        Catch ex As Exception
            My.Application.LogToUi(ex, "Options", False, Nothing)
        End Try
    End Sub

#End Region

#Region "Encryption"

    Private Sub EncryptionKeyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncryptionKeyButton.Click
        Dim b As New OpenFileDialog
        b.CheckFileExists = True
        If b.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The whole chosen file becomes the key as-is; cancelling the dialog leaves the
            ' current key untouched.
            _EncryptionKey = IO.File.ReadAllBytes(b.FileName)
            EncryptionKeyLabel.Text = My.Resources.Options.KeyImported
            EncryptionKeyClearButton.Enabled = True
        End If
    End Sub

    Private Sub EncryptionKeyClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncryptionKeyClearButton.Click
        If MessageBox.Show(My.Resources.Options.KeyClear, My.Resources.Job.Warning, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' An empty array makes Length 0, so a save after this stores no key and the next load
            ' shows no existing key.
            _EncryptionKey = New Byte() {}
            EncryptionKeyLabel.Text = ""
            EncryptionKeyClearButton.Enabled = False
        End If
    End Sub

#End Region

#Region "Links"

    Private Sub UseExcelStyleCalcsLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles UseExcelStyleCalcsLinkLabel.LinkClicked
        System.Diagnostics.Process.Start("https://helpdesk.example/knowledgebase/articles/857820")
    End Sub

    Private Sub DateFormatLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DateFormatLinkLabel.LinkClicked
        System.Diagnostics.Process.Start("https://msdn.microsoft.com/en-us/library/8kb3ddd4(v=vs.100).aspx")
    End Sub

    Private Sub OLEDBVersionLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles OLEDBVersionLinkLabel.LinkClicked
        System.Diagnostics.Process.Start("https://helpdesk.example/knowledgebase/articles/218868")
    End Sub

    Private Sub JobMonitorFolderLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles JobMonitorFolderLinkLabel.LinkClicked
        System.Diagnostics.Process.Start("https://helpdesk.example/knowledgebase/articles/941013")
    End Sub

#End Region

#Region "Email   Clickatell"

    Private Sub EmailTestButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailTestButton.Click
        Dim ot As New EmailToForm
        If ot.ShowDialog = Windows.Forms.DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            Try
                ' Sends with the current, unsaved text box values rather than stored settings, so
                ' a configuration can be tested before OK is pressed.
                MailHelper.SendSMTPEmail(New SendNotificationMessage(Nothing,
                                                                     EmailServerTextBox.Text, EmailPortTextBox.Text, EmailUsernameTextBox.Text,
                                                                     EmailPasswordTextBox.Text, EmailFromTextBox.Text, ot.EmailTo,
                                                                     My.Resources.EmailSettings.Title, My.Resources.EmailSettings.MessageFrom,
                                                                     EmailSSLCheckBox.Checked, False, False, Nothing, True,
                                                                     Model.SharedConstants.NotificationProvider.Smtp))
                My.Application.LogToUi(My.Resources.EmailSettings.MessageSent, Title, False, Nothing, True)
            Catch ex As Exception
                My.Application.LogToUi(ex, Title, False, Nothing)
            End Try
            ' Reached on success and on failure alike, since every exception is caught above.
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub ClickatellButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClickatellButton.Click
        Dim ot As New EmailToForm
        If ot.ShowDialog = Windows.Forms.DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            Try
                ' These two values go straight into Vars.Inst.Vals rather than the form's copy, so
                ' they remain changed in memory even if the form is later cancelled.
                Vars.Inst.Vals.ClickatellApiId = ClickatellApiIdTextBox.Text
                Vars.Inst.Vals.ClickatellFrom = ClickatellFromTextBox.Text
                ' The address entered in the EmailToForm dialog is passed as the recipient of the
                ' test message.
                OutClickatell.SendSMS(Nothing, ot.EmailTo, My.Resources.EmailSettings.MessageFrom)
                My.Application.LogToUi(My.Resources.EmailSettings.MessageSent, Title, False, Nothing, True)
            Catch ex As Exception
                My.Application.LogToUi(ex, Title, True, Nothing) ' May be a SMS credit problem which should not cause a job failure
            End Try
            Cursor.Current = Cursors.Default
        End If
    End Sub

#End Region

#Region "Networkfleet"

    Private Sub NetworkfleetTestButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetworkfleetTestButton.Click
        Cursor.Current = Cursors.WaitCursor
        Dim dbName As String = "NetworkFleet"
        Dim result As Boolean = False
        Try
            ' Success means constructing the connection and reading GetNewAuthResult threw
            ' nothing; a Nothing result leaves the stored auth as it was.
            Dim newAuth = (New Networkfleet.NetworkfleetConnection(NetworkfleetUsernameTextBox.Text, NetworkfleetPasswordTextBox.Text, Nothing, Vars.Inst.Debug)).GetNewAuthResult
            If newAuth IsNot Nothing Then Db.SaveNetworkfleetAuth(newAuth)
            ' Set only after the save above, so a failing save is treated like a failed
            ' connection.
            result = True
            My.Application.LogToUi(String.Format(My.Resources.Options.ConnectionTested, dbName), dbName, True, Nothing, True) ' This job can never fail - if token is not refreshing, something not right with account
        Catch ex As Exception
            My.Application.LogToUi(ex, dbName, True, Nothing) ' This job can never fail - if token is not refreshing, something not right with account
        End Try
        ' After any failure an empty bearer auth expiring now replaces the stored one.
        If Not result Then
            'empty the auth
            Db.SaveNetworkfleetAuth(New NetworkfleetObjects.AuthResult With {.access_token = "", .refresh_token = "", .expires_in = Nothing, .expires_utc = Date.UtcNow, .token_type = "Bearer"})
        End If
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "Fleetmatics"

    Private Sub FleetmaticsTestButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FleetmaticsTestButton.Click
        Cursor.Current = Cursors.WaitCursor
        Dim dbName As String = "Fleetmatics"

        Try
            Dim conn As New Fleetmatics.FleetmaticsConnection(FleetmaticsUsernameTextBox.Text, FleetmaticsPasswordTextBox.Text, Vars.Inst.Debug)
            ' The connection counts as tested when fetching the vehicle list throws nothing; the
            ' returned list itself is not used.
            Fleetmatics.Requests.GetVehicles(conn, Nothing, Vars.Inst.Debug, False)
            My.Application.LogToUi(String.Format(My.Resources.Options.ConnectionTested, dbName), dbName, True, Nothing, True) ' This job can never fail - if the login is not successful, something is not right with the account 
        Catch ex As Exception
            My.Application.LogToUi(ex, dbName, True, Nothing) ' This job can never fail - if token is not refreshing, something not right with account
        End Try
        Cursor.Current = Cursors.Default
    End Sub

#End Region

End Class
