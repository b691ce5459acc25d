' Lets the user pick the HL7 monitor folder and the move-to folder through FileSystemForm, keeping
' both on one file system type and warning when the two paths are equal. The monitor button's Tag
' holds the chosen file system type. Picking a monitor folder copies that type to the move-to
' button and refreshes both icons. The move-to handler then opens the browser on that type and
' rejects a folder of any other type. Option Compare Text makes the path equality checks
' case-insensitive.
Option Compare Text

Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus

Partial Public Class OptionsForm
    Inherits BaseForm


    Private Sub HL7MonitorButtonCustom_Click(sender As Object, e As EventArgs) Handles HL7MonitorButtonCustom.Click

        Dim fileSystemForm = New FileSystemForm(HL7MonitorTextBox.Text, HL7MonitorButtonCustom.Tag, SharedConstants.FileBrowseType.Folder, [Shared].My.Resources.JobUpload.FileTxt, [Shared].My.Resources.JobUpload.ExtensionTxt, Nothing)
        If fileSystemForm.ShowDialog() = DialogResult.OK Then
            ' Both buttons must share one type, because the move-to handler opens its browser
            ' with, and validates against, the monitor button's Tag.
            HL7MonitorButtonCustom.Tag = fileSystemForm.FileSystemType
            HL7MoveToButtonCustom.Tag = fileSystemForm.FileSystemType
            ConfigureHL7Buttons()
            HL7MonitorTextBox.Text = fileSystemForm.SelectedPath
            HL7MonitorTextBox.Select()
            ' Under Option Compare Text, "C:\In" and "c:\in" count as equal. The message is only a
            ' warning, and the new path stays in the text box.
            If (HL7MonitorTextBox.Text = HL7MoveToTextBox.Text) Then
                MsgSender.SendMessage(New InformationMessage(Nothing, "The folders may not be the same.", "Error"))
            End If
        End If

    End Sub

    Private Sub HL7MoveToButtonCustom_Click(sender As Object, e As EventArgs) Handles HL7MoveToButtonCustom.Click

        ' The monitor button's Tag is passed, not the move-to button's, so the browser opens on
        ' the monitor folder's file system.
        Dim fileSystemForm = New FileSystemForm(HL7MoveToTextBox.Text, HL7MonitorButtonCustom.Tag, SharedConstants.FileBrowseType.Folder, [Shared].My.Resources.JobUpload.FileTxt, [Shared].My.Resources.JobUpload.ExtensionTxt, Nothing)
        If fileSystemForm.ShowDialog() = DialogResult.OK Then
            If fileSystemForm.FileSystemType = HL7MonitorButtonCustom.Tag Then
                HL7MoveToTextBox.Text = fileSystemForm.SelectedPath
                HL7MoveToTextBox.Select()
                If (HL7MonitorTextBox.Text = HL7MoveToTextBox.Text) Then MsgSender.SendMessage(New InformationMessage(Nothing, "The folders may not be the same.", "Error"))
            Else
                MsgSender.SendMessage(New InformationMessage(Nothing, "File system types must match.", "Error"))
            End If
        End If

    End Sub


    Private Sub ConfigureHL7Buttons()

        ' A DBNull Tag leaves both button images as they are.
        If HL7MoveToButtonCustom.Tag Is DBNull.Value Then
            Exit Sub
        End If

        ' A type not listed here leaves the current images unchanged.
        Select Case HL7MonitorButtonCustom.Tag
            Case SharedConstants.FileSystemType.LocalNetwork
                HL7MonitorButtonCustom.Image = My.Resources.BrowseFolder_16x16
                HL7MoveToButtonCustom.Image = My.Resources.BrowseFolder_16x16
            Case SharedConstants.FileSystemType.Dropbox
                HL7MonitorButtonCustom.Image = My.Resources.dropbox_windows_16x16
                HL7MoveToButtonCustom.Image = My.Resources.dropbox_windows_16x16
            Case SharedConstants.FileSystemType.Box
                HL7MonitorButtonCustom.Image = My.Resources.box_navy_16x16
                HL7MoveToButtonCustom.Image = My.Resources.box_navy_16x16
            Case SharedConstants.FileSystemType.GoogleDrive
                HL7MonitorButtonCustom.Image = My.Resources.drive_16
                HL7MoveToButtonCustom.Image = My.Resources.drive_16
            Case SharedConstants.FileSystemType.SFTP
                HL7MonitorButtonCustom.Image = My.Resources.BrowseSftp_16x16
                HL7MoveToButtonCustom.Image = My.Resources.BrowseSftp_16x16
        End Select

    End Sub


End Class
