' Manages how the job form's field and attachment mapping tabs react to the export type, to
' reordered or deleted fields and to the submission results tree. Each result node's Tag encodes a
' type flag plus a field name, which GetNodeField turns into a {name} token. AddNode and
' AddAttachmentNode use that token to add rows to the schema and image tables, and HighlightNodes
' uses it to colour nodes that are already mapped. PopulateTree shows one stored submission tree
' at a time and refreshes the highlighting and navigation buttons, while RefreshSubmissions asks
' for the job to be restarted. With Option Compare Text, the = and Select Case string comparisons
' here ignore case, but String.Contains checks stay case-sensitive.
Option Compare Text

Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class JobForm
  Inherits BaseForm

#Region " Variables "
#End Region

#Region " Subs "

  ''' <summary>
  ''' Does nothing unless IsActive, so building the form's controls early does not touch grid
  ''' columns that may not be set up yet.
  ''' </summary>
  Private Sub ConfigureColumns()
    ' if juse be using the initial job form we don't want to do this
    If IsActive Then
      ' configure field tab visible columns
      SchemaBindingSource.Filter = "Column >= " & inFieldExportPos

      ' Length and justification only mean something for fixed-position text, so that type shows
      ' them in place of the column name.
      If ExportTypeComboBox.SelectedValue = ExportType.Text_File_Fixed_Position Then
        DataGridView1.Columns(inLengthColumn).Visible = True
        DataGridView1.Columns(inLeftJustifiedColumn).Visible = True
        DataGridView1.Columns(inColumnNameColumn).Visible = False
      Else
        DataGridView1.Columns(inLengthColumn).Visible = False
        DataGridView1.Columns(inLeftJustifiedColumn).Visible = False
        DataGridView1.Columns(inColumnNameColumn).Visible = True
      End If

      ' For these export types the field names and data types come from the target, so the grid is
      ' locked: names are shown read-only, and rows cannot be added or deleted. Fixed-position
      ' text is not in this list.
      If ExportTypeComboBox.SelectedValue = ExportType.Google_Drive_File OrElse ExportTypeComboBox.SelectedValue = ExportType.Pdf_Report OrElse ExportTypeComboBox.SelectedValue = ExportType.Evernote OrElse ExportTypeComboBox.SelectedValue = ExportType.Excel OrElse ExportTypeComboBox.SelectedValue = ExportType.SharePoint_Document_Library OrElse ExportTypeComboBox.SelectedValue = ExportType.SharePoint_List OrElse
        ExportTypeComboBox.SelectedValue = ExportType.BOL_BRAVEZA_Freight_Invoice OrElse ExportTypeComboBox.SelectedValue = ExportType.BOL_BRAVEZA_Volume_Invoice OrElse ExportTypeComboBox.SelectedValue = ExportType.BOL_BRAVEZA_Freight_Invoice_New OrElse ExportTypeComboBox.SelectedValue = ExportType.BOL_BRAVEZA_Volume_Invoice_New OrElse
        ExportTypeComboBox.SelectedValue = ExportType.Oem_1_File OrElse ExportTypeComboBox.SelectedValue = ExportType.Google_Sheets OrElse ExportTypeComboBox.SelectedValue = ExportType.Dropbox_File OrElse ExportTypeComboBox.SelectedValue = ExportType.Box_File OrElse
        ExportTypeComboBox.SelectedValue = ExportType.Word_Document OrElse ExportTypeComboBox.SelectedValue = ExportType.Word_Report OrElse ExportTypeComboBox.SelectedValue = ExportType.Excel_Report OrElse ExportTypeComboBox.SelectedValue = ExportType.Html_Report OrElse
        ExportTypeComboBox.SelectedValue = ExportType.QuickBooks_Invoice OrElse ExportTypeComboBox.SelectedValue = ExportType.QuickBooks_Estimate OrElse ExportTypeComboBox.SelectedValue = ExportType.QuickBooks_Sales_Receipt OrElse ExportTypeComboBox.SelectedValue = ExportType.Oem_2_File OrElse
        ExportTypeComboBox.SelectedValue = ExportType.Networkfleet_Dispatch OrElse ExportTypeComboBox.SelectedValue = ExportType.Networkfleet_Vehicle OrElse ExportTypeComboBox.SelectedValue = ExportType.Fleetmatics_Dispatch OrElse ExportTypeComboBox.SelectedValue = ExportType.Fleetmatics_Vehicle OrElse
        ExportTypeComboBox.SelectedValue = ExportType.JSON_File_All_Fields OrElse ExportTypeComboBox.SelectedValue = ExportType.OneDrive_File OrElse ExportTypeComboBox.SelectedValue = ExportType.Xml_File_All_Fields OrElse ExportTypeComboBox.SelectedValue = ExportType.Csv_File_All_Fields OrElse
        ExportTypeComboBox.SelectedValue = ExportType.Salesforce_Object OrElse ExportTypeComboBox.SelectedValue = ExportType.Dispatch_Import Then

        DataGridView1.Columns(inColumnNameColumn).Visible = True
        DataGridView1.Columns(inColumnNameColumn).ReadOnly = True
        DataGridView1.Columns(inDataTypeColumn).ReadOnly = True
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False

        AddAllToolStripButton.Enabled = False

      Else
        ' This branch does not change AddAllToolStripButton; PopulateTree enables it whenever
        ' there is at least one tree.
        DataGridView1.Columns(inColumnNameColumn).ReadOnly = False
        DataGridView1.Columns(inDataTypeColumn).ReadOnly = False
        DataGridView1.AllowUserToAddRows = True
        DataGridView1.AllowUserToDeleteRows = True
      End If

    End If


  End Sub

  ''' <summary>
  ''' Moves the dragged field to DropColumn by shifting each field in between one place. For
  ''' example, dragging 5 to 2 gives 4→5, 3→4, 2→3 and then the dragged row→2. Dragging 2 to 5 gives
  ''' 3→2, 4→3, 5→4 and then the dragged row→5.
  ''' </summary>
  Private Sub RenumberColumnsAfterDrop(ByVal DragColumn As Integer, ByVal DropColumn As Integer)
    ' maintain correct Order of Fields
    ' do not do this for export types where the columns are labeled in the importer
    Dim blnRenumber As Boolean = True
    Select Case JobRow.ExportType
      ' Field order is not changed for these export types, so a drop leaves the Column numbers as
      ' they are.
      Case ExportType.Evernote, ExportType.Pdf_Report, ExportType.Google_Drive_File, ExportType.Excel, ExportType.SharePoint_Document_Library, ExportType.SharePoint_List, ExportType.BOL_BRAVEZA_Freight_Invoice, ExportType.BOL_BRAVEZA_Volume_Invoice, ExportType.BOL_BRAVEZA_Freight_Invoice_New, ExportType.BOL_BRAVEZA_Volume_Invoice_New, ExportType.JSON_File_All_Fields, ExportType.Oem_1_File
        blnRenumber = False
    End Select

    If blnRenumber Then
      Dim intIncrement As Integer
      Dim strFilter As String
      Dim strSort As String
      ' Rows are shifted in descending order when moving up and ascending order when moving down,
      ' so each row lands on a number already freed and Column stays unique for FindByColumn.
      If DragColumn > DropColumn Then
        intIncrement = 1
        strFilter = "Column >= " & DropColumn & " AND Column < " & DragColumn
        strSort = "Column DESC"
      Else
        intIncrement = -1
        strFilter = "Column > " & DragColumn & " AND Column <= " & DropColumn
        strSort = "Column"
      End If

      ' temporarily reassign the dragged column
      SchemaDataSet.Schema.FindByColumn(DragColumn).Column = -100
      SchemaDataSet.Schema.AcceptChanges()

      For Each myRow As SchemaDataSet.SchemaRow In SchemaDataSet.Schema.Select(strFilter, strSort)
        myRow.Column += intIncrement
      Next

      ' assign the dragged column the correct number
      SchemaDataSet.Schema.FindByColumn(-100).Column = DropColumn
    End If

  End Sub

  ''' <summary>
  ''' Closes gaps left by a deleted field by walking rows in Column order and pulling each export
  ''' row down to one past the previous one. For example, with inFieldExportPos 3, columns 3, 5, 6
  ''' become 3, 4, 5. A row is only ever lowered, never raised.
  ''' </summary>
  Private Sub RenumberColumnsAfterDelete()
    ' correct the column numbers after a field is deleted
    Try
      Dim intField As Integer = inFieldExportPos - 1
      For Each myRow As SchemaDataSet.SchemaRow In SchemaDataSet.Schema.Select("", "Column")
        If myRow.Column >= inFieldExportPos Then
          Dim intCol As Integer = intField + 1
          If myRow.Column > intCol Then
            myRow.Column = intCol
          End If
          intField = intCol
        End If
      Next
    Catch ex As Exception
      ' Errors are logged to the UI without being rethrown, so the numbering may be left partly
      ' compacted.
      My.Application.LogToUi(ex, "Job", False, JobID)
    End Try
  End Sub

