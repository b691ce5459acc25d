' Shows the application's license state and lets the user activate, refresh or deactivate it. On
' load a license check result is passed to ConfigureForm, which sets the status text, the activate
' button's caption, whether the serial can be edited, and the NoLicense flag. The activate button
' reads that flag to choose between registering the typed serial and removing the stored id. The
' activate and update buttons store their new result in the shared license, redraw the form from
' it and broadcast an ApplicationLicenseChanges message.
Option Compare Text
Option Explicit On

Imports dalreVex.Sync.Model.SharedConstants

Public Class LicenseForm
    ''' <summary>
    ''' Changed only by ConfigureForm; it decides whether the activate button registers a serial or
    ''' deactivates.
    ''' </summary>
    Private NoLicense As Boolean = True
    ''' <summary>
    ''' Created in Load; the click handlers send on it, so they rely on Load having run first.
    ''' </summary>
    Private WithEvents MsgSender As Utilities.MessageBus.cSender = Nothing


    Private Sub LicenseForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        MsgSender = New Utilities.MessageBus.cSender("LicenseForm")

        Me.Cursor = Cursors.WaitCursor

        Me.Text = My.Resources.License.Title & " | " & My.Application.Info.Title

        ' The check result alone decides the initial layout and the NoLicense flag.
        ConfigureForm([Shared].ApplicationHelper.Check(True))

        SerialNumberTextBox.Select()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Three cases: a valid license; an invalid one with no expiry date, which clears and unlocks
    ''' the serial field; and an invalid one that still has an expiry date, which shows its own
    ''' status but is otherwise treated like a licensed state, so the button deactivates and update
    ''' stays enabled.
    ''' </summary>
    Private Sub ConfigureForm(ByVal c As Model.CheckResult)
        If c.Valid Then
            StatusTextBox.Text = My.Resources.License.Status1
            ActivateToolStripButton.Text = My.Resources.License.Button1
            SerialNumberTextBox.Text = [Shared].Vars.Inst.Vals.SerialNumber
            SerialNumberTextBox.Enabled = False
            UpdateToolStripButton.Enabled = True
            FeatureTextBox.Text = c.Features.ToString
            NoLicense = False
        ElseIf (c.Expires = Nothing) Then
            StatusTextBox.Text = My.Resources.License.Status2
            ActivateToolStripButton.Text = My.Resources.License.Button2
            SerialNumberTextBox.Text = ""
            SerialNumberTextBox.Enabled = True
            UpdateToolStripButton.Enabled = False
            FeatureTextBox.Text = ""
            NoLicense = True
        Else
            StatusTextBox.Text = My.Resources.License.Status3
            ActivateToolStripButton.Text = My.Resources.License.Button1
            SerialNumberTextBox.Text = [Shared].Vars.Inst.Vals.SerialNumber
            SerialNumberTextBox.Enabled = False
            UpdateToolStripButton.Enabled = True
            FeatureTextBox.Text = c.Features.ToString
            NoLicense = False
        End If

        ' Filled in every case, so an unlicensed result shows whatever account fields it carries.
        NameTextBox.Text = c.AccountCode & "   " & c.Name & "   " & c.Email

        ' Any date later than the default counts as set; the default leaves the field blank.
        If c.Expires > Nothing Then
            ExpireTextBox.Text = c.Expires.ToShortDateString
        Else
            ExpireTextBox.Text = ""
        End If

    End Sub

    Private Sub CancelToolStripButton_Click(sender As Object, e As EventArgs) Handles CancelToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub ViewLicenseToolStripButton_Click(sender As Object, e As EventArgs) Handles ViewLicenseToolStripButton.Click
        Dim FilePath As String = AppDomain.CurrentDomain.BaseDirectory & "License.rtf"

        ' Errors from opening the file, such as no program associated with .rtf, are reported
        ' rather than thrown.
        Try
            If My.Computer.FileSystem.FileExists(FilePath) Then
                System.Diagnostics.Process.Start(FilePath)
            Else
                My.Application.LogToUi(FilePath, My.Resources.License.FileNotFound, False, Nothing, True)
            End If

        Catch ex As Exception
            My.Application.LogToUi(FilePath & vbCrLf & ex.Message, My.Resources.License.Title, False, Nothing, True)
        End Try
    End Sub

    Private Sub ActivateToolStripButton_Click(sender As Object, e As EventArgs) Handles ActivateToolStripButton.Click
        Dim c As Model.AccountsDataSet
        Dim Res As Model.CheckResult

        ' NoLicense true means register the typed serial; false means the button acts as
        ' deactivate.
        If NoLicense Then
            If SerialNumberTextBox.Text <> "" Then
                Me.Cursor = Cursors.WaitCursor

                If [Shared].Vars.Inst.Debug Then My.Application.LogToUi("Attempting to activate " & My.Application.Info.Title & " " & SerialNumberTextBox.Text, "License", False, Nothing, True)

                c = New Model.AccountsDataSet
                ' Register needs the accounts loaded from file alongside the serial.
                [Shared].FileHelper.LoadAccountsDataSet(c)

                Res = [Shared].ApplicationHelper.Register(SerialNumberTextBox.Text, c)
                If Res.ErrorMessage <> "" Then
                    My.Application.LogToUi(Res.ErrorMessage, "License", False, Nothing, True)
                End If

                ' Stored before the form is redrawn and the message sent, so listeners read the
                ' new license.
                [Shared].Vars.Inst.License = Res
                ConfigureForm(Res)

                MsgSender.SendMessage(New Utilities.CommandMessage(CommandMessageType.ApplicationLicenseChanges))

                ' Success is judged by a non-default expiry date, not by ErrorMessage; on failure
                ' Failed1 replaces the status ConfigureForm just set.
                If Res.Expires <> Nothing Then
                    If [Shared].Vars.Inst.Debug Then My.Application.LogToUi("Successfully activated " & My.Application.Info.Title & " " & SerialNumberTextBox.Text, "License", False, Nothing, True)
                Else
                    If [Shared].Vars.Inst.Debug Then My.Application.LogToUi("Activation failed " & My.Application.Info.Title & " " & SerialNumberTextBox.Text, "License", False, Nothing, True)
                    StatusTextBox.Text = My.Resources.License.Failed1
                End If
                Me.Cursor = Cursors.Default
            Else
                MessageBox.Show(My.Resources.License.SerialNumber1, My.Resources.License.SerialNumber2, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            Me.Cursor = Cursors.WaitCursor
            If [Shared].Vars.Inst.Debug Then My.Application.LogToUi("Attempting to de-activate " & My.Application.Info.Title & " " & [Shared].Vars.Inst.Vals.SerialNumber, "License", False, Nothing, True)

            Dim Msg As String = [Shared].ApplicationHelper.RemoveId()
            ' The local license is reset to an empty result whether or not RemoveId reported an
            ' error.
            Dim c1 As New Model.CheckResult("", Nothing)

            [Shared].Vars.Inst.License = c1
            ConfigureForm(c1)

            MsgSender.SendMessage(New Utilities.CommandMessage(CommandMessageType.ApplicationLicenseChanges))

            ' An empty string from RemoveId means success; any other text is always logged and
            ' Failed2 replaces the status.
            If Msg = "" Then
                If [Shared].Vars.Inst.Debug Then My.Application.LogToUi("Successfully de-activated " & My.Application.Info.Title & " " & SerialNumberTextBox.Text, "License", False, Nothing, True)
            Else
                My.Application.LogToUi("Deactivation failed for " & My.Application.Info.Title & " " & SerialNumberTextBox.Text & vbCrLf & Msg, "License", False, Nothing, True)
                StatusTextBox.Text = My.Resources.License.Failed2
            End If
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub LicenseForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F1 opens the help page for this form.
        If e.KeyCode = Keys.F1 Then
            [Shared].HelpHelper.ViewHelp([Shared].HelpHelper.HelpScreen.LicenseForm)
        End If

    End Sub


    Private Sub UpdateToolStripButton_Click(sender As Object, e As EventArgs) Handles UpdateToolStripButton.Click
        Dim c As Model.AccountsDataSet
        Dim Res As Model.CheckResult

        Me.Cursor = Cursors.WaitCursor

        If [Shared].Vars.Inst.Debug Then My.Application.LogToUi("Attempting to update " & My.Application.Info.Title & " " & SerialNumberTextBox.Text, "License", False, Nothing, True)

        c = New Model.AccountsDataSet
        [Shared].FileHelper.LoadAccountsDataSet(c)

        ' Re-registers the serial shown in the locked text box to refresh the stored license,
        ' following the same store, redraw and broadcast order as activation.
        Res = [Shared].ApplicationHelper.Register(SerialNumberTextBox.Text, c)
        If Res.ErrorMessage <> "" Then
            My.Application.LogToUi(Res.ErrorMessage, "License", False, Nothing, True)
        End If

        [Shared].Vars.Inst.License = Res
        ConfigureForm(Res)

        MsgSender.SendMessage(New Utilities.CommandMessage(CommandMessageType.ApplicationLicenseChanges))

        If [Shared].Vars.Inst.Debug Then My.Application.LogToUi("Successfully refreshed " & My.Application.Info.Title & " " & SerialNumberTextBox.Text, "License", False, Nothing, True)

        Me.Cursor = Cursors.Default

    End Sub
End Class
