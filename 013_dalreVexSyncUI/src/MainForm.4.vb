' Handles the main window's toolbar, menu and status-strip events. Most job actions follow one
' path: collect the job IDs of rows whose select checkbox is ticked, clear those ticks, then send
' one JobIDMessage per job through MsgSender. The work itself is left to whatever receives those
' messages. Setting toggles write to Vars.Inst and save before they update controls or notify the
' receiver. Failures are logged and, through PostException, also sent on as an ErrorMessage.
' Option Compare Text makes string = and <> in this file ignore case.
Option Compare Text

Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Utilities
Imports System.IO
Imports dalreVex.Sync.Shared
Imports System.Threading
Imports System.Windows.Forms.VisualStyles
Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceModel
Imports System.ComponentModel
Imports System.Management

Partial Public Class MainForm
    Inherits BaseForm

    ''' <summary>
    ''' Edit and Run share this handler, and sender picks the command. Run sends Start and Edit
    ''' sends EditJob for the same set of ticked rows.
    ''' </summary>
    Private Sub EditToolStripButton_Click(sender As Object, e As EventArgs) Handles EditToolStripButton.Click, RunToolStripButton.Click
        ' Commits any cell still in edit mode before the rows are scanned and their ticks are
        ' cleared.
        JobDataGridView.EndEdit()

        'edit all where selected is checked
        Dim JobIDs As New List(Of Guid)
        ' The Try covers only the scan. If a row throws, the loop stops, but the IDs already
        ' gathered are still sent by the loop below.
        Try

            For Each dgr As DataGridViewRow In JobDataGridView.Rows
                Dim dgc As DataGridViewCheckBoxCell = dgr.Cells(SelectColumnNumber)
                ' EditedFormattedValue reads the checkbox as the user sees it, including a change
                ' that has not been committed yet.
                If dgc.EditedFormattedValue = True Then
                    ' The double cast assumes each row is bound to a DataRowView over a
                    ' JobListRow. A row that is not is caught by the handler below.
                    Dim row = CType(CType(dgr.DataBoundItem, DataRowView).Row, JobListDataSet.JobListRow)
                    JobIDs.Add(row.JobID)
                    ' Unticking as each ID is taken means a second click does not repeat the
                    ' command for rows already handled.
                    dgc.Value = False
                End If
            Next
        Catch ex As Exception
            LogHelper.Log(ex, "Main Edit", Guid.Empty)
        End Try

        ClickFeedback()

        For Each JobID As Guid In JobIDs
            LogHelper.Log("Editing job " & JobID.ToString, "Main Menu", JobID, TraceEventType.Information)
            ' For example, with two ticked rows and the Run button as sender, two Start messages
            ' go out in grid order.
            MsgSender.SendMessage(New JobIDMessage(If(sender Is RunToolStripButton, JobIDCommandType.Start, JobIDCommandType.EditJob), JobID, JobSourceType.None))
        Next

    End Sub

    ''' <summary>
    ''' Uses the same pattern as Edit: gather the ticked IDs, clear the ticks, give feedback, then
    ''' send one CopyJob message per job.
    ''' </summary>
    Private Sub CopyToolStripButton_Click(sender As Object, e As EventArgs) Handles CopyToolStripButton.Click
        JobDataGridView.EndEdit()

        'copy all where selected is checked
        Dim JobIDs As New List(Of Guid)
        Try

            For Each dgr As DataGridViewRow In JobDataGridView.Rows
                Dim dgc As DataGridViewCheckBoxCell = dgr.Cells(SelectColumnNumber)
                If dgc.EditedFormattedValue = True Then
                    Dim row = CType(CType(dgr.DataBoundItem, DataRowView).Row, JobListDataSet.JobListRow)
                    JobIDs.Add(row.JobID)
                    dgc.Value = False
                End If
            Next
        Catch ex As Exception
            LogHelper.Log(ex, "Main Copy", Guid.Empty)
        End Try

        ClickFeedback()

        For Each JobID As Guid In JobIDs
            LogHelper.Log("Copying job " & JobID.ToString, "Main Menu", JobID, TraceEventType.Information)
            MsgSender.SendMessage(New JobIDMessage(JobIDCommandType.CopyJob, JobID, JobSourceType.None))
        Next

    End Sub

    ''' <summary>
    ''' Unlike the other job actions, this one shows a save dialog for each ticked row during the
    ''' scan and calls no ClickFeedback. A row keeps its tick if its dialog is cancelled.
    ''' </summary>
    Private Sub ExportToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportToolStripButton.Click
        JobDataGridView.EndEdit()
        'export all with selected checked

        Try
            For Each dgr As DataGridViewRow In JobDataGridView.Rows
                Dim dgc As DataGridViewCheckBoxCell = dgr.Cells(SelectColumnNumber)
                If dgc.EditedFormattedValue = True Then
                    Dim row As DataRow = CType(dgr.DataBoundItem, DataRowView).Row
                    If row IsNot Nothing Then
                        Dim jobrow As JobListDataSet.JobListRow = row
                        'export job
                        Dim saveFileDialog1 As New SaveFileDialog()

                        saveFileDialog1.DefaultExt = "xml"
                        ' Spaces are removed from the suggested name, so a job named "Weekly Sync"
                        ' is offered as WeeklySync, and DefaultExt adds .xml.
                        saveFileDialog1.FileName = jobrow.JobName.ToString.Replace(" ", "")
                        saveFileDialog1.Filter = "Xml|*.xml"

                        If saveFileDialog1.ShowDialog() = DialogResult.OK Then

                            LogHelper.Log("Exporting job " & jobrow.JobID.ToString & " to " & saveFileDialog1.FileName, "Main Menu", jobrow.JobID, TraceEventType.Information)

                            ' The message carries the job ID and the chosen path; export is
                            ' requested for one job per message.
                            Dim Message As New JobIDMessage(jobrow.JobID, saveFileDialog1.FileName)
                            MsgSender.SendMessage(Message)

                            ' The tick is cleared only after a path was chosen and the message was
                            ' sent.
                            dgc.Value = False
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            LogHelper.Log(ex, "Main Export", Guid.Empty)
        End Try

    End Sub

    ''' <summary>
    ''' Deletion asks for confirmation at most once, at the first ticked row, and that answer covers
    ''' every ticked row. If nothing is ticked, no dialog appears.
    ''' </summary>
    Private Sub DeleteToolStripButton_Click(sender As Object, e As EventArgs) Handles DeleteToolStripButton.Click
        JobDataGridView.EndEdit()

        'delete all with selected checked
        Dim JobIDs As New List(Of Guid)
        Try
            Dim DeleteOk As Boolean = False
            Dim DeleteConfirmed As Boolean = False
            For Each dgr As DataGridViewRow In JobDataGridView.Rows
                Dim dgc As DataGridViewCheckBoxCell = dgr.Cells(SelectColumnNumber)
                If dgc.EditedFormattedValue = True Then
                    ' DeleteConfirmed stops the question from repeating. When the answer is No,
                    ' DeleteOk stays False, so no IDs are gathered and all ticks remain.
                    If Not DeleteConfirmed Then
                        DeleteConfirmed = True
                        Dim response As DialogResult = MessageBox.Show(Global.dalreVex.Sync.UI.My.Resources.Main.Delete, My.Application.Info.Title, MessageBoxButtons.YesNo)
                        DeleteOk = (response = DialogResult.Yes)
                    End If
                    If DeleteOk Then
                        Dim row = CType(CType(dgr.DataBoundItem, DataRowView).Row, JobListDataSet.JobListRow)
                        JobIDs.Add(row.JobID)
                        dgc.Value = False
                    End If
                End If
            Next
        Catch ex As Exception
            LogHelper.Log(ex, "Main Delete", Guid.Empty)
        End Try

        ' ClickFeedback runs even when the user declined or nothing was ticked; in that case the
        ' loop below sends nothing.
        ClickFeedback()

        For Each JobID As Guid In JobIDs
            Dim message As String = "Deleting job " & JobID.ToString
            LogHelper.Log(message, "Main Menu", JobID, TraceEventType.Information)
            MsgSender.SendMessage(New JobIDMessage(JobIDCommandType.DeleteJob, JobID, JobSourceType.None))
        Next
    End Sub

    Private Sub NewJobToolStripButton_Click(sender As Object, e As EventArgs) Handles NewJobToolStripButton.Click, NewJobToolStripMenuItem1.Click
        NewJob()
    End Sub

    Private Sub NewUploadJobToolStripButton_Click(sender As Object, e As EventArgs) Handles NewUploadJobToolStripButton.Click, NewUploadJobToolStripMenuItem1.Click
        NewUploadJob()
    End Sub

    Private Sub NewDispatchJobToolStripButton_Click(sender As Object, e As EventArgs) Handles NewDispatchJobToolStripButton.Click, NewDispatchJobToolStripMenuItem1.Click
        NewDispatchJob()
    End Sub

    Private Sub GpsToolStripButton_Click(sender As Object, e As EventArgs) Handles NewGpsToolStripButton.Click, NewGPSTrackJobToolStripMenuItem.Click
        NewGpsJob()
    End Sub

    Private Sub RunScheduledToolStripButton_Click(sender As Object, e As EventArgs) Handles RunScheduledToolStripButton.Click, RunScheduledJobsToolStripMenuItem.Click, RunScheduledJobsToolStripMenuItem1.Click
        ' Flips the stored flag and saves it before the timer controls are redrawn and before
        ' ReSetupTimer is sent.
        Vars.Inst.Vals.RunTimer = Not Vars.Inst.Vals.RunTimer
        Vars.Inst.Save()
        SetTimerControls()

        LogHelper.Log("Changing job timer to " & CStr(Vars.Inst.Vals.RunTimer), "Job Timer", Guid.Empty, TraceEventType.Information)

        MsgSender.SendMessage(New CommandMessage(CommandMessageType.ReSetupTimer))


    End Sub

    Private Sub DalreVexToolStripButton_Click(sender As Object, e As EventArgs) Handles DalreVexToolStripButton.Click
        OpenInShell(My.Settings.WebSite)
    End Sub

    ''' <summary>
    ''' Runs the service-start helper, waits for it, then sends StartService whether or not the
    ''' helper finished. The button stays disabled here; ProcessServiceStatusMessage re-enables it
    ''' on a failed, disconnected or stopped status.
    ''' </summary>
    Private Sub StartServiceToolStripButton_Click(sender As Object, e As EventArgs) Handles StartServiceToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor

        Try
            ' StartServiceSet records when the start was requested.
            StartServiceSet = Now()
            StartServiceToolStripButton.Enabled = False

            Dim ServiceStartPath As String = Path.Combine(Application.StartupPath, "dalreVex.Sync.ServiceStart.exe")

            LogHelper.Log("Run process " & ServiceStartPath, "Start Service", Guid.Empty, TraceEventType.Information)

            Dim RunProcess As System.Diagnostics.Process = New System.Diagnostics.Process()

            RunProcess.StartInfo.FileName = ServiceStartPath
            RunProcess.StartInfo.UseShellExecute = True
            RunProcess.StartInfo.CreateNoWindow = False

            ' The whole pair is wrapped in quotes so a service name with spaces stays one
            ' argument, for example "Service=Sync Host".
            RunProcess.StartInfo.Arguments = """Service=" & Vars.Inst.ServiceName & """"

            RunProcess.Start()
            ' Blocks the UI thread for at most 10 seconds, and the code does not check whether the
            ' process has exited.
            RunProcess.WaitForExit(10000)


            Dim SendMessage As New CommandMessage(CommandMessageType.StartService)

            MsgSender.SendMessage(SendMessage)
        Catch ex As Exception
            PostException(ex, "Start Service")
        End Try

        ' Restores the cursor after the Try, so it is reset whether or not the start threw.
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub StopToolStripButton_Click(sender As Object, e As EventArgs) Handles StopToolStripButton.Click
        LogHelper.Log(Global.dalreVex.Sync.UI.My.Resources.General.StatusStopping, "Main", Guid.Empty, TraceEventType.Information)
        ' EndJobs is set locally before the Stop request is sent, and it stays set even if sending
        ' fails.
        Vars.Inst.EndJobs = True
        Dim SendMessage As CommandMessage

        Try
            SendMessage = New CommandMessage(CommandMessageType.Stop)
            ' The button's Tag can name a single job to stop. When Tag is Nothing, JobID is left
            ' as Nothing.
            SendMessage.JobID = If(StopToolStripButton.Tag, Nothing)
            MsgSender.SendMessage(SendMessage)
        Catch ex As Exception
            LogHelper.Log(ex.Message, "Main Stop", Guid.Empty, TraceEventType.Information)
        End Try

        ' The status shows stopping even when the send failed; that failure is only logged at
        ' Information level.
        SetStatus(Global.dalreVex.Sync.UI.My.Resources.General.StatusStopping)
    End Sub

    Private Sub StopToolStripButton_MouseEnter(sender As Object, e As EventArgs) Handles StopToolStripButton.MouseEnter
        ToolStrip2.Cursor = Cursors.Hand
    End Sub
    Private Sub StopToolStripButton_MouseLeave(sender As Object, e As EventArgs) Handles StopToolStripButton.MouseLeave
        ToolStrip2.Cursor = Cursors.Default
    End Sub


    Private Sub NewVersionToolStripButton_Click(sender As Object, e As EventArgs) Handles NewVersionToolStripButton.Click
        ' Clicking does nothing until a new-version URL has been stored in NewVersionUrl.
        If NewVersionUrl <> "" Then
            OpenInShell(NewVersionUrl)

        End If
    End Sub

    Private Sub NewVersionToolStripButton_MouseEnter(sender As Object, e As EventArgs) Handles NewVersionToolStripButton.MouseEnter
        ToolStrip2.Cursor = Cursors.Hand
    End Sub

    Private Sub NewVersionToolStripButton_MouseLeave(sender As Object, e As EventArgs) Handles NewVersionToolStripButton.MouseLeave
        ToolStrip2.Cursor = Cursors.Default
    End Sub

    Private Sub LicenseStatusStrip_MouseEnter(sender As Object, e As EventArgs) Handles LicenseStatusStrip.MouseEnter
        LicenseStatusStrip.Cursor = Cursors.Hand
    End Sub

    Private Sub LicenseStatusStrip_MouseLeave(sender As Object, e As EventArgs) Handles LicenseStatusStrip.MouseLeave
        LicenseStatusStrip.Cursor = Cursors.Default
    End Sub

    Private Sub LicenseStatusStrip_Click(sender As Object, e As EventArgs) Handles LicenseStatusStrip.Click

        ' A new modeless wizard is created on every click, so repeated clicks can open several
        ' wizards.
        Dim AccountForm As New LicenseWizardForm

        AccountForm.Show()
        AccountForm.Activate()

    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click, ExitToolStripMenuItem1.Click
        ' CloseForm is set first, so it is already true when Close raises the form's closing
        ' events.
        CloseForm = True
        Close()
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OptionsToolStripMenuItem.Click
        ' Using disposes the modal dialog once ShowDialog returns.
        Using f As New OptionsForm : f.ShowDialog(Me) : End Using
    End Sub

    Private Sub LicenseToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles LicenseToolStripMenuItem1.Click
        Using f As New LicenseForm : f.ShowDialog(Me) : End Using
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Using f As New AboutForm(ServiceType) : f.ShowDialog(Me) : End Using
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        MsgSender.SendMessage(New CommandMessage(CommandMessageType.CheckForUpdates))
    End Sub

    Private Sub SendLogsToSupportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SendLogsToSupportToolStripMenuItem.Click
        MsgSender.SendMessage(New CommandMessage(CommandMessageType.UploadLogs))
    End Sub

    Private Sub ViewLogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewLogToolStripMenuItem.Click
        OpenInShell(Utilities.Log.Instance.FullLogFileName)
    End Sub

    Private Sub ConfigurationDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfigurationDataToolStripMenuItem.Click
        OpenInShell(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData)
    End Sub

    Private Sub ConnectToDropboxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConnectToDropboxToolStripMenuItem.Click
        OAuth.CheckOAuth(OAuthType.Dropbox)
    End Sub

    Private Sub ConnectToBoxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConnectToBoxToolStripMenuItem.Click
        OAuth.CheckOAuth(OAuthType.Box)
    End Sub

    Private Sub ConnectToGoogleDriveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConnectToGoogleDriveToolStripMenuItem.Click
        OAuth.CheckOAuth(OAuthType.GoogleDrive)
    End Sub

    Private Sub ConnectToQuickBooksOnlineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConnectToQuickBooksOnlineToolStripMenuItem.Click
        OAuth.CheckOAuth(OAuthType.QBO)
    End Sub

    Private Sub ConnectToEvernoteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConnectToEvernoteToolStripMenuItem.Click
        ' GetEvernoteNotebook opens the Evernote session and throws while it is not authenticated.
        Try
            ' EvernoteConnected is set and saved only when this call returns without throwing; a
            ' failure is posted instead.
            ConnectionLocal.GetEvernoteNotebook("")
            Vars.Inst.Vals.EvernoteConnected = True
            Vars.Inst.Save()
        Catch ex As Exception
            PostException(ex, "Evernote")
        End Try
    End Sub

    Private Sub DebugToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DebugToolStripMenuItem.Click
        ' Takes the menu item's Checked state as it is at click time, saves it, then passes the
        ' debug setting to the log.
        Vars.Inst.Vals.Debug = DebugToolStripMenuItem.Checked
        Vars.Inst.Save()
        Utilities.Log.Instance.SetDebug(Vars.Inst.Debug)
    End Sub

    Private Sub EnglishToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnglishToolStripMenuItem.Click
        ' The language is applied first, then the menu marks the chosen entry.
        SetLanguage("en")
        SetLanguageMenu("en")
    End Sub

    Private Sub EspañolToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EspañolToolStripMenuItem.Click
        SetLanguage("es")
        SetLanguageMenu("es")
    End Sub

    Private Sub OnlineManualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnlineManualToolStripMenuItem.Click
        OpenInShell(My.Settings.OnlineManual)
    End Sub

    Private Sub ReleaseNotesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReleaseNotesToolStripMenuItem.Click
        OpenInShell(My.Settings.SupportSite)
    End Sub

    ''' <summary>
    ''' Reads the job row of a file that Export wrote and saves it as a new job.
    ''' </summary>
    Private Sub ImportJobToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportJobToolStripMenuItem.Click
        ' The file is read into an untyped DataSet, its Job table is merged into a typed
        ' JobDataSet, and the first row is saved as a user-sourced job.
        Using dlg As New OpenFileDialog With {.Filter = "XML (*.xml)|*.xml"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Try
                Dim file As New DataSet
                file.ReadXml(dlg.FileName)
                Dim ds As New JobDataSet
                ds.Merge(file.Tables("Job"))
                ' A file whose Job table is missing or empty makes Merge or this index throw, and
                ' the error is posted under "Import Job".
                Dim row As JobDataSet.JobRow = ds.Job(0)
                ' A fresh JobID gives the imported job an identity distinct from the one it had
                ' when exported.
                row.JobID = Guid.NewGuid
                MsgSender.SendMessage(New JobMessage(JobCommandType.Save, JobSourceType.User, row, Nothing))
            Catch ex As Exception
                PostException(ex, "Import Job")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Opens a file, folder or web page with the program the system has for it. Where none
    ''' starts, the user is told which target could not be opened.
    ''' </summary>
    Private Sub OpenInShell(Target As String)
        Try
            ' Process.Start with a plain path or URL hands it to the shell. Any exception is
            ' posted with the target itself as the title.
            Process.Start(Target)
        Catch ex As Exception
            PostException(ex, Target)
        End Try
    End Sub

    ''' <summary>
    ''' Connected and Started hide the start button. Failed, disconnected and stopped statuses
    ''' re-enable it but show it only when the background process type is WindowsService. Any other
    ''' status returns early, leaving the separator and scheduler text unchanged.
    ''' </summary>
    Private Sub ProcessServiceStatusMessage(Msg As ServiceStatusMessage)
        Select Case Msg.ServiceStatus
            Case ServiceStatus.Connected, ServiceStatus.Started
                StartServiceToolStripButton.Visible = False
            Case ServiceStatus.ConnectionFailed, ServiceStatus.Disconnected, ServiceStatus.Stopped
                StartServiceToolStripButton.Visible = (Vars.Inst.Vals.BackgroundProcessType = SchedulerType.WindowsService)
                StartServiceToolStripButton.Enabled = True
            Case Else
                Exit Sub
        End Select
        ' The separator follows the button, so no separator is left beside a hidden button.
        ServiceToolStripSeparator.Visible = StartServiceToolStripButton.Visible
        SetSchedulerText()
    End Sub

    ''' <summary>
    ''' Logs the exception locally and also sends it as an ErrorMessage. When JobID is omitted it is
    ''' Nothing, which for a Guid is Guid.Empty.
    ''' </summary>
    Public Sub PostException(ex As Exception, Title As String, Optional JobID As Guid = Nothing)
        LogHelper.Log(ex, Title, JobID)
        Dim ErrMessage As New ErrorMessage(ex, Title, JobID)
        MsgSender.SendMessage(ErrMessage)
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose runs even if disposing the components container
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
