' Manages job settings on the job form: loading a column schema when the export type changes,
' generating or keeping the SQL statement, previewing that statement against sample data, choosing
' path-button icons, and validating the schedule window. Most of these methods read shared form
' state (JobRow, SchemaDataSet, IsActive, ChangedExportType and the export type combo box), so
' they assume the form is loaded and a job row is bound. SetSchema fills SchemaDataSet, and
' ConfigureSqlStatement then builds the statement and parameter list from it. Option Compare Text
' makes every string comparison below case-insensitive.
Option Compare Text

Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports System.Data.OleDb

Partial Public Class JobForm

    Inherits BaseForm

    ''' <summary>
    ''' Reloads SchemaDataSet with the predefined columns for the given export type, but only when
    ''' ChangedExportType is set. For the listed accounting and service types, a schema with more
    ''' than nine rows (ten or more) asks the user before overwriting, while nine or fewer loads
    ''' without asking. OutEN always reloads without a prompt, and any type in neither group leaves
    ''' the schema untouched.
    ''' </summary>
    Private Sub SetSchema(Type As Integer)
        Dim btn As Boolean = False
        If ChangedExportType Then
            Select Case type
                Case ExportType.QBDesktopInvoice, ExportType.QBDesktopSalesReceipt, ExportType.QBDesktopTimeCard, ExportType.QBDesktopCustomer, ExportType.QBDesktopVendor,
                     ExportType.ServiceCEOUtilities, ExportType.QBOnlineEstimate, ExportType.QBOnlineInvoice, ExportType.QBOnlineSalesReceipt,
                     ExportType.SG50Customer, ExportType.SG50Quote, ExportType.SG50SalesOrder, ExportType.SG50Invoice, ExportType.SG100ARInvoice, ExportType.SG100SalesOrder, ExportType.SG100SOInvoice,
                     ExportType.QBDesktopEstimate, ExportType.QBDesktopReceivePayment, ExportType.QBDesktopSalesOrder, ExportType.QBDesktopBill, ExportType.QBDesktopPurchaseOrder, ExportType.QBDesktopItemReceipt,
                     ExportType.QBOnlineVendor, ExportType.QBOnlineCustomer, ExportType.QBOnlineTimeActivity, ExportType.QBOnlinePurchaseOrder, ExportType.QBOnlineBill,
                    ExportType.CalvalinOneTM, ExportType.DravarioLoad, ExportType.GreatPlainsInvoice, ExportType.LanraZoTracking, ExportType.LanraZoPerformance
                    If SchemaDataSet.Schema.Rows.Count > 9 Then
                        If MessageBox.Show([Shared].My.Resources.Job.Overwrite, [Shared].My.Resources.Job.Title, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            btn = True
                        End If
                    Else
                        btn = True
                    End If
                Case ExportType.OutEN
                    btn = True
            End Select
        End If

        ' btn is True only when a reload was approved above, so a declined prompt keeps the user's
        ' existing columns.
        If btn Then
            ''Update the schema if the export type is not a CSV or a user asked to overwrite
            Select Case Type
                Case ExportType.QBDesktopInvoice : QBInvoice.LoadSchema(SchemaDataSet)
                Case ExportType.QBDesktopSalesOrder : QBSalesOrder.LoadSchema(SchemaDataSet)
                Case ExportType.QBDesktopEstimate : QBEstimate.LoadSchema(SchemaDataSet)
                Case ExportType.QBDesktopTimeCard : QBTimeCard.LoadSchema(SchemaDataSet)
                Case ExportType.QBDesktopCustomer : QBCustomer.LoadSchema(SchemaDataSet)
                Case ExportType.QBDesktopSalesReceipt : QBSalesReceipt.LoadSchema(SchemaDataSet)
                Case ExportType.QBDesktopVendor : QBVendor.LoadSchema(SchemaDataSet)
                Case ExportType.QBDesktopPurchaseOrder : QBPurchaseOrder.LoadSchema(SchemaDataSet)
                Case ExportType.QBDesktopItemReceipt : QBItemReceipt.LoadSchema(SchemaDataSet)
                Case ExportType.QBDesktopBill : QBBill.LoadSchema(SchemaDataSet)
                Case ExportType.QBDesktopReceivePayment : QBReceivePayment.LoadSchema(SchemaDataSet)
                Case ExportType.QBOnlineCustomer : QBOCustomer.LoadSchema(SchemaDataSet)
                Case ExportType.QBOnlineVendor : QBOVendor.LoadSchema(SchemaDataSet)
                Case ExportType.QBOnlineEstimate : QBOEstimate.LoadSchema(SchemaDataSet)
                Case ExportType.QBOnlineInvoice : QBOInvoice.LoadSchema(SchemaDataSet)
                Case ExportType.QBOnlineSalesReceipt : QBOSalesReceipt.LoadSchema(SchemaDataSet)
                Case ExportType.QBOnlinePurchaseOrder : QBOPurchaseOrder.LoadSchema(SchemaDataSet)
                Case ExportType.QBOnlineBill : QBOBill.LoadSchema(SchemaDataSet)
                Case ExportType.QBOnlineTimeActivity : QBOTimeActivity.LoadSchema(SchemaDataSet)
                Case ExportType.SG50Customer : SG50Customer.LoadSchema(SchemaDataSet)
                Case ExportType.SG50Invoice : SG50Invoice.LoadSchema(SchemaDataSet)
                Case ExportType.SG50Quote : SG50Quote.LoadSchema(SchemaDataSet)
                Case ExportType.SG50SalesOrder : SG50SalesOrder.LoadSchema(SchemaDataSet)
                Case ExportType.SG100ARInvoice : SG100ARInvoice.LoadSchema(SchemaDataSet)
                Case ExportType.SG100SalesOrder : SG100SalesOrder.LoadSchema(SchemaDataSet)
                Case ExportType.SG100SOInvoice : SG100SOInvoice.LoadSchema(SchemaDataSet)
                Case ExportType.OutEN : OutEN.LoadSchema(SchemaDataSet)
                Case ExportType.ServiceCEOUtilities : ServiceCEOUtilities.LoadSchema(SchemaDataSet)
                Case ExportType.CalvalinOneTM : CalvalinOneTM.LoadSchema(SchemaDataSet)
                Case ExportType.DravarioLoad : DravarioLoad.LoadSchema(SchemaDataSet)
                Case ExportType.GreatPlainsInvoice : GreatPlainsInvoice.LoadSchema(SchemaDataSet)
                Case ExportType.LanraZoPerformance : LanraZoPerformance.LoadSchema(SchemaDataSet)
                Case ExportType.LanraZoTracking : LanraZoTracking.LoadSchema(SchemaDataSet)
            End Select

            ' Runs after every reload because LoadSchema replaces the rows, and the job's system
            ' columns must be configured again on the new rows.
            SchemaHelper.ConfigureSystemColumns(SchemaDataSet.Schema, JobRow)
        End If
    End Sub

    Private Sub ReceiveData(sender As Object)
    End Sub

    ''' <summary>
    ''' Opens the database settings form for the current job row and passes ReceiveData as its
    ''' return callback. Show is modeless, so this method returns at once while the settings form
    ''' stays open.
    ''' </summary>
    Private Sub OpenDatabaseSettings()
        Dim jobDatabaseSettingsForm As New JobDatabaseSettingsForm(JobRow)

        jobDatabaseSettingsForm._ReturnRow = AddressOf ReceiveData

        jobDatabaseSettingsForm.Show()

    End Sub

    ''' <summary>
    ''' The edited-SQL text box and the export-once option apply only when edited submissions are
    ''' retrieved, so both follow that checkbox.
    ''' </summary>
    Private Sub ConfigureEditSqlStatement()
        EditSqlStatementTextBox.Enabled = GetEditedSubmissionsCheckBox.Checked
        ExportOnceCheckBox.Enabled = GetEditedSubmissionsCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Rebuilds the SQL statement and the parameter list from the current schema, and does nothing
    ''' until the form is active. In edit mode the text box becomes editable and the user's text is
    ''' kept. Otherwise a generated statement replaces the text, either when the box is empty or
    ''' when the user agrees to overwrite a different statement.
    ''' </summary>
    Private Sub ConfigureSqlStatement()
        If IsActive Then
            If Me.SQLStatementEditCheckBox.Checked Then
                Me.SQLStatementTextBox.ReadOnly = False
            Else
                ' Commits pending grid edits to the schema so the generated statement reflects
                ' them.
                Me.SchemaDataSet.AcceptChanges()
                Dim st As String = SchemaHelper.GetInsertStatement(Me.ExportTypeComboBox.SelectedValue, Me.IncludeColumnHeadersCheckBox.Checked, Me.TableNameTextBox.Text, Me.SchemaDataSet)
                ' An empty result means no statement was generated for this export type, so the
                ' existing text and its read-only state are left alone.
                If st <> "" Then
                    Dim btn As Boolean = True
                    ' Because of Option Compare Text, a statement that differs from the box only
                    ' in letter case counts as equal and replaces it without a prompt.
                    If SQLStatementTextBox.Text <> "" AndAlso st <> SQLStatementTextBox.Text Then
                        If MessageBox.Show([Shared].My.Resources.Job.OverwriteSqlStatement, [Shared].My.Resources.Job.Warning, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                            btn = False
                            ' Declining the overwrite switches to edit mode, so the hand-written
                            ' statement stays editable and is not regenerated again.
                            SQLStatementEditCheckBox.Checked = True
                        End If
                    End If
                    If btn Then
                        Me.SQLStatementTextBox.Text = st
                        Me.SQLStatementTextBox.ReadOnly = True
                    End If
                End If
            End If

            ' The parameter list is refreshed in both edit and generated modes, always from the
            ' schema and not from the text box.
            Dim parameters As List(Of String) = SchemaHelper.GetParameters(Me.ExportTypeComboBox.SelectedValue, Me.IncludeColumnHeadersCheckBox.Checked, Me.SchemaDataSet)
            Me.ParametersListBox.DataSource = parameters
        End If
    End Sub

    Private Sub ConfigureSyncOptions()
        SyncEditsCheckBox.Enabled = GetEditedSubmissionsCheckBox.Checked
        SyncDeletesCheckBox.Enabled = GetDeletedSubmissionsCheckBox.Checked
    End Sub

    Private Sub ConfigureRemoveOptions()
    End Sub

    ''' <summary>
    ''' Shows how the statement would be filled in for the first row of dt, using a scratch
    ''' JobResult and one submission keyed on that row's first column. An empty table does nothing.
    ''' Any exception, including one from a null first column, is logged to the UI and not rethrown.
    ''' </summary>
    Private Sub PreviewStatement(dt As DataTable, stSql As String)
        Cursor.Current = Cursors.WaitCursor
        Try
            If dt.Rows.Count > 0 Then
                Dim row As DataRow = dt.Rows(0)
                Dim result = New JobResult(JobRow.JobID, JobType.None, Vars.Inst.Debug)
                Dim Headers As Boolean = False
                result.NewSubmission(CStr(row.Item(0)), 0)

                Select Case ExportTypeComboBox.SelectedValue
                    Case ExportType.AccessDataAppend, ExportType.AccessWebService
                        ' Access statements may hold several commands separated by semicolons, and
                        ' each one is prepared and shown separately. Empty pieces are skipped, so
                        ' "A;B;" shows two previews and not three.
                        Dim ar() As String = stSql.Split(";"c)
                        For Each s As String In ar
                            If s <> "" Then
                                Dim oc As New OleDbCommand(s)
                                SQLHelper.AccessSetParameters(oc, row, s, JobRow.ExportNulls, JobRow, JobRow.BlankDateValue, result, Headers)
                                My.Application.DisplayMessage(String.Format([Shared].My.Resources.Job.SampleSql, SQLHelper.PrintAccessCommand(oc, s)), [Shared].My.Resources.Job.Title, False)
                            End If
                        Next
                    Case ExportType.AccessDataTableExport, ExportType.AccessDataTableImport
                        Dim ar() As String = stSql.Split(";"c)
                        For Each s As String In ar
                            If s <> "" Then
                                Dim st As String = SQLHelper.AccessPrepareStatement(row, s, JobRow.ExportNulls, JobRow, JobRow.BlankDateValue, result)
                                My.Application.DisplayMessage(String.Format([Shared].My.Resources.Job.SampleSql, st), [Shared].My.Resources.Job.Title, False)
                            End If
                        Next
                    ' SQL Server, MySQL, Oracle, Sybase and ODBC previews bind the whole statement
                    ' as a single command, without splitting on semicolons.
                    Case ExportType.SqlServerBulkExport, ExportType.SqlServerDataAppend
                        Dim sc As New SqlClient.SqlCommand(stSql)
                        ' The configured command timeout is applied only when it has a value,
                        ' otherwise the provider default stays.
                        If Not Vars.Inst.Vals.IsSqlCmdTimeoutSecondsNull Then
                            sc.CommandTimeout = Vars.Inst.Vals.SqlCmdTimeoutSeconds
                        End If
                        SQLHelper.SqlSetParameters(sc, row, stSql, JobRow.ExportNulls, JobRow, JobRow.BlankDateValue, result, Headers)
                        My.Application.DisplayMessage(String.Format([Shared].My.Resources.Job.SampleSql, SQLHelper.PrintSqlCommand(sc, stSql)), [Shared].My.Resources.Job.Title, True)
                    Case ExportType.MySqlBulkExport
                        Dim msc As New MySql.Data.MySqlClient.MySqlCommand(stSql)
                        SQLHelper.MySqlSetParameters(msc, row, stSql, JobRow.ExportNulls, JobRow, JobRow.BlankDateValue, result, Headers)
                        My.Application.DisplayMessage(String.Format([Shared].My.Resources.Job.SampleSql, SQLHelper.PrintMySqlCommand(msc, stSql)), [Shared].My.Resources.Job.Title, True)
                    Case ExportType.OracleBulkExport
                        Dim oc As New Oracle.DataAccess.Client.OracleCommand(stSql)
                        SQLHelper.OracleSetParameters(oc, row, stSql, JobRow.ExportNulls, JobRow, JobRow.BlankDateValue, result, Headers)
                        My.Application.DisplayMessage(String.Format([Shared].My.Resources.Job.SampleSql, SQLHelper.PrintOracleCommand(oc, stSql)), [Shared].My.Resources.Job.Title, True)
                    Case ExportType.SybaseBulkExport
                        Dim asec As New Sybase.Data.AseClient.AseCommand(stSql)
                        SQLHelper.AseSetParameters(asec, row, stSql, JobRow.ExportNulls, JobRow, JobRow.BlankDateValue, result, Headers)
                        My.Application.DisplayMessage(String.Format([Shared].My.Resources.Job.SampleSql, SQLHelper.PrintAseCommand(asec, stSql)), [Shared].My.Resources.Job.Title, True)
                    Case ExportType.ODBC
                        Dim bc As New Odbc.OdbcCommand(stSql)
                        SQLHelper.OdbcSetParameters(bc, row, stSql, JobRow.ExportNulls, JobRow, JobRow.BlankDateValue, result, Headers)
                        My.Application.DisplayMessage(String.Format([Shared].My.Resources.Job.SampleSql, SQLHelper.PrintOdbcCommand(bc, stSql)), [Shared].My.Resources.Job.Title, True)
                    ' Salesforce and method-based exports also split on semicolons, and each piece
                    ' is bound to the row and the job's attachment bytes before its ToString text
                    ' is shown.
                    Case ExportType.Salesforce
                        Dim ar() As String = stSql.Split(";"c)
                        For Each s As String In ar
                            If s <> "" Then
                                Dim sqlCommand As New [Shared].CustomSqlCommandSF(s, Nothing, JobRow)
                                sqlCommand.SetParameters(row, JobRow.ExportNulls, result, Headers, JobRow.AttachmentBytes)
                                My.Application.DisplayMessage(sqlCommand.ToString, [Shared].My.Resources.Job.Title, False)
                            End If
                        Next
                    Case ExportType.QBDesktopCustomerAdd_Method
                        Dim ar() As String = stSql.Split(";"c)
                        For Each s As String In ar
                            If s <> "" Then
                                Dim sqlCommand As New [Shared].CustomSqlCommandMethod(s, Nothing, JobRow)
                                sqlCommand.SetParameters(row, JobRow.ExportNulls, result, Headers, JobRow.AttachmentBytes)
                                My.Application.DisplayMessage(sqlCommand.ToString, [Shared].My.Resources.Job.Title, False)
                            End If
                        Next

                End Select
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Test SQL Statement Error", False, JobRow.JobID)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The button's Tag holds a FileSystemType, and the icon matches that storage. A tag outside
    ''' the five listed values leaves the current image unchanged.
    ''' </summary>
    Private Sub ConfigureTemplatePathButton()
        Select Case Me.TemplatePathButton.Tag
            Case FileSystemType.Disk : Me.TemplatePathButton.Image = My.Resources.BrowseFolder_16x16
            Case FileSystemType.DropBox : Me.TemplatePathButton.Image = My.Resources.dropbox_windows_16x16
            Case FileSystemType.Box : Me.TemplatePathButton.Image = My.Resources.box_navy_16x16
            Case FileSystemType.GoogleDrive : Me.TemplatePathButton.Image = My.Resources.drive_16
            Case FileSystemType.Sftp : Me.TemplatePathButton.Image = My.Resources.BrowseSftp_16x16
        End Select
    End Sub

    ''' <summary>
    ''' Sets the export path button icon from the export type, and only while the form is active.
    ''' File and service exports show the icon for the storage in the button's Tag, and every other
    ''' type falls back to the folder icon.
    ''' </summary>
    Private Sub ConfigureExportPathButton()
        If IsActive Then
            Try
                Select Case ExportTypeComboBox.SelectedValue
                    Case ExportType.Text, ExportType.MySqlDataAppend, ExportType.OracleDataAppend, ExportType.SybaseDataAppend, ExportType.Eservice,
                         ExportType.QuickBase, ExportType.Lister, ExportType.Tsheets, ExportType.ImportIo, ExportType.ScreenDrop
                        Select Case ExportPathButton.Tag
                            Case FileSystemType.Disk : ExportPathButton.Image = My.Resources.BrowseFolder_16x16
                            Case FileSystemType.DropBox : ExportPathButton.Image = My.Resources.dropbox_windows_16x16
                            Case FileSystemType.Box : ExportPathButton.Image = My.Resources.box_navy_16x16
                            Case FileSystemType.GoogleDrive : ExportPathButton.Image = My.Resources.drive_16
                            Case FileSystemType.Sftp : ExportPathButton.Image = My.Resources.BrowseSftp_16x16
                        End Select
                    Case ExportType.QBDesktopEstimate, ExportType.QBDesktopSalesOrder, ExportType.QBDesktopInvoice, ExportType.QBDesktopTimeCard, ExportType.QBDesktopCustomer,
                         ExportType.QBDesktopSalesReceipt, ExportType.QBDesktopVendor, ExportType.QBDesktopPurchaseOrder, ExportType.QBDesktopBill,
                         ExportType.QBDesktopItemReceipt, ExportType.QBDesktopReceivePayment
                        ' For desktop accounting exports the button doubles as an action: an empty
                        ' path shows the refresh icon, and a filled path shows the delete icon.
                        If ExportPathTextBox.Text = "" Then
                            ExportPathButton.Image = My.Resources.Refresh_16x16
                        Else
                            ExportPathButton.Image = My.Resources.Delete_16x16
                        End If
                    Case Else
                        ExportPathButton.Image = My.Resources.BrowseFolder_16x16
                End Select
            Catch ex As Exception
                ' A failure while reading the combo box or the tag is logged as information, and
                ' the button keeps a usable default icon.
                LogHelper.Log(ex.Message, "ConfigureExportPathButton", JobID, TraceEventType.Information)
                ExportPathButton.Image = My.Resources.BrowseFolder_16x16
            End Try
        End If
    End Sub

    Private Sub ScheduleCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ScheduleCheckBox.CheckedChanged
        Try
            Me.ScheduleGroupBox.Enabled = Me.ScheduleCheckBox.Checked
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when scheduling is on and the start time is not before the end time. Only hour
    ''' and minute are compared, because both pickers are projected onto the same fixed date. For
    ''' example, 09:30 to 09:30 and 17:00 to 08:00 are both rejected, so a window cannot cross
    ''' midnight. With no job row, or with scheduling off, the method returns True.
    ''' </summary>
    Private Function ValidateSchedule() As Boolean
        If Not JobRow Is Nothing AndAlso JobRow.Schedule Then
            Dim dtp1 As DateTime = DateTimePicker1.Value
            Dim dtp2 As DateTime = DateTimePicker2.Value
            Dim start As New Date(2000, 1, 1, dtp1.Hour, dtp1.Minute, 0)
            Dim [End] As New Date(2000, 1, 1, dtp2.Hour, dtp2.Minute, 0)
            If start >= [End] Then
                MessageBox.Show([Shared].My.Resources.Job.ValidSchedule, [Shared].My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Saves the tab the user was on before switching to the schedule tab, so that tab
                ' can be restored later.
                CurrentSelectedTab = Me.MainTabControl.SelectedIndex
                MainTabControl.SelectTab(inScheduleTab)
                DateTimePicker1.Focus()
                Return False
            End If
        End If
        Return True
    End Function


End Class
