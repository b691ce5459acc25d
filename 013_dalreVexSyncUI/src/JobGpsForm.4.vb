' Handles three form actions: previewing the job's SQL, reacting to a GPS format change, and
' keeping the export file name's extension in step with the chosen export type. Preview and GPS
' changes both commit pending edits, copy the Job table into a fresh JobDataTable, wrap its first
' row in a JobMessage and hand it to MsgSender. Option Compare Text makes every string comparison
' here case-insensitive, including the extension match in ConfigureExtension.
Option Compare Text

Imports System.Data.OleDb
Imports System.Net.Mail
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32

Partial Public Class JobGpsForm
    Inherits BaseForm

    Private Sub PreviewSqlButton_Click(sender As Object, e As EventArgs) Handles PreviewSqlButton.Click

        ' The flag is set on both paths, whether cached rows are reused or a new load is sent.
        Me.IsPreviewStatement = True

        Dim executeLoad As Boolean = True
        ' When preview rows are already loaded, they are shown directly and no message is sent.
        If PreviewDataTable IsNot Nothing AndAlso PreviewDataTable.Rows.Count > 0 Then
            executeLoad = False
            Me.PreviewStatement(Me.PreviewDataTable, Me.SQLStatementTextBox.Text)
        End If

        If executeLoad Then
            treeResults.Focus()
            Me.TreeProgressBar.Visible = True
            ' The pickers hold local times, so the temporary range is stored in UTC before the job
            ' row is copied.
            JobRow.TempBeginDate = Me.BeginDateTimePicker.Value.ToUniversalTime
            JobRow.TempEndDate = Me.EndDateTimePicker.Value.ToUniversalTime
            ' Pending control edits must be pushed into the data sets before AcceptChanges, or the
            ' copied row would miss them.
            Me.JobBindingSource.EndEdit()
            Me.SchemaBindingSource.EndEdit()
            JobDataSet.AcceptChanges()
            Me.ConfigureSqlStatement()

            Dim jobDataTable As New Model.JobDataSet.JobDataTable
            ' OverwriteChanges fills a separate table, so the message holds its own row rather
            ' than the one bound to the form. Rows(0) expects Job to hold at least one row.
            JobDataSet.Job.CopyToDataTable(jobDataTable, LoadOption.OverwriteChanges)

            Dim m As New JobMessage(SharedConstants.JobCommandType.Preview, SharedConstants.JobSourceType.JobGps, CType(jobDataTable.Rows(0), Model.JobDataSet.JobRow), SchemaDataSet, Nothing, ErrorDataSet, Nothing, FormDataSet, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            Me.MsgSender.SendMessage(m)

            Me.ClickFeedback()
        End If
    End Sub
    Private Sub GpsFormatComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GpsFormatComboBox.SelectedIndexChanged
        ' Changes raised while IsActive is false send nothing.
        If Me.IsActive Then
            Me.JobBindingSource.EndEdit()
            Dim jobDataTable As New Model.JobDataSet.JobDataTable
            JobDataSet.Job.CopyToDataTable(jobDataTable, LoadOption.OverwriteChanges)
            Dim m As New JobMessage(SharedConstants.JobCommandType.GpsChange, SharedConstants.JobSourceType.JobGps, CType(jobDataTable.Rows(0), Model.JobDataSet.JobRow), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, DeviceDataSet, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' Old results are cleared and the progress bar shown before the message goes out.
            treeResults.Nodes.Clear()
            Me.TreeProgressBar.Visible = True
            Me.MsgSender.SendMessage(m)
        End If
    End Sub

    Private Sub OpenSettings()

        Dim settingsForm As New dalreVex.Sync.UI.JobSettingsForm(JobRow)
        ' ReceiveData is the callback the settings form uses to return the row. Show is non-modal,
        ' so this method returns at once.
        settingsForm._ReturnRow = AddressOf Me.ReceiveData
        settingsForm.Show()

    End Sub
    Private Sub ConfigureExtension()

        If Me.IsActive Then
            ' Splitting "report.v2.csv" gives three parts, so extensionExt stays empty and
            ' extensionName is "report". Choosing XML then yields "report.xml".
            Dim extensionInfo() As String = Me.ExportFileTextBox.Text.Split(".")
            Dim extensionName As String = ""
            Dim extensionExt As String = ""
            If extensionInfo.Count > 0 Then
                extensionName = extensionInfo(0)
                If extensionInfo.Count = 2 Then extensionExt = extensionInfo(1)

                Select Case Me.ExportTypeComboBox.SelectedValue
                    Case SharedConstants.ExportType.XML
                        Me.ExportFileTextBox.Text = extensionName & ".xml"
                    Case SharedConstants.ExportType.JSON
                        Me.ExportFileTextBox.Text = extensionName & ".json"
                    Case SharedConstants.ExportType.CSV
                        Me.ExportFileTextBox.Text = extensionName & ".csv"
                    Case SharedConstants.ExportType.DelimitedTxt, SharedConstants.ExportType.FixedTxt
                        ' A text file keeps its own extension, so "data.dat" is left as it is;
                        ' only a bare name gains ".txt".
                        If extensionExt = "" Then
                            Me.ExportFileTextBox.Text = extensionName & ".txt"
                        End If
                    Case SharedConstants.ExportType.Access_2000_2003, SharedConstants.ExportType.Access_2010
                        Me.ExportFileTextBox.Text = extensionName & ".mdb"
                    Case SharedConstants.ExportType.Access_2007_2010_2013, SharedConstants.ExportType.Access_2013_2016
                        Me.ExportFileTextBox.Text = extensionName & ".accdb"
                    Case SharedConstants.ExportType.Excel_2003
                        Me.ExportFileTextBox.Text = extensionName & ".xls"
                    Case SharedConstants.ExportType.Excel_2007_2010_2013
                        Me.ExportFileTextBox.Text = extensionName & ".xlsx"
                    Case SharedConstants.ExportType.Excel_2013_2016
                        Me.ExportFileTextBox.Text = extensionName & ".xlsm"
                    Case SharedConstants.ExportType.relatedTables, SharedConstants.ExportType.NationBuilder, SharedConstants.ExportType.SalesForce, SharedConstants.ExportType.Dynamics, SharedConstants.ExportType.InfusionSoft, SharedConstants.ExportType.Gov_DIBBS, SharedConstants.ExportType.Gov_eDoctors, SharedConstants.ExportType.Zoho
                        ' Known extensions are stripped for these export types. Because comparison
                        ' ignores case, "Out.CSV" becomes "Out".
                        Select Case extensionExt
                            Case "xml", "csv", "txt", "mdb", "accdb", "xls", "xlsx", "xlsm"
                                Me.ExportFileTextBox.Text = extensionName
                        End Select
                End Select
            End If
        End If
    End Sub

End Class
