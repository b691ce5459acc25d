' Keeps the export-job form's dependent controls in step with the chosen export type. It rebuilds
' the SQL statement or field-list text and sets whether it can be edited, picks icons for the
' browse and move-to buttons from the export type and the file-system type held in each button's
' Tag, and loads and checks the weekly schedule. The three Configure routines read the export type
' from ExportTypeComboBox.SelectedValue, so that box must be bound before they run.
' ConfigureSqlStatement and BindSchedule do nothing until IsActive is true. Option Compare Text
' makes string comparisons in this class case-insensitive.
Option Compare Text
Option Infer On
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Shared
Imports Microsoft.VisualBasic.PowerPacks
Imports MySql.Data.MySqlClient
Imports Oracle.DataAccess.Client

Partial Public Class JobUploadForm
    Inherits BaseForm

    ''' <summary>
    ''' Sets the SQL box's text and editability and the table-name boxes' enabled state from two
    ''' inputs: the edit check box and the export type. Export types not named in a branch leave
    ''' every control as it was.
    ''' </summary>
    Private Sub ConfigureSqlStatement()
        If IsActive Then
            ' Edit mode keeps whatever text is already in the SQL box and only unlocks it. For
            ' database types it also disables the table-name boxes, so a hand-written statement is
            ' not tied to a table name.
            If SQLStatementEditCheckBox.Checked Then
                Select Case ExportTypeComboBox.SelectedValue
                    ' File-style types only re-enable the top table-name box here; the read-only
                    ' state of the SQL box is not changed.
                    Case ExportType.Xml, ExportType.Text, ExportType.Pdf
                        TableNameTopTextBox.Enabled = True
                    Case ExportType.Access, ExportType.Excel, ExportType.Sql, ExportType.MySql, ExportType.Oracle, ExportType.RFMicroMIS4, ExportType.Sybase
                        SQLStatementTextBox.ReadOnly = False
                        TableNameTextBox.Enabled = False
                        TableNameTopTextBox.Enabled = False
                    Case ExportType.QuickBooksCustomer, ExportType.QuickBooksItem, ExportType.QuickBooksVendor, ExportType.QuickBooksEmployee, ExportType.QuickBooksShipTo, ExportType.QuickBooksInvoice
                        SQLStatementTextBox.ReadOnly = False
                    Case ExportType.NetworkfleetVehicle, ExportType.NetworkfleetDriver, ExportType.FleetmaticsVehicle
                        SQLStatementTextBox.ReadOnly = False
                    Case ExportType.QuickBooksTerm, ExportType.QuickBooksPayment, ExportType.QuickBooksPurchaseOrder
                        SQLStatementTextBox.ReadOnly = False
                    Case ExportType.AnywherePatient, ExportType.AnywherePatientIdentification, ExportType.AnywherePatientDiagnosis, ExportType.AnywherePatientInsurance, ExportType.AnywherePatientContact
                        SQLStatementTextBox.ReadOnly = False
                    Case ExportType.GreatPlainsCustomer
                        SQLStatementTextBox.ReadOnly = False
                End Select
            Else
                ' Leaving edit mode locks the SQL box and re-enables both table-name boxes, then
                ' overwrites the text with a generated default for the type, discarding any hand
                ' edits.
                SQLStatementTextBox.ReadOnly = True

                TableNameTextBox.Enabled = True
                TableNameTopTextBox.Enabled = True

                Select Case ExportTypeComboBox.SelectedValue
                    Case ExportType.Access, ExportType.Excel
                        ' Access and Excel take their table name from TableNameTopTextBox, while
                        ' the other database types below use TableNameTextBox.
                        SQLStatementTextBox.Text = SqlHelper.GetAccessSelectStatement(TableNameTopTextBox.Text)
                        ' Each generated default sets Modified so the new text counts as changed
                        ' even though the user did not type it.
                        SQLStatementTextBox.Modified = True

                    Case ExportType.Sql
                        SQLStatementTextBox.Text = SqlHelper.GetSqlSelectStatement(TableNameTextBox.Text)
                        SQLStatementTextBox.Modified = True
                    Case ExportType.MySql
                        SQLStatementTextBox.Text = SqlHelper.GetMySqlSelectStatement(TableNameTextBox.Text)
                        SQLStatementTextBox.Modified = True

                    Case ExportType.Oracle
                        SQLStatementTextBox.Text = SqlHelper.GetOracleSelectStatement(TableNameTextBox.Text)
                        SQLStatementTextBox.Modified = True
                    Case ExportType.Sybase
                        SQLStatementTextBox.Text = SqlHelper.GetAseSelectStatement(TableNameTextBox.Text)
                        SQLStatementTextBox.Modified = True
                    ' These types get no generated text and stay editable even outside edit mode,
                    ' which overrides the read-only setting made above.
                    Case ExportType.RFMicroMIS, ExportType.RFMicroMIS4, ExportType.Sql2012, ExportType.VendorBatch
                        SQLStatementTextBox.ReadOnly = False
                    Case ExportType.QuickBooksCustomer
                        ' The QuickBooks, Networkfleet and Fleetmatics defaults are
                        ' comma-separated field lists taken from the matching In* class, not SQL
                        ' statements.
                        SQLStatementTextBox.Text = InQB.DefaultCustomerFields
                        SQLStatementTextBox.Modified = True
                    Case ExportType.QuickBooksItem
                        SQLStatementTextBox.Text = InQB.DefaultItemFields
                        SQLStatementTextBox.Modified = True
                    Case ExportType.QuickBooksVendor
                        SQLStatementTextBox.Text = InQB.DefaultVendorFields
                        SQLStatementTextBox.Modified = True
                    Case ExportType.QuickBooksEmployee
                        SQLStatementTextBox.Text = InQB.DefaultEmployeeFields
                        SQLStatementTextBox.Modified = True
                    Case ExportType.QuickBooksShipTo
                        SQLStatementTextBox.Text = InQB.DefaultShipToFields
                        SQLStatementTextBox.Modified = True
                    Case ExportType.QuickBooksInvoice
                        SQLStatementTextBox.Text = InQB.DefaultInvoiceFields
                        SQLStatementTextBox.Modified = True
                    Case ExportType.NetworkfleetVehicle
                        SQLStatementTextBox.Text = InNetworkfleet.DefaultVehicleFields
                        SQLStatementTextBox.Modified = True
                    Case ExportType.NetworkfleetDriver
                        SQLStatementTextBox.Text = InNetworkfleet.DefaultDriverFields
                        SQLStatementTextBox.Modified = True
                    Case ExportType.FleetmaticsVehicle
                        SQLStatementTextBox.Text = InFleetmatics.DefaultVehicleFields
                        SQLStatementTextBox.Modified = True

                    ' These types use field lists written inline here instead of a shared default.
                    Case ExportType.QuickBooksTerm
                        SQLStatementTextBox.Text = "Id,DisplayName,TaxCode,Taxable,TaxRate,BillAddress1,BillAddress2,BillAddress3,BillAddress4,BillCity,BillState,BillPostalCode,BillCountry"
                        SQLStatementTextBox.Modified = True
                    Case ExportType.QuickBooksPayment
                        SQLStatementTextBox.Text = "Id,Name,Type,Taxable,Price"
                        SQLStatementTextBox.Modified = True
                    Case ExportType.QuickBooksPurchaseOrder
                        SQLStatementTextBox.Text = "Id,DisplayName,BillAddress1,BillAddress2,BillAddress3,BillAddress4,BillCity,BillState,BillPostalCode,BillCountry"
                        SQLStatementTextBox.Modified = True
                    Case ExportType.AnywherePatient
                        SQLStatementTextBox.Text = "PatientId,AccountNumber,ExternalPatientId,FirstName,LastName,MiddleInitial,BirthDate,Address,City,State,Zip"
                        SQLStatementTextBox.Modified = True
                    Case ExportType.AnywherePatientIdentification
                        SQLStatementTextBox.Text = "PatientId,Description,IdentificationTime"
                        SQLStatementTextBox.Modified = True
                    Case ExportType.AnywherePatientDiagnosis
                        SQLStatementTextBox.Text = "PatientId,Code,CodeDescription,Description,DiagnosisTime,Type,Priority"
                        SQLStatementTextBox.Modified = True
                    Case ExportType.AnywherePatientInsurance
                        SQLStatementTextBox.Text = "PatientId,PlanId,PolicyNumber,CompanyName,InsuredLastName,InsuredFirstName"
                        SQLStatementTextBox.Modified = True
                    Case ExportType.AnywherePatientContact
                        SQLStatementTextBox.Text = "PatientId,LastName,FirstName,Relationship,HomePhone"
                        SQLStatementTextBox.Modified = True
                    Case ExportType.GreatPlainsCustomer
                        ' The Great Plains field list is built from JobRow and can throw. The
                        ' error is shown in a message box, and the SQL box keeps its earlier text
                        ' and Modified state.
                        Try
                            SQLStatementTextBox.Text = InGreatPlains.GetDefaultCustomerFields(JobRow)
                            SQLStatementTextBox.Modified = True
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "Error")
                        End Try
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the browse button's icon. For file-based exports it shows the storage provider from
    ''' the FileSystemType in BrowseButton.Tag; a Tag that matches no case leaves the current image
    ''' unchanged.
    ''' </summary>
    Private Sub ConfigureBrowseButton()
        Select Case ExportTypeComboBox.SelectedValue
            Case ExportType.Image, ExportType.Csv, ExportType.Xml, ExportType.Text, ExportType.Pdf, ExportType.Json
                Select Case BrowseButton.Tag
                    Case FileSystemType.Local
                        BrowseButton.Image = My.Resources.BrowseFolder_16x16
                    Case FileSystemType.Dropbox
                        BrowseButton.Image = My.Resources.dropbox_windows_16x16
                    Case FileSystemType.Box
                        BrowseButton.Image = My.Resources.box_navy_16x16
                    Case FileSystemType.Drive
                        BrowseButton.Image = My.Resources.drive_16
                    Case FileSystemType.Sftp
                        BrowseButton.Image = My.Resources.BrowseSftp_16x16
                End Select
            ' For the QuickBooks types the button acts as refresh when ExportPathTextBox is empty
            ' and as delete when it holds text, so this must run again after that text changes.
            Case ExportType.QuickBooksCustomer, ExportType.QuickBooksItem, ExportType.QuickBooksVendor, ExportType.QuickBooksEmployee, ExportType.QuickBooksShipTo, ExportType.QuickBooksInvoice
                If ExportPathTextBox.Text = "" Then
                    BrowseButton.Image = My.Resources.Refresh_16x16
                Else
                    BrowseButton.Image = My.Resources.Delete_16x16
                End If
            Case Else
                BrowseButton.Image = My.Resources.BrowseFolder_16x16
        End Select
    End Sub


    ''' <summary>
    ''' Same icon choice as ConfigureBrowseButton, driven by MoveToButton.Tag. Json is not in the
    ''' file-based list here, so a Json export gets the default folder icon.
    ''' </summary>
    Private Sub ConfigureMoveToButton()
        Select Case ExportTypeComboBox.SelectedValue
            Case ExportType.Image, ExportType.Csv, ExportType.Xml, ExportType.Text, ExportType.Pdf
                Select Case MoveToButton.Tag
                    Case FileSystemType.Local
                        MoveToButton.Image = My.Resources.BrowseFolder_16x16
                    Case FileSystemType.Dropbox
                        MoveToButton.Image = My.Resources.dropbox_windows_16x16
                    Case FileSystemType.Box
                        MoveToButton.Image = My.Resources.box_navy_16x16
                    Case FileSystemType.Drive
                        MoveToButton.Image = My.Resources.drive_16
                    Case FileSystemType.Sftp
                        MoveToButton.Image = My.Resources.BrowseSftp_16x16
                End Select
            Case Else
                MoveToButton.Image = My.Resources.BrowseFolder_16x16
        End Select
    End Sub

    ''' <summary>
    ''' The schedule controls can be edited only while scheduling is ticked.
    ''' </summary>
    Private Sub ScheduleCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ScheduleCheckBox.CheckedChanged
        ScheduleGroupBox.Enabled = ScheduleCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Returns False and guides the user to the schedule tab when the start time is not before the
    ''' stop time. It checks only when JobRow exists and its Schedule flag is set; otherwise it
    ''' returns True.
    ''' </summary>
    Private Function ValidateSchedule() As Boolean
        If Not JobRow Is Nothing AndAlso JobRow.Schedule = True Then
            Dim startDate As Date = DateTimePicker1.Value
            Dim stopDate As Date = DateTimePicker2.Value
            ' Both pickers are moved onto the same fixed date and their seconds dropped, so only
            ' hour and minute are compared. For example, a start of 22:00 and stop of 06:00 fails,
            ' because a window cannot run past midnight.
            Dim dtFrom As Date = New Date(2000, 1, 1, startDate.Hour, startDate.Minute, 0)
            Dim dtTo As Date = New Date(2000, 1, 1, stopDate.Hour, stopDate.Minute, 0)

            ' Equal times also fail: 09:30 to 09:30 gives dtFrom = dtTo.
            If dtFrom >= dtTo Then
                [MessageBox].Show([Shared].My.Resources.Job.ValidSchedule, [Shared].My.Resources.JobUpload.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' The tab that was showing is saved in CurrentSelectedTab before switching, then
                ' focus goes to the start picker.
                CurrentSelectedTab = TabControl1.SelectedIndex
                TabControl1.SelectTab(Me.inScheduleTab)
                DateTimePicker1.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Loads the schedule from JobRow into the form. It only disables the group box and only ticks
    ''' day boxes; it never enables the box or clears a tick, so earlier state remains for anything
    ''' not listed.
    ''' </summary>
    Private Sub BindSchedule()
        If IsActive Then
            If Not JobRow.Schedule Then
                ScheduleGroupBox.Enabled = False
            End If

            ' ScheduleDays is read as comma-separated day numbers. For example, "1,3,5" ticks
            ' Monday, Wednesday and Friday.
            Dim scheduleDay() As String = JobRow.ScheduleDays.Split(",")
            For i% = 0 To scheduleDay.Count - 1
                Dim day$ = scheduleDay(i)
                ' Each string piece is compared with the integer cases, 0 for Sunday through 6 for
                ' Saturday. Numbers outside that range match no case and are skipped.
                Select Case day
                    Case 0
                        Me.SundayCheckBox.Checked = True
                    Case 1
                        Me.MondayCheckBox.Checked = True
                    Case 2
                        Me.TuesdayCheckBox.Checked = True
                    Case 3
                        Me.WednesdayCheckBox.Checked = True
                    Case 4
                        Me.ThursdayCheckBox.Checked = True
                    Case 5
                        Me.FridayCheckBox.Checked = True
                    Case 6
                        Me.SaturdayCheckBox.Checked = True
                End Select
            Next
        End If
    End Sub
End Class