#End Region

#Region " Log Tab "

  Private Sub RefreshSubmissions()

    ' The dates are stored in UTC, and EndEdit commits pending edits before the job table is
    ' copied.
    JobRow.TempBeginDate = BeginDateTimePicker.Value.ToUniversalTime
    JobRow.TempEndDate = EndDateTimePicker.Value.ToUniversalTime
    EndEdit()
    Dim tempJobDataTable As New JobDataSet.JobDataTable
    ' The message carries a copy of the job table's first row, so later edits on the form do not
    ' change what was sent.
    JobDataSet.Job.CopyToDataTable(tempJobDataTable, LoadOption.OverwriteChanges)

    Dim msg As New JobMessage(JobCommandType.Restart_Job, JobSourceType.Job_View, tempJobDataTable.Rows(0), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, NetworkfleetDataSet, FleetmaticsDataSet)
    MsgSender.SendMessage(msg)
    ClickFeedback()
    ' The old results are cleared and the progress bar is shown once the restart request has been
    ' sent.
    treeResults.Nodes.Clear()
    TreeProgressBar.Visible = True
  End Sub

  ''' <summary>
  ''' Shows Trees(inIndex) as the only root in the tree and updates the record label and the
  ''' Previous/Next buttons. If inIndex is past the end of a non-empty list, the current nodes are
  ''' left in place, but inSubmissionIndex is still set to inIndex.
  ''' </summary>
  Private Sub PopulateTree(inIndex As Integer)

    Cursor.Current = Cursors.WaitCursor
    treeResults.BeginUpdate()

    If Trees.Count = 0 Then
      Try
        treeResults.Nodes.Clear()
      Catch ex As Exception
        LogHelper.Log(ex.Message, "Clear Tree", JobRow.JobID, TraceEventType.Information)
      End Try
    Else
      If Trees.Count > inIndex Then
        Try
          treeResults.Nodes.Clear()
        Catch ex As Exception
          LogHelper.Log(ex.Message, "Clear Tree", JobRow.JobID, TraceEventType.Information)
        End Try
        treeResults.Nodes.Add(Trees(inIndex))
      End If
    End If


    ' Highlighting runs between BeginUpdate and EndUpdate, so colouring the nodes does not repaint
    ' the tree for each node.
    HighlightNodes()
    treeResults.ExpandAll()
    treeResults.EndUpdate()
    If treeResults.Nodes.Count > 0 Then
      treeResults.SelectedNode = treeResults.Nodes(0)
    End If
    inSubmissionIndex = inIndex
    Dim inDisplayIndex As Integer
    If Trees.Count = 0 Then
      inDisplayIndex = 0
      AddAllToolStripButton.Enabled = False
    Else
      ' The label is 1-based, so index 0 of 3 trees reads as record 1 of 3. An empty list shows 0
      ' of 0.
      inDisplayIndex = inIndex + 1
      AddAllToolStripButton.Enabled = True

    End If
    RecordToolStripLabel.Text = String.Format(My.Resources.Job.RecordLabel, inDisplayIndex.ToString, Trees.Count.ToString)

    If inIndex = 0 Then
      PreviousToolStripButton.Enabled = False
    Else
      PreviousToolStripButton.Enabled = True
    End If
    ' Next is enabled only while a later tree exists: index 1 of 3 gives 2 < 3, which is enabled,
    ' while index 2 gives 3, which is disabled.
    If inIndex + 1 < Trees.Count Then
      NextToolStripButton.Enabled = True
    Else
      NextToolStripButton.Enabled = False
    End If

    Cursor.Current = Cursors.Default

  End Sub

#End Region

#Region " Fields Tab "

  ''' <summary>
  ''' Walks the subtree and adds an image row for each leaf image node whose token has no image row
  ''' yet. The existence check uses =, so keys that differ only in case count as the same.
  ''' </summary>
  Private Sub AddAttachmentNode(n As TreeNode)
    ' this node has no corresponding field, add it

    If n.Nodes.Count = 0 Then
      Dim blnExists As Boolean = False
      Dim strFieldName As String = ""
      If GetNodeIsImage(n) Then
        strFieldName = GetNodeField(n)
        For i As Integer = 0 To ImageDataSet.Image.Rows.Count - 1
          If ImageDataSet.Image(i).ImageKey = strFieldName Then
            blnExists = True
            Exit For
          End If
        Next
      Else
        blnExists = True ' we are only adding field nodes
      End If

      If Not blnExists Then
        ' The report and report-file-name tokens are never added as attachment rows.
        If Not (strFieldName = "{Pdf_Report}" Or strFieldName = "{Pdf_Report_FileName}" Or strFieldName = "{Excel_Report}" Or strFieldName = "{Excel_Report_FileName}") Then
          Dim myRow As ImageDataSet.ImageRow = ImageDataSet.Image.NewRow
          myRow.ImageKey = strFieldName
          ImageDataSet.Image.AddImageRow(myRow)
        End If

      End If
    End If

    For Each node As TreeNode In n.Nodes
      AddAttachmentNode(node)
    Next
  End Sub

  ''' <summary>
  ''' Walks the subtree and adds a schema row, numbered by SchemaHelper.GetNextColumn, for each leaf
  ''' node whose token is not yet any field's Value. Unlike AddAttachmentNode, it adds both image
  ''' and non-image leaves.
  ''' </summary>
  Private Sub AddNode(n As TreeNode)
    ' this node has no corresponding field, add it

    If n.Nodes.Count = 0 Then
      Dim blnExists As Boolean = False
      Dim strFieldName As String = GetNodeField(n)
      ' The scan starts at row position inFieldExportPos, not at a Column value, and skips deleted
      ' rows.
      For i As Integer = inFieldExportPos To SchemaDataSet.Schema.Rows.Count - 1
        If SchemaDataSet.Schema(i).RowState <> DataRowState.Deleted Then
          If SchemaDataSet.Schema(i).Value = strFieldName Then
            blnExists = True
            Exit For
          End If
        End If
      Next

      If Not blnExists Then
        If Not (strFieldName = "{Pdf_Report}" Or strFieldName = "{Pdf_Report_FileName}" Or strFieldName = "{Excel_Report}" Or strFieldName = "{Excel_Report_FileName}") Then
          Dim myRow As SchemaDataSet.SchemaRow = SchemaDataSet.Schema.NewRow
          myRow.Column = SchemaHelper.GetNextColumn(SchemaDataSet.Schema)

          myRow.Value = strFieldName

          SchemaDataSet.Schema.AddSchemaRow(myRow)
        End If
      End If
    End If

    For Each node As TreeNode In n.Nodes
      AddNode(node)
    Next
  End Sub
