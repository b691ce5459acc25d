' Error-tab and log-tab handlers for the job form: resending or deleting selected failed
' submissions, toggling their selection, keeping the error count in the tab title, and asking the
' background service to refresh templates or reports. Service commands are built as a JobMessage
' around a detached copy of the job row and sent through MsgSender. The SelectColumn of
' ErrorDataSet.ErrorTable decides which rows resend and delete act on, and the ErrorSelectAll flag
' holds the value the next toggle will write. The log tab clears LogDataSet, refills it from
' parsed log files and redraws the report viewer. Option Compare Text makes string comparisons in
' this file case-insensitive.
Option Compare Text

Imports System.Linq
Imports System.IO
Imports System.Diagnostics
Imports System.Data.Common
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Fleetmatics
Imports dalreVex.Sync.NetworkFleet
Imports System.ComponentModel
Imports Microsoft.Win32
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Utilities.MessageBus
Imports dalreVex.Sync.Shared.CsvHelper
Imports dalreVex.Sync.Model
Imports System.Data.SqlClient

Partial Public Class JobForm
    Inherits BaseForm

    ''' <summary>
    ''' Callback shape taking one object. EmailSettingsButton_Click assigns ReceiveData to the
    ''' settings form's _ReturnRow.
    ''' </summary>
    Public Delegate Sub ReturnRow(sender As Object)

    ''' <summary>
    ''' EndEdit runs first so a checkbox still being edited in the grid is committed before the
    ''' selection check reads SelectColumn.
    ''' </summary>
    Private Sub ResendSelectedToolStripButton_Click(sender As Object, e As EventArgs) Handles ResendSelectedToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            EndEdit()
            If ErrorCheckIsSelected() Then
                LogHelper.Log("ResendSelected", "Submission Error", JobID, TraceEventType.Information)
                ErrorsProgressBar.Visible = True
                ' Only these export types check the job's file-system authorization first. The
                ' check covers both the data target and the attachment target.
                If (ExportTypeComboBox.SelectedValue = ExportType.File OrElse ExportTypeComboBox.SelectedValue = ExportType.Custom OrElse ExportTypeComboBox.SelectedValue = ExportType.FileMaker OrElse
                    ExportTypeComboBox.SelectedValue = ExportType.EvviTraQueueManager OrElse ExportTypeComboBox.SelectedValue = ExportType.Jalvalia OrElse ExportTypeComboBox.SelectedValue = ExportType.SalesForce OrElse ExportTypeComboBox.SelectedValue = ExportType.SharePoint OrElse ExportTypeComboBox.SelectedValue = ExportType.FileMakerCloud OrElse
                    ExportTypeComboBox.SelectedValue = ExportType.Peldevex) Then
                    FileSystemHelper.CheckFileSystemAuth(JobRow.FileSystemType)
                    FileSystemHelper.CheckFileSystemAuth(JobRow.AttachmentFileSystemType)
                End If

                ' Copying the job table gives the message a detached snapshot, not the bound row.
                ' Rows(0) expects the job table to hold at least one row.
                Dim jr As New JobDataSet.JobDataTable
                JobDataSet.Job.CopyToDataTable(jr, LoadOption.OverwriteChanges)
                ' Stops the error binding source from raising list-change events while the service
                ' acts on the resend.
                ErrorBindingSource.RaiseListChangedEvents = False
                Dim j As New JobMessage(JobCommandType.ResendErrors, JobSourceType.AppService, jr.Rows(0), SchemaDataSet, ImageDataSet, ErrorDataSet, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, NetworkfleetDataSet, FleetmaticsDataSet)
                MsgSender.SendMessage(j)
                ' Resets the toggle state so the next Select All click checks every row, and sets
                ' the button text to match.
                ErrorSelectAll = True
                ErrorSelectAllToolStripButton.Text = My.Resources.Job.SelectAll
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub DeleteSelectedToolStripButton_Click(sender As Object, e As EventArgs) Handles DeleteSelectedToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            EndEdit()
            If ErrorCheckIsSelected() Then
                If MessageBox.Show(My.Resources.Job.DeleteErrors, My.Resources.Job.Title, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    LogHelper.Log("DeleteSelected", "Submission Error", JobID, TraceEventType.Information)
                    ' Walks backwards so RemoveAt(i) cannot shift rows not yet visited. For
                    ' example, with three rows where 0 and 2 are selected, row 2 goes first and
                    ' row 0 keeps its index. A forward loop would skip the row after each removal.
                    For i = ErrorDataSet.Tables(0).Rows.Count - 1 To 0 Step -1
                        If ErrorDataSet.ErrorTable(i).SelectColumn Then
                            ' The file delete has its own Try, so a failure is logged and the row
                            ' is still removed. The loop then continues with the remaining rows.
                            Try
                                FileHelper.DeleteSubmission(JobRow.JobID, ErrorDataSet.ErrorTable(i).DataPath, True, False, False, False)
                            Catch ex As Exception
                                My.Application.LogToUi(ex, "Delete Error Error", False, JobRow.JobID)
                            End Try
                            Try
                                LogHelper.Log("Remove error " & ErrorDataSet.ErrorTable(i).DataPath, "Submission Error", JobID, TraceEventType.Information)
                                ErrorDataSet.ErrorTable.Rows.RemoveAt(i)
                            Catch ex As Exception
                                My.Application.LogToUi(ex, "Remove From Error Dataset Error", False, JobRow.JobID)
                            End Try
                        End If
                    Next
                    ' Runs once after the loop so the tab count shows the rows that are left.
                    SetErrorTabTitle()
                End If
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ErrorDataGridView_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles ErrorDataGridView.DataError
        ' IndexOutOfRangeException from the grid is ignored silently. Any other data error is
        ' logged to the UI.
        If Not TypeOf e.Exception Is System.IndexOutOfRangeException Then
            My.Application.LogToUi(e.Exception, "Job", False, JobID)
        End If
    End Sub

    Private Sub SetErrorTabTitle()
        If ErrorDataSet.Tables(0).Rows.Count > 0 Then
            ' The row count is appended to the resource text. For example, three error rows give
            ' "Errors (3)" when the resource reads "Errors".
            MainTabControl.TabPages(inErrorsTab).Text = My.Resources.Job.Errors & " (" & ErrorDataSet.Tables(0).Rows.Count & ")"
        Else
            MainTabControl.TabPages(inErrorsTab).Text = My.Resources.Job.Errors
        End If
    End Sub

    Private Sub BindErrorGrid(RebuildGrid As Boolean)
        ' Refreshes only while the form is active. Refreshing the currency manager makes the grid
        ' re-read the bound error rows.
        If IsActive Then
            ErrorBindingSource.CurrencyManager.Refresh()
            SetErrorTabTitle()
        End If
    End Sub

    Private Sub ErrorToggleSelectAll()
        ' Writes the current flag into every row, then flips it. Starting from True, all rows
        ' become checked, the flag becomes False and the button shows SelectAllOff.
        For Each row As ErrorDataSet.ErrorTableRow In ErrorDataSet.ErrorTable.Rows
            row("SelectColumn") = ErrorSelectAll
        Next
        ErrorSelectAll = Not ErrorSelectAll
        If ErrorSelectAll Then
            ErrorSelectAllToolStripButton.Text = My.Resources.Job.SelectAll
        Else
            ErrorSelectAllToolStripButton.Text = My.Resources.Job.SelectAllOff
        End If
    End Sub

    Private Function ErrorCheckIsSelected() As Boolean
        ' Stops at the first checked row. If none is checked, it shows the warning here, so
        ' callers need no message of their own.
        For Each row As ErrorDataSet.ErrorTableRow In ErrorDataSet.ErrorTable.Rows
            If row("SelectColumn") Then
                Return True
            End If
        Next
        MessageBox.Show(My.Resources.Job.PleaseSelectOne, My.Resources.Job.Warning, MessageBoxButtons.OK)
        Return False
    End Function

    Private Sub EmailNotificationCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles EmailNotificationCheckBox.CheckedChanged
        ' Re-applies the advanced email settings for the currently selected export type.
        SetEmailSettingsAdvanced(ExportTypeComboBox.SelectedValue)
    End Sub

    Private Sub EmailSettingsButton_Click(sender As Object, e As EventArgs) Handles EmailSettingsAdvancedButton.Click
        Try
            ' The settings form receives the job row and reports back through ReceiveData. It is
            ' shown modelessly, so this handler returns at once.
            Dim ESV As New EmailSettingsForm(JobRow)
            ESV._ReturnRow = AddressOf ReceiveData
            ESV.Show()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub RefreshTemplateButton_Click(sender As Object, e As EventArgs) Handles RefreshTemplateButton.Click
        Dim jr As New JobDataSet.JobDataTable
        JobDataSet.Job.CopyToDataTable(jr, LoadOption.OverwriteChanges)
        ' Carries only the job snapshot and an empty string in one slot; the data set arguments
        ' stay Nothing. ClickFeedback follows the send.
        Dim msgJob As New JobMessage(JobCommandType.UpdateTemplate, JobSourceType.AppService, jr.Rows(0), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "", Nothing, Nothing, Nothing, Nothing)
        MsgSender.SendMessage(msgJob)
        ClickFeedback()
    End Sub

    Private Sub ReportTemplateButton_Click(sender As Object, e As EventArgs) Handles ReportTemplateButton.Click
        Dim jr As New JobDataSet.JobDataTable
        JobDataSet.Job.CopyToDataTable(jr, LoadOption.OverwriteChanges)
        ' Same as the template refresh, but with the UpdateReport command.
        Dim msgJob As New JobMessage(JobCommandType.UpdateReport, JobSourceType.AppService, jr.Rows(0), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "", Nothing, Nothing, Nothing, Nothing)
        MsgSender.SendMessage(msgJob)
        ClickFeedback()
    End Sub

    Private Sub RemoveFromServerCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles RemoveFromServerCheckBox.CheckedChanged
        If IsActive Then
        End If
    End Sub

    Private Sub RemoveFromServerOnExportCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles RemoveFromServerOnExportCheckBox.CheckedChanged
        If IsActive Then
        End If
    End Sub

    Private Sub RefreshToolStripButton_Click(sender As Object, e As EventArgs) Handles RefreshToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            ' Clearing before the merge keeps rows from an earlier load from mixing with the new
            ' parse. False limits the parse, whereas the Load All button passes True.
            LogDataSet.Clear()
            LogDataSet.Merge(Log.Instance.ParseLog(False, JobRow.JobID, Vars.Inst.Vals.ParseLogFiles))
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub LoadAllLogToolStripButton_Click(sender As Object, e As EventArgs) Handles LoadAllLogToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            LogDataSet.Clear()
            ' True asks ParseLog for the full log of this job; otherwise it matches the refresh
            ' handler.
            LogDataSet.Merge(Log.Instance.ParseLog(True, JobRow.JobID, Vars.Inst.Vals.ParseLogFiles))
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
        Cursor.Current = Cursors.Default
    End Sub


End Class
