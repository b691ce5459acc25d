' Builds Windows Forms tree nodes that mirror submissions: a root node per submission, a child
' node per response, and a recursively built node per group. The Tag of a response node starts
' with "1" for an attachment or "0" otherwise, followed by the response key.
Imports System.Windows.Forms

Public Class DFTree
    ''' <summary>
    ''' Returns an empty list for Nothing. Otherwise it returns one root per submission, in order,
    ''' and then empties the caller's list.
    ''' </summary>
    Public Shared Function GetTrees(Submissions As List(Of DFObjects.Submission)) As List(Of TreeNode)
        Dim tns As New List(Of TreeNode)
        If Submissions IsNot Nothing Then
            For i As Integer = 0 To Submissions.Count - 1
                tns.Add(GetNodes(Submissions(i)))
            Next
            Submissions.Clear()
        End If
        Return tns
    End Function

    Public Shared Function GetNodes(oSubmission As DFObjects.Submission) As TreeNode
        Dim RootNode As New TreeNode()
        RootNode.Text = oSubmission.RecordID
        RootNode.Tag = oSubmission.RequestRecordId

        For Each oResponse In oSubmission.Responses
            RootNode.Nodes.Add(CreateResponseNode(oResponse))
        Next
        ' Responses are added before groups, so within each node the response children come first.
        For j As Integer = 0 To oSubmission.GroupResponses.Count - 1
            Dim GroupNode As TreeNode = CreateGroupNode(oSubmission.GroupResponses(j))
            RootNode.Nodes.Add(GroupNode)
        Next
        Return RootNode
    End Function
    Private Shared Function CreateGroupNode(oGroup As DFObjects.GroupResponse) As TreeNode
        Dim GroupNode As New TreeNode()
        GroupNode.Text = oGroup.Name

        For Each oResponse In oGroup.Responses
            GroupNode.Nodes.Add(CreateResponseNode(oResponse))
        Next

        ' Now recurse:
        For i As Integer = 0 To oGroup.GroupResponses.Count - 1
            Dim ChildGroupNode As TreeNode = CreateGroupNode(oGroup.GroupResponses(i))
            GroupNode.Nodes.Add(ChildGroupNode)
        Next

        ' Done, return the group node:
        Return GroupNode
    End Function
    Private Shared Function CreateResponseNode(oResponse As DFObjects.Response) As TreeNode
        Dim ResponseNode As New TreeNode()
        ResponseNode.Text = oResponse.ToString
        If (oResponse.IsAttachment) Then
            ResponseNode.Text += " " & My.Resources.General.Attachment
            ResponseNode.Tag = "1"
        Else
            ResponseNode.Tag = "0"
        End If
        ' Tag ends up as the flag followed by the key; for example, an attachment response keyed
        ' Photo gets the Tag "1Photo".
        ResponseNode.Tag += oResponse.Key

        Return ResponseNode
    End Function

End Class
