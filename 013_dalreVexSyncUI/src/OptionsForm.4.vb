' Event handlers for the options dialog: they test connections using the values typed into the
' fields, switch the background process type between UI, scheduled task and service, and add or
' remove the startup shortcut. They also restore default field values, log field changes and
' validate typed formats. The shared Active flag stops handlers from reacting while controls are
' changed by code, and ReceiveSettings clears it to roll the combo box back. Settings are held in
' Vars.Inst.Vals, with SettingsDataSet row 0 used for the schedule account, and changes are
' announced through MsgSender. Option Compare Text makes the string comparisons with =, <> and
' Select Case in this file ignore case.
Option Compare Text

Imports System.IO
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities.MessageBus
Imports dalreVex.Sync.Utilities
Imports Microsoft.Win32.TaskScheduler

Partial Public Class OptionsForm
    Inherits BaseForm

#Region "SharePoint"
    ''' <summary>
    ''' Builds a connection from the current, unsaved field values and the selected authorization
    ''' type, so the user can test before saving. Any exception from building or testing goes to
    ''' LogToUi instead of the success message. The cursor is reset after the Try, so it is restored
    ''' on both outcomes.
    ''' </summary>
    Private Sub SharepointTestButton_Click(sender As Object, e As EventArgs) Handles SharepointTestButton.Click
        Cursor.Current = Cursors.WaitCursor
        Dim origin As String = "SharePoint Test"
        Try
            Dim conn As ConnectionSP = ConnectionLocal.GetSharepointConnection(
                SharepointSiteUrlTextBox.Text,
                SharepointUserTextBox.Text,
                SharepointPasswordTextBox.Text,
                CType(SharepointAuthorizationTypeComboBox.SelectedValue, ConnectionSP.AuthType))
            ' If this throws, control jumps to the Catch and the success message is skipped.
            conn.TestConnection()
            My.Application.LogToUi(String.Format(My.Resources.Options.ConnectionTested, origin), origin)
        Catch ex As Exception
            My.Application.LogToUi(ex, origin)
        End Try
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "LanraZo"
    ''' <summary>
    ''' Same pattern as the SharePoint test, except there is no authorization type and Connect
    ''' itself serves as the test.
    ''' </summary>
    Private Sub LanraZoTestButton_Click(sender As Object, e As EventArgs) Handles LanraZoTestButton.Click
        Cursor.Current = Cursors.WaitCursor
        Dim origin As String = "LanraZo Test"
        Try
            Dim conn As ConnectionLanraZo = ConnectionLocal.GetLanraZoConnection(
                LanraZoSiteUrlTextBox.Text,
                LanraZoUserTextBox.Text,
                LanraZoPasswordTextBox.Text)
            conn.Connect()
            My.Application.LogToUi(String.Format(My.Resources.Options.ConnectionTested, origin), origin)
        Catch ex As Exception
            My.Application.LogToUi(ex, origin)
        End Try
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "Background Process"
    ''' <summary>
    ''' Active is false while code sets the combo box, such as the rollback in ReceiveSettings, so
    ''' those changes do nothing here. The account controls are refreshed first so that they match
    ''' the new choice before any further work.
    ''' </summary>
    Private Sub BackgroundProcessTypeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles BackgroundProcessTypeComboBox.SelectedIndexChanged
        If Not Active Then Exit Sub

        SetUIScheduleAccount()

        ' The startup shortcut only applies to the UI type. Active is still true when the box is
        ' cleared here, so RunOnStartupCheckBox_CheckedChanged runs RemoveStartupLink a second
        ' time. By then the shortcut is gone, GetStartupLinkPath returns an empty string, and
        ' nothing more is deleted.
        If RunOnStartupCheckBox.Checked AndAlso
        Not BackgroundProcessTypeComboBox.SelectedValue = SharedConstants.SchedulerType.UI Then
            RemoveStartupLink()
            RunOnStartupCheckBox.Checked = False
        End If

        Select Case BackgroundProcessTypeComboBox.SelectedValue
            Case SharedConstants.SchedulerType.Service
                ' The Service choice is not stored yet. A UserForm is shown without blocking, and
                ' its _ReturnRow callback hands control to ReceiveSettings, which either commits
                ' the change or rolls back the combo box.
                Dim SendSettings As New UserForm With {
                    ._ReturnRow = AddressOf ReceiveSettings
                }
                SendSettings.Show()
            ' UI and Task are applied at once. A failure to stop the scheduled task is only logged
            ' and does not block the switch.
            Case SharedConstants.SchedulerType.UI, SharedConstants.SchedulerType.Task
                Cursor.Current = Cursors.WaitCursor

                Try
                    TaskSchedulerHelper.StopTask()
                Catch ex As Exception
                    My.Application.LogToUi(ex, [Shared].My.Resources.Main.WindowsTaskScheduler, False)
                End Try

                Vars.Inst.Vals.BackgroundProcessType = CInt(BackgroundProcessTypeComboBox.SelectedValue)
                ' OriginalBackgroundProcessType records the last accepted choice, which is the
                ' value ReceiveSettings restores if running the service task fails.
                OriginalBackgroundProcessType = CType(CInt(BackgroundProcessTypeComboBox.SelectedValue), SharedConstants.SchedulerType)

                ' Tells the rest of the application that the background process options changed.
                MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.ServiceOptionsModified))
                Cursor.Current = Cursors.Default
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' For AppOnly, the user and password fields are relabelled as client ID and client secret. The
    ''' same text boxes feed GetSharepointConnection in the test button, so they hold either pair
    ''' depending on this choice.
    ''' </summary>
    Private Sub SharepointAuthorizationTypeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SharepointAuthorizationTypeComboBox.SelectedIndexChanged
        If SharepointAuthorizationTypeComboBox.SelectedValue = ConnectionSP.AuthType.AppOnly Then
            SharepointUserLabel.Text = My.Resources.Options.ClientId
            SharepointPasswordLabel.Text = My.Resources.Options.ClientSecret
            SharepointPasswordCheckBox.Text = My.Resources.Options.ShowClientSecret
        Else
            SharepointUserLabel.Text = My.Resources.Options.Username
            SharepointPasswordLabel.Text = My.Resources.Options.Password
            SharepointPasswordCheckBox.Text = My.Resources.Options.ShowPassword
        End If
    End Sub

    ''' <summary>
    ''' Shows the schedule account controls and the run-on-startup box only for the UI type. An
    ''' empty saved account is displayed as the AnyAccount text, and the button then offers
    ''' CurrentAccount. The button text is what UIScheduleAccountButton_Click switches on, so it
    ''' also serves as the control's state.
    ''' </summary>
    Private Sub SetUIScheduleAccount()
        If BackgroundProcessTypeComboBox.SelectedValue = SharedConstants.SchedulerType.UI Then
            UIScheduleAccountLabel.Visible = True
            UIScheduleAccountTextBox.Visible = True
            UIScheduleAccountButton.Visible = True
            RunOnStartupCheckBox.Visible = True
            If Vars.Inst.Vals.UIScheduleAccount = "" Then
                UIScheduleAccountTextBox.Text = My.Resources.Options.AnyAccount
                UIScheduleAccountButton.Text = My.Resources.Options.CurrentAccount
            Else
                UIScheduleAccountTextBox.Text = Vars.Inst.Vals.UIScheduleAccount
            End If
        Else
            UIScheduleAccountLabel.Visible = False
            UIScheduleAccountTextBox.Visible = False
            UIScheduleAccountButton.Visible = False
            RunOnStartupCheckBox.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Callback from the UserForm opened for the Service choice. A cancelled form returns right
    ''' away and changes no settings.
    ''' </summary>
    Private Sub ReceiveSettings(sender As Object)
        Cursor.Current = Cursors.WaitCursor

        Dim cancelled As Boolean = TryCast(sender, UserForm).Canceled

        If cancelled Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' success ends up true when RunTask completes, and also when it throws any of the four
        ' task scheduler not-supported exceptions. Those are logged as "not configured" but the
        ' switch still goes ahead. Only other exceptions leave success false, which leads to the
        ' rollback below.
        Dim success As Boolean = False
        Try
            TaskSchedulerHelper.RunTask()
            success = True
        Catch ex As NotV1SupportedException
            success = True
            My.Application.LogToUi(String.Format([Shared].My.Resources.Main.WindowsTaskNotConfigured, ex.Message), "Task")
        Catch ex As NotV2SupportedException
            success = True
            My.Application.LogToUi(String.Format([Shared].My.Resources.Main.WindowsTaskNotConfigured, ex.Message), "Task")
        Catch ex As NotSupportedPriorToException
            success = True
            My.Application.LogToUi(String.Format([Shared].My.Resources.Main.WindowsTaskNotConfigured, ex.Message), "Task")
        Catch ex As TSNotSupportedException
            success = True
            My.Application.LogToUi(String.Format([Shared].My.Resources.Main.WindowsTaskNotConfigured, ex.Message), "Task")
        Catch ex As Exception
            My.Application.LogToUi(ex, "Task", False)
        End Try

        If success Then
            ' The type is stored as the integer 1 and written with Vars.Inst.Save. The accepted
            ' value is then recorded and announced, as in the UI and Task branch.
            Vars.Inst.Vals.BackgroundProcessType = 1
            Vars.Inst.Save()
            OriginalBackgroundProcessType = SharedConstants.SchedulerType.Service
            MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.ServiceOptionsModified))
        Else
            'Go back to executable selected
            Active = False
            BackgroundProcessTypeComboBox.SelectedValue = OriginalBackgroundProcessType
            Active = True
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub UIScheduleAccountButton_Click(sender As Object, e As EventArgs) Handles UIScheduleAccountButton.Click
        ' The button's own text selects the action; because of Option Compare Text, matching the
        ' resource strings ignores case. If the text matches neither case, nothing happens.
        Select Case UIScheduleAccountButton.Text
            Case My.Resources.Options.Clear
                ' The Clear branch writes only to SettingsDataSet row 0, resets the display to
                ' AnyAccount and sends no message.
                SettingsDataSet.Settings(0).UIScheduleAccount = ""
                UIScheduleAccountTextBox.Text = My.Resources.Options.AnyAccount
                UIScheduleAccountButton.Text = My.Resources.Options.CurrentAccount
            Case My.Resources.Options.CurrentAccount
                Dim winIdentity As String = Security.Principal.WindowsIdentity.GetCurrent().Name
                Vars.Inst.Vals.UIScheduleAccount = winIdentity
                SettingsDataSet.Settings(0).UIScheduleAccount = winIdentity
                UIScheduleAccountTextBox.Text = winIdentity
                UIScheduleAccountButton.Text = My.Resources.Options.Clear
                MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.UIScheduleAccountChanged))
        End Select
    End Sub

    ''' <summary>
    ''' Shows the wait cursor for 100 ms, blocking the UI thread, as brief visual feedback of a
    ''' click.
    ''' </summary>
    Private Sub ClickFeedback()
        Cursor.Current = Cursors.WaitCursor
        Threading.Thread.Sleep(100)
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "Network"
    Private Sub NetworkResetButton_Click(sender As Object, e As EventArgs) Handles NetworkResetButton.Click
        ' Restores the default time server.
        TimeServerTextBox.Text = "time.nist.gov"
    End Sub
