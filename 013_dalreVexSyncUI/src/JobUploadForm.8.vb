' Lets the upload form reload its job log into the report, fetch the job's mobile units and fill a
' default SharePoint view query. Both log buttons empty LogDataSet, merge a fresh parse for the
' current job from Utilities.Log and redraw ReportViewer1. The query box is filled only on its
' first entry while it is empty and the export type is SharePoint.
Option Compare Text

Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Shared
Imports Microsoft.SharePoint.Client
Imports System.IO
Imports System.Xml
Partial Public Class JobUploadForm
    Inherits BaseForm

    Public Delegate Sub ReturnRow(ByVal sender As Object)

    Private Sub RefreshToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        RefreshToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Clearing before Merge stops rows from an earlier parse from piling up beside the new
        ' ones.
        LogDataSet.Clear()
        LogDataSet.Merge(Utilities.Log.Instance.ParseLog(False, JobRow.JobID, [Shared].Vars.Inst.Vals.ParseLogFiles))

        ReportViewer1.RefreshReport()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub LoadAllLogToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        LoadAllLogToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        LogDataSet.Clear()
        ' Differs from the refresh button only in passing True instead of False as the first
        ' ParseLog argument.
        LogDataSet.Merge(Utilities.Log.Instance.ParseLog(True, JobRow.JobID, [Shared].Vars.Inst.Vals.ParseLogFiles))

        ReportViewer1.RefreshReport()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim resultXMLSB As String
        Dim ds As DataSet


        Dim Devices = New DeviceDataSet

        ' The stored password is decrypted just for this call; the response is an XML string.
        resultXMLSB = DFRequest.GetMobileUnitsResponse(JobRow.AccountName, JobRow.UserName, New Encryption().Decrypt(JobRow.Password), JobRow.JobID, JobRow.JobName, Nothing, 1)
        ds = New DataSet
        ds.ReadXml(New XmlTextReader(New StringReader(resultXMLSB)))
        ' Expects the XML to yield a MobileUnit table; columns 0, 1 and 3 of each row feed the new
        ' device row.
        For Each r As DataRow In ds.Tables("MobileUnit").Rows
            Devices.Devices.AddDevicesRow(r(0), r(1), r(3), False)
        Next
    End Sub

    Private Sub SQLStatementTextBox_Enter(sender As Object, e As EventArgs) Handles _
        SQLStatementTextBox.Enter
        ' Runs only for SharePoint exports; a non-empty box is never overwritten, so user edits
        ' survive.
        If ExportTypeComboBox.SelectedValue = SharedConstants.ExportType.SharePoint Then

            If SQLStatementTextBox.Text = "" Then
                'set default sql
                Cursor.Current = Cursors.WaitCursor
                Try
                    Using CT As ConnectionSP = ConnectionLocal.GetSharepointConnection(JobRow)
                        ' The list is looked up by the title typed in ExportFileTextBox, and its
                        ' default view's fields become the query.
                        Dim TestVFC As ViewFieldCollection = CT.Web.Lists.GetByTitle(Me.ExportFileTextBox.Text) _
                            .DefaultView.ViewFields
                        CT.Load(TestVFC)
                        CT.ExecuteQuery()
                        If TestVFC.SchemaXml <> "" Then
                            Dim TestSQL = "<View><ViewFields>" & TestVFC.SchemaXml & "</ViewFields></View>"
                            ' Swaps SharePoint's computed LinkTitle field reference for the plain
                            ' Title field.
                            TestSQL = TestSQL.Replace("LinkTitle", "Title")
                            SQLStatementTextBox.Text = TestSQL
                            LogHelper.Log(TestSQL, Role, JobRow.JobID, TraceEventType.Information)
                        End If

                    End Using
                Catch ex As Exception
                    LogHelper.Log(ex, Role, JobRow.JobID)
                End Try
                Cursor.Current = Cursors.Default
            End If

        End If
    End Sub

End Class
