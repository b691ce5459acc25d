' Handles drag-and-drop of tree nodes into the e-mail merge, Networkfleet and Fleetmatics text
' boxes, keeps the Networkfleet vehicle controls enabled to match the chosen query type, and
' pastes tab-separated clipboard rows into the schema table. Each drop target follows the same
' three-step path: DragEnter offers a copy, DragOver moves the caret under the mouse, and DragDrop
' inserts the text GetNodeField builds for the dragged TreeNode at that caret. PasteFields guesses
' which pasted column holds which schema attribute by sampling the first lines, then adds one
' schema row per pasted line. With Option Compare Text, string comparisons written with = and <>
' ignore case; the Contains and IndexOf lookups on the type list are not affected by it.
Option Compare Text

Imports dalreVex.Sync.Controls
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.ModelCs
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports Res = dalreVex.Sync.UI.My.Resources.Job

Partial Public Class JobForm
    Inherits BaseForm

#Region " Email Merge "

    ''' <summary>
    ''' Inserts the dragged node's field text into the To box at the current caret, which a DragOver
    ''' handler has placed under the mouse.
    ''' </summary>
    Private Sub EmailMergeToTextBox_DragDrop(sender As Object, e As DragEventArgs) Handles EmailMergeToTextBox.DragDrop
        Try
            ' Only a TreeNode payload is accepted, so drops of other data, such as plain text or
            ' files, fall through and change nothing.
            If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False)) Then
                Dim Node As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                ' Clearing the selection length makes the insert land at the caret instead of
                ' overwriting any text that was selected.
                EmailMergeToTextBox.SelectionLength = 0
                EmailMergeToTextBox.SelectedText = GetNodeField(Node)
            End If
        Catch ex As Exception
            ' A failure while inserting is logged under "Job" with the current JobID and does not
            ' stop the drag operation.
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Always offers a copy, whatever is dragged; the DragDrop handler checks the payload type
    ''' afterwards.
    ''' </summary>
    Private Sub EmailMergeSubjectTextBox_DragEnter(sender As Object, e As DragEventArgs) Handles EmailMergeSubjectTextBox.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub EmailMergeSubjectTextBox_DragOver(sender As Object, e As DragEventArgs) Handles EmailMergeSubjectTextBox.DragOver
        Try
            ' e.X and e.Y are screen coordinates, and GetCaretIndexFromPoint turns them into a
            ' character index in this box, so the caret follows the mouse during the drag.
            EmailMergeSubjectTextBox.SelectionStart = GetCaretIndexFromPoint(EmailMergeSubjectTextBox, e.X, e.Y)
            EmailMergeSubjectTextBox.SelectionLength = 0
            ' Focus is needed for the moved caret to be shown while the mouse is still over the
            ' box.
            EmailMergeSubjectTextBox.Focus()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Same insert-at-caret drop as the To box, applied to the subject line.
    ''' </summary>
    Private Sub EmailMergeSubjectTextBox_DragDrop(sender As Object, e As DragEventArgs) Handles EmailMergeSubjectTextBox.DragDrop
        Try
            If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False)) Then
                Dim Node As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                EmailMergeSubjectTextBox.SelectionLength = 0
                EmailMergeSubjectTextBox.SelectedText = GetNodeField(Node)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Gives the message body the same enter, over and drop behaviour as the subject line.
    ''' </summary>
    Private Sub EmailMergeMessageTextBox_DragEnter(sender As Object, e As DragEventArgs) Handles EmailMergeMessageTextBox.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub EmailMergeMessageTextBox_DragOver(sender As Object, e As DragEventArgs) Handles EmailMergeMessageTextBox.DragOver
        Try
            EmailMergeMessageTextBox.SelectionStart = GetCaretIndexFromPoint(EmailMergeMessageTextBox, e.X, e.Y)
            EmailMergeMessageTextBox.SelectionLength = 0
            EmailMergeMessageTextBox.Focus()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' The node's text goes in at the caret, so a user can place several fields anywhere inside the
    ''' message.
    ''' </summary>
    Private Sub EmailMergeMessageTextBox_DragDrop(sender As Object, e As DragEventArgs) Handles EmailMergeMessageTextBox.DragDrop
        Try
            If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False)) Then
                Dim Node As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                EmailMergeMessageTextBox.SelectionLength = 0
                EmailMergeMessageTextBox.SelectedText = GetNodeField(Node)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

#End Region

