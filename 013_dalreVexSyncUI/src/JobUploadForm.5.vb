' Event handlers and helpers for the job upload form keep its controls in step with the job row
' and the selected export type, open browse dialogs and settings forms, and send job commands.
' Settings forms open modelessly and hand their edited row back through ReceiveData. The preview,
' snapshot and clear-lookup handlers copy the Job table into a new table and send its first row
' through MsgSender. Option Compare Text makes every string comparison here case-insensitive,
' including the exception-message check.
Option Compare Text

Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Shared

Partial Public Class JobUploadForm
    Inherits BaseForm


#Region "Events"

    ''' <summary>
    ''' Runs only while IsActive. A LastRunDate equal to Nothing (the default Date) gives an empty
    ''' status label. A null or default snapshot date leaves the text box unchanged rather than
    ''' clearing it. ToLocalTime treats an Unspecified stored value as UTC.
    ''' </summary>
    Private Sub BindLastDates()
        If IsActive Then
            Dim statusText As String = ""
            If JobRow.LastRunDate <> Nothing Then statusText = String.Format(My.Resources.JobUpload.LastRunDate, JobRow.LastRunDate.ToLocalTime.ToString)

            StatusToolStripLabel.Text = statusText

            ' The null check must come first because reading a null typed column throws. AndAlso
            ' skips the second test when the column is null.
            If Not JobRow.IsSnapshotDateNull _
            AndAlso JobRow.SnapshotDate <> Nothing Then
                SnapshotDateTextBox.Text = JobRow.SnapshotDate.ToLocalTime.ToString

            End If
        End If
    End Sub

    Private Sub SettingsButton_Click(sender As System.Object, e As System.EventArgs) Handles SettingsButton.Click
        OpenSettings()
    End Sub


    Private Sub CommandLineButton_Click(sender As System.Object, e As System.EventArgs) Handles CommandLineButton.Click
        Dim path = System.Reflection.Assembly.GetEntryAssembly().Location
        ' Builds a quoted command line from the program path and the job name. For example,
        ' C:\App\Sync.exe and job Daily give "C:\App\Sync.exe" "Daily". The quotes keep paths and
        ' names that contain spaces as single arguments.
        Clipboard.SetText("""" & path & """" & " """ & JobNameTextBox.Text & """")
        MessageBox.Show(My.Resources.JobUpload.Command1, My.Resources.JobUpload.Command2, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub JobDatabaseSettingsButton_Click(sender As System.Object, e As System.EventArgs) Handles JobDatabaseSettingsButton.Click
        OpenDatabaseSettings()
    End Sub

    Private Sub DatabaseIntegratedAuthCheckBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles DatabaseIntegratedAuthCheckBox.CheckedChanged
        ' With integrated authentication checked, the separate database credential settings are
        ' disabled.
        JobDatabaseSettingsButton.Enabled = Not DatabaseIntegratedAuthCheckBox.Checked
    End Sub

    Private Sub BrowseButton_Click(sender As Object, e As System.EventArgs) Handles BrowseButton.Click
        Dim fileFilter As String = ""
        Dim fileExt As String = ""

        ' The first pass picks the dialog filter and default extension. Access types get a filter
        ' but no extension. Oracle, Sybase and all other types leave both empty.
        Select Case JobRow.ExportType
            Case SharedConstants.ExportType.CSV
                fileFilter = My.Resources.JobUpload.FileCsv
                fileExt = My.Resources.JobUpload.ExtensionCsv
            Case SharedConstants.ExportType.XML
                fileFilter = My.Resources.JobUpload.FileXml
                fileExt = My.Resources.JobUpload.ExtensionXml
            Case SharedConstants.ExportType.XLS
                fileFilter = My.Resources.JobUpload.FileXls
                fileExt = My.Resources.JobUpload.ExtensionXls
            Case SharedConstants.ExportType.XLSX
                fileFilter = My.Resources.JobUpload.FileXlsx
                fileExt = My.Resources.JobUpload.ExtensionXlsx
            Case SharedConstants.ExportType.XLSM
                fileFilter = My.Resources.JobUpload.FileXlsm
                fileExt = My.Resources.JobUpload.ExtensionXlsm
            Case SharedConstants.ExportType.AccessTable, SharedConstants.ExportType.AccessQuery
                fileFilter = My.Resources.JobUpload.FileMdb
            Case SharedConstants.ExportType.AccessACCDBTable, SharedConstants.ExportType.AccessACCDBQuery
                fileFilter = My.Resources.JobUpload.FileAccdb
            Case SharedConstants.ExportType.Oracle
            Case SharedConstants.ExportType.Sybase
        End Select

        ' The second pass picks the browse style. File exports use FileSystemForm, QuickBooks
        ' types look up the company file, and every other type uses a plain OpenFileDialog.
        ' AccessFileReport reaches FileSystemForm with an empty filter and extension.
        Select Case JobRow.ExportType
            Case SharedConstants.ExportType.CSV, _
                 SharedConstants.ExportType.XLS, _
                 SharedConstants.ExportType.XLSX, _
                 SharedConstants.ExportType.XML, _
                 SharedConstants.ExportType.XLSM, _
                 SharedConstants.ExportType.AccessFileReport

                ' BrowseButton.Tag carries the current file system type into the dialog and
                ' receives the one chosen.
                Dim form As New FileSystemForm(ExportPathTextBox.Text, BrowseButton.Tag, SharedConstants.FileBrowseType.File, fileFilter, fileExt, JobRow.JobID)

                If form.ShowDialog = DialogResult.OK Then
                    ' The Tag is stored before ConfigureBrowseButton runs, so the button is
                    ' reconfigured for the newly chosen file system type.
                    BrowseButton.Tag = form.FileSystemType
                    ConfigureBrowseButton()
                    ExportPathTextBox.Text = form.SelectedPath
                    ExportPathTextBox.Select()
                End If

            ' For QuickBooks types the button toggles. An empty path is filled with the company
            ' name from a QuickBooks connection, and a non-empty path is cleared.
            Case SharedConstants.ExportType.QuickBooksDayBookCsv, _
                SharedConstants.ExportType.QuickBooksDayBookBill, _
                SharedConstants.ExportType.QuickBooksDayBookBillCredit, _
                SharedConstants.ExportType.QuickBooksDayBookCheck, _
                SharedConstants.ExportType.QuickBooksDayBookCreditCardCharge, _
                SharedConstants.ExportType.QuickBooksDayBookCreditCardCredit

                'Browse to Company File

                If ExportPathTextBox.Text = "" Then
                    Try
                        Cursor.Current = Cursors.WaitCursor
                        Dim p As QBConnection
                        p = ConnectionLocal.GetQBConnection(JobRow)

                        ExportPathTextBox.Text = p.Company

                        ' The cursor is reset in both the success and the catch path, since there
                        ' is no Finally block.
                        Cursor.Current = Cursors.Default
                    Catch ex As Exception
                        Cursor.Current = Cursors.Default

                        ' Only this exact message, compared case-insensitively, gets the friendly
                        ' start-up error. Any other exception is logged as it is.
                        If ex.Message = "Could not start QuickBooks." Then
                            My.Application.LogToUi(My.Resources.General.ErrorQuickBooksStart, "QuickBooks", True, JobID, True)
                        Else
                            My.Application.LogToUi(ex, "QuickBooks", True, JobID)
                        End If
                    End Try
                Else
                    ExportPathTextBox.Text = ""
                End If


                ' Runs after a fill, a clear or a failed lookup alike, so the button always
                ' reflects the current path state.
                ConfigureBrowseButton()

            Case Else
                Dim form As New OpenFileDialog

                ' The dialog starts at the current path and allows one file. The filter may be
                ' empty for types the first pass did not set.
                form.FileName = ExportPathTextBox.Text
                form.Filter = fileFilter
                form.Multiselect = False

                If form.ShowDialog = DialogResult.OK Then
                    ExportPathTextBox.Text = FileSystemHelper.ConvertFilePathToUnc(form.FileName)
                    ExportPathTextBox.Select()
                End If

                'Browse to file

        End Select


    End Sub

    Private Sub MoveToTextBox_Validated(sender As Object, e As System.EventArgs) Handles MoveToTextBox.Validated
        ' A move-to folder disables the delete-file option, so leaving the box re-evaluates it.
        SetDeleteFile()
    End Sub

    Private Sub MoveToButton_Click(sender As Object, e As System.EventArgs) Handles MoveToButton.Click

        ' Browses folders, so no filter or extension is passed. The Tag round-trips the file
        ' system type as in BrowseButton_Click.
        Dim form As New FileSystemForm(MoveToTextBox.Text, MoveToButton.Tag, SharedConstants.FileBrowseType.Folder, "", "", JobRow.JobID)

        If form.ShowDialog = DialogResult.OK Then
            MoveToButton.Tag = form.FileSystemType
            ConfigureMoveToButton()
            MoveToTextBox.Text = form.SelectedPath
            MoveToTextBox.Select()
        End If

    End Sub

    Private Sub ExportTypeComboBox_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ExportTypeComboBox.SelectedIndexChanged

        ' The flag is true only during the two configure calls, which lets them tell an
        ' export-type change from other callers.
        ChangedExportType = True
        ConfigureFileOptions()
        ConfigureSqlStatement()
        ChangedExportType = False
    End Sub

    Private Sub JobNameTextBox_TextChanged(sender As Object, e As System.EventArgs) Handles JobNameTextBox.TextChanged
        If JobNameTextBox.Text <> "" Then
            ' For example, job name Daily gives the title "<Title> | Daily". An empty name shows
            ' the bare title.
            Text = My.Resources.JobUpload.Title & " | " & JobNameTextBox.Text
        Else
            Text = My.Resources.JobUpload.Title
        End If
    End Sub

    Private Sub EmailNotificationCheckBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles EmailNotificationCheckBox.CheckedChanged
        ' All dependent email controls follow the notification checkbox.
        EmailSettingsAdvancedButton.Enabled = EmailNotificationCheckBox.Checked
        EmailOnlyOnFailureCheckBox.Enabled = EmailNotificationCheckBox.Checked
        EmailToLabel.Enabled = EmailNotificationCheckBox.Checked
        EmailToTextBox.Enabled = EmailNotificationCheckBox.Checked
    End Sub

    Private Sub SQLStatementTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles SQLStatementTextBox.TextChanged

    End Sub

    Private Sub EmailSettingsButton_Click(sender As Object, e As EventArgs) Handles EmailSettingsAdvancedButton.Click
        Try
            ' Opens modelessly. ReceiveData is called back with the edited row, and any failure is
            ' logged against this job.
            Dim form As New EmailSettingsForm(JobRow)
            form._ReturnRow = AddressOf ReceiveData
            form.Show()

        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub PreviewTableHeadersButton_Click(sender As System.Object, e As System.EventArgs) Handles PreviewTableHeadersButton.Click
        ' The preview is sent only after validation passes. The SQL text is written into the row
        ' before the table copy, so the preview uses the unsaved edit.
        If ValidateJob() Then
            JobRow.SQLStatement = SQLStatementTextBox.Text


            Select Case ExportTypeComboBox.SelectedValue
                Case SharedConstants.ExportType.CSV, SharedConstants.ExportType.XML, SharedConstants.ExportType.XLS, SharedConstants.ExportType.XLSM, SharedConstants.ExportType.XLSX
                    ' Only file-based exports need a file system authentication check, using the
                    ' type stored on BrowseButton.Tag.
                    FileSystemHelper.CheckFileSystemAuth(BrowseButton.Tag)
            End Select


            Dim dt As New JobDataSet.JobDataTable
            JobDataSet.Job.CopyToDataTable(dt, LoadOption.OverwriteChanges)

            ' dt.Rows(0) requires the Job table to hold at least one row. All other message
            ' arguments are Nothing for this command.
            Dim message As New JobMessage(SharedConstants.JobCommandType.PreviewTableHeaders, SharedConstants.JobSourceType.Ui, dt.Rows(0), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            MsgSender.SendMessage(message)
            ClickFeedback()
        End If
    End Sub

    Private Sub SnapshotCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SnapshotCheckBox.CheckedChanged
        SetSnapshot()
    End Sub

    ''' <summary>
    ''' A single handler serves both snapshot buttons. Unlike the header preview it does not
    ''' validate or copy the SQL text first, so it sends the row as currently stored.
    ''' </summary>
    Private Sub SnapshotViewButton_Click(sender As Object, e As EventArgs) Handles SnapshotTableButton.Click, SnapshotViewButton.Click
        Dim dt As New JobDataSet.JobDataTable
        JobDataSet.Job.CopyToDataTable(dt, LoadOption.OverwriteChanges)

        Dim message As New JobMessage(SharedConstants.JobCommandType.PreviewSnapshotTable, SharedConstants.JobSourceType.Ui, dt.Rows(0), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        MsgSender.SendMessage(message)
        ClickFeedback()

    End Sub

    Private Sub SQLStatementEditCheckBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles SQLStatementEditCheckBox.CheckedChanged
        ConfigureSqlStatement()
    End Sub

    Private Sub SQLStatementTextBox_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles SQLStatementTextBox.KeyDown
        ' Ctrl+A selects all the SQL text. Both operands are Boolean, so And gives the same result
        ' as AndAlso.
        If e.Control And e.KeyCode = Keys.A Then SQLStatementTextBox.SelectAll()
    End Sub

    ''' <summary>
    ''' The SQL statement is regenerated once the table name is committed, not on every keystroke.
    ''' </summary>
    Private Sub TableNameTextBox_Validated(sender As Object, e As EventArgs) Handles TableNameTextBox.Validated
        ConfigureSqlStatement()
    End Sub

    Private Sub TableNameTopTextBox_Validated(sender As Object, e As EventArgs) Handles TableNameTopTextBox.Validated
        ConfigureSqlStatement()
    End Sub

    Private Sub ClearLookupButton_Click(sender As Object, e As EventArgs) Handles ClearLookupButton.Click

        Dim dt As New JobDataSet.JobDataTable
        JobDataSet.Job.CopyToDataTable(dt, LoadOption.OverwriteChanges)

        Dim message As New JobMessage(SharedConstants.JobCommandType.ClearLookup, SharedConstants.JobSourceType.Ui, dt.Rows(0), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        MsgSender.SendMessage(message)
        ClickFeedback()
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Like OpenDatabaseSettings, this opens modelessly and relies on ReceiveData to take back the
    ''' edited row.
    ''' </summary>
    Private Sub OpenSettings()
        Dim form As New JobSettingsForm(JobRow)
        form._ReturnRow = AddressOf ReceiveData
        form.Show()

    End Sub
    Private Sub OpenDatabaseSettings()
        Dim form As New JobDatabaseSettingsForm(JobRow)
        form._ReturnRow = AddressOf ReceiveData
        form.Show()
    End Sub

    Private Sub SetMoveTo()

        ' Move-to controls appear only for the five file export types. Every other type hides
        ' them.
        Select Case ExportTypeComboBox.SelectedValue
            Case SharedConstants.ExportType.CSV, SharedConstants.ExportType.XML, SharedConstants.ExportType.XLS, SharedConstants.ExportType.XLSX, SharedConstants.ExportType.XLSM
                MoveToLabel.Visible = True
                MoveToTextBox.Visible = True
                MoveToButton.Visible = True

            Case Else
                MoveToLabel.Visible = False
                MoveToTextBox.Visible = False
                MoveToButton.Visible = False

        End Select

    End Sub

    ''' <summary>
    ''' Uses the same five file types as SetMoveTo. For example, with CSV and an empty move-to path
    ''' the checkbox is visible and enabled. Setting a move-to folder leaves it visible but
    ''' disabled, and other types hide it.
    ''' </summary>
    Private Sub SetDeleteFile()

        Select Case ExportTypeComboBox.SelectedValue
            Case SharedConstants.ExportType.CSV, SharedConstants.ExportType.XML, SharedConstants.ExportType.XLS, SharedConstants.ExportType.XLSX, SharedConstants.ExportType.XLSM
                DeleteFileCheckBox.Visible = True

                If MoveToTextBox.Text = "" Then
                    DeleteFileCheckBox.Enabled = True
                Else
                    DeleteFileCheckBox.Enabled = False
                End If

            Case Else
                DeleteFileCheckBox.Visible = False

        End Select

    End Sub

    ''' <summary>
    ''' Unchecked snapshots grey out the date and disable the table button, but the view button is
    ''' left as it is.
    ''' </summary>
    Private Sub SetSnapshot()
        If SnapshotCheckBox.Checked Then
            SnapshotDateTextBox.ForeColor = SystemColors.WindowText
            SnapshotTableButton.Enabled = True
        Else
            SnapshotDateTextBox.ForeColor = SystemColors.GrayText
            SnapshotTableButton.Enabled = False
        End If
    End Sub

#End Region

End Class
