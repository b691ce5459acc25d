' Handles the job form's credential hand-off, SQL generation and preview, browse icon, schedule
' checks and error-grid actions for one job held in JobRow. OpenDatabaseSettings opens a settings
' form that later returns a row to ReceiveData, which copies credentials into JobRow.
' ConfigureSqlStatement builds the insert text and parameter list from SchemaDataSet, and
' PreviewStatement applies them to a first data row per export type. The resend handlers package
' JobDataSet, SchemaDataSet, ErrorDataSet and DeviceDataSet into one Save message. Option Compare
' Text makes every string comparison here, such as the schedule day matching, case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports dalreVex.Sync.Enums
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports System.Data
Imports System.Collections.Generic
Imports dalreVex.Sync.UI.My.Resources

Partial Public Class JobGpsForm
    Inherits BaseForm

    ''' <summary>
    ''' Callback for the settings form. Any sender that is not a JobRow is ignored. Each credential
    ''' is copied only when the returned row holds a value, so a null there never clears a value
    ''' already in JobRow.
    ''' </summary>
    Private Sub ReceiveData(ByVal sender As Object)
        If TypeOf sender Is JobDataSet.JobRow Then
            Dim row As JobDataSet.JobRow = DirectCast(sender, JobDataSet.JobRow)
            If Not row.IsUserNameNull Then JobRow.UserName = row.UserName
            If Not row.IsPasswordNull Then JobRow.Password = row.Password
            If Not row.IsDatabaseUsernameNull Then JobRow.DatabaseUsername = row.DatabaseUsername
            If Not row.IsDatabasePasswordNull Then JobRow.DatabasePassword = row.DatabasePassword
        End If
    End Sub

    Private Sub OpenDatabaseSettings()
        With New JobDatabaseSettingsForm(JobRow)
            ' The delegate is attached before Show because Show is modeless and returns at once;
            ' the credentials only come back later through this callback.
            ._ReturnRow = AddressOf Me.ReceiveData
            .Show()
        End With
    End Sub

    Private Sub ConfigureSqlStatement()
        ' Does nothing while IsActive is false, so changes to the controls outside that state do
        ' not overwrite the statement text.
        If Not Me.IsActive Then Exit Sub

        ' When manual editing is ticked, or the checkbox is hidden, the user's own SQL is kept and
        ' made editable, and nothing is regenerated, not even the parameter list.
        If SQLStatementEditCheckBox.Checked Or SQLStatementEditCheckBox.Visible = False Then
            SQLStatementTextBox.ReadOnly = False
            Exit Sub
        End If

        ' Commits pending schema edits so the helpers read the schema rows as current values.
        Me.SchemaDataSet.AcceptChanges()
        Dim insertSql As String = SchemaHelper.GetInsertStatement(CType(ExportTypeComboBox.SelectedValue, SharedConstants.ExportType), IncludeColumnHeadersCheckBox.Checked, TableNameTextBox.Text, Me.SchemaDataSet)
        ' An empty result, or Nothing, which VB compares as equal to "", leaves the existing text
        ' and its read-only state unchanged.
        If insertSql <> "" Then
            SQLStatementTextBox.Text = insertSql
            SQLStatementTextBox.ReadOnly = True
        End If

        ' The parameter list is rebuilt even when no insert text was produced above.
        Dim params As List(Of String) = SchemaHelper.GetParameters(CType(ExportTypeComboBox.SelectedValue, SharedConstants.ExportType), IncludeColumnHeadersCheckBox.Checked, Me.SchemaDataSet)

        ' The box is cleared first, so a Nothing list leaves it empty. Otherwise each name gets
        ' its own line: a list of "@a" and "@b" becomes "@a", newline, "@b", newline.
        ParametersTextBox.Clear()
        If Not params Is Nothing Then
            Dim sb As New System.Text.StringBuilder
            For Each item As String In params
                sb.AppendLine(item)
            Next
            ParametersTextBox.Text = sb.ToString
        End If
    End Sub

    ''' <summary>
    ''' Shows the statement as it would run against the first row of dt only. A table with no rows
    ''' shows nothing. Any exception, including one from a Nothing dt, is caught and logged instead
    ''' of propagating.
    ''' </summary>
    Private Sub PreviewStatement(ByVal dt As DataTable, ByVal stSql As String)
        Cursor.Current = Cursors.WaitCursor

        Try
            If dt.Rows.Count > 0 Then
                Dim dataRow As DataRow = dt.Rows(0)
                ' A JobResult for this job is created only so the parameter setters have a result
                ' object to receive; its submission is started with an empty name and zero.
                Dim result As New JobResult(JobRow.JobID, SharedConstants.JobType.AnalyticsExport, Vars.Inst.Debug)
                Dim blank As Boolean = True
                result.NewSubmission("", 0)
                Select Case Me.ExportTypeComboBox.SelectedValue
                    Case SharedConstants.ExportType.MsAccess2007ODBC, SharedConstants.ExportType.MsAccess2003ODBC
                        ' Access ODBC text is split on every semicolon, and each piece gets its
                        ' own command and dialog. "INSERT A;INSERT B;" yields three pieces, the
                        ' last one empty, and all three are previewed.
                        For Each oneSql As String In stSql.Split(";"c)
                            Dim command As New OleDbCommand(oneSql)
                            SqlHelper.AccessSetParameters(command, dataRow, oneSql, JobRow.ExportNulls, JobRow, JobRow.BlankDateValue, result, blank)
                            My.Application.DisplayMessage(String.Format(Job.SampleSql, SqlHelper.PrintAccessCommand(command, oneSql)), My.Resources.JobGps.Title, False)
                        Next
                    ' Non-ODBC Access builds a finished statement string from the row values
                    ' instead of a parameterised command, again one piece per semicolon.
                    Case SharedConstants.ExportType.MsAccess2007, SharedConstants.ExportType.MsAccess2003
                        For Each oneSql As String In stSql.Split(";"c)
                            Dim statement As String = SqlHelper.AccessPrepareStatement(dataRow, oneSql, JobRow.ExportNulls, JobRow, JobRow.BlankDateValue, result)
                            My.Application.DisplayMessage(String.Format(Job.SampleSql, statement), My.Resources.JobGps.Title, False)
                        Next
                    ' Both SQL Server variants are previewed through a SqlClient command over the
                    ' whole unsplit text. The configured command timeout is applied only when the
                    ' setting is not null; otherwise the command keeps its default.
                    Case SharedConstants.ExportType.MsSqlOdbc, SharedConstants.ExportType.MsSqlOleDb
                        Dim command As New SqlClient.SqlCommand(stSql)
                        If Not Vars.Inst.Vals.IsSqlCmdTimeoutSecondsNull Then
                            command.CommandTimeout = Vars.Inst.Vals.SqlCmdTimeoutSeconds
                        End If
                        SqlHelper.SqlSetParameters(command, dataRow, stSql, JobRow.ExportNulls, JobRow, JobRow.BlankDateValue, result, blank)
                        My.Application.DisplayMessage(String.Format(Job.SampleSql, SqlHelper.PrintSqlCommand(command, stSql)), My.Resources.JobGps.Title, True)
                    ' MySQL, Oracle, Sybase ASE and PostgreSQL each use their own provider's
                    ' command type and printer, with the whole text as one command.
                    Case SharedConstants.ExportType.MySqlOdbc
                        Dim command As New MySql.Data.MySqlClient.MySqlCommand(stSql)
                        SqlHelper.MySqlSetParameters(command, dataRow, stSql, JobRow.ExportNulls, JobRow, JobRow.BlankDateValue, result, blank)
                        My.Application.DisplayMessage(String.Format(Job.SampleSql, SqlHelper.PrintMySqlCommand(command, stSql)), My.Resources.JobGps.Title, True)
                    Case SharedConstants.ExportType.OracleOdbc
                        Dim command As New Oracle.DataAccess.Client.OracleCommand(stSql)
                        SqlHelper.OracleSetParameters(command, dataRow, stSql, JobRow.ExportNulls, JobRow, JobRow.BlankDateValue, result, blank)
                        My.Application.DisplayMessage(String.Format(Job.SampleSql, SqlHelper.PrintOracleCommand(command, stSql)), My.Resources.JobGps.Title, True)
                    Case SharedConstants.ExportType.SybaseAseOdbc
                        Dim command As New Sybase.Data.AseClient.AseCommand(stSql)
                        SqlHelper.AseSetParameters(command, dataRow, stSql, JobRow.ExportNulls, JobRow, JobRow.BlankDateValue, result, blank)
                        My.Application.DisplayMessage(String.Format(Job.SampleSql, SqlHelper.PrintAseCommand(command, stSql)), My.Resources.JobGps.Title, True)
                    Case SharedConstants.ExportType.PostgreSqlOdbc
                        Dim command As New System.Data.Odbc.OdbcCommand(stSql)
                        SqlHelper.OdbcSetParameters(command, dataRow, stSql, JobRow.ExportNulls, JobRow, JobRow.BlankDateValue, result, blank)
                        My.Application.DisplayMessage(String.Format(Job.SampleSql, SqlHelper.PrintOdbcCommand(command, stSql)), My.Resources.JobGps.Title, True)
                    ' Custom script types are split per semicolon like Access. Each piece is
                    ' wrapped in its own command object, given the row values, the attachment
                    ' bytes and the blank flag, and shown through its ToString.
                    Case SharedConstants.ExportType.CustomSqlScriptSF
                        For Each oneSql As String In stSql.Split(";"c)
                            Dim customSqlCommand As New CustomSqlCommandSF(oneSql, Nothing, JobRow)
                            customSqlCommand.SetParameters(dataRow, JobRow.ExportNulls, result, blank, JobRow.AttachmentBytes)
                            My.Application.DisplayMessage(customSqlCommand.ToString(), My.Resources.JobGps.Title, False)
                        Next
                    Case SharedConstants.ExportType.CustomSqlScriptMethod
                        For Each oneSql As String In stSql.Split(";"c)
                            Dim customSqlCommand As New CustomSqlCommandMethod(oneSql, Nothing, JobRow)
                            customSqlCommand.SetParameters(dataRow, JobRow.ExportNulls, result, blank, JobRow.AttachmentBytes)
                            My.Application.DisplayMessage(customSqlCommand.ToString(), My.Resources.JobGps.Title, False)
                        Next
                End Select
            End If

        Catch ex As Exception
            ' Errors from any provider are only reported to the UI, so the method always reaches
            ' the cursor reset below.
            My.Application.LogToUi(ex, "Test SQL Statement Error", False, JobRow.JobID)
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Only the file-system and local copy or move export types vary the icon, and they pick it
    ''' from the file-system type stored in BrowseButton.Tag. A Tag matching none of the listed
    ''' types leaves the current image in place. Every other export type gets the folder icon.
    ''' </summary>
    Private Sub ConfigureBrowseButton()
        Select Case ExportTypeComboBox.SelectedValue
            Case SharedConstants.ExportType.FileSystemXml,
                 SharedConstants.ExportType.FileSystemCsv,
                 SharedConstants.ExportType.FileSystemTabDelimited,
                 SharedConstants.ExportType.FileSystemKml,
                 SharedConstants.ExportType.LocalCopy,
                 SharedConstants.ExportType.LocalMove,
                 SharedConstants.ExportType.LocalCopyLegacy,
                 SharedConstants.ExportType.LocalMoveLegacy
                Select Case BrowseButton.Tag
                    Case SharedConstants.FileSystemType.LocalFolder
                        BrowseButton.Image = My.Resources.BrowseFolder_16x16
                    Case SharedConstants.FileSystemType.DropboxOAuth2
                        BrowseButton.Image = My.Resources.dropbox_windows_16x16
                    Case SharedConstants.FileSystemType.BoxV2
                        BrowseButton.Image = My.Resources.box_navy_16x16
                    Case SharedConstants.FileSystemType.GoogleDrive
                        BrowseButton.Image = My.Resources.drive_16
                    Case SharedConstants.FileSystemType.Sftp
                        BrowseButton.Image = My.Resources.BrowseSftp_16x16
                End Select
            Case Else
                BrowseButton.Image = My.Resources.BrowseFolder_16x16
        End Select
    End Sub

    Private Sub ScheduleCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScheduleCheckBox.CheckedChanged
        Me.ScheduleGroupBox.Enabled = ScheduleCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Returns True when there is no job or the job is not scheduled.
    ''' </summary>
    Private Function ValidateSchedule() As Boolean
        If Me.JobRow IsNot Nothing Then
            If Me.JobRow.Schedule Then
                Dim sSchedule As Date = Me.DateTimePicker1.Value
                Dim eSchedule As Date = Me.DateTimePicker2.Value
                ' Both times are moved onto the same fixed date and seconds are dropped, so only
                ' hour and minute are compared. For example, 09:30 to 09:30 fails, and 22:00 to
                ' 06:00 also fails because an overnight window is not accepted.
                Dim sScheduleTime As New Date(2000, 1, 1, sSchedule.Hour, sSchedule.Minute, 0)
                Dim eScheduleTime As New Date(2000, 1, 1, eSchedule.Hour, eSchedule.Minute, 0)
                If sScheduleTime >= eScheduleTime Then
                    MessageBox.Show(Job.ValidSchedule, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' The current tab index is stored before switching to the schedule tab and
                    ' focusing the start picker.
                    Me.CurrentSelectedTab = Me.TabControl1.SelectedIndex
                    TabControl1.SelectTab(Me.inScheduleTab)
                    Me.DateTimePicker1.Focus()
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Only ever ticks day boxes. A day absent from ScheduleDays leaves its box as it was, and the
    ''' group box is disabled here but never enabled; the schedule checkbox handler does that.
    ''' </summary>
    Private Sub BindSchedule()
        If Not Me.IsActive Then Exit Sub

        If Me.JobRow.Schedule = False Then
            Me.ScheduleGroupBox.Enabled = False
        End If
        Dim arrData() As String
        ' Each comma-separated entry is compared with CStr of a day enum value, which in VB is the
        ' value's number as text. An entry with surrounding spaces therefore matches no day.
        arrData = JobRow.ScheduleDays.Split(","c)

        ' Get the upper bound of the array. 
        Dim intSize As Integer
        ' Splitting an empty ScheduleDays gives one empty entry, so the loop runs once and ticks
        ' nothing.
        intSize = arrData.Count - 1

        For i As Integer = 0 To intSize
            Dim day As String = arrData(i)
            If day = CStr(SharedConstants.DaysOfTheWeek.Sunday) Then
                Me.SundayCheckBox.Checked = True
            ElseIf day = CStr(SharedConstants.DaysOfTheWeek.Monday) Then
                Me.MondayCheckBox.Checked = True
            ElseIf day = CStr(SharedConstants.DaysOfTheWeek.Tuesday) Then
                Me.TuesdayCheckBox.Checked = True
            ElseIf day = CStr(SharedConstants.DaysOfTheWeek.Wednesday) Then
                Me.WednesdayCheckBox.Checked = True
            ElseIf day = CStr(SharedConstants.DaysOfTheWeek.Thursday) Then
                Me.ThursdayCheckBox.Checked = True
            ElseIf day = CStr(SharedConstants.DaysOfTheWeek.Friday) Then
                Me.FridayCheckBox.Checked = True
            ElseIf day = CStr(SharedConstants.DaysOfTheWeek.Saturday) Then
                Me.SaturdayCheckBox.Checked = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Column positions are fixed: index 3 shows the row's error text through LogToUi, and index 1
    ''' opens a submission viewer on the row's DataPath. Reordering the grid columns changes which
    ''' click does what. Header clicks have row index -1 and are ignored.
    ''' </summary>
    Private Sub ErrorDataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ErrorDataGridView.CellContentClick
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 3 Then
                Dim dr As ErrorDataSet.ErrorTableRow = DirectCast(DirectCast(Me.ErrorDataGridView.Rows(e.RowIndex).DataBoundItem, DataRowView).Row, ErrorDataSet.ErrorTableRow)
                If dr IsNot Nothing Then
                    Dim msg As String = dr.ErrorText
                    My.Application.LogToUi(msg, "Export Error", True, Me.JobRow.JobID, True)
                End If
            ElseIf e.ColumnIndex = 1 Then
                Dim dr As ErrorDataSet.ErrorTableRow = DirectCast(DirectCast(Me.ErrorDataGridView.Rows(e.RowIndex).DataBoundItem, DataRowView).Row, ErrorDataSet.ErrorTableRow)
                If dr IsNot Nothing Then
                    Try
                        Dim txtForm As New SubmissionViewForm(Me.JobRow, dr.DataPath, True, False, False, False, False)
                        txtForm.Show()
                    Catch ex As Exception
                        ' A failure to open the viewer is logged rather than raised, so the grid
                        ' keeps working.
                        My.Application.LogToUi(ex, "Load Error Track", False, Me.JobRow.JobID)
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ticks SelectColumn on every error row, then sends the same Save message as resend-selected,
    ''' so all rows are resent. EndEdit first commits any checkbox still being edited in the grid.
    ''' </summary>
    Private Sub ResendAllToolStripButton_Click(sender As Object, e As EventArgs) Handles ResendAllToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Me.ErrorDataGridView.EndEdit()

        For Each dr As ErrorDataSet.ErrorTableRow In Me.ErrorDataSet.ErrorTable.Rows
            dr.SelectColumn = True
        Next

        Select Case Me.ExportTypeComboBox.SelectedValue
            ' For file-system and local copy or move exports, authentication for the file-system
            ' type in BrowseButton.Tag is checked before anything is sent.
            Case SharedConstants.ExportType.FileSystemCsv, SharedConstants.ExportType.FileSystemTabDelimited, SharedConstants.ExportType.FileSystemKml, SharedConstants.ExportType.FileSystemXml, SharedConstants.ExportType.LocalCopy, SharedConstants.ExportType.LocalCopyLegacy, SharedConstants.ExportType.LocalMove, SharedConstants.ExportType.LocalMoveLegacy
                FileSystemHelper.CheckFileSystemAuth(CType(Me.BrowseButton.Tag, SharedConstants.FileSystemType))
        End Select

        Me.ErrorBindingSource.EndEdit()
        ' List-change notifications are switched off before ErrorDataSet is handed to the message;
        ' this method does not switch them back on.
        Me.ErrorBindingSource.RaiseListChangedEvents = False

        Dim dt As New JobDataSet.JobDataTable
        ' The message carries the first row of a copy of the Job table rather than the form's
        ' bound row. Rows(0) requires the form's Job table to hold at least one row.
        Me.JobDataSet.Job.CopyToDataTable(dt, LoadOption.[OverwriteChanges])

        Dim msg As New JobMessage(SharedConstants.JobCommandType.Save, SharedConstants.JobSourceType.ErrorViewer, dt.Rows(0), Me.SchemaDataSet, Nothing, Me.ErrorDataSet, Nothing, Nothing, Nothing, Nothing, Nothing, Me.DeviceDataSet, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' The Save command is tagged with the error-viewer source. It carries the schema, error
        ' and device data sets, and every other slot is Nothing.
        Me.MsgSender.SendMessage(msg)

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sends only the rows the user ticked. Both the grid and the binding source end their edits
    ''' before the send, so a tick still in progress reaches ErrorDataSet.
    ''' </summary>
    Private Sub ResendSelectedToolStripButton_Click(sender As Object, e As EventArgs) Handles ResendSelectedToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Me.ErrorDataGridView.EndEdit()
        Me.ErrorBindingSource.EndEdit()
        Select Case Me.ExportTypeComboBox.SelectedValue
            Case SharedConstants.ExportType.FileSystemCsv, SharedConstants.ExportType.FileSystemTabDelimited, SharedConstants.ExportType.FileSystemKml, SharedConstants.ExportType.FileSystemXml, SharedConstants.ExportType.LocalCopy, SharedConstants.ExportType.LocalCopyLegacy, SharedConstants.ExportType.LocalMove, SharedConstants.ExportType.LocalMoveLegacy
                FileSystemHelper.CheckFileSystemAuth(CType(Me.BrowseButton.Tag, SharedConstants.FileSystemType))
        End Select

        Me.ErrorBindingSource.RaiseListChangedEvents = False

        Dim dt As New JobDataSet.JobDataTable
        Me.JobDataSet.Job.CopyToDataTable(dt, LoadOption.[OverwriteChanges])

        Dim msg As New JobMessage(SharedConstants.JobCommandType.Save, SharedConstants.JobSourceType.ErrorViewer, dt.Rows(0), Me.SchemaDataSet, Nothing, Me.ErrorDataSet, Nothing, Nothing, Nothing, Nothing, Nothing, Me.DeviceDataSet, Nothing, Nothing, Nothing, Nothing, Nothing)
        Me.MsgSender.SendMessage(msg)

        Cursor.Current = Cursors.Default
    End Sub
End Class