#End Region

#Region "WebService"
    Private Sub WebServiceResetButton_Click(sender As Object, e As EventArgs) Handles WebServiceResetButton.Click
        ' Restores the default web service URLs and sets the front-end and back-end timeouts to 2
        ' and 10, logging that the reset happened.
        LogHelper.Log("Set Webservice to defaults.", Title)
        FrontEndUrlTextBox.Text = "https://frontend.example/wss"
        BackEndUrlTextBox.Text = "https://backend.example/wss"
        FrontEndTimeOutNumericUpDown.Value = 2
        BackEndTimeOutNumericUpDown.Value = 10
    End Sub
#End Region

#Region "Access Data Types"
    ''' <summary>
    ''' Restores the default column type names for this database section. The boxes hold the type
    ''' text used for bit, int, float, date, text, long text and binary values.
    ''' </summary>
    Private Sub AccessResetButton_Click(sender As Object, e As EventArgs) Handles AccessResetButton.Click
        AccessBitTextBox.Text = "bit"
        AccessIntTextBox.Text = "int"
        AccessFloatTextBox.Text = "float"
        AccessDateTextBox.Text = "datetime"
        AccessTextTextBox.Text = "varchar(255)"
        AccessLongTextTextBox.Text = "text"
        AccessBinTextBox.Text = "image"
    End Sub
