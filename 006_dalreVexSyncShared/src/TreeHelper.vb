Imports System.Windows.Forms

''' <summary>
''' Builds preview trees from an import DataSet in the form DFTree gives submissions: one root node
''' per row of the base table (the first table when none is named), one "Key : Value" node per
''' column, and with Normalized the rows of each child relation below their parent row.
''' </summary>
Public Class TreeHelper
    Public Shared Function GetTrees(Import As DataSet, Normalized As Boolean, BaseTable As String) As List(Of TreeNode)
        Dim tns As New List(Of TreeNode)
        If Import Is Nothing OrElse Import.Tables.Count = 0 Then Return tns
        Dim dt As DataTable = Import.Tables(0)
        If BaseTable <> "" AndAlso Import.Tables.Contains(BaseTable) Then dt = Import.Tables(BaseTable)
        For i As Integer = 0 To dt.Rows.Count - 1
            tns.Add(GetRowNode(dt.Rows(i), CStr(i + 1), Normalized))
        Next
        Return tns
    End Function

    Private Shared Function GetRowNode(Row As DataRow, Text As String, Normalized As Boolean) As TreeNode
        Dim RowNode As New TreeNode(Text)
        For Each Column As DataColumn In Row.Table.Columns
            Dim ColumnNode As New TreeNode(Column.ColumnName & " : " & Row(Column).ToString)
            ColumnNode.Tag = "0" & Column.ColumnName
            RowNode.Nodes.Add(ColumnNode)
        Next
        If Normalized Then
            For Each Relation As DataRelation In Row.Table.ChildRelations
                Dim GroupNode As New TreeNode(Relation.ChildTable.TableName)
                Dim Children As DataRow() = Row.GetChildRows(Relation)
                For j As Integer = 0 To Children.Length - 1
                    GroupNode.Nodes.Add(GetRowNode(Children(j), CStr(j + 1), True))
                Next
                RowNode.Nodes.Add(GroupNode)
            Next
        End If
        Return RowNode
    End Function
End Class
