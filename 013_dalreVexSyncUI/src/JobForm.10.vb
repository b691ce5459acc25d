' Accepts dragged text into several text boxes, and shows, hides, relabels and enables option
' controls to match the export type chosen in ExportTypeComboBox. Each drag-capable box follows
' the same sequence: DragEnter accepts a copy, DragOver moves the caret under the pointer, and
' DragDrop inserts the dragged string at that caret. ConfigureFileOptions reads the selected type
' once and passes it through a fixed series of Set methods. ConfigureExtension rewrites the file
' name's extension for the same selection. Option Compare Text makes string comparisons here
' case-insensitive, so "CSV" matches "csv".
Option Compare Text

Imports System.Data.SqlTypes
Imports dalreVex.Sync.Model.JobDataSet
Imports dalreVex.Sync.Model.JobDataSetTableAdapters
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.SharedConstants

Partial Public Class JobForm
    Inherits BaseForm

    ' ------------------------------------------------------------
    ' Variables
    ' ------------------------------------------------------------

    ' ------------------------------------------------------------
    ' Controls
    ' ------------------------------------------------------------

    ' ------------------------------------------------------------
    ' Drag and drop events
    ' ------------------------------------------------------------

    ' ExportPathTextBox
    Private Sub ExportPathTextBox_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ExportPathTextBox.DragDrop
        ' Inserts the dropped string at the caret. Setting SelectionLength to 0 first makes the
        ' SelectedText assignment insert instead of replacing highlighted text. This box can only
        ' receive drops while AllowDrop is on, and SetExportPath turns it on only for file-based
        ' export types.
        Try
            ' Prevents text highlighting
            Me.ExportPathTextBox.SelectionLength = 0

            ' Receive Drag and Drop Data
            Me.ExportPathTextBox.SelectedText = e.Data.GetData(GetType(System.String))

        Catch ex As Exception
            ' A failed drop is logged through LogToUi with the job's ID, and the exception goes no
            ' further than this handler.
            My.Application.LogToUi(ex, "DragDrop", False, JobRow.JobID)
        End Try
    End Sub

    ' ExportFileTextBox
    Private Sub ExportFileTextBox_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ExportFileTextBox.DragEnter
        ' Setting Effect to Copy is what lets the drop go ahead. Left at its default of None, the
        ' drag is refused and DragDrop is not raised.
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Fires repeatedly as the pointer moves. GetCaretIndexFromPoint receives the event's X and Y,
    ''' which are screen coordinates, and the index it returns becomes the caret. The later DragDrop
    ''' then inserts exactly where the pointer was released.
    ''' </summary>
    Private Sub ExportFileTextBox_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ExportFileTextBox.DragOver
        Try
            ' Set the cursor position to the current location
            Me.ExportFileTextBox.SelectionStart = GetCaretIndexFromPoint(Me.ExportFileTextBox, e.X, e.Y)

            ' Prevents text highlighting
            Me.ExportFileTextBox.SelectionLength = 0

            ' Focus is taken so the caret is drawn while the drag is in progress; an unfocused box
            ' does not show its caret.
            Me.ExportFileTextBox.Focus()

        Catch ex As Exception
            My.Application.LogToUi(ex, "DragOver", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Relies on the caret that DragOver placed. Collapsing the selection makes the assignment an
    ''' insertion. For example, dropping "Q1" with the caret after "sales_" in "sales_.csv" gives
    ''' "sales_Q1.csv".
    ''' </summary>
    Private Sub ExportFileTextBox_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ExportFileTextBox.DragDrop
        Try
            ' Prevents text highlighting
            Me.ExportFileTextBox.SelectionLength = 0

            ' Receive Drag and Drop Data
            Me.ExportFileTextBox.SelectedText = e.Data.GetData(GetType(System.String))

        Catch ex As Exception
            My.Application.LogToUi(ex, "DragDrop", False, JobRow.JobID)
        End Try
    End Sub

    ' SQLStatementTextBox
    Private Sub SQLStatementTextBox_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles SQLStatementTextBox.DragEnter
        ' A read-only SQL box returns before Effect is set, which leaves the drop refused.
        If Me.SQLStatementTextBox.ReadOnly Then
            Exit Sub
        End If
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub SQLStatementTextBox_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles SQLStatementTextBox.DragOver
        ' The same ReadOnly check is repeated in DragOver, so a read-only box neither moves its
        ' caret nor takes focus while text is dragged over it.
        If Me.SQLStatementTextBox.ReadOnly Then
            Exit Sub
        End If
        Try
            ' Set the cursor position to the current location
            Me.SQLStatementTextBox.SelectionStart = GetCaretIndexFromPoint(Me.SQLStatementTextBox, e.X, e.Y)

            ' Prevents text highlighting
            Me.SQLStatementTextBox.SelectionLength = 0

            Me.SQLStatementTextBox.Focus()

        Catch ex As Exception
            My.Application.LogToUi(ex, "DragOver", False, JobID)
        End Try
    End Sub

    Private Sub SQLStatementTextBox_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles SQLStatementTextBox.DragDrop
        ' A third ReadOnly check guards the insertion itself, so a read-only box is never edited
        ' by a drop even if the earlier handlers let the drag through.
        If Me.SQLStatementTextBox.ReadOnly Then
            Exit Sub
        End If
        Try
            ' Prevents text highlighting
            Me.SQLStatementTextBox.SelectionLength = 0

            ' Receive Drag and Drop Data
            Me.SQLStatementTextBox.SelectedText = e.Data.GetData(GetType(System.String))

        Catch ex As Exception
            My.Application.LogToUi(ex, "DragDrop", False, JobRow.JobID)
        End Try
    End Sub

    ' EditSqlStatementTextBox
    Private Sub EditSqlStatementTextBox_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles EditSqlStatementTextBox.DragEnter
        ' Same three-step guard as SQLStatementTextBox. While ReadOnly is set, Effect stays None
        ' and no caret movement or insertion happens.
        If Me.EditSqlStatementTextBox.ReadOnly Then
            Exit Sub
        End If
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Positions the caret under the pointer only when the box is editable. The result feeds the
    ''' insertion in EditSqlStatementTextBox_DragDrop.
    ''' </summary>
    Private Sub EditSqlStatementTextBox_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles EditSqlStatementTextBox.DragOver
        If Me.EditSqlStatementTextBox.ReadOnly Then
            Exit Sub
        End If
        Try
            ' Set the cursor position to the current location
            Me.EditSqlStatementTextBox.SelectionStart = GetCaretIndexFromPoint(Me.EditSqlStatementTextBox, e.X, e.Y)

            ' Prevents text highlighting
            Me.EditSqlStatementTextBox.SelectionLength = 0

            Me.EditSqlStatementTextBox.Focus()

        Catch ex As Exception
            My.Application.LogToUi(ex, "DragOver", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts at the caret set during DragOver. The ReadOnly check keeps a locked statement
    ''' unchanged.
    ''' </summary>
    Private Sub EditSqlStatementTextBox_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles EditSqlStatementTextBox.DragDrop
        If Me.EditSqlStatementTextBox.ReadOnly Then
            Exit Sub
        End If
        Try
            ' Prevents text highlighting
            Me.EditSqlStatementTextBox.SelectionLength = 0

            ' Receive Drag and Drop Data
            Me.EditSqlStatementTextBox.SelectedText = e.Data.GetData(GetType(System.String))

        Catch ex As Exception
            My.Application.LogToUi(ex, "DragDrop", False, JobRow.JobID)
        End Try
    End Sub

    ' TableNameTextBox
    Private Sub TableNameTextBox_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles TableNameTextBox.DragEnter
        ' Accepts every drag offered. Whether this box can be a drop target at all is governed by
        ' AllowDrop, which SetTableName enables only for spreadsheet, XML and Parquet types.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub TableNameTextBox_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles TableNameTextBox.DragOver
        Try
            ' The caret index comes from screen coordinates, as in the other DragOver handlers, so
            ' a dropped name lands where the pointer is.
            Me.TableNameTextBox.SelectionStart = GetCaretIndexFromPoint(Me.TableNameTextBox, e.X, e.Y)

            ' Prevents text highlighting
            Me.TableNameTextBox.SelectionLength = 0

            Me.TableNameTextBox.Focus()

        Catch ex As Exception
            My.Application.LogToUi(ex, "DragOver", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Collapses the selection so the dropped text is inserted at the caret rather than overwriting
    ''' a selected name.
    ''' </summary>
    Private Sub TableNameTextBox_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles TableNameTextBox.DragDrop
        Try
            ' Prevents text highlighting
            Me.TableNameTextBox.SelectionLength = 0

            ' Receive Drag and Drop Data
            Me.TableNameTextBox.SelectedText = e.Data.GetData(GetType(System.String))

        Catch ex As Exception
            My.Application.LogToUi(ex, "DragDrop", False, JobRow.JobID)
        End Try
    End Sub

    ' ------------------------------------------------------------
    ' Settings
    ' ------------------------------------------------------------

    Private Sub OpenSettings()
        ' Opens JobSettingsForm for the current JobRow with Show, which returns immediately, so
        ' this method does not wait for the user.
        Dim SettingsForm As New JobSettingsForm(JobRow)
        ' The ReturnRow delegate pointing at ReceiveData is the route by which the settings form
        ' can hand data back to this form.
        SettingsForm._ReturnRow = New JobSettingsForm.ReturnRow(AddressOf ReceiveData)
        SettingsForm.Show()
    End Sub

    ' ------------------------------------------------------------
    ' Configure options based on the export type selected
    ' ------------------------------------------------------------

    Private Sub ConfigureExtension()
        ' Returns at once unless IsActive is true, leaving the file name untouched.
        If Not Me.IsActive Then
            Exit Sub
        End If

        ' ------------------------------------------------------------
        ' Update filename extension based on type selected
        ' ------------------------------------------------------------
        Dim ExportFileArray = Me.ExportFileTextBox.Text.Split(".")
        ' The name is rebuilt from the text before the first dot plus an extension for the chosen
        ' type. For example, "orders.csv" splits into "orders" and "csv", and choosing XML gives
        ' "orders.xml". With more than one dot, as in "a.b.csv", SystemExtension stays empty and
        ' only "a" is kept.
        Dim SystemExtension As String = ""
        Dim SystemExportFile As String = ""
        If ExportFileArray.Count > 0 Then
            SystemExportFile = ExportFileArray(0)
            If ExportFileArray.Count = 2 Then
                SystemExtension = ExportFileArray(1)
            End If

            ' SelectedValue is compared directly against the ExportType members. A type with no
            ' Case here leaves the text exactly as typed.
            Select Case Me.ExportTypeComboBox.SelectedValue
                Case ExportType.XML
                    Me.ExportFileTextBox.Text = SystemExportFile & ".xml"

                Case ExportType.JSON
                    Me.ExportFileTextBox.Text = SystemExportFile & ".json"

                Case ExportType.CSV
                    Me.ExportFileTextBox.Text = SystemExportFile & ".csv"

                Case ExportType.DELIMITED_TEXT, ExportType.FIXED_WIDTH_TEXT
                    ' Delimited and fixed-width text keep any existing extension, so "data.dat"
                    ' stays as it is. Only a bare name such as "data" gains ".txt".
                    If SystemExtension = "" Then Me.ExportFileTextBox.Text = SystemExportFile & ".txt"

                Case ExportType.Word_Template_Docx
                    Me.ExportFileTextBox.Text = SystemExportFile & ".docx"

                Case ExportType.MSAccess2000, ExportType.MACCESS2000_COMPRESSED_ENCRYPTED
                    Me.ExportFileTextBox.Text = SystemExportFile & ".mdb"

                Case ExportType.MSAccess2007AndLater, ExportType.MACCESS2007_COMPRESSED_ENCRYPTED
                    Me.ExportFileTextBox.Text = SystemExportFile & ".accdb"

                Case ExportType.Excel2003AndLater
                    Me.ExportFileTextBox.Text = SystemExportFile & ".xls"

                Case ExportType.Excel2007AndLaterXlsx
                    Me.ExportFileTextBox.Text = SystemExportFile & ".xlsx"

                Case ExportType.Excel2007AndLaterXlsm
                    Me.ExportFileTextBox.Text = SystemExportFile & ".xlsm"

                Case ExportType.Parquet
                    ' Parquet keeps only the base name, so "orders.csv" becomes "orders".
                    Me.ExportFileTextBox.Text = SystemExportFile

                Case ExportType.MySql, ExportType.SqlServer, ExportType.Oracle, ExportType.Postgres, ExportType.ADO_Net, ExportType.PowerBI, ExportType.SnowflakeDatabase, ExportType.SQLAnywhere, ExportType.Sqlite, ExportType.UPDATE_SQL
                    ' Database-style targets strip only a recognised file extension. "orders.xlsx"
                    ' becomes "orders", while "orders.json" is left unchanged because json is not
                    ' listed. Option Compare Text lets "XLSX" match as well.
                    Select Case SystemExtension
                        Case "xml", "csv", "txt", "mdb", "accdb", "xls", "xlsx", "xlsm"
                            Me.ExportFileTextBox.Text = SystemExportFile
                        Case Else
                    End Select

                Case Else
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Returns at once unless IsActive is true. Otherwise it pushes one export type through every
    ''' Set method in order. Order matters where two steps touch the same control:
    ''' SetExportPathButton runs after SetExportPath and may clear ExportPathTextBox.Text.
    ''' SetDatabaseIntegratedAuth sets JobDatabaseSettingsButton.Enabled before
    ''' SetDatabaseSettingsButton runs, so the later call decides anything both change.
    ''' </summary>
    Private Sub ConfigureFileOptions()
        If Not Me.IsActive Then
            Exit Sub
        End If

        ' SelectedValue is read once and converted to Integer, so every step below works from the
        ' same selection. SetEmailSettingsMerge is the one step that also receives the SMS
        ' provider selection.
        Dim Type As Integer = Me.ExportTypeComboBox.SelectedValue

        ' Set the date options if we are outputting to a file or files
        SetFileNameDate(Type)

        ' Set the table name
        SetTableName(Type)

        ' Set the template path for the Word template options
        SetTemplate(Type)

        ' Set the export path option
        SetExportPath(Type)

        ' Set the export path button
        SetExportPathButton(Type)

        ' Set if we should use database integrated authentication
        SetDatabaseIntegratedAuth(Type)

        ' Set the database settings button
        SetDatabaseSettingsButton(Type)

        ' Set the database server
        SetDatabaseServer(Type)

        ' Set the database port
        SetDatabasePort(Type)

        ' Set the database SQL query
        SetDatabaseSql(Type)

        ' Set the delimiter options
        SetDelimiter(Type)

        ' Set the export file options
        SetExportFile(Type)

        ' Set the include column headers option
        SetIncludeColumnHeaders(Type)

        ' Set the backup previous option
        SetBackupPrevious(Type)

        ' Set the delete previous option
        SetDeletePrevious(Type)

        ' Set the detail process type
        SetDetailProcessType(Type)

        ' Set the sync options
        SetSyncOptions(Type)

        ' Set the Blank Date option
        SetBlankDate(Type)

        ' Set the options height
        SetOptionsHeight(Type)

        ' Set the populate format
        SetPopulateFormat(Type)

        ' Set the data types filter
        SetDataTypeFilter(Type)

        ' Set the attachments option
        SetAttachments(Type)

        ' Set the filter tab
        SetFieldsFilterTabs(Type)

        ' Set the Parameters group box
        SetParametersGroup(Type)

        ' Set the email settings for the Advanced Mail Merge option
        SetEmailSettingsAdvanced(Type)

        ' Set the email settings for the Mail Merge option
        SetEmailSettingsMerge(Type, Me.SMSProviderComboBox.SelectedValue)

        ' Set the schema button settings
        SetSchema(Type)

    End Sub

    ''' <summary>
    ''' The date and time checkboxes are shown only for file outputs, where a date or time could
    ''' become part of the file name.
    ''' </summary>
    Private Sub SetFileNameDate(type As Integer)
        Select Case type
            Case ExportType.CSV,
                 ExportType.XML,
                 ExportType.JSON,
                 ExportType.Excel2003AndLater,
                 ExportType.Excel2007AndLaterXlsx,
                 ExportType.DELIMITED_TEXT,
                 ExportType.FIXED_WIDTH_TEXT,
                 ExportType.Word_Template_Docx,
                 ExportType.Parquet,
                 ExportType.Excel2007AndLaterXlsm
                Me.IncludeDateInFileNameCheckBox.Visible = True
                Me.IncludeTimeInFileNameCheckBox.Visible = True
            Case Else
                Me.IncludeDateInFileNameCheckBox.Visible = False
                Me.IncludeTimeInFileNameCheckBox.Visible = False
        End Select

        ' This second pass unchecks both boxes for Access and database types, so a hidden box
        ' carries no check into the job. Types outside both lists, such as PowerBI or Sqlite, hide
        ' the boxes but keep their Checked state.
        Select Case type
            Case ExportType.MSAccess2000,
                 ExportType.MSAccess2007AndLater,
                 ExportType.SqlServer,
                 ExportType.MySql,
                 ExportType.Oracle,
                 ExportType.Postgres,
                 ExportType.Informix,
                 ExportType.ADO_Net,
                 ExportType.MACCESS2000_COMPRESSED_ENCRYPTED,
                 ExportType.MACCESS2007_COMPRESSED_ENCRYPTED,
                 ExportType.SQLAnywhere,
                 ExportType.UPDATE_SQL
                Me.IncludeDateInFileNameCheckBox.Checked = False
                Me.IncludeTimeInFileNameCheckBox.Checked = False
        End Select

    End Sub

    ''' <summary>
    ''' Three groups are handled. Database and Access types show the box without drag and drop.
    ''' Spreadsheet, XML and Parquet types show it with drag and drop. Every other type hides it.
    ''' </summary>
    Private Sub SetTableName(type As Integer)
        Select Case type
            Case ExportType.MSAccess2000,
                 ExportType.MSAccess2007AndLater,
                 ExportType.SqlServer,
                 ExportType.MySql,
                 ExportType.Oracle,
                 ExportType.Postgres,
                 ExportType.Informix,
                 ExportType.MACCESS2000_COMPRESSED_ENCRYPTED,
                 ExportType.MACCESS2007_COMPRESSED_ENCRYPTED,
                 ExportType.SQLAnywhere
                Me.TableNameLabel.Visible = True
                Me.TableNameTextBox.Visible = True
                Me.TableNameTextBox.AllowDrop = False
            Case ExportType.Excel2003AndLater,
                 ExportType.Excel2007AndLaterXlsx,
                 ExportType.XML,
                 ExportType.Excel2007AndLaterXlsm,
                 ExportType.Parquet
                Me.TableNameLabel.Visible = True
                Me.TableNameTextBox.Visible = True
                Me.TableNameTextBox.AllowDrop = True
            Case Else
                Me.TableNameLabel.Visible = False
                Me.TableNameTextBox.Visible = False
                Me.TableNameTextBox.AllowDrop = False
        End Select

        ' Tooltips are set only when ToolTip1 exists. Informix is visible in the first block but
        ' falls to Case Else here, so it gets an empty tooltip.
        If Not Me.ToolTip1 Is Nothing Then
            Select Case type
                Case ExportType.XML
                    Me.ToolTip1.SetToolTip(TableNameTextBox, Global.dalreVex.Sync.UI.My.Resources.Job.TipRootName)
                Case ExportType.MSAccess2000,
                     ExportType.MSAccess2007AndLater,
                     ExportType.SqlServer,
                     ExportType.MySql,
                     ExportType.Oracle,
                     ExportType.Postgres,
                     ExportType.MACCESS2000_COMPRESSED_ENCRYPTED,
                     ExportType.MACCESS2007_COMPRESSED_ENCRYPTED,
                     ExportType.SQLAnywhere
                    Me.ToolTip1.SetToolTip(TableNameTextBox, Global.dalreVex.Sync.UI.My.Resources.Job.TipTable)
                Case ExportType.Excel2003AndLater,
                     ExportType.Excel2007AndLaterXlsx,
                     ExportType.Excel2007AndLaterXlsm,
                     ExportType.Parquet
                    Me.ToolTip1.SetToolTip(TableNameTextBox, Global.dalreVex.Sync.UI.My.Resources.Job.TipWorksheet)
                Case Else
                    Me.ToolTip1.SetToolTip(TableNameTextBox, "")
            End Select
        End If

        ' The label follows the same grouping, and Informix gets ObjectName. Unlisted types keep
        ' the label left by the previous selection, although the box is hidden for them.
        Select Case type
            Case ExportType.XML
                TableNameLabel.Text = Global.dalreVex.Sync.UI.My.Resources.Job.RootName
            Case ExportType.MSAccess2000,
                 ExportType.MSAccess2007AndLater,
                 ExportType.SqlServer,
                 ExportType.MySql,
                 ExportType.Oracle,
                 ExportType.Postgres,
                 ExportType.MACCESS2000_COMPRESSED_ENCRYPTED,
                 ExportType.MACCESS2007_COMPRESSED_ENCRYPTED,
                 ExportType.SQLAnywhere
                TableNameLabel.Text = Global.dalreVex.Sync.UI.My.Resources.Job.TableName
            Case ExportType.Excel2003AndLater,
                 ExportType.Excel2007AndLaterXlsx,
                 ExportType.Excel2007AndLaterXlsm,
                 ExportType.Parquet
                TableNameLabel.Text = Global.dalreVex.Sync.UI.My.Resources.Job.Worksheet
            Case ExportType.Informix
                TableNameLabel.Text = Global.dalreVex.Sync.UI.My.Resources.Job.ObjectName
        End Select

    End Sub

    ''' <summary>
    ''' The template path label, box and browse button, and drops into the box, are available only
    ''' for Word template output.
    ''' </summary>
    Private Sub SetTemplate(type As Integer)
        Select Case type
            Case ExportType.Word_Template_Docx
                Me.TemplatePathLabel.Visible = True
                Me.TemplatePathTextBox.Visible = True
                Me.TemplatePathButton.Visible = True
                Me.TemplatePathTextBox.AllowDrop = True
            Case Else
                Me.TemplatePathLabel.Visible = False
                Me.TemplatePathTextBox.Visible = False
                Me.TemplatePathButton.Visible = False
                Me.TemplatePathTextBox.AllowDrop = False
        End Select
    End Sub


    ''' <summary>
    ''' Gives four outcomes for the export path box. File outputs are editable and accept drops.
    ''' URL, connection-string, web service and Access targets are editable without drops.
    ''' Company-file types are read-only. QuickBooks online types and all others are hidden.
    ''' </summary>
    Private Sub SetExportPath(type As Integer)
        Select Case type
            Case ExportType.CSV,
                 ExportType.XML,
                 ExportType.JSON,
                 ExportType.Excel2003AndLater,
                 ExportType.Excel2007AndLaterXlsx,
                 ExportType.DELIMITED_TEXT,
                 ExportType.FIXED_WIDTH_TEXT,
                 ExportType.Word_Template_Docx,
                 ExportType.Parquet,
                 ExportType.Excel2007AndLaterXlsm
                Me.ExportPathLabel.Visible = True
                Me.ExportPathTextBox.Visible = True
                Me.ExportPathTextBox.ReadOnly = False
                Me.ExportPathTextBox.AllowDrop = True
            Case ExportType.MSAccess2000,
                 ExportType.MSAccess2007AndLater,
                 ExportType.PowerBI,
                 ExportType.SnowflakeDatabase,
                 ExportType.ADO_Net,
                 ExportType.Sage50_UK,
                 ExportType.Sage300,
                 ExportType.Sage200,
                 ExportType.MACCESS2000_COMPRESSED_ENCRYPTED,
                 ExportType.MACCESS2007_COMPRESSED_ENCRYPTED,
                 ExportType.API_UPLOAD,
                 ExportType.INSIGHTLY_API_URL,
                 ExportType.EVERNOTE_URL
                Me.ExportPathLabel.Visible = True
                Me.ExportPathTextBox.Visible = True
                Me.ExportPathTextBox.ReadOnly = False
                Me.ExportPathTextBox.AllowDrop = False
            Case ExportType.QuickBooksDesktop,
                 ExportType.APS,
                 ExportType.MAS90,
                 ExportType.MAS200,
                 ExportType.BACKOFFICE,
                 ExportType.EACCOUNTS,
                 ExportType.E2_SBS_CS_XML,
                 ExportType.SAP_Business_One,
                 ExportType.Btrieve,
                 ExportType.DBase,
                 ExportType.Pervasive_SQL
                ' Read-only here, and every type in this group also gets a visible browse button
                ' from SetExportPathButton, so the path is filled through that button.
                Me.ExportPathLabel.Visible = True
                Me.ExportPathTextBox.Visible = True
                Me.ExportPathTextBox.ReadOnly = True
                Me.ExportPathTextBox.AllowDrop = False
            Case ExportType.QuickBooks,
                 ExportType.QuickBooksInvoice,
                 ExportType.QuickBooksEstimate,
                 ExportType.QuickBooksSalesReceipt,
                 ExportType.QuickBooksCustomer,
                 ExportType.QuickBooksItem,
                 ExportType.QuickBooksVendor,
                 ExportType.QuickBooksBill,
                 ExportType.QuickBooksTimeActivity

                Me.ExportPathLabel.Visible = False
                Me.ExportPathTextBox.Visible = False
                Me.ExportPathTextBox.AllowDrop = False

                ' Get the authorization if we need to
                If Vars.Inst.Vals.QBOToken = "" Then
                    ' An empty QBOToken makes ConnectionLocal.QBOAuth(True) run during
                    ' configuration itself. Each reconfiguration with one of these types repeats
                    ' the call while the token is still empty.
                    ConnectionLocal.QBOAuth(True)
                End If
            Case Else
                Me.ExportPathLabel.Visible = False
                Me.ExportPathTextBox.Visible = False
                Me.ExportPathTextBox.AllowDrop = False
        End Select

        ' Tooltips exist only for Sage, URL and connection-string targets. Every other type gets
        ' an empty tooltip, which replaces any tooltip from a previous type.
        If Not Me.ToolTip1 Is Nothing Then
            Select Case type
                Case ExportType.Sage50_UK,
                     ExportType.Sage300,
                     ExportType.Sage200
                    Me.ToolTip1.SetToolTip(ExportPathTextBox, "The path to the Sage Home Directory.")
                Case ExportType.PowerBI,
                     ExportType.SnowflakeDatabase
                    Me.ToolTip1.SetToolTip(ExportPathTextBox, Global.dalreVex.Sync.UI.My.Resources.Job.TipUrl)
                Case ExportType.ADO_Net
                    Me.ToolTip1.SetToolTip(ExportPathTextBox, Global.dalreVex.Sync.UI.My.Resources.Job.TipConnectionString)
                Case Else
                    Me.ToolTip1.SetToolTip(ExportPathTextBox, "")
            End Select
        End If

        ' Label text for unlisted types, such as the QuickBooks online group, is left as the
        ' previous selection set it. Those types hide the box anyway.
        Select Case type
            Case ExportType.CSV,
                 ExportType.XML,
                 ExportType.JSON,
                 ExportType.Excel2003AndLater,
                 ExportType.Excel2007AndLaterXlsx,
                 ExportType.DELIMITED_TEXT,
                 ExportType.FIXED_WIDTH_TEXT,
                 ExportType.MSAccess2000,
                 ExportType.MSAccess2007AndLater,
                 ExportType.MACCESS2000_COMPRESSED_ENCRYPTED,
                 ExportType.MACCESS2007_COMPRESSED_ENCRYPTED,
                 ExportType.Word_Template_Docx,
                 ExportType.Parquet,
                 ExportType.Excel2007AndLaterXlsm
                Me.ExportPathLabel.Text = Global.dalreVex.Sync.UI.My.Resources.Job.TargetFolder
            Case ExportType.QuickBooksDesktop,
                 ExportType.APS,
                 ExportType.MAS90,
                 ExportType.MAS200,
                 ExportType.BACKOFFICE,
                 ExportType.EACCOUNTS,
                 ExportType.E2_SBS_CS_XML,
                 ExportType.SAP_Business_One,
                 ExportType.Btrieve,
                 ExportType.DBase,
                 ExportType.Pervasive_SQL
                Me.ExportPathLabel.Text = "Company File"
            Case ExportType.Sage50_UK,
                 ExportType.Sage300,
                 ExportType.Sage200
                Me.ExportPathLabel.Text = "Home Directory"
            Case ExportType.PowerBI,
                 ExportType.SnowflakeDatabase
                Me.ExportPathLabel.Text = Global.dalreVex.Sync.UI.My.Resources.Job.ExportUrl
            Case ExportType.ADO_Net
                Me.ExportPathLabel.Text = Global.dalreVex.Sync.UI.My.Resources.Job.ConnectionString
            Case ExportType.API_UPLOAD,
                 ExportType.INSIGHTLY_API_URL,
                 ExportType.EVERNOTE_URL
                Me.ExportPathLabel.Text = Global.dalreVex.Sync.UI.My.Resources.Job.WebServiceUrl
        End Select
    End Sub

    ''' <summary>
    ''' The browse button is shown for file outputs, Access, company-file and Sage types. It is
    ''' hidden for URL, connection-string and online types.
    ''' </summary>
    Private Sub SetExportPathButton(type As Integer)
        Select Case type
            Case ExportType.CSV,
                 ExportType.XML,
                 ExportType.JSON,
                 ExportType.MSAccess2000,
                 ExportType.MSAccess2007AndLater,
                 ExportType.QuickBooksDesktop,
                 ExportType.APS,
                 ExportType.MAS90,
                 ExportType.MAS200,
                 ExportType.BACKOFFICE,
                 ExportType.EACCOUNTS,
                 ExportType.MACCESS2000_COMPRESSED_ENCRYPTED,
                 ExportType.MACCESS2007_COMPRESSED_ENCRYPTED,
                 ExportType.Excel2003AndLater,
                 ExportType.Excel2007AndLaterXlsx,
                 ExportType.DELIMITED_TEXT,
                 ExportType.FIXED_WIDTH_TEXT,
                 ExportType.Word_Template_Docx,
                 ExportType.Parquet,
                 ExportType.Excel2007AndLaterXlsm,
                 ExportType.Sage50_UK,
                 ExportType.Sage300,
                 ExportType.Sage200,
                 ExportType.E2_SBS_CS_XML,
                 ExportType.SAP_Business_One,
                 ExportType.Btrieve,
                 ExportType.DBase,
                 ExportType.Pervasive_SQL
                Me.ExportPathButton.Visible = True
            Case Else
                Me.ExportPathButton.Visible = False
        End Select

        ' Tag records the FileSystemType the button works in. Parquet clears the path only when
        ' switching from another mode: going from Access (LocalFolder) to Parquet empties the box,
        ' while reselecting Parquet keeps it. Types not listed leave Tag as it was, so CSV chosen
        ' after Access stays LocalFolder.
        Select Case type
            Case ExportType.MSAccess2000, ExportType.MSAccess2007AndLater, ExportType.MACCESS2000_COMPRESSED_ENCRYPTED, ExportType.MACCESS2007_COMPRESSED_ENCRYPTED
                If Me.ExportPathButton.Tag <> FileSystemType.LocalFolder Then
                    Me.ExportPathButton.Tag = FileSystemType.LocalFolder
                End If
            Case ExportType.Parquet
                If Me.ExportPathButton.Tag <> FileSystemType.LocalFile Then
                    Me.ExportPathTextBox.Text = ""
                    Me.ExportPathButton.Tag = FileSystemType.LocalFile
                End If

        End Select

        ' ConfigureExportPathButton runs last, so it sees the visibility and Tag values set above.
        ConfigureExportPathButton()
    End Sub

    ''' <summary>
    ''' The checkbox is shown for seven database types, but only MySql, SqlServer and UPDATE_SQL can
    ''' use it. Oracle, Postgres, ADO_Net and SQLAnywhere show it unchecked and disabled.
    ''' </summary>
    Private Sub SetDatabaseIntegratedAuth(type As Integer)
        Select Case type
            Case ExportType.MySql,
                 ExportType.SqlServer,
                 ExportType.Oracle,
                 ExportType.Postgres,
                 ExportType.ADO_Net,
                 ExportType.SQLAnywhere,
                 ExportType.UPDATE_SQL
                Me.DatabaseIntegratedAuthCheckBox.Visible = True
            Case Else
                Me.DatabaseIntegratedAuthCheckBox.Visible = False
        End Select

        Select Case type
            Case ExportType.MySql,
                 ExportType.SqlServer,
                 ExportType.UPDATE_SQL
                Me.DatabaseIntegratedAuthCheckBox.Enabled = True

                ' Integrated auth and the settings button are kept mutually exclusive. For
                ' example, SqlServer with the box checked leaves JobDatabaseSettingsButton
                ' disabled, and unchecking the box re-enables it.
                If Me.DatabaseIntegratedAuthCheckBox.Checked Then
                    Me.JobDatabaseSettingsButton.Enabled = False
                Else
                    Me.JobDatabaseSettingsButton.Enabled = True
                End If

            ' Every other type clears and disables the box and re-enables the settings button, so
            ' a check left from a previous type cannot keep the button disabled.
            Case Else
                Me.DatabaseIntegratedAuthCheckBox.Checked = False
                Me.DatabaseIntegratedAuthCheckBox.Enabled = False
                Me.JobDatabaseSettingsButton.Enabled = True

        End Select
    End Sub

End Class
