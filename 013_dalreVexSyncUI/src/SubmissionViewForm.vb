' Shows one stored record of a job, picking what to load from the job's type: GPS tracks and
' dispatch records are shown only as raw XML, while submissions are parsed against the job's form
' template, filled in with Networkfleet or Fleetmatics data when the job uses them, and shown as a
' tree, raw XML and a grid of rows. The constructor only stores its arguments, and all loading
' happens in the Load handler. The grid, tree, toolbar and F1 handlers then work on what Load
' filled in, and each logs its failures to the UI. Option Compare Text makes string comparisons
' with = and Select Case in this file case-insensitive.
Option Compare Text

Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports System.Xml

Public Class SubmissionViewForm
    Inherits BaseForm

    ''' <summary>
    ''' Supplies JobType, JobID and the Networkfleet and Fleetmatics flags that steer Load.
    ''' </summary>
    Private Job As JobDataSet.JobRow
    Private RecordID As String
    ''' <summary>
    ''' These flags are read only in Load and passed on to FileHelper to pick which stored copy to
    ''' read. GPS and dispatch use only IsError, and MakeDataFlat goes only to the submission
    ''' parser.
    ''' </summary>
    Private IsError As Boolean
    Private IsEdit As Boolean
    Private IsDelete As Boolean
    Private IsArchive As Boolean
    Private MakeDataFlat As Boolean

    ''' <summary>
    ''' All optional flags default to False, so a plain call reads the normal copy without
    ''' flattening.
    ''' </summary>
    Sub New(Job As JobDataSet.JobRow, RecordID As String, IsError As Boolean, Optional IsEdit As Boolean = False, Optional IsArchive As Boolean = False, Optional MakeDataFlat As Boolean = False, Optional IsDelete As Boolean = False)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.Job = Job
        Me.RecordID = RecordID
        Me.IsError = IsError
        Me.IsEdit = IsEdit
        Me.IsDelete = IsDelete
        Me.IsArchive = IsArchive
        Me.MakeDataFlat = MakeDataFlat
    End Sub

    ''' <summary>
    ''' A JobType other than 3, 2 or 0 matches no case, so the title, tabs and data are left as
    ''' designed. The cursor is reset after the Try block, so it is restored even after a logged
    ''' exception.
    ''' </summary>
    Private Sub XmlViewForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Try
            Select Case Job.JobType
                Case 3
                    Me.Text = My.Resources.SubmissionView.GPS + ": " + RecordID
                    ' The first removal shifts the old second page to index 0, so both calls
                    ' remove the first two pages.
                    TabControl1.TabPages.RemoveAt(0)
                    TabControl1.TabPages.RemoveAt(0)
                    ' The path is shown so the toolbar button can open it in Explorer.
                    PathTextBox.Text = FileHelper.GetGpsTrackPath(Job.JobID, RecordID, IsError)
                    Dim Doc As XmlDocument = FileHelper.GetGpsTrack(Job.JobID, RecordID, IsError, True)
                    If Doc IsNot Nothing Then
                        XmlTextBox.Text = Doc.OuterXml
                    End If
                Case 2
                    Me.Text = My.Resources.SubmissionView.Dispatch + ": " + RecordID
                    TabControl1.TabPages.RemoveAt(0)
                    TabControl1.TabPages.RemoveAt(0)
                    PathTextBox.Text = FileHelper.GetDispatchRecordPath(Job.JobID, RecordID, IsError)
                    Dim Doc As XmlDocument = FileHelper.GetDispatchRecord(Job.JobID, RecordID, IsError, True)
                    If Doc IsNot Nothing Then
                        XmlTextBox.Text = Doc.OuterXml
                    End If
                Case 0
                    Me.Text = My.Resources.SubmissionView.Submission + ": " + RecordID
                    PathTextBox.Text = FileHelper.GetSubmissionPath(Job.JobID, RecordID, IsError,
                                                                    IsEdit, IsArchive, IsDelete)
                    ' This read passes False as the fourth argument and its result is parsed. A
                    ' second read with True at the end of this branch supplies the text shown.
                    Dim Doc As XmlDocument = FileHelper.GetSubmission(Job.JobID, RecordID, IsError, False,
                                                                      IsEdit, IsArchive, "", IsDelete)

                    If Doc IsNot Nothing Then
                        ' Both datasets are always created because the template builder takes them
                        ' as arguments. They are filled only when the job's matching flag is set.
                        Dim Nwf As New NetworkfleetDataSet
                        Dim Fltm As New FleetmaticsDataSet
                        If Job.Networkfleet Then
                            [Shared].Db.LoadNetworkfleet(Nwf, Job.JobID)
                        End If
                        If Job.Fleetmatics Then
                            [Shared].Db.LoadFleetmatics(Fltm, Job.JobID)
                        End If
                        Dim Template As DFTemplate = DFParser.GetTemplateFromTemplate(DFImport.GetFormTemplate(Job, Nothing, False),
                                                                                      Job.JobID, Job.ConvertGridToTable, Job.ExpandSingleRepeats,
                                                                                      Job.Networkfleet, Nwf, Job.Fleetmatics, Fltm)
                        Dim S As DFObjects.Submission = DFParser.ParseSubmissionDocument(Doc, MakeDataFlat, False, False, False, Template, Job.UserName, True, IsDelete)

                        If Job.Networkfleet Then
                            ' The connection starts as Nothing and is disposed here only if it is
                            ' set after PopulateSubmission returns.
                            Dim NwfConnection As dalreVex.Sync.Networkfleet.NetworkfleetConnection = Nothing
                            InNetworkfleet.PopulateSubmission(Job.JobName, Job.JobID, Template, S, Nwf, NwfConnection, Nothing, Nothing)
                            If NwfConnection IsNot Nothing Then
                                NwfConnection.Dispose()
                            End If
                        End If
                        If Job.Fleetmatics Then
                            Dim FltmConnection As dalreVex.Sync.Fleetmatics.FleetmaticsConnection = Nothing
                            InFleetmatics.PopulateSubmission(Job.JobID, Template, S, Fltm, FltmConnection, Nothing)
                            If FltmConnection IsNot Nothing Then
                                FltmConnection.Dispose()
                            End If
                        End If

                        ' BeginUpdate and EndUpdate wrap the add and expand so the tree redraws
                        ' once instead of once per node.
                        TreeView1.BeginUpdate()
                        TreeView1.Nodes.Add(DFTree.GetNodes(S))
                        TreeView1.ExpandAll()
                        TreeView1.EndUpdate()
                        ' Selects the root so the first node is highlighted when the form opens.
                        If TreeView1.Nodes.Count > 0 Then
                            TreeView1.SelectedNode = TreeView1.Nodes(0)
                        End If

                        Doc = Nothing 'free up resources
                        Doc = FileHelper.GetSubmission(Job.JobID, RecordID, IsError, True,
                                                                      IsEdit, IsArchive, "", IsDelete)
                        ' The text box gets the copy read with True, not the parsed copy, which
                        ' was dropped just above.
                        XmlTextBox.Text = Doc.OuterXml
                        Doc = Nothing

                    Else
                        ' The higher index is removed first so that index 1 still names the
                        ' original second page. This leaves the first page.
                        TabControl1.TabPages.RemoveAt(2)
                        TabControl1.TabPages.RemoveAt(1)
                    End If
                    ' Runs for every submission, even when no document was found, so the grid
                    ' bound to SubmissionOutDataSet is filled either way.
                    FileHelper.LoadSubmissionRecDataSet(Job.JobID, RecordID, SubmissionOutDataSet)
            End Select
        Catch ex As Exception
            My.Application.LogToUi(ex, "View Data", , Job.JobID)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ViewToolStripButton_Click(sender As Object, e As EventArgs) Handles ViewToolStripButton.Click
        Try
            ' The /n,/root, switches open a new Explorer window rooted at the path shown in the
            ' text box.
            Shell("explorer /n,/root," & PathTextBox.Text, AppWinStyle.NormalFocus)
        Catch ex As Exception
            My.Application.LogToUi(ex, "View Log")
        End Try
    End Sub

    Private Sub XmlViewForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            Try
                dalreVex.Sync.Shared.HelpHelper.ViewHelp( _
                               HelpHelper.HelpScreen.ViewData)
            Catch ex As Exception
                My.Application.LogToUi(ex, "View Data", , Job.JobID)
            End Try
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Try
            ' A RowIndex of -1 is the header row, so header clicks are ignored.
            If e.RowIndex >= 0 Then
                If e.ColumnIndex = 3 Then
                    ' The grid is bound to the dataset, so each DataBoundItem is a DataRowView
                    ' whose Row is the typed RecRow.
                    Dim row As SubmissionRecDataSet.RecRow = CType(CType(Me.DataGridView1.Rows(e.RowIndex).DataBoundItem, DataRowView).Row, SubmissionRecDataSet.RecRow)
                    If row IsNot Nothing Then
                        Dim m As String = row.ErrorMsg
                        ' Shows the stored error message of the clicked row in the UI log, tagged
                        ' with the job ID.
                        My.Application.LogToUi(m, My.Resources.SubmissionView.SubmissionError, True, Job.JobID, True)
                    End If
                End If
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "View Data", , Job.JobID)
        End Try
    End Sub

    Private Sub DataGridView1_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        Try
            Select Case e.ColumnIndex
                Case 0
                    ' ToLocalTime treats a value of Unspecified kind as UTC, so a stored 12:00
                    ' shows as 14:00 on a machine at UTC+2.
                    e.Value = CType(e.Value, Date).ToLocalTime.ToString
                Case 2
                    ' Column 2 holds the record type, which is replaced with its localized label.
                    ' Values matching none of the six cases are shown unchanged.
                    Select Case e.Value
                        Case SharedConstants.SubmissionRecType.Out
                            e.Value = My.Resources.SubmissionView.Export
                        Case SharedConstants.SubmissionRecType.In
                            e.Value = My.Resources.SubmissionView.Receive
                        Case SharedConstants.SubmissionRecType.InEdit
                            e.Value = My.Resources.SubmissionView.ReceiveEdit
                        Case SharedConstants.SubmissionRecType.InDelete
                            e.Value = My.Resources.SubmissionView.ReceiveDelete
                        Case SharedConstants.SubmissionRecType.OutEdit
                            e.Value = My.Resources.SubmissionView.ExportEdit
                        Case SharedConstants.SubmissionRecType.OutDelete
                            e.Value = My.Resources.SubmissionView.ExportDelete
                    End Select
            End Select
        Catch ex As Exception
            My.Application.LogToUi(ex, "View Data", , Job.JobID)
        End Try
    End Sub

    Private Sub TreeView1_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView1.ItemDrag
        Try
            ' Only leaf nodes start a copy drag. Dragging a node that has children does nothing.
            If CType(e.Item, TreeNode).Nodes.Count = 0 Then
                DoDragDrop(e.Item, DragDropEffects.Copy)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "View Data", , Job.JobID)
        End Try
    End Sub

End Class
