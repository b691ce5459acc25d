' Validates the job settings a user has entered and hands the job on as a JobMessage through
' MsgSender. ValidateJob checks the fields required by the selected export type and then the
' schedule. On the first failure it switches to the settings tab, focuses the field and shows a
' warning. SaveData packs the checked weekdays into JobRow and sends a Place command. The two
' export buttons validate first and then send an Export or Execute command, each carrying a copy
' of the job row with the schema, error, form and device data sets. Option Compare Text makes the
' string comparisons below case-insensitive, so ".CSV" matches ".csv".
Option Compare Text
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus
Partial Public Class JobGpsForm
  Inherits BaseForm

#Region "Private Methods"

  ''' <summary>
  ''' Commits the form's current job settings and sends them as a Place command. It does not call
  ''' ValidateJob itself.
  ''' </summary>
  Private Sub SaveData()
    'Prepare what needs to be prepared
    Dim ScheduleDays As String = ""
    If SundayCheckBox.Checked Then ScheduleDays += "0" + ","
    If MondayCheckBox.Checked Then ScheduleDays += "1" + ","
    If TuesdayCheckBox.Checked Then ScheduleDays += "2" + ","
    If WednesdayCheckBox.Checked Then ScheduleDays += "3" + ","
    If ThursdayCheckBox.Checked Then ScheduleDays += "4" + ","
    If FridayCheckBox.Checked Then ScheduleDays += "5" + ","
    If SaturdayCheckBox.Checked Then ScheduleDays += "6" + ","
    ' Drops the trailing comma. The length guard matters because with no day checked the string is
    ' empty, and Remove at index -1 would throw.
    If ScheduleDays.Length > 0 Then ScheduleDays = ScheduleDays.Remove(ScheduleDays.Length - 1, 1)
    ' Assigning only on a difference keeps an unchanged value from being written back into the
    ' row.
    If Not JobRow.ScheduleDays = ScheduleDays Then JobRow.ScheduleDays = ScheduleDays
    ' A plain save carries no date range; only the export handlers fill these from the date
    ' pickers.
    JobRow.TempBeginDate = Date.MinValue
    JobRow.TempEndDate = Date.MinValue

    ' Save Data (The only way I can find for this to work properly)
    JobBindingSource.EndEdit()
    SchemaBindingSource.EndEdit()
    FormBindingSource.EndEdit()
    ' The job is sent as a row of a separate table filled by CopyToDataTable. Rows(0) takes its
    ' first row, so the Job table must hold at least one row here.
    Dim submittedJob = New JobDataSet.JobDataTable
    JobDataSet.Job.CopyToDataTable(submittedJob, LoadOption.OverwriteChanges)
    ' JobMessage arguments are positional. Nothing fills the slots this command does not use.
    Dim msg As New JobMessage(SharedConstants.JobCommandType.Place,
                              SharedConstants.JobSourceType.GuiAdd,
                              (CType(submittedJob.Rows(0), JobDataSet.JobRow)),
                              SchemaDataSet,
                              Nothing,
                              ErrorDataSet,
                              Nothing,
                              FormDataSet,
                              Nothing,
                              Nothing,
                              Nothing,
                              DeviceDataSet,
                              Nothing,
                              Nothing,
                              Nothing,
                              Nothing,
                              Nothing)
    MsgSender.SendMessage(msg)
  End Sub

  ''' <summary>
  ''' Returns False at the first failed check and True only when every check for the chosen export
  ''' type and the schedule pass.
  ''' </summary>
  Private Function ValidateJob() As Boolean
    ConfigureExtension()

    ' The job name is checked before anything else, whatever the export type.
    If JobNameTextBox.Text = "" Then
      TabControl1.SelectTab(inSettingsTab)
      JobNameTextBox.Focus()
      MessageBox.Show([Shared].My.Resources.Job.ValidJobName, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Return False
    End If

    ' The export-type checks run only when FindByColumn(9) returns a row. Otherwise only the name
    ' and the schedule are checked.
    Dim jobSchemaRow As SchemaDataSet.SchemaRow = SchemaDataSet.Schema.FindByColumn(9)
    If jobSchemaRow IsNot Nothing Then
      ' Export types with no case here, such as Xml and Pdf, pass without any field checks.
      Select Case ExportTypeComboBox.SelectedValue
        Case SharedConstants.ExportType.Csv, SharedConstants.ExportType.Delimited, SharedConstants.ExportType.TabDelimited
          ' The file name must contain a dot. For example, "report" fails with the extension
          ' warning and "report.csv" passes this test. Or evaluates both sides, which is harmless
          ' here.
          If ExportFileTextBox.Text = "" Or ExportFileTextBox.Text.IndexOf(".") = -1 Then
            TabControl1.SelectTab(inSettingsTab)
            ExportFileTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.Job.ValidExtension, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If
          ' Rejects an entry that is only an extension with no base name.
          If ExportFileTextBox.Text = ".csv" Or ExportFileTextBox.Text = ".txt" Then
            TabControl1.SelectTab(inSettingsTab)
            ExportFileTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.Job.ValidFileName, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If
          If ExportPathTextBox.Text = "" Then
            TabControl1.SelectTab(inSettingsTab)
            ExportPathTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.Job.ValidPath, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If
          ' With the Unicode option, the delimiter box must hold a hexadecimal code, for example
          ' "09" parses to 9, a tab. Text that does not parse, or a number above FFFF that
          ' Convert.ToChar rejects, lands in the Catch.
          If ExportTypeComboBox.SelectedValue = SharedConstants.ExportType.Delimited AndAlso
            DelimiterUseUnicodeCheckBox.Checked Then
            Try
              Convert.ToChar(Integer.Parse(DelimiterTextBox.Text, Globalization.NumberStyles.HexNumber))
            Catch ex As Exception
              TabControl1.SelectTab(inSettingsTab)
              DelimiterTextBox.Focus()
              MessageBox.Show([Shared].My.Resources.Job.ValidDelimiterUnicode, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
              Return False
            End Try

          End If

        ' File-based databases need a file name with an extension, a path, and either a table name
        ' or an SQL statement.
        Case SharedConstants.ExportType.MicrosoftAccess2007, SharedConstants.ExportType.MicrosoftAccess2003, SharedConstants.ExportType.SqLite, SharedConstants.ExportType.SdfRows
          If ExportFileTextBox.Text = "" Or ExportFileTextBox.Text.IndexOf(".") = -1 Then
            TabControl1.SelectTab(inSettingsTab)
            ExportFileTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.Job.ValidExtension, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If
          ' Same bare-extension test as for delimited files, using the database extensions.
          If ExportFileTextBox.Text = ".mdb" Or ExportFileTextBox.Text = ".accdb" Then
            TabControl1.SelectTab(inSettingsTab)
            ExportFileTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.Job.ValidFileName, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If
          If ExportPathTextBox.Text = "" Then
            TabControl1.SelectTab(inSettingsTab)
            ExportPathTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.Job.ValidPath, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If
          ' And means this fails only when both the table name and the SQL statement are empty.
          If TableNameTextBox.Text = "" And SQLStatementTextBox.Text = "" Then
            TabControl1.SelectTab(inSettingsTab)
            TableNameTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.Job.ValidTable, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If

        ' For server databases, the file box holds the database name, so no dot or path is
        ' required. A server name is required.
        Case SharedConstants.ExportType.SqlServer, SharedConstants.ExportType.MySql, SharedConstants.ExportType.Oracle, SharedConstants.ExportType.Sybase, SharedConstants.ExportType.PostgreSql
          If ExportFileTextBox.Text = "" Then
            TabControl1.SelectTab(inSettingsTab)
            ExportFileTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.Job.ValidDatabase, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If
          If TableNameTextBox.Text = "" And SQLStatementTextBox.Text = "" Then
            TabControl1.SelectTab(inSettingsTab)
            TableNameTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.Job.ValidTable, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If
          If DatabaseServerTextBox.Text = "" Then
            TabControl1.SelectTab(inSettingsTab)
            DatabaseServerTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.Job.ValidServer, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If

        ' For Excel, the table name box holds the worksheet name, and an SQL statement cannot
        ' stand in for it.
        Case SharedConstants.ExportType.Excel, SharedConstants.ExportType.Excel2007, SharedConstants.ExportType.Excel2012
          If ExportFileTextBox.Text = "" Or ExportFileTextBox.Text.IndexOf(".") = -1 Then
            TabControl1.SelectTab(inSettingsTab)
            ExportFileTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.Job.ValidExtension, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If
          If ExportFileTextBox.Text = ".xls" Or ExportFileTextBox.Text = ".xlsx" Or ExportFileTextBox.Text = ".xlsm" Then
            TabControl1.SelectTab(inSettingsTab)
            ExportFileTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.Job.ValidFileName, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If
          If ExportPathTextBox.Text = "" Then
            TabControl1.SelectTab(inSettingsTab)
            ExportPathTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.Job.ValidPath, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If
          If TableNameTextBox.Text = "" Then
            TabControl1.SelectTab(inSettingsTab)
            TableNameTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.Job.ValidWorksheet, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If

        Case SharedConstants.ExportType.SharePointList, SharedConstants.ExportType.SharePointBinary
          ' For SharePoint, the path box holds the site URL, which must be non-empty and well
          ' formed as either a relative or absolute URI. The file box holds the list name.
          If ExportPathTextBox.Text = "" Or Not Uri.IsWellFormedUriString(ExportPathTextBox.Text, UriKind.RelativeOrAbsolute) Then
            TabControl1.SelectTab(inSettingsTab)
            ExportPathTextBox.Select()
            MessageBox.Show([Shared].My.Resources.Job.ValidSpUrl, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If
          If ExportFileTextBox.Text = "" Then
            TabControl1.SelectTab(inSettingsTab)
            ExportFileTextBox.Select()
            MessageBox.Show([Shared].My.Resources.Job.ValidSpList, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If

        Case SharedConstants.ExportType.CustomCsv
          ' For CustomCsv, the path box holds a connection string, which only has to be non-empty.
          If ExportPathTextBox.Text = "" Then
            TabControl1.SelectTab(inSettingsTab)
            ExportPathTextBox.Focus()
            MessageBox.Show([Shared].My.Resources.Job.ValidConnectionString, My.Resources.JobGps.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
          End If

      End Select
    End If

    ' The schedule is checked last, so its warning appears only after all field checks pass.
    If Not ValidateSchedule() Then Return False
    Return True
  End Function

#End Region

#Region "Main Form Events"

  '-------------------------------------------------------------------------------
  ' PreviousToolStripButton_Click
  '
  ' PURPOSE: Clicking on the previous submission arraow
  '
  ' ACTION: Show the previous submission
  '
  '-------------------------------------------------------------------------------
  Private Sub PreviousToolStripButton_Click(sender As Object,
                                            e As EventArgs) _
      Handles PreviousToolStripButton.Click
    ' Steps one submission back from inSubmissionIndex. PopulateTree receives the new index.
    PopulateTree(inSubmissionIndex - 1)
  End Sub

  '-------------------------------------------------------------------------------
  ' NextToolStripButton_Click
  '
  ' PURPOSE: Clicking on the next submission arrow
  '
  ' ACTION: Show the next submission
  '
  '-------------------------------------------------------------------------------
  Private Sub NextToolStripButton_Click(sender As Object,
                                        e As EventArgs) Handles NextToolStripButton.Click
    ' Steps one submission forward from inSubmissionIndex. PopulateTree receives the new index.
    PopulateTree(inSubmissionIndex + 1)
  End Sub

  '-------------------------------------------------------------------------------
  ' ExportOneToolStripButton_Click
  '
  ' PURPOSE: Clicking on the export less button
  '
  ' ACTION: Export the profile to the file or database
  '-------------------------------------------------------------------------------
  Private Sub ExportOneToolStripButton_Click(sender As Object, e As EventArgs) _
      Handles ExportOneToolStripButton.Click
    ' Exports one entry, identified by the first tree node's Tag, using an Export command.
    treeResults.Focus()
    ConfigureSqlStatement()

    'Set the Savability
    If ValidateJob() Then
      ' The value comes from the first top-level tree node's Tag. CStr turns a missing Tag into
      ' "", so an empty tree or an untagged node sends nothing.
      Dim ReorderValue As String = ""

      If treeResults.Nodes.Count > 0 Then
        Dim firstNode As TreeNode = treeResults.Nodes(0)
        If firstNode IsNot Nothing Then ReorderValue = CStr(firstNode.Tag)
      End If

      ' When nothing is sent, ClickFeedback below still runs because validation passed.
      If Not ReorderValue = "" Then
        TreeProgressBar.Visible = True
        ' The picker values are converted to UTC before being stored in the temporary date fields
        ' that travel with the job.
        JobRow.TempBeginDate = BeginDateTimePicker.Value.ToUniversalTime
        JobRow.TempEndDate = EndDateTimePicker.Value.ToUniversalTime
        JobBindingSource.EndEdit()
        SchemaBindingSource.EndEdit()
        ' After EndEdit has committed the bound edits, AcceptChanges marks the job and device rows
        ' as unchanged before the job table is copied.
        JobDataSet.AcceptChanges()
        DeviceDataSet.AcceptChanges()

        ' Only file-producing export types go through the file system check.
        Select Case ExportTypeComboBox.SelectedValue
          Case SharedConstants.ExportType.Csv,
               SharedConstants.ExportType.TabDelimited,
               SharedConstants.ExportType.Delimited,
               SharedConstants.ExportType.Xml,
               SharedConstants.ExportType.Excel,
               SharedConstants.ExportType.Excel2012,
               SharedConstants.ExportType.Excel2007,
               SharedConstants.ExportType.Pdf
            ' BrowseButton.Tag must hold a value that CInt can convert, or this line throws.
            Call FileSystemHelper.CheckFileSystemAuth(CInt(BrowseButton.Tag))
        End Select

        Dim submittedJob = New JobDataSet.JobDataTable
        JobDataSet.Job.CopyToDataTable(submittedJob, LoadOption.OverwriteChanges)

        ' Same message layout as SaveData, except the command is Export and ReorderValue fills the
        ' thirteenth argument.
        Dim msg As New JobMessage(SharedConstants.JobCommandType.Export,
                                  SharedConstants.JobSourceType.GuiAdd,
                                  CType(submittedJob.Rows(0), JobDataSet.JobRow),
                                  SchemaDataSet,
                                  Nothing,
                                  ErrorDataSet,
                                  Nothing,
                                  FormDataSet,
                                  Nothing,
                                  Nothing,
                                  Nothing,
                                  DeviceDataSet,
                                  ReorderValue,
                                  Nothing,
                                  Nothing,
                                  Nothing,
                                  Nothing)
        MsgSender.SendMessage(msg)
      End If
      ' Runs whenever validation passed, whether or not a message was sent.
      ClickFeedback()

    End If
  End Sub

  '-------------------------------------------------------------------------------
  ' AddAllToolStripButton_Click
  '
  ' PURPOSE: Clicking on the add all button
  '
  ' ACTION: Add all the fields to the treeview
  '
  '-------------------------------------------------------------------------------
  Private Sub AddAllToolStripButton_Click(sender As Object, e As EventArgs) _
      Handles AddAllToolStripButton.Click
    ' Calls AddNode for each top-level tree node only; child nodes are not visited by this loop.
    treeResults.Focus()
    ConfigureSqlStatement()

    For Each nodeField As TreeNode In treeResults.Nodes
      AddNode(nodeField)
    Next
    ' Makes the currency manager re-read the schema list after all nodes have been added.
    SchemaBindingSource.CurrencyManager.Refresh()

  End Sub

  '-------------------------------------------------------------------------------
  ' ExportToolStripButton_Click
  '
  ' PURPOSE: Clicking on the export button
  '
  ' ACTION: Export the profile to the file or database
  '-------------------------------------------------------------------------------
  Private Sub ExportToolStripButton_Click(sender As Object, e As EventArgs) _
      Handles ExportToolStripButton.Click
    ' Runs the whole job with an Execute command. Unlike the single export, it needs no tree node
    ' and sends no reorder value.
    treeResults.Focus()
    ConfigureSqlStatement()

    'Set the Savability
    If ValidateJob() Then

      ' The steps up to the message match the single export: UTC dates, committed edits, accepted
      ' changes and the file system check.
      TreeProgressBar.Visible = True
      JobRow.TempBeginDate = BeginDateTimePicker.Value.ToUniversalTime
      JobRow.TempEndDate = EndDateTimePicker.Value.ToUniversalTime
      JobBindingSource.EndEdit()
      SchemaBindingSource.EndEdit()
      JobDataSet.AcceptChanges()
      DeviceDataSet.AcceptChanges()

      Select Case ExportTypeComboBox.SelectedValue
        Case SharedConstants.ExportType.Csv,
             SharedConstants.ExportType.TabDelimited,
             SharedConstants.ExportType.Delimited,
             SharedConstants.ExportType.Xml,
             SharedConstants.ExportType.Excel,
             SharedConstants.ExportType.Excel2012,
             SharedConstants.ExportType.Excel2007,
             SharedConstants.ExportType.Pdf
          Call FileSystemHelper.CheckFileSystemAuth(CInt(BrowseButton.Tag))
      End Select

      Dim submittedJob = New JobDataSet.JobDataTable
      JobDataSet.Job.CopyToDataTable(submittedJob, LoadOption.OverwriteChanges)

      ' Execute command with the same argument layout as the Place message in SaveData.
      Dim msg As New JobMessage(SharedConstants.JobCommandType.Execute,
                                SharedConstants.JobSourceType.GuiAdd,
                                CType(submittedJob.Rows(0), JobDataSet.JobRow),
                                SchemaDataSet,
                                Nothing,
                                ErrorDataSet,
                                Nothing,
                                FormDataSet,
                                Nothing,
                                Nothing,
                                Nothing,
                                DeviceDataSet,
                                Nothing,
                                Nothing,
                                Nothing,
                                Nothing,
                                Nothing)
      MsgSender.SendMessage(msg)
      ClickFeedback()

      ' When the DemoModeNotify setting is on, the notify form opens non-modally after the message
      ' is sent, so the handler returns at once.
      If My.Settings.DemoModeNotify Then
        Dim frmNotify As New JobDemoNotifyForm()
        frmNotify.Show()
      End If


    End If
  End Sub

#End Region

End Class
