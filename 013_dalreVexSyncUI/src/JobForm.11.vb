' Shows, hides, relabels and sets tooltips on the job form's controls according to an integer job
' type, with one method per group of related controls. Each method takes the same type value and
' uses Select Case lists of type numbers to decide visibility, label text, tooltips,
' drag-and-drop, the data type filter and the options group height. A type only gets a consistent
' layout if it appears in the matching list of every method that concerns it. Tooltip changes are
' skipped whenever ToolTip1 is Nothing, while visibility changes still happen. The two email
' methods also read the notification and merge check boxes, so their result reflects those boxes
' only as they stand at the time of the call.
Imports dalreVex.Sync.Encryption
Imports System.ComponentModel
Imports dalreVex.Sync.Interfaces
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Shared.JobAttributes
Imports dalreVex.Sync.Utilities
Imports Microsoft.Office.Interop
Imports Microsoft.Win32.TaskScheduler

Partial Public Class JobForm
    Inherits BaseForm

#Region "Set Settings Functions"
    ''' <summary>
    ''' Shows the database settings button for the listed types, then picks a login tooltip for it
    ''' from the same type value.
    ''' </summary>
    Private Sub SetDatabaseSettingsButton(type As Integer)
        Select Case type
            Case 5,6,7,14,17,18,21,23,24,25,30,43,53,54,55,58
                JobDatabaseSettingsButton.Visible = True
            Case Else
                JobDatabaseSettingsButton.Visible = False
        End Select

        ' Tooltips are only touched when ToolTip1 exists; the button visibility above is applied
        ' either way.
        If ToolTip1 IsNot Nothing Then
            Select Case type
                ' Type 43 shows the button above but falls into an empty case here, so the button
                ' keeps whichever tooltip an earlier call gave it; other unlisted types get an
                ' empty tooltip.
                Case 43
                Case 5,6,58
                    ToolTip1.SetToolTip(JobDatabaseSettingsButton, [Shared].My.Resources.Job.TipSqlLogin)
                Case 14
                    ToolTip1.SetToolTip(JobDatabaseSettingsButton, [Shared].My.Resources.Job.TipOracleLogin)
                Case 7,30
                    ToolTip1.SetToolTip(JobDatabaseSettingsButton, [Shared].My.Resources.Job.TipMySqlLogin)
                Case 17,18
                    ToolTip1.SetToolTip(JobDatabaseSettingsButton, [Shared].My.Resources.Job.TipSpLogin)
                Case 23,24,25
                    ToolTip1.SetToolTip(JobDatabaseSettingsButton, "Sage 100 authentication settings.")
                Case 21
                    ToolTip1.SetToolTip(JobDatabaseSettingsButton, [Shared].My.Resources.Job.TipSalesforceLogin)
                Case Else
                    ToolTip1.SetToolTip(JobDatabaseSettingsButton, "")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Shows the server name box for the listed types; only types 35 to 38 get a tooltip, which
    ''' tells the user that a blank value means the local server.
    ''' </summary>
    Private Sub SetDatabaseServer(type As Integer)
        Select Case type
            Case 5, 6, 7, 30, 35, 36, 37, 38, 58
                DatabaseServerLabel.Visible = True
                DatabaseServerTextBox.Visible = True
            Case Else
                DatabaseServerLabel.Visible = False
                DatabaseServerTextBox.Visible = False
        End Select

        If ToolTip1 IsNot Nothing Then
            Select Case type
                Case 35,36,37,38
                    ToolTip1.SetToolTip(DatabaseServerTextBox, "The name of the server to connect to. Leave blank for local.")
                Case Else
                    ToolTip1.SetToolTip(DatabaseServerTextBox, "")
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The port label and box appear only for types 7 and 30 and are hidden for every other type.
    ''' </summary>
    Private Sub SetDatabasePort(type As Integer)
        Select Case type
            Case 7, 30
                DatabasePortLabel.Visible = True
                DatabasePortTextBox.Visible = True
            Case Else
                DatabasePortLabel.Visible = False
                DatabasePortTextBox.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' The two statement boxes, their labels, the edit check box, both preview buttons and the
    ''' nulls option are shown or hidden as one group. Drag-and-drop into the statement boxes
    ''' follows the same lists, so a hidden box never accepts drops.
    ''' </summary>
    Private Sub SetDatabaseSql(type As Integer)
        Select Case type
            Case 3, 4, 5, 6, 7, 14, 21, 22, 26, 27, 30, 43
                SQLStatementLabel.Visible = True
                SQLStatementTextBox.Visible = True
                SQLStatementEditCheckBox.Visible = True
                PreviewSqlButton.Visible = True
                PreviewEditSqlButton.Visible = True
                EditSqlStatementLabel.Visible = True
                EditSqlStatementTextBox.Visible = True
                ExportNullsCheckBox.Visible = True
                SQLStatementTextBox.AllowDrop = True
                EditSqlStatementTextBox.AllowDrop = True
            Case Else
                SQLStatementLabel.Visible = False
                SQLStatementTextBox.Visible = False
                SQLStatementEditCheckBox.Visible = False
                PreviewSqlButton.Visible = False
                PreviewEditSqlButton.Visible = False
                EditSqlStatementLabel.Visible = False
                EditSqlStatementTextBox.Visible = False
                ExportNullsCheckBox.Visible = False
                SQLStatementTextBox.AllowDrop = False
                EditSqlStatementTextBox.AllowDrop = False
        End Select

        If ToolTip1 IsNot Nothing Then
            Select Case type
                Case 3, 4, 5, 6, 7, 14, 26, 27, 30
                    ToolTip1.SetToolTip(SQLStatementTextBox, [Shared].My.Resources.Job.TipStatementNew)
                    ToolTip1.SetToolTip(EditSqlStatementTextBox, [Shared].My.Resources.Job.TipStatementEdit)
                Case 21, 22, 43
                    ToolTip1.SetToolTip(SQLStatementTextBox, [Shared].My.Resources.Job.TipStatementNewExecute)
                    ToolTip1.SetToolTip(EditSqlStatementTextBox, [Shared].My.Resources.Job.TipStatementEditExecute)
                Case Else
                    ToolTip1.SetToolTip(SQLStatementTextBox, "")
                    ToolTip1.SetToolTip(EditSqlStatementTextBox, "")
            End Select
        End If

        ' Label text is replaced only for the types that show the statement controls. Other types
        ' keep the previous text, but their labels are hidden above.
        Select Case type
            Case 3, 4, 5, 6, 7, 14, 26, 27, 30
                SQLStatementLabel.Text = [Shared].My.Resources.Job.StatementNew
                EditSqlStatementLabel.Text = [Shared].My.Resources.Job.StatementEdit
            Case 21, 22, 43
                SQLStatementLabel.Text = [Shared].My.Resources.Job.StatementNewExecute
                EditSqlStatementLabel.Text = [Shared].My.Resources.Job.StatementEditExecute
        End Select

        ' Types 21, 22 and 43 force the new statement box enabled. Nothing in this method disables
        ' it for the other types.
        Select Case type
            Case 21, 22, 43
                SQLStatementTextBox.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Only type 1 shows the line ending, delimiter and Unicode delimiter controls; every other
    ''' type hides all five.
    ''' </summary>
    Private Sub SetDelimiter(type As Integer)
        Select Case type
            Case 1
                LineEndingLabel.Visible = True
                LineEndingComboBox.Visible = True
                DelimiterLabel.Visible = True
                DelimiterTextBox.Visible = True
                DelimiterUseUnicodeCheckBox.Visible = True
            Case Else
                LineEndingLabel.Visible = False
                LineEndingComboBox.Visible = False
                DelimiterLabel.Visible = False
                DelimiterTextBox.Visible = False
                DelimiterUseUnicodeCheckBox.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' There are three outcomes. The first list shows the box and accepts dropped files, the second
    ''' list shows it without drops, and every other type hides it. Drops are off whenever the box
    ''' is hidden.
    ''' </summary>
    Private Sub SetExportFile(type As Integer)
        Select Case type
            Case 0,1,2,8,9,19,20,39,40,42,59
                FileNameLabel.Visible = True
                ExportFileTextBox.Visible = True
                ExportFileTextBox.AllowDrop = True
            Case 3,4,5,6,7,14,17,18,23,24,25,26,27,30,35,36,37,38,43,58
                FileNameLabel.Visible = True
                ExportFileTextBox.Visible = True
                ExportFileTextBox.AllowDrop = False
            Case Else
                FileNameLabel.Visible = False
                ExportFileTextBox.Visible = False
                ExportFileTextBox.AllowDrop = False
        End Select

        ' Types 17 and 18 share one tooltip here but get different label texts below.
        If ToolTip1 IsNot Nothing Then
            Select Case type
                Case 0,1,2,3,4,8,9,19,20,26,27,39,42,59
                    ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.Job.TipFileName)
                Case 5,6,7,30,58
                    ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.Job.TipDatabase)
                Case 14
                    ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.Job.TipDataSource)
                Case 35,36,37,38
                    ToolTip1.SetToolTip(ExportFileTextBox, "The name of the company to connect to.")
                Case 23,24,25,43
                    ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.Job.TipCompanyCode)
                Case 17,18
                    ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.Job.TipList)
                Case 40
                    ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.Job.TipEvernoteNotebook)
                Case Else
                    ToolTip1.SetToolTip(ExportFileTextBox, "")
            End Select
        End If

        ' Every type made visible above is matched by one of these cases, so the label never shows
        ' stale text while the box is visible. Unlisted types keep the old text on a hidden label.
        Select Case type
            Case 0,1,2,3,4,8,9,19,20,26,27,39,42,59
                FileNameLabel.Text = [Shared].My.Resources.Job.FileName
            Case 5,6,7,30,58
                FileNameLabel.Text = [Shared].My.Resources.Job.Database
            Case 14
                FileNameLabel.Text = [Shared].My.Resources.Job.DataSource
            Case 35,36,37,38
                FileNameLabel.Text = "Company Name"
            Case 23,24,25,43
                FileNameLabel.Text = [Shared].My.Resources.Job.CompanyCode
            Case 18
                FileNameLabel.Text = [Shared].My.Resources.Job.ExportLibrary
            Case 17
                FileNameLabel.Text = [Shared].My.Resources.Job.ExportList
            Case 40
                FileNameLabel.Text = [Shared].My.Resources.Job.EvernoteNotebook
        End Select
    End Sub

    ''' <summary>
    ''' The headers check box appears for the listed types; its tooltip wording is chosen separately
    ''' below.
    ''' </summary>
    Private Sub SetIncludeColumnHeaders(type As Integer)
        Select Case type
            Case 0,1,2,3,4,5,6,7,8,9,14,19,20,22,26,27,30,59
                IncludeColumnHeadersCheckBox.Visible = True
            Case Else
                IncludeColumnHeadersCheckBox.Visible = False
        End Select

        If ToolTip1 IsNot Nothing Then
            Select Case type
                ' Types 0, 1, 2 and 19 match an empty case, so the check box keeps its existing
                ' tooltip rather than getting a new or empty one.
                Case 0,1,2,19
                Case 3,4,5,6,7,14,26,27,30
                    ToolTip1.SetToolTip(IncludeColumnHeadersCheckBox, [Shared].My.Resources.Job.TipFields)
                Case 8,9,20,42
                    ToolTip1.SetToolTip(IncludeColumnHeadersCheckBox, [Shared].My.Resources.Job.TipColumns)
                Case 59
                    ToolTip1.SetToolTip(IncludeColumnHeadersCheckBox, [Shared].My.Resources.Job.TipRows)
                Case Else
                    ToolTip1.SetToolTip(IncludeColumnHeadersCheckBox, "")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The backup check box appears for the listed types. Its tooltip and label then choose between
    ''' file and table wording from narrower lists that together cover every visible type.
    ''' </summary>
    Private Sub SetBackupPrevious(type As Integer)
        Select Case type
            Case 0,1,2,3,4,5,6,7,8,9,14,19,20,26,27,30,39,59
                BackUpPreviousFilesCheckBox.Visible = True
            Case Else
                BackUpPreviousFilesCheckBox.Visible = False
        End Select

        If ToolTip1 IsNot Nothing Then
            Select Case type
                Case 0,1,2,8,9,19,20,39
                Case 3,4,5,6,7,14,26,27,30
                    ToolTip1.SetToolTip(BackUpPreviousFilesCheckBox, [Shared].My.Resources.Job.TipBackUpTable)
                Case 59
                    ToolTip1.SetToolTip(BackUpPreviousFilesCheckBox, [Shared].My.Resources.Job.TipBackUpFile)
                Case Else
                    ToolTip1.SetToolTip(BackUpPreviousFilesCheckBox, "")
            End Select
        End If

        Select Case type
            Case 0,1,2,8,9,19,20,39,59
                BackUpPreviousFilesCheckBox.Text = [Shared].My.Resources.Job.BackUpFile
            Case 3,4,5,6,7,14,26,27,30
                BackUpPreviousFilesCheckBox.Text = [Shared].My.Resources.Job.BackUpTable
        End Select

        ' This runs for every type, visible or not. When either the date or time option is
        ' checked, backup is forced off and locked; otherwise the box is only unlocked, and any
        ' checked state it had is left alone. For example, date checked and time unchecked gives
        ' True, so the box ends unchecked and disabled.
        If IncludeDateInFileNameCheckBox.Checked Or IncludeTimeInFileNameCheckBox.Checked Then
            BackUpPreviousFilesCheckBox.Checked = False
            BackUpPreviousFilesCheckBox.Enabled = False
        Else
            BackUpPreviousFilesCheckBox.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The delete check box appears for the listed types. Every one of them gets a label below, as
    ''' rows, document or table wording, chosen by type.
    ''' </summary>
    Private Sub SetDeletePrevious(type As Integer)
        Select Case type
            Case 0,1,2,3,4,5,6,7,8,9,14,17,18,19,20,26,27,30,39,59
                DeletePreviousTableCheckBox.Visible = True
            Case Else
                DeletePreviousTableCheckBox.Visible = False
        End Select

        If ToolTip1 IsNot Nothing Then
            Select Case type
                ' Types 0, 1, 2, 19 and 39 keep the tooltip they already had, because this case is
                ' empty.
                Case 0,1,2,19,39
                Case 3,4,5,6,7,14,26,27,30
                    ToolTip1.SetToolTip(DeletePreviousTableCheckBox, [Shared].My.Resources.Job.TipAppendTable)
                Case 8,9,20
                    ToolTip1.SetToolTip(DeletePreviousTableCheckBox, [Shared].My.Resources.Job.TipAppendWorksheet)
                Case 17,18
                    ToolTip1.SetToolTip(DeletePreviousTableCheckBox, [Shared].My.Resources.Job.TipAppendList)
                Case 59
                    ToolTip1.SetToolTip(DeletePreviousTableCheckBox, [Shared].My.Resources.Job.TipAppendFile)
                Case Else
                    ToolTip1.SetToolTip(DeletePreviousTableCheckBox, "")
            End Select
        End If

        Select Case type
            Case 0,1,2,8,9,17,18,19,20,42,59
                DeletePreviousTableCheckBox.Text = [Shared].My.Resources.Job.DeleteRows
            Case 39
                DeletePreviousTableCheckBox.Text = [Shared].My.Resources.Job.DeleteDocument
            Case 3,4,5,6,7,14,26,27,30
                DeletePreviousTableCheckBox.Text = [Shared].My.Resources.Job.DeleteTable
        End Select
    End Sub

    ''' <summary>
    ''' Type 41 is the only type that hides the detail process controls; every other value,
    ''' including unknown ones, shows them.
    ''' </summary>
    Private Sub SetDetailProcessType(type As Integer)
        Select Case type
            Case 41
                DetailProcessTypeLabel.Visible = False
                DetailProcessTypeComboBox.Visible = False
            Case Else
                DetailProcessTypeLabel.Visible = True
                DetailProcessTypeComboBox.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' The edits and deletes options appear only for type 17. ConfigureSyncOptions then runs on
    ''' every call, after the visibility has been updated.
    ''' </summary>
    Private Sub SetSyncOptions(type As Integer)
        Select Case type
            Case 17
                SyncEditsCheckBox.Visible = True
                SyncDeletesCheckBox.Visible = True
            Case Else
                SyncEditsCheckBox.Visible = False
                SyncDeletesCheckBox.Visible = False
        End Select

        ConfigureSyncOptions()
    End Sub

    ''' <summary>
    ''' As with the detail process controls, only type 41 hides the blank date value controls.
    ''' </summary>
    Private Sub SetBlankDate(type As Integer)
        Select Case type
            Case 41
                BlankDateValueLabel.Visible = False
                BlankDateValueTextBox.Visible = False
            Case Else
                BlankDateValueLabel.Visible = True
                BlankDateValueTextBox.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' The height starts at 132 pixels. It gains 19 when the license has the row criteria feature
    ''' and 69 more for the statement types. For example, type 5 with the feature gives 132 + 19 +
    ''' 69 = 220, while type 21 without the feature stays at 132, the same as any unlisted type.
    ''' </summary>
    Private Sub SetOptionsHeight(type As Integer)

        Dim Height As Integer = 132
        If Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.SpecifyRowCriteria) Then _
            Height += 19

        Select Case type
            Case 3,4,5,6,7,14,26,27,30
                Height += 69
            Case 21
            Case 43
        End Select

        ExportOptionsGroupBox.Height = Height
    End Sub

    ''' <summary>
    ''' The populate format toolbar button is visible only for the listed types.
    ''' </summary>
    Private Sub SetPopulateFormat(type As Integer)
        Select Case type
            Case 3,4,5,6,7,14,17,18,22,26,27,30
                PopulateFormatToolStripButton.Visible = True
            Case Else
                PopulateFormatToolStripButton.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' The filter strings use DataView row filter syntax on DataTypeID, so the grid's data type
    ''' choices shrink per type. Unlisted types exclude IDs 6, 7 and 8 together: an ID of 7 fails
    ''' both 7&lt;6 and 7&gt;8 and is hidden. Type 17 clears the filter so that every ID is offered.
    ''' </summary>
    Private Sub SetDataTypeFilter(type As Integer)
        Select Case type
            Case 3,4,6,7,14,26,27,39,40,53,55
                DataTypeBindingSource.Filter = "DataTypeID<>6 AND DataTypeID<>7"
            Case 8,42
                DataTypeBindingSource.Filter = "DataTypeID<>6 AND DataTypeID<>8"
            Case 9,20
                DataTypeBindingSource.Filter = "DataTypeID<>6"
            Case 18
                DataTypeBindingSource.Filter = "DataTypeID<>8"
            Case 17
                DataTypeBindingSource.Filter = ""
            Case Else
                DataTypeBindingSource.Filter = "DataTypeID<6 OR DataTypeID>8"
        End Select
    End Sub

    ''' <summary>
    ''' The image grid columns are addressed by the inImageBrowseColumn and inImageValueColumn
    ''' indexes. Types 18 and 21 hide the browse column, the browse button and the overwrite option.
    ''' </summary>
    Private Sub SetAttachments(type As Integer)
        Select Case type
            Case 18, 21
                ImageDataGridView.Columns(inImageBrowseColumn).Visible = False
            Case Else
                ImageDataGridView.Columns(inImageBrowseColumn).Visible = True
        End Select

        Select Case type
            ' Type 21 empties the base path before hiding it, so no path is left in a field the
            ' user can no longer see or edit. Type 18 keeps the base path visible.
            Case 21
                ImageDataGridView.Columns(inImageValueColumn).HeaderText = [Shared].My.Resources.Job.FileName
                AttachmentBasePathTextBox.Text = ""
                AttachmentBasePathLabel.Visible = False
                AttachmentBasePathTextBox.Visible = False
            Case Else
                ImageDataGridView.Columns(inImageValueColumn).HeaderText = [Shared].My.Resources.Job.ExportPath
                AttachmentBasePathLabel.Visible = True
                AttachmentBasePathTextBox.Visible = True
        End Select

        Select Case type
            Case 18, 21
                AttachmentBrowseButton.Visible = False
                OverwriteAttachmentsCheckBox.Visible = False
            Case Else
                AttachmentBrowseButton.Visible = True
                OverwriteAttachmentsCheckBox.Visible = True
        End Select
    End Sub

    Private Sub SetFieldsFilterTabs(type As Integer)
    End Sub

    ''' <summary>
    ''' The parameters group is shown only for the listed types and hidden for all others.
    ''' </summary>
    Private Sub SetParametersGroup(type As Integer)
        Select Case type
            Case 0,1,2,3,4,5,6,7,8,9,14,19,20,21,22,26,27,30,39,40,42,43,59
                ParametersGroupBox.Visible = True
            Case Else
                ParametersGroupBox.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' The attach file option can be enabled only for the listed types, and only while email
    ''' notification is checked. The remaining email controls follow the notification box for every
    ''' type. Any exception is logged to the UI instead of being raised.
    ''' </summary>
    Private Sub SetEmailSettingsAdvanced(type As Integer)
        Try
            Select Case type
                Case 0,1,2,8,9,19,20,39,59
                    EmailAttachFileCheckBox.Enabled = EmailNotificationCheckBox.Checked
                Case Else
                    EmailAttachFileCheckBox.Enabled = False
            End Select

            EmailSettingsAdvancedButton.Enabled = EmailNotificationCheckBox.Checked
            EmailOnlyOnFailureCheckBox.Enabled = EmailNotificationCheckBox.Checked
            EmailToLabel.Enabled = EmailNotificationCheckBox.Checked
            EmailToTextBox.Enabled = EmailNotificationCheckBox.Checked
        Catch ex As Exception
            My.Application.LogToUi(ex, "Email Advanced", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' All flags start disabled. Subject, attach and configure are switched on only when the merge
    ''' box is checked and the provider type is 1, and attach is then narrowed to type 39. For
    ''' example, with merge checked, provider 1 and type 8, subject and configure are enabled while
    ''' attach is disabled.
    ''' </summary>
    Private Sub SetEmailSettingsMerge(type As Integer, ProviderType As Integer)
        Try
            Dim enabled As Boolean = EmailMergeCheckBox.Checked
            Dim enableAttach As Boolean = False
            Dim enableSubject As Boolean = False
            Dim enableConfigure As Boolean = False

            If enabled Then
                Select Case ProviderType
                    Case 1 'dalreVex
                        enableAttach = True
                        enableConfigure = True
                        enableSubject = True
                End Select

                If enableAttach Then
                    Select Case type
                        Case 39
                            'always enabled
                        Case Else
                            enableAttach = False
                    End Select
                End If
            End If

            ' The provider, recipient and message controls follow the merge box alone, so they
            ' stay enabled even for providers that leave subject, attach and configure off.
            SMSProviderLabel.Enabled = enabled
            SMSProviderComboBox.Enabled = enabled
            EmailMergeToLabel.Enabled = enabled
            EmailMergeToTextBox.Enabled = enabled
            EmailMergeSubjectLabel.Enabled = enableSubject
            EmailMergeSubjectTextBox.Enabled = enableSubject
            EmailMergeMessageLabel.Enabled = enabled
            EmailMergeMessageTextBox.Enabled = enabled
            EmailMergeAttachCheckBox.Enabled = enableAttach
            EmailSettingsMergeButton.Enabled = enableConfigure
        Catch ex As Exception
            My.Application.LogToUi(ex, "Email Merge", True, JobID)
        End Try
    End Sub
#End Region
End Class