#Region " NetworkFleet "

    ''' <summary>
    ''' Each toggle re-runs SetNetworkfleetEnabled so the dependent Networkfleet controls follow the
    ''' check box state.
    ''' </summary>
    Private Sub NetworkfleetCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles NetworkfleetCheckBox.CheckedChanged
        SetNetworkfleetEnabled()
    End Sub

    ''' <summary>
    ''' Three cases: an Id query enables both the alias and the vehicle inputs, a Query type
    ''' disables both, and any other selection enables only the vehicle input.
    ''' </summary>
    Private Sub NetworkFleetVehicleQueryComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles NetworkFleetVehicleQueryComboBox.SelectedIndexChanged

        'adjust display of related controls when Network Fleet vehicle query type changes
        If NetworkFleetVehicleQueryComboBox.SelectedValue = NetworkfleetObjects.VehicleQueryType.Id Then
            ' The alias is only needed when vehicles are picked by Id, so it is enabled only in
            ' this branch.
            NetworkfleetVehicleAliasTextBox.Enabled = True
            NetworkfleetVehicleAliasLabel.Enabled = True
            'Network Fleet Vehicle ID
            NetworkfleetVehicleTextBox.Enabled = True
            'Network Fleet Vehicle Label
            NetworkfleetVehicleLabel.Enabled = True
        ElseIf NetworkFleetVehicleQueryComboBox.SelectedValue = NetworkfleetObjects.VehicleQueryType.Query Then
            ' A query type selects vehicles without a typed vehicle, so neither the alias nor the
            ' vehicle input can be edited.
            NetworkfleetVehicleAliasTextBox.Enabled = False
            NetworkfleetVehicleAliasLabel.Enabled = False
            'Network Fleet Vehicle ID
            NetworkfleetVehicleTextBox.Enabled = False
            'Network Fleet Vehicle Label
            NetworkfleetVehicleLabel.Enabled = False
        Else
            ' Any other value, including a selection that matches neither enum member, keeps the
            ' vehicle input but hides the alias.
            NetworkfleetVehicleAliasTextBox.Enabled = False
            NetworkfleetVehicleAliasLabel.Enabled = False
            'Network Fleet Vehicle ID
            NetworkfleetVehicleTextBox.Enabled = True
            'Network Fleet Vehicle Label
            NetworkfleetVehicleLabel.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' The vehicle box accepts a dragged node so its value can come from a field instead of fixed
    ''' text.
    ''' </summary>
    Private Sub NetworkfleetVehicleTextBox_DragDrop(sender As Object, e As DragEventArgs) Handles NetworkfleetVehicleTextBox.DragDrop
        Try
            If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False)) Then
                Dim Node As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                NetworkfleetVehicleTextBox.SelectionLength = 0
                NetworkfleetVehicleTextBox.SelectedText = GetNodeField(Node)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub NetworkfleetVehicleTextBox_DragEnter(sender As Object, e As DragEventArgs) Handles NetworkfleetVehicleTextBox.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Tracks the mouse the same way as the e-mail boxes, so the drop position is where the insert
    ''' happens.
    ''' </summary>
    Private Sub NetworkfleetVehicleTextBox_DragOver(sender As Object, e As DragEventArgs) Handles NetworkfleetVehicleTextBox.DragOver
        Try
            NetworkfleetVehicleTextBox.SelectionStart = GetCaretIndexFromPoint(NetworkfleetVehicleTextBox, e.X, e.Y)
            NetworkfleetVehicleTextBox.SelectionLength = 0
            NetworkfleetVehicleTextBox.Focus()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Trip start and trip stop each take a dragged field, following the same three-handler
    ''' pattern.
    ''' </summary>
    Private Sub NetworkfleetGpsTripStartTextBox_DragDrop(sender As Object, e As DragEventArgs) Handles NetworkfleetGpsTripStartTextBox.DragDrop
        Try
            If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False)) Then
                Dim Node As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                NetworkfleetGpsTripStartTextBox.SelectionLength = 0
                NetworkfleetGpsTripStartTextBox.SelectedText = GetNodeField(Node)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub NetworkfleetGpsTripStartTextBox_DragEnter(sender As Object, e As DragEventArgs) Handles NetworkfleetGpsTripStartTextBox.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub NetworkfleetGpsTripStartTextBox_DragOver(sender As Object, e As DragEventArgs) Handles NetworkfleetGpsTripStartTextBox.DragOver
        Try
            NetworkfleetGpsTripStartTextBox.SelectionStart = GetCaretIndexFromPoint(NetworkfleetGpsTripStartTextBox, e.X, e.Y)
            NetworkfleetGpsTripStartTextBox.SelectionLength = 0
            NetworkfleetGpsTripStartTextBox.Focus()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the trip start drop, for the trip stop box.
    ''' </summary>
    Private Sub NetworkfleetGpsTripStopTextBox_DragDrop(sender As Object, e As DragEventArgs) Handles NetworkfleetGpsTripStopTextBox.DragDrop
        Try
            If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False)) Then
                Dim Node As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                NetworkfleetGpsTripStopTextBox.SelectionLength = 0
                NetworkfleetGpsTripStopTextBox.SelectedText = GetNodeField(Node)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub NetworkfleetGpsTripStopTextBox_DragEnter(sender As Object, e As DragEventArgs) Handles NetworkfleetGpsTripStopTextBox.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub NetworkfleetGpsTripStopTextBox_DragOver(sender As Object, e As DragEventArgs) Handles NetworkfleetGpsTripStopTextBox.DragOver
        Try
            NetworkfleetGpsTripStopTextBox.SelectionStart = GetCaretIndexFromPoint(NetworkfleetGpsTripStopTextBox, e.X, e.Y)
            NetworkfleetGpsTripStopTextBox.SelectionLength = 0
            NetworkfleetGpsTripStopTextBox.Focus()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

#End Region

#Region " Fleetmatics "

    ''' <summary>
    ''' Each toggle re-runs SetFleetmaticsEnabled so the Fleetmatics controls follow the check box.
    ''' </summary>
    Private Sub FleetmaticsCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles FleetmaticsCheckBox.CheckedChanged
        SetFleetmaticsEnabled()
    End Sub

    ''' <summary>
    ''' Fleetmatics vehicle, start and stop boxes repeat the insert-at-caret drop used for
    ''' Networkfleet.
    ''' </summary>
    Private Sub FleetmaticsVehicleTextBox_DragDrop(sender As Object, e As DragEventArgs) Handles FleetmaticsVehicleTextBox.DragDrop
        Try
            If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False)) Then
                Dim Node As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                FleetmaticsVehicleTextBox.SelectionLength = 0
                FleetmaticsVehicleTextBox.SelectedText = GetNodeField(Node)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub FleetmaticsVehicleTextBox_DragEnter(sender As Object, e As DragEventArgs) Handles FleetmaticsVehicleTextBox.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub FleetmaticsVehicleTextBox_DragOver(sender As Object, e As DragEventArgs) Handles FleetmaticsVehicleTextBox.DragOver
        Try
            FleetmaticsVehicleTextBox.SelectionStart = GetCaretIndexFromPoint(FleetmaticsVehicleTextBox, e.X, e.Y)
            FleetmaticsVehicleTextBox.SelectionLength = 0
            FleetmaticsVehicleTextBox.Focus()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts into the start box; a non-TreeNode payload leaves the text unchanged.
    ''' </summary>
    Private Sub FleetmaticsStartTextBox_DragDrop(sender As Object, e As DragEventArgs) Handles FleetmaticsStartTextBox.DragDrop
        Try
            If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False)) Then
                Dim Node As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                FleetmaticsStartTextBox.SelectionLength = 0
                FleetmaticsStartTextBox.SelectedText = GetNodeField(Node)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub FleetmaticsStartTextBox_DragEnter(sender As Object, e As DragEventArgs) Handles FleetmaticsStartTextBox.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub FleetmaticsStartTextBox_DragOver(sender As Object, e As DragEventArgs) Handles FleetmaticsStartTextBox.DragOver
        Try
            FleetmaticsStartTextBox.SelectionStart = GetCaretIndexFromPoint(FleetmaticsStartTextBox, e.X, e.Y)
            FleetmaticsStartTextBox.SelectionLength = 0
            FleetmaticsStartTextBox.Focus()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts into the stop box on the same terms as the start box.
    ''' </summary>
    Private Sub FleetmaticsStopTextBox_DragDrop(sender As Object, e As DragEventArgs) Handles FleetmaticsStopTextBox.DragDrop
        Try
            If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False)) Then
                Dim Node As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                FleetmaticsStopTextBox.SelectionLength = 0
                FleetmaticsStopTextBox.SelectedText = GetNodeField(Node)
            End If
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

    Private Sub FleetmaticsStopTextBox_DragEnter(sender As Object, e As DragEventArgs) Handles FleetmaticsStopTextBox.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub FleetmaticsStopTextBox_DragOver(sender As Object, e As DragEventArgs) Handles FleetmaticsStopTextBox.DragOver
        Try
            FleetmaticsStopTextBox.SelectionStart = GetCaretIndexFromPoint(FleetmaticsStopTextBox, e.X, e.Y)
            FleetmaticsStopTextBox.SelectionLength = 0
            FleetmaticsStopTextBox.Focus()
        Catch ex As Exception
            My.Application.LogToUi(ex, "Job", False, JobID)
        End Try
    End Sub

