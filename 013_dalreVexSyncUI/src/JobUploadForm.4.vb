' Checks the job upload form before its settings are accepted, using one function that tests the
' controls in a fixed order and stops at the first problem. Each failure switches TabControl1 to
' the tab holding the offending setting, usually focuses the control, shows a warning built from
' the JobUpload resources and returns False. True comes back only when every check that applies to
' the chosen export type passes. Option Compare Text makes the string equality tests in this file
' case-insensitive, including the suffix tests on field names.
Option Compare Text

Imports dalreVex.Sync.Interfaces
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports System.Data.SqlClient
Imports Ionic.Zip
Imports System.Linq
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports Microsoft.Reporting.WinForms
Imports Microsoft.SharePoint.Client
Imports Microsoft.VisualBasic.PowerPacks
Imports MySql.Data.MySqlClient
Imports Oracle.DataAccess.Client
Imports Oracle.DataAccess.Types
Imports Sybase.AdoNet4.AseClient
Imports Google.Apis.Drive.v2
Imports Google.Apis.Drive.v2.Data

Partial Public Class JobUploadForm
    Inherits BaseForm


#Region "Sub-class Functions"

#Region "Validation"
    ''' <summary>
    ''' Returns False at the first failed rule, so the user sees at most one warning per call. The
    ''' order is fixed: schedule window, upload target, the rules for the selected export type, and
    ''' the job name last. A form with both an empty job name and an empty export path therefore
    ''' reports the export path.
    ''' </summary>
    Private Function ValidateJob() As Boolean
        ' The time window is checked only when the job row is flagged as scheduled. An unscheduled
        ' job ignores both pickers even if they hold an inverted range.
        If JobRow.Schedule Then
            Dim startTime As Date = DateTimePicker1.Value
            Dim endTime As Date = DateTimePicker2.Value
            ' Both pickers are moved onto the same fixed day and their seconds are dropped, so
            ' only hour and minute are compared. For example, 09:15:40 and 09:15:10 both become
            ' 09:15 and count as equal. Any date part chosen in the pickers has no effect.
            Dim CompareStart As New Date(2000, 1, 1, startTime.Hour, startTime.Minute, 0)
            Dim CompareEnd As New Date(2000, 1, 1, endTime.Hour, endTime.Minute, 0)

            ' Equal times are rejected as well as reversed ones, so the window must be at least
            ' one minute long. A window that crosses midnight, such as 22:00 to 06:00, is always
            ' refused because 22:00 is later than 06:00 on the shared day.
            If CompareStart >= CompareEnd Then
                TabControl1.SelectTab(inScheduleTab)
                MessageBox.Show(My.Resources.JobUpload.ValidateSchedule,
                           My.Resources.JobUpload.Validate, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If

        ' The upload target is required for every export type. Because it is checked before the
        ' type-specific rules, a missing target is reported even when the source settings are also
        ' incomplete.
        If UploadTargetTextBox.Text = "" Then
            TabControl1.SelectTab(inSettingsTab)
            UploadTargetTextBox.Select()
            MessageBox.Show(My.Resources.JobUpload.ValidateTarget, My.Resources.JobUpload.Validate, MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Return False
        End If

        ' Only the types listed below add rules. Any other selected value skips straight to the
        ' job-name check.
        Select Case ExportTypeComboBox.SelectedValue
            ' Excel, Dbf and the Xml, Text and Csv group each need only a non-empty export path.
            ' All of them show the same source warning.
            Case SharedConstants.ExportType.Excel
                If ExportPathTextBox.Text = "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    ExportPathTextBox.Select()
                    MessageBox.Show(My.Resources.JobUpload.ValidateSource, My.Resources.JobUpload.Validate, MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
                    Return False
                End If

            Case SharedConstants.ExportType.Dbf
                If ExportPathTextBox.Text = "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    ExportPathTextBox.Select()
                    MessageBox.Show(My.Resources.JobUpload.ValidateSource, My.Resources.JobUpload.Validate, MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
                    Return False
                End If

            Case SharedConstants.ExportType.Xml, SharedConstants.ExportType.Text,
                 SharedConstants.ExportType.Csv
                If ExportPathTextBox.Text = "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    ExportPathTextBox.Select()
                    MessageBox.Show(My.Resources.JobUpload.ValidateSource, My.Resources.JobUpload.Validate, MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
                    Return False
                End If

            ' SQL Server and SQL Azure need an export path plus either a table name or a SQL
            ' statement.
            Case SharedConstants.ExportType.SqlServer, SharedConstants.ExportType.SqlAzure
                If ExportPathTextBox.Text = "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    ExportPathTextBox.Select()
                    MessageBox.Show(My.Resources.JobUpload.ValidateSource, My.Resources.JobUpload.Validate, MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
                    Return False
                ElseIf TableNameTextBox.Text = "" And SQLStatementTextBox.Text = "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    TableNameTextBox.Select()
                    MessageBox.Show(My.Resources.JobUpload.ValidateTable, My.Resources.JobUpload.Validate, MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
                    Return False
                End If

            ' The SqlCe variants take their table from TableNameTopTextBox. A SQL statement is not
            ' accepted in its place here, unlike the SQL Server branch.
            Case SharedConstants.ExportType.SqlCe, SharedConstants.ExportType.SqlCe4
                If ExportPathTextBox.Text = "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    ExportPathTextBox.Select()
                    MessageBox.Show(My.Resources.JobUpload.ValidateSource, My.Resources.JobUpload.Validate, MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
                    Return False
                ElseIf TableNameTopTextBox.Text = "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    TableNameTextBox.Select()
                    MessageBox.Show(My.Resources.JobUpload.ValidateTable, My.Resources.JobUpload.Validate, MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
                    Return False
                End If

            ' These file-database and Json types read their location from ExportFileTextBox rather
            ' than the export path box. They then need a table name or SQL statement, and finally
            ' a server entry.
            Case SharedConstants.ExportType.Access, SharedConstants.ExportType.FoxPro, SharedConstants.ExportType.SqLite, SharedConstants.ExportType.Json
                If ExportFileTextBox.Text = "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    ExportFileTextBox.Select()
                    MessageBox.Show(My.Resources.JobUpload.ValidateDatabase, My.Resources.JobUpload.Validate, MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
                    Return False
                ElseIf TableNameTextBox.Text = "" And SQLStatementTextBox.Text = "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    TableNameTextBox.Select()
                    MessageBox.Show(My.Resources.JobUpload.ValidateTable, My.Resources.JobUpload.Validate, MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
                    Return False
                ElseIf DatabaseServerTextBox.Text = "" And ExportTypeComboBox.SelectedValue <> SharedConstants.ExportType.SqLite Then
                    TabControl1.SelectTab(inSettingsTab)
                    DatabaseServerTextBox.Select()
                    MessageBox.Show(My.Resources.JobUpload.ValidateServer, My.Resources.JobUpload.Validate, MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
                    Return False
                End If

            ' For MySQL the export path box is the only requirement, and its warning is the
            ' connection-string message rather than the source one.
            Case SharedConstants.ExportType.MySQL
                If ExportPathTextBox.Text = "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    ExportPathTextBox.Select()
                    MessageBox.Show(My.Resources.JobUpload.ValidateConnectionString, My.Resources.JobUpload.Validate, MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
                    Return False
                End If

            ' For these record types, SQLStatementTextBox holds a comma-separated list of field
            ' names rather than a query. Each name must appear in the matching known-field
            ' collection or end in "_Custom". For example, "Name, Phone_Custom, Foo" accepts Name
            ' if it is known, skips the check for Phone_Custom, and reports "Foo " in the warning.
            Case SharedConstants.ExportType.Customers
                ' The outer Trim only strips the ends of the whole text. A whitespace-only entry,
                ' such as the middle of "Name, ,Phone", survives RemoveEmptyEntries and is checked
                ' as an empty name after its own Trim. An empty text box yields no entries, so the
                ' rule passes.
                Dim fields() As String = SQLStatementTextBox.Text.Trim().Split({","}, StringSplitOptions.RemoveEmptyEntries)
                Dim CheckFields As String = ""
                For Each field As String In fields
                    ' Strings.Right returns the whole string when it is shorter than seven
                    ' characters, so the suffix test never throws on short names. Under Option
                    ' Compare Text, "_custom" in any casing also matches.
                    If Not InQB.CustomerFields.Contains(field.Trim) AndAlso Not Strings.Right(field.Trim, 7) = "_Custom" Then
                        CheckFields &= field.Trim & " "
                    End If
                Next
                ' Unrecognised names are collected with a trailing space each, so the list is
                ' non-empty only when at least one name failed. All failures are reported together
                ' in a single warning through the format placeholder.
                If CheckFields <> "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    SQLStatementTextBox.Select()
                    MessageBox.Show(String.Format(My.Resources.JobUpload.ValidateFields, CheckFields), My.Resources.JobUpload.Validate,
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

            ' Same list rule as Customers, but checked against the item field collection with the
            ' "_Custom" exemption.
            Case SharedConstants.ExportType.Items
                Dim fields() As String = SQLStatementTextBox.Text.Trim().Split({","}, StringSplitOptions.RemoveEmptyEntries)
                Dim CheckFields As String = ""
                For Each field As String In fields
                    If Not InQB.ItemFields.Contains(field.Trim) AndAlso Not Strings.Right(field.Trim, 7) = "_Custom" Then
                        CheckFields &= field.Trim & " "
                    End If
                Next
                If CheckFields <> "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    SQLStatementTextBox.Select()
                    MessageBox.Show(String.Format(My.Resources.JobUpload.ValidateFields, CheckFields), My.Resources.JobUpload.Validate,
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

            ' Same list rule, validated against the vendor field collection.
            Case SharedConstants.ExportType.Vendors
                Dim fields() As String = SQLStatementTextBox.Text.Trim().Split({","}, StringSplitOptions.RemoveEmptyEntries)
                Dim CheckFields As String = ""
                For Each field As String In fields
                    If Not InQB.VendorFields.Contains(field.Trim) AndAlso Not Strings.Right(field.Trim, 7) = "_Custom" Then
                        CheckFields &= field.Trim & " "
                    End If
                Next
                If CheckFields <> "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    SQLStatementTextBox.Select()
                    MessageBox.Show(String.Format(My.Resources.JobUpload.ValidateFields, CheckFields), My.Resources.JobUpload.Validate,
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

            ' Same list rule, validated against the employee field collection.
            Case SharedConstants.ExportType.Employees
                Dim fields() As String = SQLStatementTextBox.Text.Trim().Split({","}, StringSplitOptions.RemoveEmptyEntries)
                Dim CheckFields As String = ""
                For Each field As String In fields
                    If Not InQB.EmployeeFields.Contains(field.Trim) AndAlso Not Strings.Right(field.Trim, 7) = "_Custom" Then
                        CheckFields &= field.Trim & " "
                    End If
                Next
                If CheckFields <> "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    SQLStatementTextBox.Select()
                    MessageBox.Show(String.Format(My.Resources.JobUpload.ValidateFields, CheckFields), My.Resources.JobUpload.Validate,
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

            ' Same list rule, validated against the ship-to field collection.
            Case SharedConstants.ExportType.ShipTos
                Dim fields() As String = SQLStatementTextBox.Text.Trim().Split({","}, StringSplitOptions.RemoveEmptyEntries)
                Dim CheckFields As String = ""
                For Each field As String In fields
                    If Not InQB.ShipToFields.Contains(field.Trim) AndAlso Not Strings.Right(field.Trim, 7) = "_Custom" Then
                        CheckFields &= field.Trim & " "
                    End If
                Next
                If CheckFields <> "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    SQLStatementTextBox.Select()
                    MessageBox.Show(String.Format(My.Resources.JobUpload.ValidateFields, CheckFields), My.Resources.JobUpload.Validate,
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

            ' Same list rule, validated against the invoice field collection.
            Case SharedConstants.ExportType.Invoices
                Dim fields() As String = SQLStatementTextBox.Text.Trim().Split({","}, StringSplitOptions.RemoveEmptyEntries)
                Dim CheckFields As String = ""
                For Each field As String In fields
                    If Not InQB.InvoiceFields.Contains(field.Trim) AndAlso Not Strings.Right(field.Trim, 7) = "_Custom" Then
                        CheckFields &= field.Trim & " "
                    End If
                Next
                If CheckFields <> "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    SQLStatementTextBox.Select()
                    MessageBox.Show(String.Format(My.Resources.JobUpload.ValidateFields, CheckFields), My.Resources.JobUpload.Validate,
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

            ' The Networkfleet vehicle and driver lists exempt names ending in "_Alias" instead of
            ' "_Custom". The suffix is six characters long, hence the shorter Right call.
            Case SharedConstants.ExportType.Vehicles
                Dim fields() As String = SQLStatementTextBox.Text.Trim().Split({","}, StringSplitOptions.RemoveEmptyEntries)
                Dim CheckFields As String = ""
                For Each field As String In fields
                    If Not InNetworkfleet.VehicleFields.Contains(field.Trim) AndAlso Not Strings.Right(field.Trim, 6) = "_Alias" Then
                        CheckFields &= field.Trim & " "
                    End If
                Next
                If CheckFields <> "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    SQLStatementTextBox.Select()
                    MessageBox.Show(String.Format(My.Resources.JobUpload.ValidateFields, CheckFields), My.Resources.JobUpload.Validate,
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

            ' Same alias-exempt rule, checked against the Networkfleet driver field collection.
            Case SharedConstants.ExportType.Drivers
                Dim fields() As String = SQLStatementTextBox.Text.Trim().Split({","}, StringSplitOptions.RemoveEmptyEntries)
                Dim CheckFields As String = ""
                For Each field As String In fields
                    If Not InNetworkfleet.DriverFields.Contains(field.Trim) AndAlso Not Strings.Right(field.Trim, 6) = "_Alias" Then
                        CheckFields &= field.Trim & " "
                    End If
                Next
                If CheckFields <> "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    SQLStatementTextBox.Select()
                    MessageBox.Show(String.Format(My.Resources.JobUpload.ValidateFields, CheckFields), My.Resources.JobUpload.Validate,
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

            ' The Fleetmatics vehicle list has no suffix exemption, so every name must appear in
            ' the collection exactly. Case still does not matter if the collection compares using
            ' this file's Option Compare Text.
            Case SharedConstants.ExportType.FleetmaticsVehicles
                Dim fields() As String = SQLStatementTextBox.Text.Trim().Split({","}, StringSplitOptions.RemoveEmptyEntries)
                Dim CheckFields As String = ""
                For Each field As String In fields
                    If Not InFleetmatics.VehicleFields.Contains(field.Trim) Then
                        CheckFields &= field.Trim & " "
                    End If
                Next
                If CheckFields <> "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    SQLStatementTextBox.Select()
                    MessageBox.Show(String.Format(My.Resources.JobUpload.ValidateFields, CheckFields), My.Resources.JobUpload.Validate,
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

            ' The HL7 lists likewise allow no suffix exemption. Each trimmed name must be a member
            ' of the collection for its record type.
            Case SharedConstants.ExportType.Allergys
                Dim fields() As String = SQLStatementTextBox.Text.Trim().Split({","}, StringSplitOptions.RemoveEmptyEntries)
                Dim CheckFields As String = ""
                For Each field As String In fields
                    If Not InHL7.AllergyFields.Contains(field.Trim) Then
                        CheckFields &= field.Trim & " "
                    End If
                Next
                If CheckFields <> "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    SQLStatementTextBox.Select()
                    MessageBox.Show(String.Format(My.Resources.JobUpload.ValidateFields, CheckFields), My.Resources.JobUpload.Validate,
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

            ' Same rule, checked against the HL7 diagnosis field collection.
            Case SharedConstants.ExportType.Diagnosiss
                Dim fields() As String = SQLStatementTextBox.Text.Trim().Split({","}, StringSplitOptions.RemoveEmptyEntries)
                Dim CheckFields As String = ""
                For Each field As String In fields
                    If Not InHL7.DiagnosisFields.Contains(field.Trim) Then
                        CheckFields &= field.Trim & " "
                    End If
                Next
                If CheckFields <> "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    SQLStatementTextBox.Select()
                    MessageBox.Show(String.Format(My.Resources.JobUpload.ValidateFields, CheckFields), My.Resources.JobUpload.Validate,
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

            ' Same rule, checked against the HL7 insurance field collection.
            Case SharedConstants.ExportType.Insurances
                Dim fields() As String = SQLStatementTextBox.Text.Trim().Split({","}, StringSplitOptions.RemoveEmptyEntries)
                Dim CheckFields As String = ""
                For Each field As String In fields
                    If Not InHL7.InsuranceFields.Contains(field.Trim) Then
                        CheckFields &= field.Trim & " "
                    End If
                Next
                If CheckFields <> "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    SQLStatementTextBox.Select()
                    MessageBox.Show(String.Format(My.Resources.JobUpload.ValidateFields, CheckFields), My.Resources.JobUpload.Validate,
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

            ' Same rule, checked against the HL7 kin field collection.
            Case SharedConstants.ExportType.Kins
                Dim fields() As String = SQLStatementTextBox.Text.Trim().Split({","}, StringSplitOptions.RemoveEmptyEntries)
                Dim CheckFields As String = ""
                For Each field As String In fields
                    If Not InHL7.KinFields.Contains(field.Trim) Then
                        CheckFields &= field.Trim & " "
                    End If
                Next
                If CheckFields <> "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    SQLStatementTextBox.Select()
                    MessageBox.Show(String.Format(My.Resources.JobUpload.ValidateFields, CheckFields), My.Resources.JobUpload.Validate,
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

            ' Same rule, checked against the HL7 patient field collection.
            Case SharedConstants.ExportType.Patients
                Dim fields() As String = SQLStatementTextBox.Text.Trim().Split({","}, StringSplitOptions.RemoveEmptyEntries)
                Dim CheckFields As String = ""
                For Each field As String In fields
                    If Not InHL7.PatientFields.Contains(field.Trim) Then
                        CheckFields &= field.Trim & " "
                    End If
                Next
                If CheckFields <> "" Then
                    TabControl1.SelectTab(inSettingsTab)
                    SQLStatementTextBox.Select()
                    MessageBox.Show(String.Format(My.Resources.JobUpload.ValidateFields, CheckFields), My.Resources.JobUpload.Validate,
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

        End Select
        ' The job name is checked last, after every other rule has passed, so it is reported only
        ' when the rest of the form is already valid.
        If JobNameTextBox.Text = "" Then
            TabControl1.SelectTab(inSettingsTab)
            JobNameTextBox.Select()
            MessageBox.Show(My.Resources.JobUpload.ValidateJob, My.Resources.JobUpload.Validate, MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
            Return False
        End If

        ' Reached only when no rule above returned early. Every applicable check for the selected
        ' export type has passed at this point.
        Return True
    End Function
#End Region

#End Region


End Class
