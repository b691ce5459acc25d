' Handles the GPS job form's toolbar and checkbox actions for its error, log, device and settings
' areas. Error rows in ErrorDataSet are removed together with their GPS track files through
' FileHelper, and then BindErrorGrid refreshes the grid and recounts the error tab title. The log
' buttons reload LogDataSet from the parsed log and redraw the report viewer. Device refresh sends
' a Devices JobMessage that carries a copy of the job row and the form's DeviceDataSet, and
' MergeDevices folds a given device set into that same DeviceDataSet.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus
Imports EmailSettingsForm = dalreVex.Sync.UI.EmailSettingsForm

Partial Public Class JobGpsForm
    Inherits BaseForm

    Public Delegate Sub ReturnRow(sender As Object)

    Private WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer

    Private Sub DeleteAllToolStripButton_Click(sender As Object, e As EventArgs) Handles DeleteAllToolStripButton.Click
        If MessageBox.Show([Shared].My.Resources.Job.DeleteErrorsAll, My.Resources.JobGps.Title, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor

            ' Commits any pending cell edit before the rows are read and the table is cleared.
            ErrorDataGridView.EndEdit()

            ' Each file delete has its own Try, so one failure is logged and the loop goes on; the
            ' table is cleared afterwards even if some deletes failed.
            For Each Row As Model.ErrorDataSet.ErrorTableRow In ErrorDataSet.ErrorTable.Rows
                Try
                    FileHelper.DeleteGpsTrackFile(JobRow.JobID, Row.DataPath, True, Nothing)
                Catch ex As Exception
                    My.Application.LogToUi(ex, "Delete Error Error", False, JobRow.JobID)
                End Try
            Next

            ErrorDataSet.Clear()
            BindErrorGrid()

            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub DeleteSelectedToolStripButton_Click(sender As Object, e As EventArgs) Handles DeleteSelectedToolStripButton.Click
        If MessageBox.Show([Shared].My.Resources.Job.DeleteErrors, My.Resources.JobGps.Title, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor

            ' Commits a checkbox the user has just toggled, so SelectColumn shows its current
            ' state before the loop reads it.
            ErrorDataGridView.EndEdit()
            ' Walks backwards because RemoveAt shifts later rows down: with rows 1 and 2 selected,
            ' removing 2 first leaves row 1 still at index 1.
            For i = ErrorDataSet.Tables(0).Rows.Count - 1 To 0 Step -1
                If ErrorDataSet.ErrorTable(i).SelectColumn Then
                    ' The path is read before RemoveAt because the row is detached afterwards.
                    Dim sFile = ErrorDataSet.ErrorTable(i).DataPath
                    Try
                        ErrorDataSet.ErrorTable.Rows.RemoveAt(i)
                    Catch ex As Exception
                        My.Application.LogToUi(ex, "Remove From Error Dataset Error", False, JobRow.JobID)
                    End Try
                    Try
                        ' The file delete runs even when removing the row failed, and it receives
                        ' ErrorDataSet along with the path.
                        FileHelper.DeleteGpsTrackFile(Msg.Job.JobID, sFile, True, ErrorDataSet)
                    Catch ex As Exception
                        My.Application.LogToUi(ex, "Delete Error Error", False, JobRow.JobID)
                    End Try
                End If
            Next
            BindErrorGrid()

            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub ErrorDataGridView_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) _
        Handles ErrorDataGridView.DataError
        ' An IndexOutOfRangeException from the grid is ignored; any other data error is rethrown
        ' out of the event.
        If Not TypeOf e.Exception Is IndexOutOfRangeException Then
            Throw e.Exception
        End If
    End Sub

    Private Sub SetErrorTabTitle()
        ' Appends the row count to the tab text, so three error rows show as the errors label
        ' followed by " (3)".
        If ErrorDataSet.Tables(0).Rows.Count > 0 Then
            TabControl1.TabPages(inErrorTab).Text = [Shared].My.Resources.Job.Errors & " (" &
                                                    ErrorDataSet.Tables(0).Rows.Count & ")"
        Else
            TabControl1.TabPages(inErrorTab).Text = [Shared].My.Resources.Job.Errors
        End If
    End Sub

    Private Sub BindErrorGrid()
        ' When the form is not active, neither the grid nor the tab title is updated.
        If IsActive Then
            ErrorBindingSource.CurrencyManager.Refresh()
            SetErrorTabTitle()
        End If
    End Sub

    Private Sub RefreshToolStripButton_Click(sender As Object, e As EventArgs) _
        Handles RefreshToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' Clearing first keeps the merge from combining old log rows with the freshly parsed ones.
        LogDataSet.Clear()
        LogDataSet.Merge(Log.Instance.ParseLog(False, JobRow.JobID, Vars.Inst.Vals.ParseLogFiles))

        ReportViewer1.RefreshReport()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub LoadAllLogToolStripButton_Click(sender As Object, e As EventArgs) Handles LoadAllLogToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor

        LogDataSet.Clear()
        ' Does the same as the refresh button but passes True as the first argument to ParseLog.
        LogDataSet.Merge(Log.Instance.ParseLog(True, JobRow.JobID, Vars.Inst.Vals.ParseLogFiles))

        ReportViewer1.RefreshReport()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub DeviceRefreshToolStripButton_Click(sender As Object, e As EventArgs) Handles _
        DeviceRefreshToolStripButton.Click
        Dim jobData = New Model.JobDataSet.JobDataTable
        ' Copies the job table into a new table, so the message carries a row from that copy
        ' rather than the bound row; Rows(0) needs at least one job row.
        JobDataSet.Job.CopyToDataTable(jobData, LoadOption.OverwriteChanges)

        Dim Msg1 = _
            New JobMessage(JobCommandType.Devices, JobSourceType.UI, jobData.Rows(0), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
                           Nothing, Nothing, DeviceDataSet, Nothing, Nothing, Nothing, Nothing, Nothing)

        MsgSender.SendMessage(Msg1)
        ClickFeedback()
    End Sub

    Private Sub MergeDevices(ds As Model.DeviceDataSet)
        ' New devices start selected only when the set was empty, so an empty set receiving two
        ' devices selects both, while later additions start unselected.
        Dim OverwriteSelection = False
        If DeviceDataSet.Devices.Count = 0 Then
            OverwriteSelection = True
        End If

        For Each DeviceRow As Model.DeviceDataSet.DevicesRow In ds.Devices
            Dim ExistingRow = DeviceDataSet.Devices.FindByKey(DeviceRow.Key)
            ' A device already present, matched by Key, keeps its selection; only its nickname and
            ' number are overwritten.
            If ExistingRow IsNot Nothing Then
                ExistingRow.MobileNickname = DeviceRow.MobileNickname
                ExistingRow.MobileNumber = DeviceRow.MobileNumber
            Else
                DeviceDataSet.Devices.AddDevicesRow(DeviceRow.Key, DeviceRow.MobileNumber, DeviceRow.MobileNickname, _
                                       OverwriteSelection)
            End If
        Next
    End Sub

    Private Sub SetDeviceTabTitle()
        ' Counts selected devices, so 2 selected out of 5 gives the devices label followed by "
        ' (2)".
        Dim SelCount = 0
        For Each row As Model.DeviceDataSet.DevicesRow In DeviceDataSet.Devices.Rows
            If row.Selected Then
                SelCount += 1
            End If
        Next
        If SelCount > 0 Then
            TabControl1.TabPages(inDeviceTab).Text = [Shared].My.Resources.Job.Devices & " (" & SelCount & ")"
        Else
            TabControl1.TabPages(inDeviceTab).Text = [Shared].My.Resources.Job.Devices
        End If
    End Sub

    Private Sub CommandButton_Click(sender As Object, e As EventArgs) Handles CommandButton.Click
        Dim CmdName = Reflection.Assembly.GetEntryAssembly().Location
        ' Quotes both the executable path and the job name so that spaces survive, giving "<exe
        ' path>" "<job name>" on the clipboard.
        Clipboard.SetText("""" & CmdName & """ """ & JobNameTextBox.Text & """")

        MessageBox.Show([Shared].My.Resources.Job.CommandLine, My.Resources.JobGps.Title, MessageBoxButtons.OK,
                        MessageBoxIcon.Information)
    End Sub

    Private Sub IncludeColumnHeadersCheckBox_CheckedChanged(sender As Object, e As EventArgs) _
        Handles IncludeColumnHeadersCheckBox.CheckedChanged
        ' Toggling headers rebuilds both the column configuration and the SQL statement.
        ConfigureColumns()
        ConfigureSqlStatement()
    End Sub

    Private Sub EmailNotificationCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles _
        EmailNotificationCheckBox.CheckedChanged
        ' The settings button can only be used while email notification is checked.
        EmailSettingsButton.Enabled = EmailNotificationCheckBox.Checked
    End Sub

    Private Sub EmailSettingsButton_Click(sender As Object, e As EventArgs) Handles EmailSettingsButton.Click
        Dim F As New EmailSettingsForm(JobRow)
        ' ReceiveData is handed to the settings form as its return callback; Show opens it without
        ' blocking this form.
        F._ReturnRow = AddressOf ReceiveData
        F.Show()
    End Sub
End Class