#End Region

#Region " Attachments Tab "

  ''' <summary>
  ''' Turns a screen point into a character index in the box. Because GetCharIndexFromPosition never
  ''' returns past the last character, a point to the right of where the last character starts moves
  ''' the index one further. For example, with "abc", index 2 becomes 3, which puts the caret after
  ''' the c.
  ''' </summary>
  Private Function GetCaretIndexFromPoint(ByVal box As TextBox,
                                          ByVal x As Integer, ByVal y As Integer) As Integer
    ' http://stackoverflow.com/questions/21360879/get-the-caret-position-at-the-point-of-mouse-click-in-a-textbox-c-sharp

    ' this function works, but returns index oppostie the upper right corner of the character on mouse down

    Dim screenPoint = box.PointToClient(New Point(x, y))
    Dim index = box.GetCharIndexFromPosition(screenPoint)

    If index = box.Text.Length - 1 Then
      Dim point = box.GetPositionFromCharIndex(index)
      If screenPoint.X > point.X Then index += 1
    End If
    Return index
  End Function

#End Region

#Region " Tree View "

  Private Function GetNodeField(node As TreeNode) As String
    If Not node.Tag Is Nothing AndAlso node.Tag.ToString.Length > 0 Then
      ' The first character of Tag is a type flag, so "1Photo" gives "{Photo}". A Nothing or empty
      ' Tag gives "".
      Return "{" & node.Tag.ToString.Remove(0, 1) & "}"
    End If
    Return ""
  End Function

  Private Function GetNodeIsImage(node As TreeNode) As Boolean
    ' A node counts as an image when its Tag starts with "1".
    If Not node.Tag Is Nothing AndAlso node.Tag.ToString.Length > 0 AndAlso node.Tag.ToString.Substring(0, 1) = "1" Then
      Return True
    Else
      Return False
    End If
  End Function
  Private Sub ConfigureAttachmentBrowseButton()
    ' A DBNull Tag takes the job's attachment file system type. Any type that is not listed leaves
    ' the button's image unchanged.
    If IsDBNull(AttachmentBrowseButton.Tag) Then
      AttachmentBrowseButton.Tag = JobRow.AttachmentFileSystemType
    End If
    Select Case AttachmentBrowseButton.Tag
      Case FileSystemType.File_System
        AttachmentBrowseButton.Image = My.Resources.BrowseFolder_16x16
      Case FileSystemType.Dropbox
        AttachmentBrowseButton.Image = My.Resources.Dropbox_Windows_16x16
      Case FileSystemType.Box
        AttachmentBrowseButton.Image = My.Resources.Box_navy_16x16
      Case FileSystemType.Google_Drive
        AttachmentBrowseButton.Image = My.Resources.Drive_16
      Case FileSystemType.FTP_SFTP
        AttachmentBrowseButton.Image = My.Resources.BrowseSftp_16x16
    End Select
  End Sub

  ''' <summary>
  ''' Rewrites each non-empty attachment value in the grid with FileSystemHelper.PathConvert when
  ''' the file system type changes. If an error occurs, it is logged, and rows already converted
  ''' stay converted.
  ''' </summary>
  Private Sub ChangeAttachmentPaths(OriginalType As FileSystemType, NewType As FileSystemType)
    ' Change the paths of existing attachments to refer to the new attachment path
    Try
      If OriginalType <> NewType Then

        For inIndex As Integer = 0 To ImageDataGridView.RowCount - 1
          If Not ImageDataGridView.Item(inImageValueColumn, inIndex).Value Is Nothing Then
            Dim strValue As String = ImageDataGridView.Item(inImageValueColumn, inIndex).Value.ToString
            strValue = FileSystemHelper.PathConvert(OriginalType, NewType, strValue, False, JobID)
            ImageDataGridView.Item(inImageValueColumn, inIndex).Value = strValue
          End If

        Next

      End If

    Catch ex As Exception
      LogHelper.Log(ex, "ChangeAttachmentPaths", JobID)
    End Try
  End Sub
  Private Sub HighlightNodes()

    ' This routine is for highlighting nodes in the tree view that are part of a mapped attachment or field

    Try
      ' BeginDate is used as a deadline two seconds ahead, so a large tree cannot stall the UI.
      Dim BeginDate As Date = Now.AddSeconds(2)

      ' Only rescan every so often - otherwise we would have to rescan on every node (the tree beforenodeclick event does not fire when a submission is selected from the dropdown)
      Dim blnRescan As Boolean = False
      ' The tree is rescanned only on the first call or when more than one second has passed since
      ' the last scan. Other calls return without recolouring anything.
      If LastHighlightNodesDate = Nothing Then
        blnRescan = True
      ElseIf DateDiff(DateInterval.Second, LastHighlightNodesDate, Now) > 1 Then
        blnRescan = True
      End If

      If blnRescan Then
        ' remember the scroll position of the tree
        Dim ptScroll As Point = treeResults.AutoScrollOffset

        Select Case FormatTabControl.SelectedIndex
          Case inFieldsTab
            ' Highlighting is skipped entirely when the table has MaxNodesHighlight or more rows.
            ' Tabs other than these two colour nothing but still reset the timer.
            If SchemaDataSet.Schema.Rows.Count < Vars.Inst.Vals.MaxNodesHighlight Then
              For Each node As TreeNode In treeResults.Nodes
                If BeginDate < Now Then Exit For
                HighlightNode(node, BeginDate)
              Next
            End If
          Case inAttachmentsTab

            If ImageDataSet.Image.Rows.Count < Vars.Inst.Vals.MaxNodesHighlight Then
              For Each node As TreeNode In treeResults.Nodes
                If BeginDate < Now Then
                  Exit For
                End If

                ' Only the fields path passes the deadline down. Attachment recursion checks it
                ' between roots only, so one large root can run past the deadline.
                HighlightAttachmentNode(node)
              Next
            End If
        End Select

        ' Restore the original position of the tree
        treeResults.AutoScrollOffset = ptScroll
        LastHighlightNodesDate = Now
      End If
    Catch ex As Exception
      My.Application.LogToUi(ex, "Highlight Nodes", False, JobID)
    End Try
  End Sub

  ''' <summary>
  ''' Colours a node as included when its token appears inside any live export field's Value, so
  ''' "{First} {Last}" marks both First and Last. Nodes with no token are always marked as not
  ''' included. Children are skipped once cancelTime passes.
  ''' </summary>
  Private Sub HighlightNode(n As TreeNode, cancelTime As DateTime)

    ' find if the tree node has a mapped field
    Dim strNodeField As String = GetNodeField(n)
    Dim blnFound As Boolean = False
    If strNodeField <> "" Then
      For Each myRow As SchemaDataSet.SchemaRow In SchemaDataSet.Schema.Rows
        If myRow.RowState <> DataRowState.Deleted Then
          If myRow.Column >= inFieldExportPos Then
            If Not myRow.IsValueNull Then
              If myRow.Value.Contains(strNodeField) Then
                blnFound = True
                Exit For
              End If
            End If
          End If
        End If
      Next
    End If

    If blnFound Then
      ' set the color
      n.ForeColor = IncludedColor
    Else
      ' set the color
      n.ForeColor = NotIncludedColor
    End If

    ' loop through subnodes
    For Each node As TreeNode In n.Nodes
      If cancelTime < Now Then
        Exit For
      End If
      HighlightNode(node, cancelTime)
    Next

  End Sub

  ''' <summary>
  ''' Works like HighlightNode but checks image keys, and it has no time limit inside its own
  ''' recursion.
  ''' </summary>
  Private Sub HighlightAttachmentNode(n As TreeNode)

    ' find if the tree node has a mapped attachment
    Dim strNodeField As String = GetNodeField(n)
    Dim blnFound As Boolean = False
    If strNodeField <> "" Then

      For Each myRow As ImageDataSet.ImageRow In ImageDataSet.Image.Rows

        If myRow.RowState <> DataRowState.Deleted Then
          If Not myRow.IsImageKeyNull Then
            If myRow.ImageKey.Contains(strNodeField) Then
              blnFound = True
              Exit For
            End If
          End If
        End If
      Next
    End If

    If blnFound Then
      ' set the color
      n.ForeColor = IncludedColor
    Else
      ' set the color
      n.ForeColor = NotIncludedColor
    End If

    ' loop through subnodes
    For Each node As TreeNode In n.Nodes
      HighlightAttachmentNode(node)
    Next

  End Sub

  ''' <summary>
  ''' Gives SelectNode a shared deadline two seconds ahead and stops visiting root nodes once it has
  ''' passed. Any error is logged to the UI and not rethrown.
  ''' </summary>
  Private Sub SelectNodes(fields As List(Of String))
    Try
      Dim BeginDate As Date = Now
      Dim CancelDate As Date = BeginDate.AddSeconds(2)

      ' loop through tree nodes

      For Each node As TreeNode In treeResults.Nodes
        If CancelDate < Now Then
          Exit For
        End If

        SelectNode(node, fields, CancelDate)
      Next


    Catch ex As Exception
      My.Application.LogToUi(ex, "Select Nodes", False, JobID)
    End Try

  End Sub

#End Region

End Class