#End Region

#Region "Sql Data Types"
    ''' <summary>
    ''' This section has two extra boxes, Sql2000LongText and Sql2000Bin, which hold alternate type
    ''' names for long text and binary values.
    ''' </summary>
    Private Sub SqlResetButton_Click(sender As Object, e As EventArgs) Handles SqlResetButton.Click
        SqlBitTextBox.Text = "bit"
        SqlIntTextBox.Text = "int"
        SqlFloatTextBox.Text = "float"
        SqlDateTextBox.Text = "datetime"
        SqlTextTextBox.Text = "nvarchar(1000)"
        SqlLongTextTextBox.Text = "nvarchar(max)"
        Sql2000LongTextTextBox.Text = "ntext"
        SqlBinTextBox.Text = "varbinary(max)"
        Sql2000BinTextBox.Text = "image"
    End Sub
#End Region

#Region "Oracle Data Types"
    Private Sub OracleResetButton_Click(sender As Object, e As EventArgs) Handles OracleResetButton.Click
        ' Bit values map to a VARCHAR2(10) text column here rather than to a bit type.
        OracleBitTextBox.Text = "VARCHAR2(10)"
        OracleIntTextBox.Text = "INT"
        OracleFloatTextBox.Text = "FLOAT"
        OracleDateTextBox.Text = "DATE"
        OracleTextTextBox.Text = "NVARCHAR2(1000)"
        OracleLongTextTextBox.Text = "NCLOB"
        OracleBinTextBox.Text = "BLOB"
    End Sub
