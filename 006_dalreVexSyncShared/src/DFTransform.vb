' Turns a submission into result tables through SharedTransformer. GetResultTable builds one table
' for a schema, while GetAttachmentTable builds rows for each keyed image row and merges them into
' one table. Both follow the same order: start a root group, fill the PDF and Excel report links
' when the license allows, walk the submission, clear unset values where that applies, then
' evaluate expressions. WalkSubmission, WalkGroup and ProcessResponse walk the submission
' recursively and pass each response key and value to SetValue, calling StartGroup wherever a
' group gets its own rows.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports dalreVex.Sync.Model
Imports Newtonsoft

Public Class DFTransform
    ''' <summary>
    ''' Returns Nothing when the image dataset is missing or has no rows. Every image row with a key
    ''' gets its own transformer and its own full walk of the submission, so three keyed images give
    ''' three batches of rows in the returned table.
    ''' </summary>
    Public Shared Function GetAttachmentTable(Job As JobDataSet.JobRow, Image As ImageDataSet,
                                              Submission As DFObjects.Submission, MsgSender As MessageSender,
                                              ByRef PdfUrl As String, ByRef PdfFileName As String,
                                              ByRef ExcelUrl As String, ByRef ExcelFileName As String,
                                              IsEdit As Boolean, Fields As Dictionary(Of String, CustomField), IsDelete As Boolean) As System.Data.DataTable

        If (Image Is Nothing) Then Return Nothing
        If (Image.Image.Rows.Count = 0) Then Return Nothing
        Dim oResults As New System.Data.DataTable

        Dim tr As New SharedTransformer("", "", Job)
        oResults = tr.GetResultsTable
        For Each oRow As ImageDataSet.ImageRow In Image.Image.Rows
            If oRow.IsImageKeyNull Then Continue For
            ' A null export path is replaced by an empty string in the image row itself, so the
            ' path combine always gets a string.
            If oRow.IsExportPathNull Then oRow.ExportPath = ""
            Dim FileName As String = FileSystemHelper.PathCombine(Job.AttachmentFileSystemType, Job.AttachmentBasePath, oRow.ExportPath)
            Dim trs As New SharedTransformer(oRow.ImageKey, FileName, Job)
            trs.StartGroup(0, 0, "")
            If Vars.Inst.License.Features.HasFlag(SharedConstants.Features.ExcelReports) Then
                trs.PopulatePdfReport(Submission, PdfUrl, PdfFileName, True, MsgSender, Job.JobID, Job.JobName, IsEdit)
                trs.PopulateExcelReport(Submission, ExcelUrl, ExcelFileName, True, MsgSender, Job.JobID, Job.JobName, IsEdit)
            End If
            WalkSubmission(Submission, trs, Job.ExpandSingleRepeats)
            ' Attachment rows always have unset values cleared, whereas GetResultTable clears them
            ' only when the ClearUnsetValues setting is on.
            trs.ClearUnsetValues(Fields, False)
            trs.EvaluateExpressions(Job.JobID)
            For Each r As DataRow In trs.GetResultsTable.Rows
                oResults.ImportRow(r)
            Next
        Next
        ' After all images are merged, each row whose column 11 is empty is given a file name
        ' taken from the URL in column 9.
        For Each oRow As DataRow In oResults.Rows
            If oRow(11) = "" Then
                Dim Url As String = oRow(9).ToString
                oRow(11) = GetFileNameFromUrl(Url, Job.JobID)
            End If
        Next
        Return oResults
    End Function

    ''' <summary>
    ''' Returns an empty string for an empty URL, and also when neither pattern matches, after
    ''' logging the URL. InStr is one-based, so each offset is one less than the marker length. For
    ''' example, with "x?blobName=a.pdf" InStr gives 3, and Substring(11, 16 - 3 - 8) yields
    ''' "a.pdf". Everything after blobName= is kept.
    ''' </summary>
    Public Shared Function GetFileNameFromUrl(stUrl As String, JobID As Guid) As String
        If (stUrl <> "") Then
            Dim iStart As Integer = InStr(stUrl, "blobName=")
            If iStart > 0 Then
                Dim stTmp As String = stUrl.Substring(iStart + 8, stUrl.Length - iStart - 8)
                Return stTmp
            End If
            ' The name runs up to the first question mark. With "h/file/ab.pdf?s", iStart is 2 and
            ' iEnd is 14, so Substring(7, 6) gives "ab.pdf". If the URL has no question mark, or
            ' its first one comes before /file/, the name is not extracted and the URL is logged.
            iStart = InStr(stUrl, "/file/")
            If iStart > 0 Then
                Dim iEnd As Integer = InStr(stUrl, "?")
                If iEnd > iStart Then
                    Dim stTmp As String = stUrl.Substring(iStart + 5, iEnd - iStart - 6)
                    Return stTmp
                End If
            End If
            LogHelper.Log("No file name extracted from url: " & stUrl, "Attachment", JobID, TraceEventType.Information)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Returns Nothing without a schema. Uses the ExpandSingleRepeats argument rather than the job
    ''' setting that GetAttachmentTable reads.
    ''' </summary>
    Public Shared Function GetResultTable(Job As JobDataSet.JobRow, Schema As SchemaDataSet,
                                          Submission As DFObjects.Submission, MsgSender As MessageSender,
                                          ByRef PdfUrl As String, ByRef PdfFileName As String,
                                          ByRef ExcelUrl As String, ByRef ExcelFileName As String, IsEdit As Boolean,
                                          Fields As Dictionary(Of String, CustomField), ExpandSingleRepeats As Boolean, IsDelete As Boolean) As System.Data.DataTable
        If (Schema Is Nothing) Then Return Nothing
        Dim tr As New SharedTransformer(Schema, Job, Fields)
        tr.StartGroup(0, 0, "")
        If Vars.Inst.License.Features.HasFlag(SharedConstants.Features.ExcelReports) Then
            tr.PopulatePdfReport(Submission, PdfUrl, PdfFileName, False, MsgSender, Job.JobID, Job.JobName, IsEdit)
            tr.PopulateExcelReport(Submission, ExcelUrl, ExcelFileName, False, MsgSender, Job.JobID, Job.JobName, IsEdit)
        End If
        WalkSubmission(Submission, tr, ExpandSingleRepeats)
        If Vars.Inst.Vals.ClearUnsetValues Then
            tr.ClearUnsetValues(Fields, True)
        End If
        tr.EvaluateExpressions(Job.JobID)
        Return tr.GetResultsTable
    End Function

    ''' <summary>
    ''' The first pass sends the top-level responses, and the responses of groups that are not split
    ''' out, as header values, and walks those groups' subgroups at level 1. The second pass gives
    ''' each skipped group its own level 1 group. A group is skipped when it repeats more than once,
    ''' or when ExpandSingleRepeats is on and its template group is not an expanded response.
    ''' </summary>
    Private Shared Sub WalkSubmission(Submission As DFObjects.Submission, tr As SharedTransformer, ExpandSingleRepeats As Boolean)
        For Each oResponse In Submission.Responses
            ProcessResponse(oResponse, tr, True)
        Next
        For Each oGroup In Submission.GroupResponses
            If oGroup.RepeatCount > 1 Or (ExpandSingleRepeats And Not oGroup.TemplateGroup.IsExpandedResponse) Then Continue For
            For Each oResponse In oGroup.Responses
                ProcessResponse(oResponse, tr, True)
            Next
            For Each oSubGroup In oGroup.GroupResponses
                WalkGroup(oSubGroup, tr, 1, ExpandSingleRepeats)
            Next
        Next
        ' This pass tests the same condition as the skip above, so each top-level group is handled
        ' by exactly one of the two loops.
        For Each oGroup In Submission.GroupResponses
            If oGroup.RepeatCount > 1 Or (ExpandSingleRepeats And Not oGroup.TemplateGroup.IsExpandedResponse) Then
                WalkGroup(oGroup, tr, 1, ExpandSingleRepeats)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Child groups follow the same rule as in WalkSubmission. A child that qualifies opens its own
    ''' group one level deeper. Otherwise its responses merge into this group, and only its
    ''' subgroups go one level deeper.
    ''' </summary>
    Private Shared Sub WalkGroup(Group As DFObjects.GroupResponse, tr As SharedTransformer, Level As Integer, ExpandSingleRepeats As Boolean)
        tr.StartGroup(Level, Group.Index, Group.Name)
        For Each oResponse In Group.Responses
            ProcessResponse(oResponse, tr, False)
        Next
        For Each oGroup In Group.GroupResponses
            If oGroup.RepeatCount > 1 Or (ExpandSingleRepeats And Not oGroup.TemplateGroup.IsExpandedResponse) Then
                WalkGroup(oGroup, tr, Level + 1, ExpandSingleRepeats)
            Else
                For Each oResponse In oGroup.Responses
                    ProcessResponse(oResponse, tr, False)
                Next
                For Each oSubGroup In oGroup.GroupResponses
                    WalkGroup(oSubGroup, tr, Level + 1, ExpandSingleRepeats)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Null responses are skipped. A failure in SetValue is rethrown as an ApplicationException
    ''' that keeps the original as its inner exception.
    ''' </summary>
    Private Shared Sub ProcessResponse(Response As DFObjects.Response, tr As SharedTransformer, IsHeader As Boolean)
        Try
            If (Response Is Nothing) Then Return
            tr.SetValue(Response.Key, Response.Value, IsHeader)
        Catch ex As Exception
            Throw New ApplicationException("DF ProcessResponse", ex)
        End Try
    End Sub

End Class
