' Tracks submissions received from and exported to a web service for one job, using two kinds of
' stored data: a monthly list with one row per record (key, dates, export and error counts) and a
' per-record history of receive, export, edit and delete events. One month's list is held in
' memory. Receive and Export switch to another month through LoadCurrentDataSet, saving the old
' month first, while each history is loaded, changed and saved within a single call. Key lookups
' search the loaded month and, for ranges spanning months, load month files. The loaded month is
' saved on Dispose.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities

Public Class SubmissionListManager
    Implements IDisposable

    Private _SubmissionListDataSet As SubmissionListDataSet
    Private _JobID As Guid
    Private _WebserviceID As String
    Private _Date_Received As Date

    Public Sub New(JobID As Guid, WebserviceID As String, Date_Received As Date)
        _JobID = JobID
        _WebserviceID = WebserviceID
        _Date_Received = Date_Received
        _SubmissionListDataSet = New SubmissionListDataSet
        FileHelper.LoadSubmissionListDataSet(JobID, _SubmissionListDataSet, WebserviceID, Date_Received, False)
    End Sub

    ''' <summary>
    ''' A data set that has rows is used as given, shared with the caller, and its first row's date
    ''' decides the month. An empty one is replaced by the list for the current month loaded from
    ''' file.
    ''' </summary>
    Public Sub New(JobID As Guid, WebserviceID As String, SubmissionListDataSet As SubmissionListDataSet)
        _JobID = JobID
        _WebserviceID = WebserviceID
        If SubmissionListDataSet.Rec.Rows.Count > 0 Then
            _Date_Received = SubmissionListDataSet.Rec(0).Dt
            _SubmissionListDataSet = SubmissionListDataSet
        Else
            _Date_Received = Now()
            _SubmissionListDataSet = New SubmissionListDataSet
            FileHelper.LoadSubmissionListDataSet(JobID, _SubmissionListDataSet, WebserviceID, _Date_Received, False)
        End If

    End Sub

    Public Sub Receive(JobID As Guid, Key As String, RecordID As String, Date_Received As Date, JobName As String, IsEdit As Boolean, RecordName As String, IsDelete As Boolean)

        Dim RecType As Integer

        ' When both IsEdit and IsDelete are set, IsEdit takes precedence.
        If IsEdit Then
            RecType = SharedConstants.SubmissionRecType.Edit
            LogHelper.Log(RecordID, "Receive Edit", JobID, TraceEventType.Information)
        ElseIf IsDelete Then
            RecType = SharedConstants.SubmissionRecType.Delete
            LogHelper.Log(RecordID, "Receive Delete", JobID, TraceEventType.Information)
        Else
            RecType = SharedConstants.SubmissionRecType.Receive
            LogHelper.Log(RecordID, "Receive", JobID, TraceEventType.Information)
        End If

        Dim SubmissionRecDataSet As New SubmissionRecDataSet
        FileHelper.LoadSubmissionRecDataSet(JobID, RecordID, SubmissionRecDataSet)

        Try
            ' A ConstraintException from adding the history row is logged and the call carries on,
            ' so the list row is still created or refreshed.
            SubmissionRecDataSet.Rec.AddRecRow(JobID, JobName, UtcNow, "", RecType)
        Catch ex As ConstraintException
            LogHelper.Log(ex, "Receive AddSubmissionRec", JobID)
        End Try

        ' Makes sure the in-memory list belongs to the month of Date_Received before the record is
        ' looked up in it.
        LoadCurrentDataSet(JobID, Date_Received)

        Dim RecRow As SubmissionListDataSet.RecRow = _SubmissionListDataSet.Rec.FindById(RecordID)

        If RecRow Is Nothing Then
            Try
                ' A new list row starts with zero exported and zero errors; only Export changes
                ' those counts.
                _SubmissionListDataSet.Rec.AddRecRow(RecordID, Key, Date_Received, UtcNow, 0, 0, RecordName)
            Catch ex As ConstraintException
                LogHelper.Log(ex, "Receive AddSubmissionList", JobID)
            End Try
        Else
            RecRow.Rcd = UtcNow
        End If

        ' The history is saved immediately, while the list change waits for a month switch or
        ' Dispose.
        FileHelper.SaveSubmissionRecDataSet(JobID, RecordID, SubmissionRecDataSet)
    End Sub

    Public Sub Export(JobID As Guid, Key As String, RecordID As String, Date_Received As Date, JobName As String, Result As JobResult, RecordName As String, IsEdit As Boolean, IsDelete As Boolean)

        Dim SubmissionError = Result.PerSubmissionError

        ' An unexported submission with no error message is still treated as an error, with a
        ' message built from "0 " and a resource text.
        If SubmissionError = "" AndAlso Result.SubmissionWasExported = False Then
            SubmissionError = "0 " & My.Resources.General.RecordsCreated
        End If

        If SubmissionError = "" Then
            LogHelper.Log(RecordID, "Export", JobID, TraceEventType.Information)
        Else
            LogHelper.Log(RecordID & " " & SubmissionError, "Export Error", JobID, TraceEventType.Information)
        End If

        Dim SubmissionRecDataSet As New SubmissionRecDataSet
        FileHelper.LoadSubmissionRecDataSet(JobID, RecordID, SubmissionRecDataSet)

        Dim RecType As SharedConstants.SubmissionRecType

        Try
            If IsEdit Then
                RecType = SharedConstants.SubmissionRecType.Edited
            ElseIf IsDelete Then
                RecType = SharedConstants.SubmissionRecType.Deleted
            Else
                RecType = SharedConstants.SubmissionRecType.Export
            End If

            SubmissionRecDataSet.Rec.AddRecRow(JobID, JobName, UtcNow, SubmissionError, RecType)
        Catch ex As ConstraintException
            LogHelper.Log(ex, "Export SubmissionRec", JobID)
        End Try

        LoadCurrentDataSet(JobID, Date_Received)

        Dim RecRow As SubmissionListDataSet.RecRow = _SubmissionListDataSet.Rec.FindById(RecordID)
        Dim Out As Integer = 0
        Dim Err As Integer = 0

        ' A new list row counts only this export: Out 1 when there is no error, otherwise Err 1.
        If RecRow Is Nothing Then
            Try
                If SubmissionError = "" Then
                    Out += 1
                Else
                    Err += 1
                End If

                _SubmissionListDataSet.Rec.AddRecRow(RecordID, Key, Date_Received, UtcNow, Out, Err, RecordName)
            Catch ex As ConstraintException
                LogHelper.Log(ex, "Export SubmissionList", JobID)
            End Try
        Else
            ' For an existing row, both counts are rebuilt from the whole history, including the
            ' event added above. Each Export, Edited or Deleted event counts toward Out when it
            ' has no error message and toward Err when it has one. For example, a clean export
            ' followed by a failed edit gives Out 1 and Err 1.
            For Each dr As SubmissionRecDataSet.RecRow In SubmissionRecDataSet.Rec.Rows
                If dr.RecType = SharedConstants.SubmissionRecType.Export Or dr.RecType = SharedConstants.SubmissionRecType.Edited Or dr.RecType = SharedConstants.SubmissionRecType.Deleted Then
                    If dr.ErrorMsg = "" Then
                        Out += 1
                    Else
                        Err += 1
                    End If
                End If
            Next

            RecRow.Out = Out
            RecRow.Err = Err
        End If

        FileHelper.SaveSubmissionRecDataSet(JobID, RecordID, SubmissionRecDataSet)
    End Sub

    Public Function GetSubmissionInfo(Key As String, BeginDate As Date, EndDate As Date) As SubmissionListDataSet.RecRow
        Return FindListRowByKey(Key, BeginDate, EndDate)
    End Function

    Public Function GetLastExportRowByKey(Key As String, BeginDate As Date, EndDate As Date) As SubmissionRecDataSet.RecRow

        Dim ListRowFound As SubmissionListDataSet.RecRow = FindListRowByKey(Key, BeginDate, EndDate)

        ' A list row with Out of zero has no successful export, so its history is not read.
        If ListRowFound IsNot Nothing AndAlso ListRowFound.Out > 0 Then
            Return GetLastExportRowById(ListRowFound.Id)
        Else
            Return Nothing
        End If

    End Function

    Public Function GetLastExportRowById(RecordId As String) As SubmissionRecDataSet.RecRow
        Dim SubmissionRecDataSet As New SubmissionRecDataSet
        FileHelper.LoadSubmissionRecDataSet(_JobID, RecordId, SubmissionRecDataSet)

        ' Scans from the end so the latest match is returned: an Export or Edited event for this
        ' job with no error. Deleted events are never returned.
        For i = SubmissionRecDataSet.Rec.Rows.Count - 1 To 0 Step -1
            If (SubmissionRecDataSet.Rec(i).RecType = SharedConstants.SubmissionRecType.Export Or SubmissionRecDataSet.Rec(i).RecType = SharedConstants.SubmissionRecType.Edited) _
        AndAlso SubmissionRecDataSet.Rec(i).JobID = _JobID AndAlso SubmissionRecDataSet.Rec(i).ErrorMsg = "" Then
                Return SubmissionRecDataSet.Rec(i)
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Acts on the rows of ds whose extra SelectColumn is True. For each, it optionally deletes the
    ''' submission files, deletes the history file and removes the matching row from the loaded
    ''' list. Passing the row's own date twice keeps the search within the loaded month. The removal
    ''' is written on Dispose.
    ''' </summary>
    Public Sub DeleteAllSubmissionHistory(ds As SubmissionListDataSet, DeleteSubmissions As Boolean)
        For Each dr As SubmissionListDataSet.RecRow In ds.Rec.Rows
            If CBool(dr("SelectColumn")) Then
                If DeleteSubmissions Then
                    FileHelper.DeleteSubmission(_JobID, dr.Id, False, False, True, False)
                End If
                FileHelper.DeleteSubmissionRecDataSet(_JobID, dr.Id)
                Dim RecRow As SubmissionListDataSet.RecRow = FindListRowByKey(dr.Key, dr.Dt, dr.Dt)
                If RecRow IsNot Nothing Then
                    _SubmissionListDataSet.Rec.RemoveRecRow(RecRow)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes only this job's events from each selected record's history, keeps other jobs'
    ''' events, and saves the history back.
    ''' </summary>
    Public Sub ClearSubmissionHistory(ds As SubmissionListDataSet, JobID As Guid)
        For Each dr As SubmissionListDataSet.RecRow In ds.Rec.Rows
            If CBool(dr("SelectColumn")) Then
                Dim SubmissionRecDataSet As New SubmissionRecDataSet
                FileHelper.LoadSubmissionRecDataSet(JobID, dr.Id, SubmissionRecDataSet)
                ' Runs backwards and ends with AcceptChanges so that deletions neither shift
                ' indexes still to be visited nor remain as rows marked deleted when saved.
                For i = SubmissionRecDataSet.Rec.Rows.Count - 1 To 0 Step -1
                    If SubmissionRecDataSet.Rec(i).JobID.Equals(JobID) Then
                        SubmissionRecDataSet.Rec(i).Delete()
                    End If
                Next
                SubmissionRecDataSet.AcceptChanges()
                FileHelper.SaveSubmissionRecDataSet(JobID, dr.Id, SubmissionRecDataSet)
            End If
        Next
    End Sub

    Public Sub CleanUpArchive()
        ' The archive folder is chosen by web service, and the number of days comes from the
        ' shared settings.
        Dim ArchivePath = FileHelper.GetArchiveFolder(_WebserviceID)
        Dim DaysToKeep = Vars.Inst.Vals.ArchiveDaysToKeep
        DirectoryCleanUp.CleanUpDirectory(_JobID, ArchivePath, DaysToKeep)
    End Sub

    ''' <summary>
    ''' The loaded month is searched first. Only when BeginDate and EndDate fall in different months
    ''' are month files loaded, one per month starting from BeginDate, while the date stays within a
    ''' month after EndDate. For example, 15 Jan to 10 Mar loads January, February and March; with
    ''' an end of 20 Mar, April is also loaded because 15 Apr falls before 20 Apr. The first row
    ''' with the key wins.
    ''' </summary>
    Private Function FindListRowByKey(Key As String, BeginDate As Date, EndDate As Date) As SubmissionListDataSet.RecRow
        For Each rcd As SubmissionListDataSet.RecRow In _SubmissionListDataSet.Rec.Rows
            If rcd.Key = Key Then
                Return rcd
            End If
        Next

        If BeginDate.Month <> EndDate.Month Or BeginDate.Year <> EndDate.Year Then
            Dim StartDate As Date = BeginDate.Date
            Do
                Dim TempDS As New SubmissionListDataSet
                FileHelper.LoadSubmissionListDataSet(_JobID, TempDS, _WebserviceID, StartDate, False)
                For Each rcd As SubmissionListDataSet.RecRow In TempDS.Rec.Rows
                    If rcd.Key = Key Then
                        Return rcd
                    End If
                Next
                StartDate = StartDate.AddMonths(1)
            Loop While StartDate.Ticks <= EndDate.AddMonths(1).Ticks
        End If

        Return Nothing
    End Function

    Private Sub LoadCurrentDataSet(JobID As Guid, Date_Received As Date)
        ' CDate(Nothing) is the default Date, so passing no date keeps the month already loaded.
        If Date_Received <> CDate(Nothing) Then
            ' Moving to another month saves the current list first, so that changes from earlier
            ' calls survive loading the new month.
            If Not ((_Date_Received.Year = Date_Received.Year) And (_Date_Received.Month = Date_Received.Month)) Then
                FileHelper.SaveSubmissionListDataSet(_JobID, _WebserviceID, _Date_Received, _SubmissionListDataSet)
                FileHelper.LoadSubmissionListDataSet(_JobID, _SubmissionListDataSet, _WebserviceID, Date_Received, False)
                _Date_Received = Date_Received
            End If
        End If
    End Sub

    Public ReadOnly Property SubmissionListDataSet As SubmissionListDataSet
        Get
            Return _SubmissionListDataSet
        End Get
    End Property

    Private Function UtcNow() As Date
        Dim dt = Date.UtcNow

        ' Truncates to whole seconds, for example 10:15:30.734 becomes 10:15:30; the new Date has
        ' an unspecified kind.
        Return New Date(dt.Ticks - (dt.Ticks Mod TimeSpan.TicksPerSecond))
    End Function

#Region " IDisposable Support "
    ' To detect redundant calls
    Private disposedValue As Boolean

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Saves the list of the month loaded last, which may differ from the construction
                ' month after Receive or Export.
                FileHelper.SaveSubmissionListDataSet(_JobID, _WebserviceID, _Date_Received, _SubmissionListDataSet)
            End If

            _SubmissionListDataSet = Nothing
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
