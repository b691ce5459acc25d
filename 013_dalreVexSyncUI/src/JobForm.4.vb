' Checks a job's settings before it is used, steps through submissions in the result tree, and
' sends a one-off export of a single submission as a message. ExportOneToolStripButton_Click calls
' ConfigureSqlStatement and then ValidateJob, and stops at the first failed check. ValidateJob
' calls ConfigureExtension and EndEdit, checks the attachment paths, then checks fields for the
' chosen export type, and calls ValidateSchedule last. Each failed check switches to the relevant
' tab, focuses the control, shows a warning and returns False. Option Compare Text makes every =
' and <> string test here case-insensitive, so ".CSV" matches ".csv".
Option Compare Text

Imports System.Text
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model

Partial Public Class JobForm
    Inherits BaseForm

#Region "Private Methods"

    ''' <summary>
    ''' Returns True only when every check passes, ending with ValidateSchedule. Checks run in a
    ''' fixed order and the first failure decides which tab, control and message the user sees.
    ''' </summary>
    Private Function ValidateJob() As Boolean
        ConfigureExtension()

        ' Runs before any JobRow field is read below, so the checks see the state EndEdit leaves
        ' behind.
        Me.EndEdit()
        If Me.JobNameTextBox.Text = "" Then
            Me.MainTabControl.SelectTab(Me.inSettingsTab)
            Me.JobNameTextBox.Focus()
            MessageBox.Show(My.Resources.Job.ValidJobName, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' Attachment checks only run when at least one image row exists, and only for attachment
        ' file system type 0.
        If Me.ImageDataSet.Image.Rows.Count > 0 Then
            Dim ErrorFlg As Boolean = False

            If Me.JobRow.AttachmentFileSystemType = 0 Then
                ' With no base path, each image row needs its own ExportPath, and for most export
                ' types that path must be rooted. For example "C:\out\img" passes, but "img\a" or
                ' a null path sets the flag and stops the loop.
                If Me.JobRow.AttachmentBasePath = "" Then
                    For Each ImageRow As ImageDataSet.ImageRow In Me.ImageDataSet.Image.Rows
                        If ImageRow.IsExportPathNull Then
                            ErrorFlg = True
                            Exit For
                        Else
                            Select Case Me.ExportTypeComboBox.SelectedValue
                                ' Export types 18 and 21 skip the rooted-path test, so only a null
                                ' ExportPath fails for them.
                                Case 18, 21
                                Case Else
                                    If Not System.IO.Path.IsPathRooted(ImageRow.ExportPath) Then
                                        ErrorFlg = True
                                        Exit For
                                    End If
                            End Select
                        End If
                    Next
                Else
                    ' When a base path is set, the check moves to the base path alone, which must
                    ' be rooted unless the export type is 18 or 21.
                    Select Case Me.ExportTypeComboBox.SelectedValue
                        Case 18, 21
                        Case Else
                            Select Case Me.JobRow.AttachmentFileSystemType
                                Case 0 'LOCAL PATH
                                    If Not System.IO.Path.IsPathRooted(Me.JobRow.AttachmentBasePath) Then
                                        ErrorFlg = True
                                    End If
                            End Select
                    End Select
                End If
            End If

            ' The attachments page is selected only if it is currently in FormatTabControl.
            ' Otherwise the user lands on the Format tab without it.
            If ErrorFlg Then
                Me.MainTabControl.SelectTab(Me.inFormatTab)
                If Me.FormatTabControl.TabPages.Contains(Me.AttachmentsTabPage) Then
                    Me.FormatTabControl.SelectTab(AttachmentsTabPage)
                End If
                MessageBox.Show(My.Resources.Job.ValidAttachment, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If

        ' The export-type checks below run only when the schema table holds a row keyed 9. The
        ' expression reads as (result Is Nothing) = False.
        If Me.SchemaDataSet.Schema.FindByColumn(9) Is Nothing = False Then
            Select Case Me.ExportTypeComboBox.SelectedValue

                Case 0, 1, 2 '"Excel", "Csv", "Tab Delimited"
                    ' The file name must contain a dot. An entry that is only the extension, such
                    ' as ".csv" or ".TXT", gets a separate file-name message, while "report.csv"
                    ' passes both tests.
                    If Me.ExportFileTextBox.Text = "" Or Me.ExportFileTextBox.Text.IndexOf(".") = -1 Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.ExportFileTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidExtension, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    ElseIf Me.ExportFileTextBox.Text = ".csv" Or Me.ExportFileTextBox.Text = ".txt" Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.ExportFileTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidFileName, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    ElseIf Me.ExportPathTextBox.Text = "" Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.ExportPathTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidPath, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    ElseIf Me.ExportTypeComboBox.SelectedValue = 1 AndAlso Me.DelimiterUseUnicodeCheckBox.Checked Then
                        Try
                            System.Convert.ToChar(Integer.Parse(DelimiterTextBox.Text, Globalization.NumberStyles.HexNumber))
                        Catch ex As Exception
                            Me.MainTabControl.SelectTab(Me.inSettingsTab)
                            Me.DelimiterTextBox.Focus()
                            MessageBox.Show(My.Resources.Job.ValidDelimiterUnicode, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End Try
                    End If

                ' These types need the same file name and path checks as text files, and also a
                ' table name or SQL statement. Either one alone is enough.
                Case 3, 4, 26, 27 'Access, Access 2007, SQL Server, Oracle
                    If Me.ExportFileTextBox.Text = "" Or Me.ExportFileTextBox.Text.IndexOf(".") = -1 Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.ExportFileTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidExtension, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    ElseIf Me.ExportFileTextBox.Text = ".mdb" Or Me.ExportFileTextBox.Text = ".accdb" Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.ExportFileTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidFileName, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    ElseIf Me.ExportPathTextBox.Text = "" Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.ExportPathTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidPath, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    ElseIf Me.TableNameTextBox.Text = "" And Me.SQLStatementTextBox.Text = "" Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.TableNameTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidTable, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If

                ' No extension check here: the file box only has to be non-empty. A server name is
                ' required for every listed type except value 14.
                Case 5, 6, 7, 14, 30 'Sql Server CE, MySQL Server, Sybase, Postgresql, SQLite
                    If Me.ExportFileTextBox.Text = "" Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.ExportFileTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidDatabase, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    ElseIf Me.TableNameTextBox.Text = "" And Me.SQLStatementTextBox.Text = "" Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.TableNameTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidTable, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    ElseIf Me.DatabaseServerTextBox.Text = "" And Me.ExportTypeComboBox.SelectedValue <> 14 Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.DatabaseServerTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidServer, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                ' Besides the file and path checks, any template given must end in .docx. ToLower
                ' is redundant under Option Compare Text but harmless.
                Case 39 'WordProcessingBookmark
                    If Me.ExportFileTextBox.Text = "" Or Me.ExportFileTextBox.Text.IndexOf(".") = -1 Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.ExportFileTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidExtension, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    ElseIf Me.ExportFileTextBox.Text = ".docx" Then
                        Me.MainTabControl.SelectTab(1)
                        Me.ExportFileTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidFileName, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    ElseIf Me.ExportPathTextBox.Text = "" Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.ExportPathTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidPath, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    ElseIf Me.TemplatePathTextBox.Text <> "" AndAlso System.IO.Path.GetExtension(Me.TemplatePathTextBox.Text).ToLower <> ".docx" Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.TemplatePathTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidDocxTemplate, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    ElseIf Me.EmailMergeAttachCheckBox.Checked And Not Me.DeletePreviousTableCheckBox.Checked Then
                        Me.MainTabControl.SelectTab(Me.inFormatTab)
                        Me.EmailMergeAttachCheckBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidEmailMergeAttach, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                ' Spreadsheet types require a worksheet name in the table box. Unlike the database
                ' types, a SQL statement cannot stand in for it.
                Case 8, 9, 20 'Excel 2.0, Excel 2007, XML Spreadsheet 2003
                    If Me.ExportFileTextBox.Text = "" Or Me.ExportFileTextBox.Text.IndexOf(".") = -1 Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.ExportFileTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidExtension, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    ElseIf Me.ExportFileTextBox.Text = ".xls" Or Me.ExportFileTextBox.Text = ".xlsx" Or Me.ExportFileTextBox.Text = ".xlsm" Then
                        Me.MainTabControl.SelectTab(1)
                        Me.ExportFileTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidFileName, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    ElseIf Me.ExportPathTextBox.Text = "" Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.ExportPathTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidPath, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    ElseIf Me.TableNameTextBox.Text = "" Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.TableNameTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidWorksheet, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                Case 17, 18 'Sharepoint
                    ' The path box must hold a well-formed relative or absolute URI. An empty
                    ' string fails the first test before the URI check matters.
                    If Me.ExportPathTextBox.Text = "" Or Not System.Uri.IsWellFormedUriString(Me.ExportPathTextBox.Text, UriKind.RelativeOrAbsolute) Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.ExportPathTextBox.Select()
                        MessageBox.Show(My.Resources.Job.ValidSpUrl, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                Case 40 'EverNote
                    If Me.ExportFileTextBox.Text = "" Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.ExportFileTextBox.Select()
                        MessageBox.Show(My.Resources.Job.ValidEvernoteNotebook, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                Case 22 'UNC
                    If Me.ExportPathTextBox.Text = "" Then
                        Me.MainTabControl.SelectTab(Me.inSettingsTab)
                        Me.ExportPathTextBox.Focus()
                        MessageBox.Show(My.Resources.Job.ValidConnectionString, My.Resources.Job.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
            End Select
        End If

        ' The schedule is checked only after every field check above has passed.
        If Me.ValidateSchedule = False Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Asks PopulateTree for the previous submission index. No bounds check is made here, so any
    ''' exception is logged to the UI rather than thrown.
    ''' </summary>
    Private Sub PreviousToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviousToolStripButton.Click
        Try
            PopulateTree(Me.inSubmissionIndex - 1)
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, Me.JobID)
        End Try
    End Sub
    ''' <summary>
    ''' Same as the previous button, but one index forward.
    ''' </summary>
    Private Sub NextToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NextToolStripButton.Click
        Try
            PopulateTree(Me.inSubmissionIndex + 1)
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, Me.JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Exports one submission. Validation failure returns before the tree node is read, the Temp
    ''' dates are set, or ClickFeedback runs.
    ''' </summary>
    Private Sub ExportOneToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.treeResults.Focus()
            ConfigureSqlStatement()
            If ValidateJob() = False Then
                Return
            End If
            Dim submissionGuid As String = ""
            ' The submission is taken from the Tag of the first root node, not the selected node.
            ' With no nodes or no Tag, nothing is sent but ClickFeedback still runs.
            If Me.treeResults.Nodes.Count > 0 Then
                Dim currentNode As TreeNode = treeResults.Nodes(0)
                If (currentNode IsNot Nothing) AndAlso (currentNode.Tag IsNot Nothing) Then
                    submissionGuid = CType(currentNode.Tag, String)
                End If
            End If
            If submissionGuid <> "" Then
                Me.TreeProgressBar.Visible = True
                ' The picker values are stored as UTC in the Temp date fields before EndEdit and
                ' before the Job table is copied, so the copied row carries them.
                Me.JobRow.TempBeginDate = Me.BeginDateTimePicker.Value.ToUniversalTime
                Me.JobRow.TempEndDate = Me.EndDateTimePicker.Value.ToUniversalTime

                EndEdit()

                ' For the listed mostly file-based types, auth is checked for both the main and
                ' the attachment file system types before the message is built.
                Select Case Me.ExportTypeComboBox.SelectedValue
                    Case 0, 2, 1, 19, 8, 20, 9, 39, 59 'mainly files
                        [Shared].FileSystemHelper.CheckFileSystemAuth(JobRow.FileSystemType)
                        [Shared].FileSystemHelper.CheckFileSystemAuth(JobRow.AttachmentFileSystemType)
                End Select

                ' The message gets a fresh copy of the Job table, loaded with OverwriteChanges,
                ' instead of the form's own table. Rows(0) requires at least one Job row; an empty
                ' table throws and the error is logged by the Catch.
                Dim jd = New JobDataSet.JobDataTable
                Me.JobDataSet.Job.CopyToDataTable(jd, Data.LoadOption.OverwriteChanges)

                ' Builds an Export command from a single source. It carries the copied job row,
                ' the form's schema, image, error, form and fleet data sets, and the submission
                ' GUID; the remaining slots are Nothing.
                Dim msg As New JobMessage(SharedConstants.JobCommandType.Export,
                                          SharedConstants.JobSourceType.One,
                                          DirectCast(jd.Rows(0), JobDataSet.JobRow),
                                          SchemaDataSet, ImageDataSet, ErrorDataSet, Nothing, _
                                          FormDataSet, Nothing, Nothing, Nothing, Nothing, _
                                          submissionGuid, Nothing, Nothing, NetworkfleetDataSet, FleetmaticsDataSet)
                MsgSender.SendMessage(msg)
            End If
            ' Runs after a send and also when no submission GUID was found.
            ClickFeedback()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, Me.JobID)
        End Try
    End Sub


#End Region
End Class