#End Region

#Region "MySql Data Types"
    Private Sub MySqlResetButton_Click(sender As Object, e As EventArgs) Handles MySqlResetButton.Click
        MySqlBitTextBox.Text = "BIT"
        MySqlIntTextBox.Text = "INT"
        MySqlFloatTextBox.Text = "FLOAT"
        MySqlDateTextBox.Text = "DATETIME"
        MySqlTextTextBox.Text = "VARCHAR(1000)"
        MySqlLongTextTextBox.Text = "TEXT"
        MySqlBinTextBox.Text = "MEDIUMBLOB"
    End Sub
#End Region

#Region "Ase Data Types"
    ''' <summary>
    ''' This section resets no binary type, and text and long text get the same type name.
    ''' </summary>
    Private Sub AseResetButton_Click(sender As Object, e As EventArgs) Handles AseResetButton.Click
        AseBitTextBox.Text = "bit"
        AseIntTextBox.Text = "int"
        AseFloatTextBox.Text = "float"
        AseDateTextBox.Text = "datetime"
        AseTextTextBox.Text = "univarchar(1000)"
        AseLongTextTextBox.Text = "univarchar(1000)"
    End Sub
#End Region

#Region "Change Tracking"
    ''' <summary>
    ''' These change-tracking handlers have no Handles clause, so they run only for controls wired
    ''' to them with AddHandler. Active suppresses logging while values are set by code.
    ''' String.Contains is case-sensitive whatever Option Compare says, so only names containing
    ''' "Password" with that exact casing have their value left out of the log.
    ''' </summary>
    Private Function TextBox_Validated(sender As Object, e As EventArgs)
        If Not Active Then Exit Function
        With CType(sender, TextBoxCustom)
            If .Name.Contains("Password") Then
                LogHelper.Log(.Name + " changed", Title)
            Else
                LogHelper.Log(.Name + ": " + .Text, Title)
            End If
        End With
    End Function

    Private Sub CheckBox_Validated(sender As Object, e As EventArgs)
        If Not Active Then Exit Sub
        With CType(sender, CheckBoxCustom)
            ' Logs the control name and its new checked state, for example "Name: True".
            LogHelper.Log(.Name + ": " + .Checked.ToString, Title)
        End With
    End Sub

    Private Sub NumericUpDown_Validated(sender As Object, e As EventArgs)
        If Not Active Then Exit Sub
        With CType(sender, NumericUpDownCustom)
            ' Logs the control name and its new numeric value.
            LogHelper.Log(.Name + ": " & .Value, Title)
        End With
    End Sub

    Private Sub ComboBox_SelectedIndexChanged(sender As Object, e As EventArgs)
        If Not Active Then Exit Sub
        With CType(sender, ComboBoxCustom)
            ' The & operator turns a Nothing SelectedValue into an empty string, so an empty
            ' selection logs as "Name: ".
            LogHelper.Log(.Name + ": " & .SelectedValue, Title)
        End With
    End Sub
#End Region

#Region "Proxy"
    Private Sub ProxyAddressTextBox_Validated(sender As Object, e As EventArgs) Handles ProxyAddressTextBox.Validated
        ' An empty proxy address is allowed and clears any earlier error.
        If ProxyAddressTextBox.Text = "" Then
            ErrorProvider1.SetError(ProxyAddressTextBox, "")
            Exit Sub
        End If

        Try
            If Strings.Left(ProxyAddressTextBox.Text, 4) <> "http" Then
                ProxyAddressTextBox.Text = "http://" + ProxyAddressTextBox.Text
            End If
            ' The Uri constructor throws on a malformed address. Setting Port from the saved
            ' ProxyPort throws if that value is outside the range -1 to 65535. Either message is
            ' shown on the field by the Catch.
            Dim builder As UriBuilder = New UriBuilder(New Uri(ProxyAddressTextBox.Text))
            builder.Port = Vars.Inst.Vals.ProxyPort
            ErrorProvider1.SetError(ProxyAddressTextBox, "")
        Catch ex As Exception
            ErrorProvider1.SetError(ProxyAddressTextBox, ex.Message)
        End Try
    End Sub
#End Region

#Region "Date Formats"
    ''' <summary>
    ''' Formats the current time with the typed pattern only to see whether it throws, and the
    ''' result is discarded. For example, "yyyy-MM-dd" passes, while a single letter that is not a
    ''' standard specifier, such as "Q", raises FormatException, whose message is shown on the
    ''' field.
    ''' </summary>
    Private Sub DateFormatTextBox_Validated(sender As Object, e As EventArgs) Handles DateFormatTextBox.Validated
        If DateFormatTextBox.Text = "" Then
            ErrorProvider1.SetError(DateFormatTextBox, "")
            Exit Sub
        End If
        Try
            Date.Now.ToString(DateFormatTextBox.Text)
            ErrorProvider1.SetError(DateFormatTextBox, "")
        Catch ex As Exception
            ErrorProvider1.SetError(DateFormatTextBox, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same check as the date format, applied to the time format box.
    ''' </summary>
    Private Sub TimeFormatTextBox_Validated(sender As Object, e As EventArgs) Handles TimeFormatTextBox.Validated
        If TimeFormatTextBox.Text = "" Then
            ErrorProvider1.SetError(TimeFormatTextBox, "")
            Exit Sub
        End If
        Try
            Date.Now.ToString(TimeFormatTextBox.Text)
            ErrorProvider1.SetError(TimeFormatTextBox, "")
        Catch ex As Exception
            ErrorProvider1.SetError(TimeFormatTextBox, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same check as the date format, applied to the combined date and time box.
    ''' </summary>
    Private Sub DateTimeFormatTextBox_Validated(sender As Object, e As EventArgs) Handles DateTimeFormatTextBox.Validated
        If DateTimeFormatTextBox.Text = "" Then
            ErrorProvider1.SetError(DateTimeFormatTextBox, "")
            Exit Sub
        End If
        Try
            Date.Now.ToString(DateTimeFormatTextBox.Text)
            ErrorProvider1.SetError(DateTimeFormatTextBox, "")
        Catch ex As Exception
            ErrorProvider1.SetError(DateTimeFormatTextBox, ex.Message)
        End Try
    End Sub
#End Region

#Region "Password Checkboxes"
#Region "Set UseSystemPasswordChar"
    Private Sub EmailShowPasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles EmailShowPasswordCheckBox.CheckedChanged
        ' Checking "show" turns masking off, and unchecking turns it back on. Each of the
        ' following handlers pairs one password box with its checkbox in the same way.
        EmailPasswordTextBox.UseSystemPasswordChar = Not EmailShowPasswordCheckBox.Checked
    End Sub
    Private Sub ProxyShowPasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ProxyShowPasswordCheckBox.CheckedChanged
        ProxyPasswordTextBox.UseSystemPasswordChar = Not ProxyShowPasswordCheckBox.Checked
    End Sub
    Private Sub SalesforceShowPasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SalesforceShowPasswordCheckBox.CheckedChanged
        SalesforcePasswordTextBox.UseSystemPasswordChar = Not SalesforceShowPasswordCheckBox.Checked
    End Sub
    Private Sub NetworkfleetPasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles NetworkfleetPasswordCheckBox.CheckedChanged
        NetworkfleetPasswordTextBox.UseSystemPasswordChar = Not NetworkfleetPasswordCheckBox.Checked
    End Sub
    Private Sub FleetmaticsPasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles FleetmaticsPasswordCheckBox.CheckedChanged
        FleetmaticsPasswordTextBox.UseSystemPasswordChar = Not FleetmaticsPasswordCheckBox.Checked
    End Sub
    Private Sub SftpPasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SftpPasswordCheckBox.CheckedChanged
        SftpPasswordTextBox.UseSystemPasswordChar = Not SftpPasswordCheckBox.Checked
    End Sub
    Private Sub SharepointPasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SharepointPasswordCheckBox.CheckedChanged
        SharepointPasswordTextBox.UseSystemPasswordChar = Not SharepointPasswordCheckBox.Checked
    End Sub
    Private Sub LanraZoShowPasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles LanraZoShowPasswordCheckBox.CheckedChanged
        LanraZoPasswordTextBox.UseSystemPasswordChar = Not LanraZoShowPasswordCheckBox.Checked
    End Sub
#End Region
#Region "Enable CheckBox when a field is empty"
    Private Sub EmailPasswordTextBox_TextChanged(sender As Object, e As EventArgs) Handles EmailPasswordTextBox.TextChanged
        ' Enables the matching show checkbox once its password box is emptied; no handler here
        ' disables it. The following handlers do the same for the other password boxes.
        If EmailPasswordTextBox.Text = "" Then EmailShowPasswordCheckBox.Enabled = True
    End Sub
    Private Sub ProxyPasswordTextBox_TextChanged(sender As Object, e As EventArgs) Handles ProxyPasswordTextBox.TextChanged
        If ProxyPasswordTextBox.Text = "" Then ProxyShowPasswordCheckBox.Enabled = True
    End Sub
    Private Sub SalesforcePasswordTextBox_TextChanged(sender As Object, e As EventArgs) Handles SalesforcePasswordTextBox.TextChanged
        If SalesforcePasswordTextBox.Text = "" Then SalesforceShowPasswordCheckBox.Enabled = True
    End Sub
    Private Sub NetworkfleetPasswordTextBox_TextChanged(sender As Object, e As EventArgs) Handles NetworkfleetPasswordTextBox.TextChanged
        If NetworkfleetPasswordTextBox.Text = "" Then NetworkfleetPasswordCheckBox.Enabled = True
    End Sub
    Private Sub FleetmaticsPasswordTextBox_TextChanged(sender As Object, e As EventArgs) Handles FleetmaticsPasswordTextBox.TextChanged
        If FleetmaticsPasswordTextBox.Text = "" Then FleetmaticsPasswordCheckBox.Enabled = True
    End Sub
    Private Sub SftpPasswordTextBox_TextChanged(sender As Object, e As EventArgs) Handles SftpPasswordTextBox.TextChanged
        If SftpPasswordTextBox.Text = "" Then SftpPasswordCheckBox.Enabled = True
    End Sub
    Private Sub SharepointPasswordTextBox_TextChanged(sender As Object, e As EventArgs) Handles SharepointPasswordTextBox.TextChanged
        If SharepointPasswordTextBox.Text = "" Then SharepointPasswordCheckBox.Enabled = True
    End Sub
    Private Sub LanraZoPasswordTextBox_TextChanged(sender As Object, e As EventArgs) Handles LanraZoPasswordTextBox.TextChanged
        If LanraZoPasswordTextBox.Text = "" Then LanraZoShowPasswordCheckBox.Enabled = True
    End Sub

#End Region
#End Region

#Region "Run On Startup"

    Private Sub RunOnStartupCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles RunOnStartupCheckBox.CheckedChanged
        ' Active keeps code-driven changes to the box, such as during loading, from creating or
        ' deleting the shortcut. The clear in BackgroundProcessTypeComboBox_SelectedIndexChanged
        ' happens with Active true, so it does reach this handler.
        If Not Active Then Exit Sub
        If RunOnStartupCheckBox.Checked Then
            AddStartupLink()
        Else
            RemoveStartupLink()
        End If
    End Sub

    Private Sub RemoveStartupLink()
        Cursor.Current = Cursors.WaitCursor

        Try
            ' GetStartupLinkPath returns an empty string when no matching shortcut exists or when
            ' the lookup fails, so a file is deleted only when one was found.
            Dim lnkPath As String = GetStartupLinkPath()
            If lnkPath <> "" Then
                System.IO.File.Delete(lnkPath)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Run On Startup", False)
        End Try

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub AddStartupLink()
        Cursor.Current = Cursors.WaitCursor

        Try
            ' Uses the Windows Script Host COM object to build a .lnk named after the product in
            ' the current user's Startup folder. The target, working directory and icon all point
            ' at the running executable's folder.
            Dim wsh As New IWshRuntimeLibrary.WshShellClass

            'Create a shortcut link and keep a reference to 
            'the IWshShortcut interface of the link object
            Dim startupFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
            Dim sc As IWshRuntimeLibrary.IWshShortcut
            sc = CType(wsh.CreateShortcut(startupFolder + "\" + Application.ProductName + ".lnk"),
                       IWshRuntimeLibrary.IWshShortcut)

            'Set-up shortcut properties 
            sc.TargetPath = Application.ExecutablePath
            sc.WorkingDirectory = Application.StartupPath
            sc.Description = Application.ProductName
            sc.IconLocation = Application.StartupPath + "\Resources\SyncAndSaveIcon.ico"
            sc.Save()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Run On Startup", False)
        End Try

        Cursor.Current = Cursors.Default
    End Sub

    Private Function GetShortcutTargetFile(ByVal ShortcutFileName As String) As String
        ' CreateShortcut on an existing .lnk path loads that shortcut, so here it is used only to
        ' read the target path.
        Return CType(New IWshRuntimeLibrary.WshShellClass().CreateShortcut(ShortcutFileName), IWshRuntimeLibrary.IWshShortcut).TargetPath
    End Function

    Private Function GetStartupLinkPath() As String
        ' argument is updated before each step, so the logged exception shows how far the lookup
        ' got. For example, a failure while reading a shortcut logs "FileName:" followed by that
        ' file's path.
        Dim argument As String = "None"

        Try
            'Get .lnk path in startup folder.
            argument = "SpecialFolder.Startup:" + CInt(Environment.SpecialFolder.Startup).ToString
            Dim strStartupFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup)

            'Get path of this executable
            argument = "ExecutablePath:" + Application.ExecutablePath
            Dim strExeFileName As String = System.IO.Path.GetFileName(Application.ExecutablePath)

            'Get .lnk path that points to this executable.
            argument = "StartupFolder:" + strStartupFolder
            Dim di As New DirectoryInfo(strStartupFolder)
            For Each fi As IO.FileInfo In di.GetFiles("*.lnk")
                argument = "FileName:" + fi.FullName
                Dim target As String = GetShortcutTargetFile(fi.FullName)
                argument = "ShortcutTarget:" + target
                ' The match ignores case and looks only at the executable's file name. A shortcut
                ' with any name, pointing at a file with the same name in any folder, matches too.
                ' The first match in GetFiles order is returned.
                If target.EndsWith(strExeFileName, StringComparison.InvariantCultureIgnoreCase) Then
                    Return fi.FullName
                End If
            Next
        Catch ex As Exception
            LogHelper.Log(New Exception("Could not get startup link path. Argument:'" + argument + "'", ex), "GetStartupLink")
        End Try

        ' Reached when no shortcut matches or when an exception was caught.
        Return ""
    End Function
#End Region

#Region "JobMonitor"
    Private Sub JobMonitorFolderButton_Click(sender As Object, e As EventArgs) Handles JobMonitorFolderButton.Click
        ' Combines "JobMonitor" with the parent of the all-users application data path, so the
        ' folder sits beside that directory rather than inside it.
        Dim allUsers = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        JobMonitorFolderTextBox.Text = IO.Path.Combine(Directory.GetParent(allUsers).FullName, "JobMonitor")
    End Sub
#End Region
End Class