#End Region

#Region " Paste Fields "

    ''' <summary>
    ''' Reads tab-separated text from the clipboard, works out which column holds the column name,
    ''' calculated flag, data type, a whole number and the field name, then adds one SchemaRow per
    ''' line and scrolls the grid to the end. Example line {Cust}, Customer, False, a type name, 10
    ''' gives column name 0, calculated 2, data type 3, value 4 and field name 1.
    ''' </summary>
    Private Sub PasteFields()
        Try
            ' -1 means not found yet. -2 means a candidate column failed on a later line and is
            ' dropped for good: neither the "= -1" test nor the "= FieldIndex" test can match -2
            ' again.
            Dim ColumnNameIndex As Integer = -1
            Dim FieldNameIndex As Integer = -1
            Dim CalculatedIndex As Integer = -1
            Dim DataTypeIndex As Integer = -1
            Dim ValueIndex As Integer = -1

            ' Trailing whitespace is cut first so a final line break does not yield an extra empty
            ' row. Lines are split on carriage return only.
            Dim Lines As String() = Clipboard.GetText.TrimEnd().Split(vbCr)

            For LineIndex As Integer = 0 To Lines.Count - 1
                Dim Fields As String() = Lines(LineIndex).Split(CType(vbTab, Char))
                For FieldIndex As Integer = 0 To Fields.Count - 1
                    If ColumnNameIndex = -1 AndAlso (Fields(FieldIndex).Contains("{") And Fields(FieldIndex).Contains("}")) Then
                        ColumnNameIndex = FieldIndex
                        Exit For
                    End If
                Next

                ' Detection looks at no more than six lines (0 to 5), so long pastes are sampled
                ' and not scanned in full.
                If LineIndex = 5 Or ColumnNameIndex <> -1 Then
                    Exit For
                End If
            Next

            ' Second pass: the first non-column-name field that parses as a Boolean becomes the
            ' calculated column, and it must keep parsing on the later sampled lines.
            For LineIndex As Integer = 0 To Lines.Count - 1
                Dim Fields As String() = Lines(LineIndex).Split(CType(vbTab, Char))
                For FieldIndex As Integer = 0 To Fields.Count - 1
                    If FieldIndex <> ColumnNameIndex Then
                        Dim BooleanTest As Boolean
                        If CalculatedIndex = -1 AndAlso Boolean.TryParse(Fields(FieldIndex), BooleanTest) Then
                            CalculatedIndex = FieldIndex
                            Exit For
                        ElseIf CalculatedIndex = FieldIndex AndAlso Not Boolean.TryParse(Fields(FieldIndex), Nothing) Then
                            CalculatedIndex = -2
                            Exit For
                        End If
                    End If
                Next

                If LineIndex = 5 Then
                    Exit For
                End If
            Next

            ' The order of this list is the stored code: a pasted type equal to the third entry
            ' gives DataType 2. Membership is checked exactly, with case.
            Dim DataTypeList As String() = {Res.TypeBool, Res.TypeInteger, Res.TypeDecimal, Res.TypeDateTime, Res.TypeText, Res.TypeLongText, Res.TypeUser, Res.TypeUrl, Res.TypeAttachment, Res.TypeDateLocal, Res.TypeTextNoUnderscore}

            ' Third pass: the data-type column is the first field not already claimed whose text
            ' is in the type list, with the same disqualify rule.
            For LineIndex As Integer = 0 To Lines.Count - 1
                Dim Fields As String() = Lines(LineIndex).Split(CType(vbTab, Char))
                For FieldIndex As Integer = 0 To Fields.Count - 1
                    If FieldIndex <> ColumnNameIndex _
                        And FieldIndex <> CalculatedIndex Then

                        If DataTypeIndex = -1 AndAlso DataTypeList.Contains(Fields(FieldIndex)) Then
                            DataTypeIndex = FieldIndex
                            Exit For
                        ElseIf DataTypeIndex = FieldIndex AndAlso Not DataTypeList.Contains(Fields(FieldIndex)) Then
                            DataTypeIndex = -2
                            Exit For
                        End If
                    End If
                Next

                If LineIndex = 5 Then
                    Exit For
                End If
            Next

            ' Fourth pass finds an integer column. It is not written to the row, but claiming it
            ' keeps numbers from being taken as the field name.
            For LineIndex As Integer = 0 To Lines.Count - 1
                Dim Fields As String() = Lines(LineIndex).Split(CType(vbTab, Char))
                For FieldIndex As Integer = 0 To Fields.Count - 1
                    If FieldIndex <> ColumnNameIndex _
                        And FieldIndex <> CalculatedIndex _
                        And FieldIndex <> DataTypeIndex Then

                        Dim Value As Integer
                        If ValueIndex = -1 AndAlso Integer.TryParse(Fields(FieldIndex), Value) Then
                            ValueIndex = FieldIndex
                            Exit For
                        ElseIf ValueIndex = FieldIndex AndAlso Not Integer.TryParse(Fields(FieldIndex), Nothing) Then
                            ValueIndex = -2
                            Exit For
                        End If
                    End If
                Next

                If LineIndex = 5 Then
                    Exit For
                End If
            Next

            ' Last pass: the field name is the first non-blank field left unclaimed, with no later
            ' disqualification. Claimed indices of -2 never match a field, so they exclude
            ' nothing.
            For LineIndex As Integer = 0 To Lines.Count - 1
                Dim Fields As String() = Lines(LineIndex).Split(CType(vbTab, Char))
                For FieldIndex As Integer = 0 To Fields.Count - 1
                    If FieldIndex <> ColumnNameIndex _
                        And FieldIndex <> CalculatedIndex _
                        And FieldIndex <> DataTypeIndex _
                        And FieldIndex <> ValueIndex Then

                        If FieldNameIndex = -1 AndAlso Fields(FieldIndex).Trim() <> "" Then
                            FieldNameIndex = FieldIndex
                            Exit For
                        End If
                    End If
                Next

                If LineIndex = 5 Then
                    Exit For
                End If
            Next

            ' Rows are added only if a column name or a field name column was found. Otherwise the
            ' paste does nothing.
            If ColumnNameIndex > -1 Or FieldNameIndex > -1 Then
                ' Unlike detection, row creation covers every pasted line, including the first
                ' one.
                For LineIndex As Integer = 0 To Lines.Count - 1
                    Dim StringArray As String() = Lines(LineIndex).Split(CType(vbTab, Char))

                    ' The column number is requested before the row is added, so each call sees
                    ' the rows added in earlier iterations.
                    Dim row As SchemaDataSet.SchemaRow = CType(SchemaDataSet.Schema.NewRow, SchemaDataSet.SchemaRow)

                    ' get the next column number
                    row.Column = SchemaHelper.GetNextColumn(SchemaDataSet.Schema)

                    ' Each index is checked against this line's field count, so a short line
                    ' leaves those attributes at their defaults.
                    If ColumnNameIndex > -1 And ColumnNameIndex < StringArray.Count Then
                        row.Value = StringArray(ColumnNameIndex)
                    End If

                    If CalculatedIndex > -1 And CalculatedIndex < StringArray.Count Then
                        ' A property passed ByRef is written back after the call, so an unparsable
                        ' value sets Calculated to False.
                        Boolean.TryParse(StringArray(CalculatedIndex), row.Calculated)
                    End If

                    If DataTypeIndex > -1 And DataTypeIndex < StringArray.Count Then
                        ' The type's position in DataTypeList becomes DataType. Text not in the
                        ' list gives -1 and leaves DataType unset.
                        Dim SubType As Integer = Array.IndexOf(DataTypeList, StringArray(DataTypeIndex))
                        If SubType <> -1 Then
                            row.DataType = CShort(SubType)
                        End If
                    End If

                    If FieldNameIndex > -1 And FieldNameIndex < StringArray.Count Then
                        row.ColumnName = StringArray(FieldNameIndex)
                    End If

                    ' The row is committed at once, so later GetNextColumn calls in this loop
                    ' count it.
                    SchemaDataSet.Schema.AddSchemaRow(row)
                Next
                ' Refreshing the currency manager makes the bound grid show the rows added
                ' straight to the table.
                SchemaBindingSource.CurrencyManager.Refresh()
                ' Scrolls so the last pasted row is visible.
                DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.RowCount - 1
            End If

        Catch ex As Exception
            ' Any failure, such as clipboard or parse errors, is logged under "Paste Format" with
            ' the JobID. Rows added before the failure stay in the table.
            My.Application.LogToUi(ex, "Paste Format", True, JobID)
        End Try
    End Sub

#End Region

End Class
