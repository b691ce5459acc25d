' Lays out the source section of the job upload form to suit the export type picked in
' ExportTypeComboBox. It shows, hides, enables and relabels the server, path, file, table, query,
' port and option controls, and sets their tooltips. ConfigureFileOptions first restores four
' default captions, then one Select Case branch per group of export types applies that group's
' layout; the file-based groups finish by calling ConfigureBrowseButton. After the branch, the
' email controls are enabled to match EmailNotificationCheckBox, and SetMoveTo and SetDeleteFile
' run. Option Compare Text makes the string tests here case-insensitive, for example the "(local)"
' check.
Option Compare Text

Imports System.Data.SqlClient
Imports System.IO
Imports System.Management
Imports Microsoft.Reporting.WinForms
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.UI.JobUploadForm


Partial Public Class JobUploadForm
    Inherits BaseForm

#Region " Methods "

    ''' <summary>
    ''' Reads ExportTypeComboBox.SelectedValue and the current check box and text states, and writes
    ''' only control properties. The branches set different subsets of properties, so any control a
    ''' branch leaves alone keeps the state the previously chosen type gave it. For example, the
    ''' Access, Dbase, Sage and QuickBooks branches never assign SourceGroupBox.Visible.
    ''' JobDatabaseSettingsButton.Enabled depends on DatabaseIntegratedAuthCheckBox.Checked, and it
    ''' is only recomputed when this method runs again.
    ''' </summary>
    Private Sub ConfigureFileOptions()
        ' When IsActive is False the whole method is skipped, including the email section at the
        ' end, and every control keeps its current state.
        If IsActive Then
            ' These four captions are reset to their defaults before the branch runs. A type whose
            ' branch assigns no caption of its own therefore does not inherit another type's
            ' caption. For example, Salesforce does not carry over the Filter caption that Csv
            ' puts on DatabaseServerLabel, and Dbase does not carry over the SQLQuery caption that
            ' Access puts on SQLStatementLabel.
            DatabaseServerLabel.Text = DatabaseServerLabelText
            FileNameLabel.Text = FileNameLabelText
            ExportPathLabel.Text = ExportPathLabelText
            SQLStatementLabel.Text = SQLStatementLabelText
            ' SelectedValue is compared with the SharedConstants.ExportType values. A value that
            ' matches no Case runs no branch, so only the caption reset above and the email
            ' section below take effect, and all visibility stays as it was.
            Select Case ExportTypeComboBox.SelectedValue
                ' CSV sources take the file location from the editable path box and the Browse
                ' button, and reuse the server box as a filter field. They offer
                ' ColumnHeadersCheckBox and hide the table, query, port and database settings
                ' controls.
                Case SharedConstants.ExportType.Csv
                    SourceGroupBox.Visible = True
                    TableNameTopLabel.Visible = False
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = False
                    TableNameTextBox.Visible = False
                    ExportPathLabel.Visible = True
                    ExportPathTextBox.Visible = True
                    ExportPathTextBox.ReadOnly = False
                    FileNameLabel.Visible = False
                    ExportFileTextBox.Visible = False
                    DatabaseServerLabel.Visible = True
                    DatabaseServerTextBox.Visible = True
                    JobDatabaseSettingsButton.Visible = False
                    DatabaseIntegratedAuthCheckBox.Visible = False
                    BrowseButton.Visible = True
                    SQLStatementLabel.Visible = False
                    SQLStatementTextBox.Visible = False
                    ColumnHeadersCheckBox.Visible = True
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    SQLStatementEditCheckBox.Visible = False
                    IncludeInactiveCheckBox.Visible = False
                    DatabaseServerLabel.Text = My.Resources.JobUpload.Filter
                    ' For this type the server box holds a filter, so a leftover "(local)" server
                    ' name from a database type is cleared. Under Option Compare Text "(LOCAL)" or
                    ' "(Local)" is cleared too, while any other text, such as a real filter, is
                    ' kept.
                    If DatabaseServerTextBox.Text = "(local)" Then DatabaseServerTextBox.Text = ""
                    ' The ToolTip1 test keeps the layout working when no tooltip component exists;
                    ' without it SetToolTip would be called on Nothing.
                    If ToolTip1 IsNot Nothing Then ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.JobUpload.Source1)
                    ExportPathLabel.Text = [Shared].My.Resources.JobUpload.Source2
                    ' Runs as the branch's last step, after the path box has been made visible and
                    ' editable and the Browse button shown.
                    ConfigureBrowseButton()
                ' XML sources show the upper table-name field, captioned TableName, in place of
                ' the server/filter field. They also hide ColumnHeadersCheckBox, unlike CSV.
                Case SharedConstants.ExportType.Xml
                    SourceGroupBox.Visible = True
                    TableNameTopLabel.Visible = True
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = True
                    TableNameTextBox.Visible = False
                    ExportPathLabel.Visible = True
                    ExportPathTextBox.Visible = True
                    ExportPathTextBox.ReadOnly = False
                    FileNameLabel.Visible = False
                    ExportFileTextBox.Visible = False
                    DatabaseServerLabel.Visible = False
                    DatabaseServerTextBox.Visible = False
                    JobDatabaseSettingsButton.Visible = False
                    DatabaseIntegratedAuthCheckBox.Visible = False
                    BrowseButton.Visible = True
                    SQLStatementLabel.Visible = False
                    SQLStatementTextBox.Visible = False
                    ColumnHeadersCheckBox.Visible = False
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    SQLStatementEditCheckBox.Visible = False
                    IncludeInactiveCheckBox.Visible = False
                    TableNameTopLabel.Text = [Shared].My.Resources.Job.TableName
                    If ToolTip1 IsNot Nothing Then ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.JobUpload.Source1)
                    ExportPathLabel.Text = [Shared].My.Resources.JobUpload.Source2
                    ConfigureBrowseButton()
                ' The three Excel types share one layout: the path box and Browse, the filter in
                ' the server box, ColumnHeadersCheckBox, and the upper table field captioned as
                ' the worksheet.
                Case SharedConstants.ExportType.Excel, SharedConstants.ExportType.Excel2007, SharedConstants.ExportType.ExcelMacro
                    SourceGroupBox.Visible = True
                    TableNameTopLabel.Visible = True
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = True
                    TableNameTextBox.Visible = False
                    ExportPathLabel.Visible = True
                    ExportPathTextBox.Visible = True
                    ExportPathTextBox.ReadOnly = False
                    FileNameLabel.Visible = False
                    ExportFileTextBox.Visible = False
                    DatabaseServerLabel.Visible = True
                    DatabaseServerTextBox.Visible = True
                    JobDatabaseSettingsButton.Visible = False
                    DatabaseIntegratedAuthCheckBox.Visible = False
                    BrowseButton.Visible = True
                    SQLStatementLabel.Visible = False
                    SQLStatementTextBox.Visible = False
                    ColumnHeadersCheckBox.Visible = True
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    SQLStatementEditCheckBox.Visible = False
                    IncludeInactiveCheckBox.Visible = False
                    If ToolTip1 IsNot Nothing Then ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.JobUpload.Source1)
                    DatabaseServerLabel.Text = My.Resources.JobUpload.Filter
                    If DatabaseServerTextBox.Text = "(local)" Then DatabaseServerTextBox.Text = ""
                    ExportPathLabel.Text = [Shared].My.Resources.JobUpload.Source2
                    ' The upper table field names the worksheet here, whereas XML captions the
                    ' same field TableName and Access captions it Table2.
                    TableNameTopLabel.Text = [Shared].My.Resources.JobUpload.Worksheet
                    ConfigureBrowseButton()
                ' Same layout and captions as the Excel types, except that ColumnHeadersCheckBox
                ' is hidden.
                Case SharedConstants.ExportType.GoogleSheets
                    SourceGroupBox.Visible = True
                    TableNameTopLabel.Visible = True
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = True
                    TableNameTextBox.Visible = False
                    ExportPathLabel.Visible = True
                    ExportPathTextBox.Visible = True
                    ExportPathTextBox.ReadOnly = False
                    FileNameLabel.Visible = False
                    ExportFileTextBox.Visible = False
                    DatabaseServerLabel.Visible = True
                    DatabaseServerTextBox.Visible = True
                    JobDatabaseSettingsButton.Visible = False
                    DatabaseIntegratedAuthCheckBox.Visible = False
                    BrowseButton.Visible = True
                    SQLStatementLabel.Visible = False
                    SQLStatementTextBox.Visible = False
                    ColumnHeadersCheckBox.Visible = False
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    SQLStatementEditCheckBox.Visible = False
                    IncludeInactiveCheckBox.Visible = False
                    If ToolTip1 IsNot Nothing Then ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.JobUpload.Source1)
                    DatabaseServerLabel.Text = My.Resources.JobUpload.Filter
                    If DatabaseServerTextBox.Text = "(local)" Then DatabaseServerTextBox.Text = ""
                    ExportPathLabel.Text = [Shared].My.Resources.JobUpload.Source2
                    TableNameTopLabel.Text = [Shared].My.Resources.JobUpload.Worksheet
                    ConfigureBrowseButton()
                ' Access files use the path box for the source file, the upper table field, and
                ' the query box with its edit toggle. The server/filter field is hidden. Unlike
                ' CSV, XML and Excel, the filter and "(local)" handling is not applied here.
                Case SharedConstants.ExportType.Access, SharedConstants.ExportType.Access2007
                    TableNameTopLabel.Visible = True
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = True
                    TableNameTextBox.Visible = False
                    ExportPathLabel.Visible = True
                    ExportPathTextBox.Visible = True
                    ExportPathTextBox.ReadOnly = False
                    FileNameLabel.Visible = False
                    ExportFileTextBox.Visible = False
                    DatabaseServerLabel.Visible = False
                    DatabaseServerTextBox.Visible = False
                    SQLStatementLabel.Visible = True
                    SQLStatementTextBox.Visible = True
                    JobDatabaseSettingsButton.Visible = False
                    DatabaseIntegratedAuthCheckBox.Visible = False
                    BrowseButton.Visible = True
                    ColumnHeadersCheckBox.Visible = False
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    SQLStatementEditCheckBox.Visible = True
                    IncludeInactiveCheckBox.Visible = False
                    If ToolTip1 IsNot Nothing Then
                        ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.JobUpload.SourceFile1)
                        ToolTip1.SetToolTip(TableNameTextBox, [Shared].My.Resources.JobUpload.Table1)
                    End If
                    ' The file-oriented captions SourceFile2 and Table2 replace the Source2
                    ' caption used by the flat-file types.
                    ExportPathLabel.Text = [Shared].My.Resources.JobUpload.SourceFile2
                    TableNameTopLabel.Text = [Shared].My.Resources.JobUpload.Table2
                    SQLStatementLabel.Text = [Shared].My.Resources.JobUpload.SQLQuery
                    ' BrowseButton.Tag is set to 0 here and in the Dbase branch before
                    ' ConfigureBrowseButton runs. The other branches that call
                    ' ConfigureBrowseButton leave Tag as the previous selection left it.
                    BrowseButton.Tag = 0
                    ConfigureBrowseButton()
                ' Same as Access but without the query controls. No SQL caption is assigned, so
                ' SQLStatementLabel keeps the default caption restored at the top.
                Case SharedConstants.ExportType.Dbase, SharedConstants.ExportType.FoxPro
                    TableNameTopLabel.Visible = True
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = True
                    TableNameTextBox.Visible = False
                    ExportPathLabel.Visible = True
                    ExportPathTextBox.Visible = True
                    ExportPathTextBox.ReadOnly = False
                    FileNameLabel.Visible = False
                    ExportFileTextBox.Visible = False
                    DatabaseServerLabel.Visible = False
                    DatabaseServerTextBox.Visible = False
                    SQLStatementLabel.Visible = False
                    SQLStatementTextBox.Visible = False
                    JobDatabaseSettingsButton.Visible = False
                    DatabaseIntegratedAuthCheckBox.Visible = False
                    BrowseButton.Visible = True
                    ColumnHeadersCheckBox.Visible = False
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    SQLStatementEditCheckBox.Visible = False
                    IncludeInactiveCheckBox.Visible = False
                    If ToolTip1 IsNot Nothing Then
                        ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.JobUpload.SourceFile1)
                        ToolTip1.SetToolTip(TableNameTextBox, [Shared].My.Resources.JobUpload.Table1)
                    End If
                    ExportPathLabel.Text = [Shared].My.Resources.JobUpload.SourceFile2
                    TableNameTopLabel.Text = [Shared].My.Resources.JobUpload.Table2
                    BrowseButton.Tag = 0
                    ConfigureBrowseButton()
                ' Server databases show the lower table field, use the file box for the database
                ' or data source name, and show the query box with its edit toggle. The database
                ' settings button and the integrated authentication box replace Browse and the
                ' path box.
                Case SharedConstants.ExportType.SqlServer, SharedConstants.ExportType.MySql, SharedConstants.ExportType.Oracle, SharedConstants.ExportType.Sybase
                    ' Only SqlServer can keep integrated authentication. For MySql, Oracle and
                    ' Sybase the box is first unchecked and then disabled, so the user cannot turn
                    ' it back on while one of those types is selected.
                    If ExportTypeComboBox.SelectedValue = SharedConstants.ExportType.MySql Or ExportTypeComboBox.SelectedValue = SharedConstants.ExportType.Oracle Or ExportTypeComboBox.SelectedValue = SharedConstants.ExportType.Sybase Then
                        DatabaseIntegratedAuthCheckBox.Checked = False
                        DatabaseIntegratedAuthCheckBox.Enabled = False
                    Else
                        DatabaseIntegratedAuthCheckBox.Enabled = True
                    End If
                    ' Oracle hides the server field and captions the file box as a data source.
                    ' SqlServer, MySql and Sybase show the server field and caption the file box
                    ' as the database. ExportPathLabel is hidden either way.
                    If ExportTypeComboBox.SelectedValue = SharedConstants.ExportType.Oracle Then
                        DatabaseServerLabel.Visible = False
                        DatabaseServerTextBox.Visible = False
                        ExportPathLabel.Visible = False
                        FileNameLabel.Text = [Shared].My.Resources.JobUpload.Datasource2
                    Else
                        DatabaseServerLabel.Visible = True
                        DatabaseServerTextBox.Visible = True
                        ExportPathLabel.Visible = False
                        FileNameLabel.Text = [Shared].My.Resources.JobUpload.Database2
                    End If
                    ' Database types use the lower table label and box, while the file-based types
                    ' above use the upper pair. Exactly one pair is visible in this branch.
                    TableNameTopLabel.Visible = False
                    TableNameLabel.Visible = True
                    TableNameTopTextBox.Visible = False
                    TableNameTextBox.Visible = True
                    FileNameLabel.Visible = True
                    ExportFileTextBox.Visible = True
                    ExportPathTextBox.Visible = False
                    SQLStatementLabel.Visible = True
                    SQLStatementTextBox.Visible = True
                    ColumnHeadersCheckBox.Visible = False
                    SQLStatementEditCheckBox.Visible = True
                    JobDatabaseSettingsButton.Visible = True
                    DatabaseIntegratedAuthCheckBox.Visible = True
                    ' This test comes after the possible unchecking above, so for MySql, Oracle
                    ' and Sybase the settings button always ends up enabled. For SqlServer the
                    ' settings button follows the check box: checked gives Enabled False,
                    ' unchecked gives Enabled True.
                    If DatabaseIntegratedAuthCheckBox.Checked Then
                        JobDatabaseSettingsButton.Enabled = False
                    Else
                        JobDatabaseSettingsButton.Enabled = True
                    End If
                    BrowseButton.Visible = False
                    ' Only MySql and Sybase expose the port field; SqlServer and Oracle hide it.
                    If ExportTypeComboBox.SelectedValue = SharedConstants.ExportType.MySql Or ExportTypeComboBox.SelectedValue = SharedConstants.ExportType.Sybase Then
                        DatabasePortLabel.Visible = True
                        DatabasePortTextBox.Visible = True
                    Else
                        DatabasePortLabel.Visible = False
                        DatabasePortTextBox.Visible = False
                    End If
                    IncludeInactiveCheckBox.Visible = False
                    If ToolTip1 IsNot Nothing Then
                        ' Picks the tooltip that matches the caption chosen above: Datasource1 for
                        ' Oracle, Database1 for the other three types.
                        If ExportTypeComboBox.SelectedValue = SharedConstants.ExportType.Oracle Then
                            ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.JobUpload.Datasource1)
                        Else
                            ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.JobUpload.Database1)
                        End If
                        ToolTip1.SetToolTip(TableNameTextBox, [Shared].My.Resources.JobUpload.Table1)
                    End If
                    DatabaseServerLabel.Text = [Shared].My.Resources.JobUpload.Server
                    TableNameLabel.Text = [Shared].My.Resources.JobUpload.Table2
                    SQLStatementLabel.Text = [Shared].My.Resources.JobUpload.SQLQuery
                ' Sage types connect by server and company name. The server box stays visible and
                ' the file box becomes the company name. Captions and tooltips are literal text
                ' rather than resource strings, so they do not follow the resource-based text used
                ' elsewhere. The tooltip tells the user to leave the server blank for a local
                ' connection.
                Case SharedConstants.ExportType.SageCustomers, SharedConstants.ExportType.SageItems
                    ExportPathTextBox.Visible = False
                    ExportPathLabel.Visible = False
                    BrowseButton.Visible = False
                    DatabaseServerLabel.Visible = True
                    DatabaseServerTextBox.Visible = True
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    FileNameLabel.Visible = True
                    ExportFileTextBox.Visible = True
                    TableNameTopLabel.Visible = False
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = False
                    TableNameTextBox.Visible = False
                    SQLStatementLabel.Visible = False
                    SQLStatementTextBox.Visible = False
                    ColumnHeadersCheckBox.Visible = False
                    SQLStatementEditCheckBox.Visible = False
                    DatabaseIntegratedAuthCheckBox.Visible = False
                    JobDatabaseSettingsButton.Visible = False
                    IncludeInactiveCheckBox.Visible = False
                    DatabaseServerLabel.Text = "Server Name"
                    FileNameLabel.Text = "Company Name"
                    If ToolTip1 IsNot Nothing Then
                        ToolTip1.SetToolTip(DatabaseServerTextBox, "The name of the server to connect to. Leave blank for local.")
                        ToolTip1.SetToolTip(ExportFileTextBox, "The name of the company to connect to.")
                    End If
                ' The six QuickBooks desktop types pick a company file into the path box with
                ' Browse, and show the filter, a Fields box with its edit toggle, and
                ' IncludeInactiveCheckBox. Only the QuickBooks, Xero and QuickBooks Online
                ' branches show IncludeInactiveCheckBox.
                Case SharedConstants.ExportType.QuickBooksCustomers, SharedConstants.ExportType.QuickBooksItems, SharedConstants.ExportType.QuickBooksVendors, SharedConstants.ExportType.QuickBooksEmployees, SharedConstants.ExportType.QuickBooksJobs, SharedConstants.ExportType.QuickBooksInvoices
                    ExportPathTextBox.Visible = True
                    ' ReadOnly is True only in this branch, so the company file path cannot be
                    ' typed in. Every other branch that shows the path box sets ReadOnly back to
                    ' False, which makes it editable again after switching away.
                    ExportPathTextBox.ReadOnly = True
                    ExportPathLabel.Visible = True
                    BrowseButton.Visible = True
                    DatabaseServerLabel.Visible = True
                    DatabaseServerTextBox.Visible = True
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    FileNameLabel.Visible = False
                    ExportFileTextBox.Visible = False
                    TableNameTopLabel.Visible = False
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = False
                    TableNameTextBox.Visible = False
                    SQLStatementLabel.Visible = True
                    SQLStatementTextBox.Visible = True
                    ColumnHeadersCheckBox.Visible = False
                    SQLStatementEditCheckBox.Visible = True
                    DatabaseIntegratedAuthCheckBox.Visible = False
                    JobDatabaseSettingsButton.Visible = False
                    IncludeInactiveCheckBox.Visible = True
                    DatabaseServerLabel.Text = My.Resources.JobUpload.Filter
                    If DatabaseServerTextBox.Text = "(local)" Then DatabaseServerTextBox.Text = ""
                    ' Literal captions are used here instead of resources: the path box is the
                    ' company file, and the query box holds a field list rather than SQL.
                    ExportPathLabel.Text = "Company File"
                    SQLStatementLabel.Text = "Fields"
                    ConfigureBrowseButton()

                ' Xero types show no file, path or Browse controls, only the filter, the Fields
                ' box with its edit toggle, and IncludeInactiveCheckBox.
                Case SharedConstants.ExportType.XeroContacts, SharedConstants.ExportType.XeroItems, SharedConstants.ExportType.XeroInvoices
                    ExportPathLabel.Visible = False
                    ExportPathTextBox.Visible = False
                    BrowseButton.Visible = False
                    DatabaseServerLabel.Visible = True
                    DatabaseServerTextBox.Visible = True
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    FileNameLabel.Visible = False
                    ExportFileTextBox.Visible = False
                    TableNameTopLabel.Visible = False
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = False
                    TableNameTextBox.Visible = False
                    SQLStatementLabel.Visible = True
                    SQLStatementTextBox.Visible = True
                    ColumnHeadersCheckBox.Visible = False
                    SQLStatementEditCheckBox.Visible = True
                    DatabaseIntegratedAuthCheckBox.Visible = False
                    JobDatabaseSettingsButton.Visible = False
                    IncludeInactiveCheckBox.Visible = True
                    DatabaseServerLabel.Text = My.Resources.JobUpload.Filter
                    If DatabaseServerTextBox.Text = "(local)" Then DatabaseServerTextBox.Text = ""
                    SQLStatementLabel.Text = "Fields"
                ' Same layout as Xero. In addition, selecting one of these types can start the
                ' QuickBooks Online authorization below.
                Case SharedConstants.ExportType.QuickBooksOnlineCustomers, SharedConstants.ExportType.QuickBooksOnlineItems, SharedConstants.ExportType.QuickBooksOnlineVendors
                    ExportPathTextBox.Visible = False
                    ExportPathLabel.Visible = False
                    BrowseButton.Visible = False
                    DatabaseServerLabel.Visible = True
                    DatabaseServerTextBox.Visible = True
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    FileNameLabel.Visible = False
                    ExportFileTextBox.Visible = False
                    TableNameTopLabel.Visible = False
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = False
                    TableNameTextBox.Visible = False
                    SQLStatementLabel.Visible = True
                    SQLStatementTextBox.Visible = True
                    ColumnHeadersCheckBox.Visible = False
                    SQLStatementEditCheckBox.Visible = True
                    DatabaseIntegratedAuthCheckBox.Visible = False
                    JobDatabaseSettingsButton.Visible = False
                    IncludeInactiveCheckBox.Visible = True
                    DatabaseServerLabel.Text = My.Resources.JobUpload.Filter
                    If DatabaseServerTextBox.Text = "(local)" Then DatabaseServerTextBox.Text = ""
                    SQLStatementLabel.Text = "Fields"
                    ' When the stored QBO token is empty, QBOAuth(True) is called from inside this
                    ' layout method. Each run with one of these types selected calls it again
                    ' until a token has been stored; once a token is present, nothing further
                    ' happens.
                    If [Shared].Vars.Inst.Vals.QBOToken = "" Then [Shared].ConnectionLocal.QBOAuth(True)
                ' Salesforce shows only the query box, captioned SOQLQuery, and the settings
                ' button, which is always enabled. The server and path captions were reset at the
                ' top but stay hidden.
                Case SharedConstants.ExportType.Salesforce
                    DatabaseIntegratedAuthCheckBox.Visible = False
                    DatabaseServerLabel.Visible = False
                    DatabaseServerTextBox.Visible = False
                    ExportPathLabel.Visible = False
                    FileNameLabel.Visible = False
                    TableNameTopLabel.Visible = False
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = False
                    TableNameTextBox.Visible = False
                    ExportFileTextBox.Visible = False
                    ExportPathTextBox.Visible = False
                    SQLStatementLabel.Visible = True
                    SQLStatementTextBox.Visible = True
                    ColumnHeadersCheckBox.Visible = False
                    SQLStatementEditCheckBox.Visible = False
                    JobDatabaseSettingsButton.Visible = True
                    JobDatabaseSettingsButton.Enabled = True
                    BrowseButton.Visible = False
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    IncludeInactiveCheckBox.Visible = False
                    SQLStatementLabel.Text = [Shared].My.Resources.JobUpload.SOQLQuery
                ' NetSuite uses the Salesforce layout plus the file box, captioned CompanyCode,
                ' and captions the query box SQLQuery.
                Case SharedConstants.ExportType.NetSuite
                    DatabaseIntegratedAuthCheckBox.Visible = False
                    DatabaseServerLabel.Visible = False
                    DatabaseServerTextBox.Visible = False
                    ExportPathLabel.Visible = False
                    FileNameLabel.Visible = True
                    TableNameTopLabel.Visible = False
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = False
                    TableNameTextBox.Visible = False
                    ExportFileTextBox.Visible = True
                    ExportPathTextBox.Visible = False
                    SQLStatementLabel.Visible = True
                    SQLStatementTextBox.Visible = True
                    ColumnHeadersCheckBox.Visible = False
                    SQLStatementEditCheckBox.Visible = False
                    JobDatabaseSettingsButton.Visible = True
                    JobDatabaseSettingsButton.Enabled = True
                    BrowseButton.Visible = False
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    IncludeInactiveCheckBox.Visible = False
                    FileNameLabel.Text = [Shared].My.Resources.JobUpload.CompanyCode
                    SQLStatementLabel.Text = [Shared].My.Resources.JobUpload.SQLQuery
                ' ODBC uses the editable path box for a typed connection string, captioned
                ' ConnectionString1. Browse is hidden, ConfigureBrowseButton is not called, and
                ' the query box is shown without its edit toggle.
                Case SharedConstants.ExportType.Odbc
                    SourceGroupBox.Visible = True
                    TableNameTopLabel.Visible = False
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = False
                    TableNameTextBox.Visible = False
                    ExportPathLabel.Visible = True
                    ExportPathTextBox.Visible = True
                    ExportPathTextBox.ReadOnly = False
                    FileNameLabel.Visible = False
                    ExportFileTextBox.Visible = False
                    DatabaseServerLabel.Visible = False
                    DatabaseServerTextBox.Visible = False
                    JobDatabaseSettingsButton.Visible = False
                    DatabaseIntegratedAuthCheckBox.Visible = False
                    BrowseButton.Visible = False
                    SQLStatementLabel.Visible = True
                    SQLStatementTextBox.Visible = True
                    ColumnHeadersCheckBox.Visible = False
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    SQLStatementEditCheckBox.Visible = False
                    IncludeInactiveCheckBox.Visible = False
                    If ToolTip1 IsNot Nothing Then ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.JobUpload.ConnectionString2)
                    ExportPathLabel.Text = [Shared].My.Resources.JobUpload.ConnectionString1
                    SQLStatementLabel.Text = [Shared].My.Resources.JobUpload.SQLQuery
                ' SharePoint reuses the path box for the site URL, the file box for the list name
                ' and the query box for a CAML query. The settings button is shown and enabled.
                Case SharedConstants.ExportType.SharePoint
                    DatabaseIntegratedAuthCheckBox.Visible = False
                    DatabaseServerLabel.Visible = False
                    DatabaseServerTextBox.Visible = False
                    ExportPathLabel.Visible = True
                    FileNameLabel.Visible = True
                    TableNameTopLabel.Visible = False
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = False
                    TableNameTextBox.Visible = False
                    ExportFileTextBox.Visible = True
                    ExportPathTextBox.Visible = True
                    ExportPathTextBox.ReadOnly = False
                    SQLStatementLabel.Visible = True
                    SQLStatementTextBox.Visible = True
                    ColumnHeadersCheckBox.Visible = False
                    SQLStatementEditCheckBox.Visible = False
                    JobDatabaseSettingsButton.Visible = True
                    JobDatabaseSettingsButton.Enabled = True
                    BrowseButton.Visible = False
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    IncludeInactiveCheckBox.Visible = False
                    SQLStatementLabel.Text = [Shared].My.Resources.JobUpload.CAMLQuery
                    ExportPathLabel.Text = [Shared].My.Resources.JobUpload.SiteUrl
                    FileNameLabel.Text = [Shared].My.Resources.JobUpload.ListName
                ' The Fleetmatics and NetworkFleet vehicle, driver and location types show only
                ' the filter in the server box and a Fields box with its edit toggle.
                Case SharedConstants.ExportType.FleetmaticsVehicles, SharedConstants.ExportType.FleetmaticsDrivers, SharedConstants.ExportType.NetworkFleetVehicles, SharedConstants.ExportType.NetworkFleetDrivers, SharedConstants.ExportType.NetworkFleetLocations
                    SourceGroupBox.Visible = True
                    TableNameTopLabel.Visible = False
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = False
                    TableNameTextBox.Visible = False
                    ExportPathLabel.Visible = False
                    ExportPathTextBox.Visible = False
                    ExportPathTextBox.ReadOnly = False
                    FileNameLabel.Visible = False
                    ExportFileTextBox.Visible = False
                    DatabaseServerLabel.Visible = True
                    DatabaseServerTextBox.Visible = True
                    JobDatabaseSettingsButton.Visible = False
                    DatabaseIntegratedAuthCheckBox.Visible = False
                    BrowseButton.Visible = False
                    SQLStatementLabel.Visible = True
                    SQLStatementTextBox.Visible = True
                    ColumnHeadersCheckBox.Visible = False
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    SQLStatementEditCheckBox.Visible = True
                    IncludeInactiveCheckBox.Visible = False
                    DatabaseServerLabel.Text = My.Resources.JobUpload.Filter
                    SQLStatementLabel.Text = "Fields"
                    If DatabaseServerTextBox.Text = "(local)" Then DatabaseServerTextBox.Text = ""
                ' Mirrors the SqlServer layout without any table or port field, with the query box
                ' captioned Fields. Integrated authentication is always enabled here, so the
                ' settings button is disabled while it is checked and enabled while it is not.
                Case SharedConstants.ExportType.DatabaseFields
                    DatabaseIntegratedAuthCheckBox.Enabled = True
                    DatabaseServerLabel.Visible = True
                    DatabaseServerTextBox.Visible = True
                    ExportPathLabel.Visible = False
                    FileNameLabel.Text = [Shared].My.Resources.JobUpload.Database2
                    TableNameTopLabel.Visible = False
                    TableNameLabel.Visible = False
                    TableNameTopTextBox.Visible = False
                    TableNameTextBox.Visible = False
                    FileNameLabel.Visible = True
                    ExportFileTextBox.Visible = True
                    ExportPathTextBox.Visible = False
                    SQLStatementLabel.Visible = True
                    SQLStatementTextBox.Visible = True
                    ColumnHeadersCheckBox.Visible = False
                    SQLStatementEditCheckBox.Visible = True
                    JobDatabaseSettingsButton.Visible = True
                    DatabaseIntegratedAuthCheckBox.Visible = True
                    If DatabaseIntegratedAuthCheckBox.Checked Then
                        JobDatabaseSettingsButton.Enabled = False
                    Else
                        JobDatabaseSettingsButton.Enabled = True
                    End If
                    BrowseButton.Visible = False
                    DatabasePortLabel.Visible = False
                    DatabasePortTextBox.Visible = False
                    IncludeInactiveCheckBox.Visible = False
                    If ToolTip1 IsNot Nothing Then
                        ToolTip1.SetToolTip(ExportFileTextBox, [Shared].My.Resources.JobUpload.Database1)
                        ToolTip1.SetToolTip(TableNameTextBox, [Shared].My.Resources.JobUpload.Table1)
                    End If
                    DatabaseServerLabel.Text = [Shared].My.Resources.JobUpload.Server
                    SQLStatementLabel.Text = "Fields"
            End Select
            ' Runs after the Select for every export type, including one that matches no Case. All
            ' four email controls are enabled only while EmailNotificationCheckBox is checked.
            EmailSettingsAdvancedButton.Enabled = EmailNotificationCheckBox.Checked
            EmailOnlyOnFailureCheckBox.Enabled = EmailNotificationCheckBox.Checked
            EmailToLabel.Enabled = EmailNotificationCheckBox.Checked
            EmailToTextBox.Enabled = EmailNotificationCheckBox.Checked
            ' SetMoveTo and SetDeleteFile run as the last steps, after the export-type layout and
            ' the email states have been applied.
            SetMoveTo()
            SetDeleteFile()
        End If
    End Sub

#End Region
End Class
