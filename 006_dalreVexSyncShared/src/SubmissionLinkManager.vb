' Maps a job's source rows, each identified by a group and an index, to target IDs, with the links
' stored per record through FileHelper. Either constructor loads the stored links into an
' in-memory data set. FindTargetID, Export, Remove and the GetIDsToRemove functions read or change
' only that copy, limited to the job given at construction. Dispose writes the copy back, so
' changes are kept only when the instance is disposed, for example at the end of a Using block.
Imports dalreVex.Sync.Model

Public Class SubmissionLinkManager
    Implements IDisposable

    Private _JobID As Guid
    Private _RecordID As String
    Private _DS As SubmissionLinkDataSet

    Const Title As String = "LinkManager"

    Public Sub New(JobID As Guid, RecordID As String)
        _JobID = JobID
        _RecordID = RecordID
        _DS = New SubmissionLinkDataSet
        FileHelper.LoadSubmissionLinkDataSet(JobID, RecordID, _DS)
    End Sub

    ''' <summary>
    ''' The record ID comes from the first cell of the first result row; when the table is Nothing
    ''' or has no rows, no links are loaded.
    ''' </summary>
    Public Sub New(JobID As Guid, ResultTable As DataTable)
        _JobID = JobID
        If ResultTable IsNot Nothing AndAlso ResultTable.Rows.Count > 0 Then
            _RecordID = ResultTable(0)(0)
            If _RecordID IsNot Nothing Then
                _DS = New SubmissionLinkDataSet
                FileHelper.LoadSubmissionLinkDataSet(_JobID, _RecordID, _DS)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns every link ID stored for this job, whatever its group and index.
    ''' </summary>
    Public Function GetAllIDsToRemove() As List(Of String)
        Dim IDsToRemove As New List(Of String)

        For Each DR As SubmissionLinkDataSet.LinkRow In _DS.Link.Rows
            If DR.JobID = _JobID Then
                IDsToRemove.Add(DR.Id)
            End If
        Next

        Return IDsToRemove
    End Function

    ''' <summary>
    ''' Returns the IDs of this job's links whose group and index no longer appear in ResultTable,
    ''' reading column 5 as the group and column 3 as the index. For example, links (A,1) and (A,2)
    ''' checked against a result holding only (A,1) yield just the ID stored for (A,2). Each link
    ''' scans the whole table, so the cost grows with links times rows.
    ''' </summary>
    Public Function GetIDsToRemove(ResultTable As DataTable) As List(Of String)
        Dim IDsToRemove As New List(Of String)

        For Each DR As SubmissionLinkDataSet.LinkRow In _DS.Link.Rows
            If DR.JobID = _JobID Then
                Dim Found = False
                For Each R As DataRow In ResultTable.Rows
                    If R(5) = DR.Gp And R(3) = DR.Ix Then
                        Found = True
                        Exit For
                    End If
                Next

                If Not Found Then
                    IDsToRemove.Add(DR.Id)
                End If

            End If
        Next

        Return IDsToRemove
    End Function


    Public Function FindTargetID(dr As DataRow) As String
        Return FindTargetID(dr(5), dr(3))
    End Function

    ''' <summary>
    ''' Looks the link up by its job, group and index key; Nothing means this row has no stored
    ''' target ID.
    ''' </summary>
    Public Function FindTargetID(Group As String, Index As Integer) As String
        Dim Dr As SubmissionLinkDataSet.LinkRow = _DS.Link.FindByJobIDGpIx(_JobID, Group, Index)

        If Not (Dr Is Nothing) Then
            Return Dr.Id
        Else
            Return Nothing
        End If

    End Function


    Public Function Export(dr As DataRow, TargetID As String) As Boolean
        Return Export(dr(5), dr(3), TargetID)
    End Function

    ''' <summary>
    ''' Overwrites the target ID of an existing link or adds a new one, so repeated exports of the
    ''' same row keep a single link. Any failure is logged and reported as False instead of being
    ''' thrown.
    ''' </summary>
    Public Function Export(Group As String, Index As Integer, TargetID As String) As Boolean
        Try
            Dim Dr As SubmissionLinkDataSet.LinkRow = _DS.Link.FindByJobIDGpIx(_JobID, Group, Index)

            If Not (Dr Is Nothing) Then
                Dr(_DS.Link.IdColumn) = TargetID
            Else
                _DS.Link.AddLinkRow(_JobID, Group, Index, TargetID)
            End If

            Return True
        Catch ex As Exception
            LogHelper.Log(ex.Message, Title, _JobID, TraceEventType.Error)
            Return False
        End Try
    End Function

    Public Function Remove(Id As String) As Boolean

        Dim Removed = False

        Try
            ' Walks backwards because deleting a newly added row takes it out of the collection at
            ' once, which would shift later indexes in a forward loop; AcceptChanges then drops
            ' the rows still marked deleted.
            For i = _DS.Link.Rows.Count - 1 To 0 Step -1
                Dim Dr As SubmissionLinkDataSet.LinkRow = _DS.Link(i)
                If Dr.JobID = _JobID And Dr.Id = Id Then
                    Dr.Delete()
                    Removed = True
                End If
            Next
            _DS.AcceptChanges()

        Catch ex As Exception
            LogHelper.Log(ex.Message, Title, _JobID, TraceEventType.Error)
        End Try

        Return Removed
    End Function

#Region " IDisposable Support "
    ' To detect redundant calls
    Private disposedValue As Boolean

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Saving happens only when disposing is True, that is, through the public Dispose.
                FileHelper.SaveSubmissionLinkDataSet(_JobID, _RecordID, _DS)
            End If

            _DS = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
