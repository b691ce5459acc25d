' Runs every kind of job this program handles: previews, full runs and error reruns for submission
' downloads, file uploads, dispatch uploads and GPS track downloads. Each public method moves
' through phases in order (load job, receive, transform, export, save, log, notify). A local
' successFlag decides whether the next phase starts. Each phase has its own Try that records
' failures in a JobResult and reports them through the shared MessageSender. Most run methods then
' save, log, post and e-mail whether or not the earlier phases worked. Per-item work goes to
' ExportSubmission and ExportDispatch, and the shared tail steps go to SendJobEmail and
' ExecuteCommandLineJob.
Imports System.Data.SqlClient
Imports dalreVex.Sync.Model.SharedConstants
Imports System.Deployment.Application
Imports dalreVex.Sync.Utilities
Imports System.ServiceModel
Imports dalreVex.Sync.Shared.HeaderHelper

''' <summary>
''' Holds no per-run state beyond the sender and the job table. Each run method builds its own
''' JobResult and locals, so one instance can serve several runs one after another.
''' </summary>
Public Class JobRun
  ''' <summary>
  ''' Used by every method, including the private helpers, to post status text, exceptions, updated
  ''' job messages and final results.
  ''' </summary>
  Private MsgSender As MessageSender
  ''' <summary>
  ''' Passed to JobHelper.SaveJob in each save step. It is public, so a caller can swap the job
  ''' table between runs.
  ''' </summary>
  Public Jobs As Model.JobDataSet

  ''' <summary>
  ''' Stores the two references for later runs. Neither argument is checked for Nothing, and ByRef
  ''' makes no difference after the assignments.
  ''' </summary>
  Public Sub New(ByRef MsgSender As MessageSender, ByRef Jobs As Model.JobDataSet)
    Me.MsgSender = MsgSender
    Me.Jobs = Jobs
  End Sub

#Region "Preview submission download"

  ''' <summary>
  ''' Builds a preview of downloaded submissions without exporting anything. It loads the template
  ''' and grid fields, receives submissions, optionally fills in telematics data, transforms each
  ''' one into result and attachment rows, then attaches the merged tables to Msg and posts Msg
  ''' back. Failures are only posted as exceptions. Result is never posted, and any failed stage
  ''' stops the final post.
  ''' </summary>
  Public Sub PreviewDownload(Msg As JobMessage)
    ' Cleared by any failing stage. Each later stage tests it, so one failure skips everything
    ' after it, including the final PostJob.
    Dim successFlag As Boolean = True
    'create result object
    Dim Result As New JobResult(Msg.Job.JobID, JobType.DownloadSubmission, Vars.Inst.Debug)

    ' Holds what the preview transforms. With a StoredProcedure command, the error and
    ' all-submission lists below are appended to it after the download.
    Dim Submissions As New List(Of DFObjects.Submission)
    Dim ErrorSubmissions As New List(Of DFObjects.Submission)
    Dim AllSubmissions As New List(Of DFObjects.Submission)

    Dim SubmissionListManager As SubmissionListManager

    Dim Template As DFTemplate
    Dim GridFields As Dictionary(Of String, CustomField)

    Dim customForm As String
    Dim IsFlat As Boolean

    ' NewResults and NewAttachments receive the output of each single-submission transform.
    ' ResultTable and AttachmentTable collect those outputs across the whole loop.
    Dim NewResults As New DataTable
    Dim NewAttachments As New DataTable
    Dim ResultTable As New DataTable
    Dim AttachmentTable As New DataTable

    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusInitializingJob, Msg.Job.JobName), Msg.Job.JobID)

      ' Only the StoredProcedure path sets begin parameters. The same test later picks the service
      ' download and the LoadTrees call.
      If Msg.Command = CommandType.StoredProcedure Then
        JobHelper.SetJobParametersBegin(Msg.Job)
      End If

      'initialize job result object
      JobHelper.InitializeJobResult(Result, Msg)

      'initialize submission list manager
      SubmissionListManager = New SubmissionListManager(Msg.Job.JobID, Msg.Job.UserName, Msg.Job.TempBeginDate)

      'get template text from form code
      customForm = DFImport.GetFormTemplate(Msg.Job, MsgSender)

      ' Passes both the job's enable flags and the message's data for the two telematics sources.
      ' GetFieldsFromFormTemplate gets the same list, so the template and grid fields are built
      ' from the same settings.
      Template = DFParser.GetTemplateFromTemplate(customForm, Msg.Job.JobID, Msg.Job.ConvertGridToTable, Msg.Job.ExpandSingleRepeats, Msg.Job.Networkfleet, Msg.Networkfleet, Msg.Job.Fleetmatics, Msg.Fleetmatics)

      'define grid field names and types
      IsFlat = JobHelper.GetMakeDataFlat(Msg.Job)
      ' IsFlat fills two separate parameters. Both flat-data options take the value returned by
      ' JobHelper.GetMakeDataFlat.
      GridFields = DFParser.GetFieldsFromFormTemplate(Template, customForm, IsFlat, IsFlat, Msg.Job.JobID, Msg.Job.ConvertGridToTable, Msg.Job.ExpandSingleRepeats, Msg.Job.Networkfleet, Msg.Networkfleet, Msg.Job.Fleetmatics, Msg.Fleetmatics)
    Catch ex As Exception
      ' A load failure here means no receive, no transform and no posted preview. Only the
      ' exception reaches the user.
      successFlag = False
      MsgSender.PostException(ex, "Load Job Error", Msg.Job.JobID)
    End Try

    ' Declared without a value and handed to the matching PopulateSubmissions call. Each
    ' connection is disposed right after that call if it was set, so it does not outlive the
    ' receive stage.
    Dim NetworkfleetCn As Networkfleet.NetworkfleetConnection
    Dim FleetmaticsCn As Fleetmatics.FleetmaticsConnection


    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusReceiving, Msg.Job.JobName), Msg.Job.JobID)
        If Msg.Command = CommandType.StoredProcedure Then 'download background job
          ' The empty string fills the key slot where RunJobDownload passes
          ' Msg.SubmissionKeyValue. Error and full lists are filled alongside the main list.
          InService.DownloadSubmissions(Msg.Job, Submissions, Msg.Source, Result, MsgSender, False, Msg.Command, "", ErrorSubmissions, SubmissionListManager, Template, AllSubmissions)
          ' Appends the error list and then the full list after the newly downloaded submissions,
          ' so the preview shows all three in that order.
          Submissions.AddRange(ErrorSubmissions)
          Submissions.AddRange(AllSubmissions)
        Else
          JobHelper.LoadSubmissions(Msg, MsgSender, Result, Submissions, Template)
        End If

        If Msg.Job.Networkfleet Then
          MsgSender.PostStatus(String.Format(My.Resources.General.StatusNetworkfleetRequesting, Msg.Job.JobName, "1", Submissions.Count), Msg.Job.JobID)
          ' Fills in every submission in one call, unlike the run methods, which call
          ' PopulateSubmission once per submission.
          InNetworkfleet.PopulateSubmissions(Msg.Job.JobName, Msg.Job.JobID, Template, Submissions, Msg.Networkfleet, NetworkfleetCn, Nothing, MsgSender)
          If NetworkfleetCn IsNot Nothing Then
            NetworkfleetCn.Dispose()
          End If
        End If

        If Msg.Job.Fleetmatics Then
          MsgSender.PostStatus(String.Format(My.Resources.General.StatusFleetmaticsRequesting, Msg.Job.JobName), Msg.Job.JobID)
          InFleetmatics.PopulateSubmissions(Msg.Job.JobID, Template, Submissions, Msg.Fleetmatics, FleetmaticsCn, Nothing)
          If FleetmaticsCn IsNot Nothing Then
            FleetmaticsCn.Dispose()
          End If
        End If

      Catch ex As Exception
        successFlag = False
        MsgSender.PostException(ex, "Receive Data Error", Msg.Job.JobID)
      End Try
    End If

    If successFlag Then
      'PHASE III: TRANSFORM
      For i = 0 To Submissions.Count - 1
        If Vars.Inst.EndJobs Then Exit For
        If Msg.CancellationRequested Then Exit For
        Try
          MsgSender.PostStatus(String.Format(My.Resources.General.StatusTransforming, Msg.Job.JobName), Msg.Job.JobID)
          ' Reset to empty for each submission and passed to both transform calls for that same
          ' submission.
          Dim sVal1 As String = "", sVal2 As String = "", sVal3 As String = "", sVal4 As String = ""
          ' Both transforms get False for the edit flag and the delete flag, so preview rows are
          ' built as plain new submissions.
          InService.TransformSubmissionResult(Msg.Job, Msg.Schema, Submissions(i), MsgSender, NewResults, sVal1, sVal2, sVal3, sVal4, False, GridFields, False)
          InService.TransformSubmissionAttachment(Msg.Job, Submissions(i), Msg.Image, MsgSender, NewAttachments, sVal1, sVal2, sVal3, sVal4, False, GridFields, False)
          OutLocal.ValidateResultsTableDownload(Msg.Job, NewResults)
          OutLocal.ValidateAttachmentTable(Msg.Job, NewAttachments, Result)
          If NewResults IsNot Nothing Then
            ' The first pass copies the table, which gives ResultTable the columns of the first
            ' result. Later passes Merge their rows, and any new columns, into it. If pass 0
            ' throws before the copy, later merges go into the original empty table.
            If i = 0 Then
              ResultTable = NewResults.Copy
            Else
              ResultTable.Merge(NewResults)
            End If
          End If
          If NewAttachments IsNot Nothing Then
            If i = 0 Then
              AttachmentTable = NewAttachments.Copy
            Else
              AttachmentTable.Merge(NewAttachments)
            End If
          End If
        Catch ex As Exception
          ' One failing submission does not stop the loop, but it clears successFlag, so the
          ' merged tables are never posted.
          successFlag = False
          MsgSender.PostException(ex, "Transform Data Error", Msg.Job.JobID)
        End Try
      Next
    End If


    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusUpdating, Msg.Job.JobName), Msg.Job.JobID)
        ' Attaches the merged tables to the message before posting it, so the receiver reads the
        ' preview from Msg.
        Msg.SetResultTable(ResultTable)
        Msg.SetAttachmentTable(AttachmentTable)
        If Msg.Command = CommandType.StoredProcedure Then
          ' LoadTrees gets a new JobResult rather than the preview Result, so nothing it records
          ' mixes with the preview's own result.
          JobHelper.LoadTrees(Msg, Submissions, MsgSender, New JobResult(Msg.Job.JobID, Msg.Job.JobType, Vars.Inst.Debug), Template, False)
        End If
        MsgSender.PostJob(Msg)
      Catch ex As Exception
        successFlag = False
        MsgSender.PostException(ex, "Update Job Error", Msg.Job.JobID)
      End Try
    End If

  End Sub

#End Region 'Preview submission download

#Region "Run job download"

  ''' <summary>
  ''' Downloads submissions for a background run and compresses each one by RecordID. Failures go
  ''' only to LogHelper under the "Background" title. Nothing is posted as an exception or as a
  ''' result, and the job row is not saved here.
  ''' </summary>
  Public Sub RunJobDownloadBackground(ByVal Msg As JobMessage)
    Dim successFlag As Boolean = True
    Dim Submissions As New List(Of DFObjects.Submission)
    Dim Result As New JobResult(Msg.Job.JobID, JobType.DownloadSubmission, Vars.Inst.Debug) 'create result object
    Dim SubmissionListManager As SubmissionListManager
    Dim Template As DFTemplate
    Dim title As String = "Background"

    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusInitializingJob, Msg.Job.JobName), Msg.Job.JobID)
      ' Uses the job's BeginDate, where PreviewDownload uses TempBeginDate.
      SubmissionListManager = New SubmissionListManager(Msg.Job.JobID, Msg.Job.UserName, Msg.Job.BeginDate)
      ' Calls the short template overload, which passes no Networkfleet or Fleetmatics settings.
      Template = DFParser.GetTemplateFromTemplate(DFImport.GetFormTemplate(Msg.Job, MsgSender), Msg.Job.JobID, Msg.Job.ConvertGridToTable, Msg.Job.ExpandSingleRepeats) 'get template text from form code
    Catch ex As Exception
      successFlag = False
      LogHelper.Log(ex, title, Msg.Job.JobID)
    End Try
    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusReceiving, Msg.Job.JobName), Msg.Job.JobID)
        InService.DownloadSubmissionsBackground(Msg.Job, Submissions, Result, MsgSender, SubmissionListManager, Template)
      Catch ex As Exception
        successFlag = False
        LogHelper.Log(ex, title, Msg.Job.JobID)
      End Try
    End If
    If successFlag Then
      Try
        ' Compresses each downloaded submission's stored data, keyed by job ID and RecordID.
        For Each sub1 In Submissions
          FileHelper.CompressSubmission(Msg.Job.JobID, sub1.RecordID)
        Next
        ' Disposed only when every compression succeeds. Earlier failures leave the manager
        ' undisposed when the method returns.
        SubmissionListManager.Dispose()
      Catch ex As Exception
        successFlag = False
        LogHelper.Log(ex, title, Msg.Job.JobID)
      End Try
    End If
  End Sub


  ''' <summary>
  ''' Main submission download run. It loads the job, downloads submissions, saves the job, copies
  ''' files for a chained submission job, then exports one submission at a time using
  ''' InService.LoadNextSubmission and ExportSubmission. Cleanup, save, log, preview clearing, the
  ''' command-line hook, result posting, chain launch and e-mail run even when earlier phases
  ''' failed.
  ''' </summary>
  Public Sub RunJobDownload(ByVal Msg As JobMessage)
    Dim successFlag As Boolean = True
    'collection to hold results table to delete (if complete)
    Dim Submissions As New List(Of DFObjects.Submission)
    Dim ErrorSubmissions As New List(Of DFObjects.Submission)
    Dim AllSubmissions As New List(Of DFObjects.Submission)
    Dim Result As New JobResult(Msg.Job.JobID, JobType.DownloadSubmission, Vars.Inst.Debug) 'create result object
    ' Created only when a first submission exists. Cleanup checks it for Nothing before closing.
    Dim Cn As OutConnectionLocal
    ' FileKey, Submission, CheckKey and EndDownload are set through InService.LoadNextSubmission
    ' and consumed by the export loop. Submission is Nothing once no more submissions remain.
    Dim FileKey As String
    Dim Submission As Object
    Dim CheckKey As Boolean, EndDownload As Boolean
    ' Carried from one ExportSubmission call to the next, so export code can compare each error
    ' with the one before it.
    Dim PreviousError As Exception
    ' Starts empty. Before each later load it receives the current FileKey, so the loader knows
    ' which file was handled last.
    Dim PreviousFile As String = ""
    Dim SubmissionListManager As SubmissionListManager
    Dim Template As DFTemplate
    Dim GridFields As New Dictionary(Of String, CustomField)
    Dim customForm As String
    Dim IsFlat As Boolean
    ' The telematics data, connection and vehicle caches are declared once for the whole loop, so
    ' every PopulateSubmission call can reuse them. Only the Networkfleet connection is disposed
    ' after the loop.
    Dim NetworkfleetData As Model.NetworkfleetDataSet
    Dim NetworkfleetCn As Networkfleet.NetworkfleetConnection
    Dim NetworkfleetVehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate)
    Dim FleetmaticsData As Model.FleetmaticsDataSet
    Dim FleetmaticsCn As Fleetmatics.FleetmaticsConnection
    Dim FleetmaticsVehicles As Dictionary(Of String, ModelCs.FleetmaticsObjects.VehicleAggregate)

    'LOAD JOB--------------------------------------------------------------
    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusInitializingJob, Msg.Job.JobName), Msg.Job.JobID)
      ' An invalid license is only logged here. The export limit itself is enforced inside the
      ' loop.
      If Not Vars.Inst.License.Valid Then
        LogHelper.Log("Invalid license", "License", Msg.Job.JobID, TraceEventType.Information)
      End If
      JobHelper.SetJobParametersBegin(Msg.Job)

      'initialize job result object
      JobHelper.InitializeJobResult(Result, Msg)

      ' Validation throws into the Load Job catch, which clears successFlag and skips receive and
      ' export while still letting cleanup and save run.
      JobHelper.ValidateJobBeforeRun(Msg)

      'initialize submission list manager
      SubmissionListManager = New SubmissionListManager(Msg.Job.JobID, Msg.Job.UserName, Msg.Job.BeginDate)

      'get template text from form code
      customForm = DFImport.GetFormTemplate(Msg.Job, MsgSender)
      Template = DFParser.GetTemplateFromTemplate(customForm, Msg.Job.JobID, Msg.Job.ConvertGridToTable, Msg.Job.ExpandSingleRepeats, Msg.Job.Networkfleet, Msg.Networkfleet, Msg.Job.Fleetmatics, Msg.Fleetmatics)

      'define grid field names and types
      IsFlat = JobHelper.GetMakeDataFlat(Msg.Job)
      GridFields = DFParser.GetFieldsFromFormTemplate(Template, customForm, IsFlat, IsFlat, Msg.Job.JobID, Msg.Job.ConvertGridToTable, Msg.Job.ExpandSingleRepeats, Msg.Job.Networkfleet, Msg.Networkfleet, Msg.Job.Fleetmatics, Msg.Fleetmatics)

    Catch ex As Exception
      successFlag = False
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Load Job Error", Msg.Job.JobID)
    End Try

    'PHASE I: RECEIVE
    If successFlag Then
      Try
        ' A run started by a chain does not download. It works from submissions already in the
        ' job's store, such as those copied in by a previous job's chain step.
        If Msg.Source <> JobSourceType.ChainJob Then
          MsgSender.PostStatus(String.Format(My.Resources.General.StatusReceiving, Msg.Job.JobName), Msg.Job.JobID)
          InService.DownloadSubmissions(Msg.Job, Submissions, Msg.Source, Result, MsgSender, False, Msg.Command, Msg.SubmissionKeyValue, ErrorSubmissions, SubmissionListManager, Template, AllSubmissions)
        End If
      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Receive Data Error", Msg.Job.JobID)
      End Try
      ' This save runs even when the download above failed, because only the phase as a whole is
      ' gated. The chain copy that follows also still runs.
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusSaving, Msg.Job.JobName), Msg.Job.JobID)
        JobHelper.SetJobParametersAfterDownload(Msg.Job, Result)
        ' Uses the JobRow overload of SaveJob. The final save passes the whole message instead.
        JobHelper.SaveJob(Msg.Job, Jobs)
      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Set Job End Error", Msg.Job.JobID)
      End Try
      Try
        ' Submission-type chain targets get whole submission files copied here. Other chain types
        ' get per-submission result rows through OutLocal.SaveResultToJobInput inside
        ' ExportSubmission.
        If Msg.Job.ChainToJobID <> NoGuid AndAlso Msg.Job.ChainToJobType = JobType.Submission Then
          MsgSender.PostStatus(String.Format(My.Resources.General.StatusCopyingSubmissions, Msg.Job.JobName), Msg.Job.JobID)
          'save to next job input, new submission id
          'copy all exported submissions to ChainTo JobID
          FileHelper.CopySubmissionsToChainToJob(Msg.Job.JobID, Msg.Job.ChainToJobID)
          JobHelper.CopyJobParameters(Msg.Job)
        End If
      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Copy Chain To Job Error", Msg.Job.JobID)
      End Try
    End If


    'PHASE II: GET SUBMISSION
    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusLoadingData, Msg.Job.JobName), Msg.Job.JobID)
        ' Loads only the first submission. If it comes back Nothing, no export connection is
        ' opened and the loop does not run.
        InService.LoadNextSubmission(Msg.Job, FileKey, Submission, PreviousFile, CheckKey, Template, EndDownload)

      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Get Submission Error", Msg.Job.JobID)
      End Try
    End If
    'START LOOP
    If successFlag Then
      Try
        If Submission IsNot Nothing Then
          MsgSender.PostStatus(String.Format(My.Resources.General.StatusConnecting, Msg.Job.JobName), Msg.Job.JobID)
          Cn = New OutConnectionLocal(Msg.Job, Msg.Schema, Result, Msg.Command)
        End If
      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Export Connection Error", Msg.Job.JobID)
      End Try
    End If
    If successFlag Then
      Dim Num = 0
      While Submission IsNot Nothing
        ' Without a valid license, the loop stops once two submissions have been handled, or at
        ' once if the job has run more than 10 times. For example, Num goes 0 (export), 1
        ' (export), 2 (marked demo exceeded and exit).
        If Not Vars.Inst.License.Valid AndAlso ((Num = 2) Or Msg.Job.RunCount > 10) Then
          Result.MarkAsDemoExceeded()
          Exit While
        End If
        If Vars.Inst.EndJobs Then Exit While
        If Msg.CancellationRequested Then Exit While
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusExporting, Msg.Job.JobName, (Num + 1)), Msg.Job.JobID)
        ' Starts a new per-submission entry keyed by FileKey before any step that can add a
        ' submission error, so enrichment and export errors are counted against this submission.
        Result.NewSubmission(FileKey, 0)
        Try
          If Msg.Job.Networkfleet Then
            MsgSender.PostStatus(String.Format(My.Resources.General.StatusNetworkfleetRequesting, Msg.Job.JobName, "1", Submissions.Count), Msg.Job.JobID)
            ' A failed telematics lookup records a submission error, but the export below is still
            ' attempted.
            InNetworkfleet.PopulateSubmission(Msg.Job.JobName, Msg.Job.JobID, Template, Submission, NetworkfleetData, NetworkfleetCn, NetworkfleetVehicles, MsgSender)
          End If
        Catch ex As Exception
          Result.AddSubmissionError(ex, 1)
          MsgSender.PostException(ex, "Networkfleet Submission Error", Msg.Job.JobID)
        End Try
        Try
          If Msg.Job.Fleetmatics Then
            MsgSender.PostStatus(String.Format(My.Resources.General.StatusFleetmaticsRequesting, Msg.Job.JobName), Msg.Job.JobID)
            InFleetmatics.PopulateSubmission(Msg.Job.JobID, Template, Submission, FleetmaticsData, FleetmaticsCn, FleetmaticsVehicles)
          End If
        Catch ex As Exception
          Result.AddSubmissionError(ex, 1)
          MsgSender.PostException(ex, "Fleetmatics Submission Error", Msg.Job.JobID)
        End Try
        Try
          ' CheckKey is passed as the edit flag and EndDownload as the delete flag. IsError,
          ' IsGpsTrack and IsManual are all False, so the ExportOnce check and error-table capture
          ' both apply.
          ExportSubmission(Msg, Submission, Result, Cn, False, CheckKey, False, PreviousError, SubmissionListManager, False, Template, GridFields, EndDownload)
        Catch ex As Exception
          Result.AddSubmissionError(ex, 1)
          MsgSender.PostException(ex, "Export Submission Error", Msg.Job.JobID)
        End Try
        Num += 1
        ' A background download command exports only the first submission and leaves the loop
        ' without loading the next one.
        If Msg.Command = CommandType.BackgroundDownload Then
          Exit While
        End If
        ' Records the file just handled before loading the next one, so the loader can move past
        ' it.
        PreviousFile = FileKey
        InService.LoadNextSubmission(Msg.Job, FileKey, Submission, PreviousFile, CheckKey, Template, EndDownload)
      End While
      Try
        If NetworkfleetCn IsNot Nothing Then
          NetworkfleetCn.Dispose()
        End If
      Catch ex As Exception
        LogHelper.Log(ex, "Networkfleet Close Connection Error", Msg.Job.JobID)
      End Try
    End If

    'CLEANUP----------------------------------------------------------------
    Try
      ' Close comes before DoFinalCleanup. Both are skipped when no connection was opened because
      ' no submission was found.
      If Cn IsNot Nothing Then
        Cn.Close()
        Cn.DoFinalCleanup()
      End If
    Catch ex As Exception
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Close Connection Error", Msg.Job.JobID)
    End Try
    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusSaving, Msg.Job.JobName), Msg.Job.JobID)
      ' Runs after the loop so that the end parameters can read the counts and errors gathered in
      ' Result.
      JobHelper.SetJobParametersEnd(Msg.Job, Result, Msg.Command)
      JobHelper.SaveJob(Msg, Jobs)
    Catch ex As Exception
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Save Changes Error", Msg.Job.JobID)
    End Try
    Try
      LogHelper.LogMajor(CType(Result.Message, String), CType(Result.Title, String), Msg.Job.JobID)
    Catch ex As Exception
      MsgSender.PostException(ex, "Save Log Error", Msg.Job.JobID)
    End Try
    Try
      If SubmissionListManager IsNot Nothing Then
        ' CleanUpArchive needs the live manager, so it has to run before Dispose.
        SubmissionListManager.CleanUpArchive()
        SubmissionListManager.Dispose()
      End If
    Catch ex As Exception
      MsgSender.PostException(ex, "Clean Archive Error", Msg.Job.JobID)
    End Try
    Try
      'update job in main screen if from jobrunner
      If Msg.Source = JobSourceType.ThroughJobRunner Then
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusUpdating, Msg.Job.JobName), Msg.Job.JobID)
        Submissions = Nothing 'clear data table
        MsgSender.PostJob(Msg)
      End If
    Catch ex As Exception
      MsgSender.PostException(ex, "Update Job Error", Msg.Job.JobID)
    End Try
    Try 'clear preview data
      ' Preview data for the job is cleared after every run, whatever its outcome.
      FileHelper.ClearPreview(Msg.Job.JobID)
    Catch ex As Exception
      MsgSender.PostException(ex, "Clear Preview Error", Msg.Job.JobID)
    End Try
    Try
      ' Runs the job's optional shell command after the save. A failure there is posted and does
      ' not affect Result.
      ExecuteCommandLineJob(Msg.Job)
    Catch ex As Exception
      MsgSender.PostException(ex, "Cmd Job", Msg.Job.JobID)
    End Try


    ' Results from the web service or API sources are written to the log instead of being posted.
    If Msg.Source = JobSourceType.WebService Or Msg.Source = JobSourceType.API Then
      LogHelper.Log(Result.Message, Result.Title, Msg.Job.JobID)
    Else
      MsgSender.PostResult(Result)
    End If

    ' Starts the chained job only for a plain Run command. Its ChainJob source makes it skip the
    ' download phase.
    If Msg.Job.ChainToJobID <> NoGuid AndAlso Msg.Command = JobCommandType.Run Then
      Dim ChainJob As New Utilities.JobIDMessage(JobIDCommandType.Run, Msg.Job.ChainToJobID, JobSourceType.ChainJob)
      MsgSender.PostJobID(ChainJob)
    End If

    ' E-mail comes last so the message reflects everything recorded in Result, including the
    ' cleanup and save errors.
    SendJobEmail(Msg.Job, Result)

  End Sub

  ''' <summary>
  ''' Reruns the error rows the user selected. For each row it loads the stored submission, fills in
  ''' telematics data, and exports it with IsError set. Rows that export are deleted from the error
  ''' store and removed from the table. Rows that fail get new error text and date and are
  ''' unselected. The submission list is then attached to Msg, and the result is posted whatever the
  ''' source.
  ''' </summary>
  Public Sub RunErrorsDownload(ByRef Msg As JobMessage)
    Dim successFlag As Boolean = True

    Dim Result As New JobResult(Msg.Job.JobID, JobType.DownloadSubmission, Vars.Inst.Debug) 'create result object
    Dim Cn As OutConnectionLocal
    Dim Submission As Object
    Dim PreviousError As Exception
    Dim SubmissionListManager As SubmissionListManager
    Dim Template As DFTemplate
    Dim GridFields As Dictionary(Of String, CustomField)
    Dim NetworkfleetData As Model.NetworkfleetDataSet
    Dim NetworkfleetCn As Networkfleet.NetworkfleetConnection
    Dim NetworkfleetVehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate)
    Dim FleetmaticsData As Model.FleetmaticsDataSet
    Dim FleetmaticsCn As Fleetmatics.FleetmaticsConnection
    Dim FleetmaticsVehicles As Dictionary(Of String, ModelCs.FleetmaticsObjects.VehicleAggregate)

    'LOAD JOB--------------------------------------------------------------
    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusInitializingJob, Msg.Job.JobName), Msg.Job.JobID)

      JobHelper.ValidateJobBeforeRun(Msg)

      ' Tags the result message as an error rerun of this job.
      Result.AddMessage(My.Resources.General.Job & ": " & Msg.Job.JobName & " (" & My.Resources.General.Errors & ")")

      'initialize submission list manager
      SubmissionListManager = New SubmissionListManager(Msg.Job.JobID, Msg.Job.UserName, Now)

      'get template text from form code
      Dim customForm As String = DFImport.GetFormTemplate(Msg.Job, MsgSender)
      Template = DFParser.GetTemplateFromTemplate(customForm, Msg.Job.JobID, Msg.Job.ConvertGridToTable, Msg.Job.ExpandSingleRepeats, Msg.Job.Networkfleet, Msg.Networkfleet, Msg.Job.Fleetmatics, Msg.Fleetmatics)

      'define grid field names and types
      Dim IsFlat As Boolean = JobHelper.GetMakeDataFlat(Msg.Job)
      GridFields = DFParser.GetFieldsFromFormTemplate(Template, customForm, IsFlat, IsFlat, Msg.Job.JobID, Msg.Job.ConvertGridToTable, Msg.Job.ExpandSingleRepeats, Msg.Job.Networkfleet, Msg.Networkfleet, Msg.Job.Fleetmatics, Msg.Fleetmatics)

    Catch ex As Exception
      successFlag = False
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Load Job Error", Msg.Job.JobID)
    End Try

    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusConnecting, Msg.Job.JobName), Msg.Job.JobID)
        ' Opens the export connection with the RunErrors command even if no row is selected.
        Cn = New OutConnectionLocal(Msg.Job, Msg.Schema, Result, JobCommandType.RunErrors)
      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Export Connection Error", Msg.Job.JobID)
      End Try
    End If
    If successFlag Then
      ' Counts every row, selected or not, for the Networkfleet status text.
      Dim Num As Integer = 1
      For Each rw1 As Model.ErrorDataSet.ErrorTableRow In Msg.Errors.ErrorTable.Rows
        If Vars.Inst.EndJobs Then Exit For
        If Msg.CancellationRequested Then Exit For
        ' Cleared on each visited row. Only a successful export below sets it again, and the
        ' removal pass afterwards depends on that.
        rw1.ExportCompleted = False
        If rw1.SelectColumn Then
          Try
            MsgSender.PostStatus(String.Format(My.Resources.General.StatusExporting, Msg.Job.JobName, rw1.DataPath), Msg.Job.JobID)
            Dim isDelete As Boolean = False
            ' IsDelete is a nullable column. A null value is treated as not a delete.
            If Not rw1.IsIsDeleteNull Then
              isDelete = rw1.IsDelete
            End If
            ' Passes the row's DataPath with an empty key and True as the fourth argument, where
            ' RunSubmissions passes False, along with the row's own edit and delete flags.
            InService.LoadSubmission(Msg.Job, rw1.DataPath, "", True, Submission, rw1.IsEdit, False, False, MsgSender, Result, SubmissionListManager, Template, isDelete)
          Catch ex As Exception
            Result.AddSubmissionError(ex, 1)
            MsgSender.PostException(ex, "Load Submission Error", Msg.Job.JobID)
          End Try
          ' A Nothing submission adds a SubmissionNotFound message. Its row stays in the table and
          ' is unselected by the removal pass.
          If Submission IsNot Nothing Then
            If Msg.Job.Networkfleet Then
              Try
                MsgSender.PostStatus(String.Format(My.Resources.General.StatusNetworkfleetRequesting, Msg.Job.JobName, Num, Msg.Errors.ErrorTable.Rows.Count), Msg.Job.JobID)
                InNetworkfleet.PopulateSubmission(Msg.Job.JobName, Msg.Job.JobID, Template, Submission, NetworkfleetData, NetworkfleetCn, NetworkfleetVehicles, Nothing)
              Catch ex As Exception
                Result.AddSubmissionError(ex, 1)
                MsgSender.PostException(ex, "Networkfleet Submission Error", Msg.Job.JobID)
              End Try
            End If
            If Msg.Job.Fleetmatics Then
              Try
                MsgSender.PostStatus(String.Format(My.Resources.General.StatusFleetmaticsRequesting, Msg.Job.JobName), Msg.Job.JobID)
                InFleetmatics.PopulateSubmission(Msg.Job.JobID, Template, Submission, FleetmaticsData, FleetmaticsCn, FleetmaticsVehicles)
              Catch ex As Exception
                Result.AddSubmissionError(ex, 1)
                MsgSender.PostException(ex, "Fleetmatics Submission Error", Msg.Job.JobID)
              End Try
            End If
            Result.NewSubmission(rw1.DataPath, 0)
            Dim isDelete As Boolean = False
            If Not rw1.IsIsDeleteNull Then
              isDelete = rw1.IsDelete
            End If
            ' IsError True makes ExportSubmission skip the ExportOnce check and skip adding a new
            ' error row, so this loop updates the existing row instead.
            ExportSubmission(Msg, Submission, Result, Cn, True, rw1.IsEdit, False, PreviousError, SubmissionListManager, False, Template, GridFields, isDelete)
            ' SubmissionSuccess as left by ExportSubmission decides whether the row is marked
            ' completed or gets fresh error text and date.
            If Result.SubmissionSuccess Then
              rw1.ExportCompleted = True
            Else
              rw1.ErrorText = Result.PerSubmissionError
              rw1.ErrorDate = Now
            End If
          Else
            Result.AddMessage(String.Format(My.Resources.General.SubmissionNotFound, rw1.DataPath))
          End If
        End If
        Num += 1
      Next
      Try
        If NetworkfleetCn IsNot Nothing Then
          NetworkfleetCn.Dispose()
        End If
      Catch ex As Exception
        LogHelper.Log(ex, "Networkfleet Connection Close Error", Msg.Job.JobID)
      End Try
    End If

    'CLEANUP----------------------------------------------------------------
    Try
      If Cn IsNot Nothing Then
        Cn.Close()
        Cn.DoFinalCleanup()
      End If
    Catch ex As Exception
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Export Connection Close Error", Msg.Job.JobID)
    End Try

    'remove successful from errors
    For i = Msg.Errors.ErrorTable.Rows.Count - 1 To 0 Step -1
      ' Walks backwards so that RemoveAt does not shift rows not yet visited. For example,
      ' removing index 3 of 5 leaves indexes 0 to 2 unchanged for the next steps.
      If Msg.Errors.ErrorTable.Item(i).ExportCompleted = True Then
        Dim isDelete As Boolean = False
        If Not Msg.Errors.ErrorTable.Item(i).IsIsDeleteNull Then
          isDelete = Msg.Errors.ErrorTable.Item(i).IsDelete
        End If
        ' Deletes the stored copy of each completed row, passing True and the row's own edit and
        ' delete flags.
        FileHelper.DeleteSubmission(Msg.Job.JobID, Msg.Errors.ErrorTable.Item(i).DataPath, True, Msg.Errors.ErrorTable.Item(i).IsEdit, False, isDelete)
        LogHelper.Log("Remove from errors " & Msg.Errors.ErrorTable.Item(i).DataPath, "Run Errors", Msg.Job.JobID, TraceEventType.Information)
        Msg.Errors.ErrorTable.Rows.RemoveAt(i)
      Else
        ' Failed rows are unselected, so the next rerun handles them only if the user selects them
        ' again.
        Msg.Errors.ErrorTable.Item(i).SelectColumn = False
      End If
    Next

    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusSaving, Msg.Job.JobName), Msg.Job.JobID)
      ' If SaveJob throws, SetSubmissionList and Dispose are skipped along with it.
      JobHelper.SaveJob(Msg, Jobs)

      'Post submission list
      Msg.SetSubmissionList(SubmissionListManager.SubmissionListDataSet)
      SubmissionListManager.Dispose()

    Catch ex As Exception
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Save Changes Error", Msg.Job.JobID)
    End Try

    Try
      LogHelper.LogMajor(CType(Result.Message, String), CType(Result.Title, String), Msg.Job.JobID)
    Catch ex As Exception
      MsgSender.PostException(ex, "Save Log Error", Msg.Job.JobID)
    End Try

    'update job in main screen if from jobrunner
    If Msg.Source = JobSourceType.ThroughJobRunner Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusUpdating, Msg.Job.JobName), Msg.Job.JobID)
        MsgSender.PostJob(Msg)
      Catch ex As Exception
        MsgSender.PostException(ex, "Update Job Error", Msg.Job.JobID)
      End Try
    End If
    MsgSender.PostResult(Result)
  End Sub

#End Region

#Region "Run submissions upload"

  ''' <summary>
  ''' Exports the submissions the user selected in Msg.SubmissionList, loaded by Id and Key.
  ''' IsManual is set, so the ExportOnce check and error-table capture in ExportSubmission are
  ''' skipped. After saving, the manager's list is attached to Msg and the result is posted whatever
  ''' the source.
  ''' </summary>
  Public Sub RunSubmissions(ByRef Msg As JobMessage)
    Dim successFlag As Boolean = True
    Dim Result As New JobResult(Msg.Job.JobID, JobType.DownloadSubmission, Vars.Inst.Debug) 'create result object
    Dim Cn As OutConnectionLocal
    Dim Submission As Object
    Dim PreviousError As Exception
    Dim SubmissionListManager As SubmissionListManager
    Dim Template As DFTemplate
    Dim GridFields As Dictionary(Of String, CustomField)
    Dim NetworkfleetData As Model.NetworkfleetDataSet
    Dim NetworkfleetCn As Networkfleet.NetworkfleetConnection
    Dim NetworkfleetVehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate)
    Dim FleetmaticsData As Model.FleetmaticsDataSet
    Dim FleetmaticsCn As Fleetmatics.FleetmaticsConnection
    Dim FleetmaticsVehicles As Dictionary(Of String, ModelCs.FleetmaticsObjects.VehicleAggregate)

    'LOAD JOB--------------------------------------------------------------
    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusInitializingJob, Msg.Job.JobName), Msg.Job.JobID)

      JobHelper.ValidateJobBeforeRun(Msg)

      Result.AddMessage(My.Resources.General.Job & ": " & Msg.Job.JobName & " (" & My.Resources.General.Submissions & ")")

      'initialize submission list manager
      SubmissionListManager = New SubmissionListManager(Msg.Job.JobID, Msg.Job.UserName, Msg.SubmissionList)

      'get template text from form code
      Dim customForm As String = DFImport.GetFormTemplate(Msg.Job, MsgSender)
      Template = DFParser.GetTemplateFromTemplate(customForm, Msg.Job.JobID, Msg.Job.ConvertGridToTable, Msg.Job.ExpandSingleRepeats, Msg.Job.Networkfleet, Msg.Networkfleet, Msg.Job.Fleetmatics, Msg.Fleetmatics)

      'define grid field names and types
      Dim IsFlat As Boolean = JobHelper.GetMakeDataFlat(Msg.Job)
      GridFields = DFParser.GetFieldsFromFormTemplate(Template, customForm, IsFlat, IsFlat, Msg.Job.JobID, Msg.Job.ConvertGridToTable, Msg.Job.ExpandSingleRepeats, Msg.Job.Networkfleet, Msg.Networkfleet, Msg.Job.Fleetmatics, Msg.Fleetmatics)

    Catch ex As Exception
      successFlag = False
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Load Job Error", Msg.Job.JobID)
    End Try

    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusConnecting, Msg.Job.JobName), Msg.Job.JobID)
        ' Opens the export connection with the RunErrors command, as the error rerun does.
        Cn = New OutConnectionLocal(Msg.Job, Msg.Schema, Result, JobCommandType.RunErrors)
      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Export Connection Error", Msg.Job.JobID)
      End Try
    End If
    If successFlag Then
      Try
        ' The row count is read once. The status text shows the position i + 1 out of this count.
        Dim cnt As Integer = Msg.SubmissionList.Rec.Rows.Count
        For i = 0 To cnt - 1
          Dim rw1 As Model.SubmissionListDataSet.RecRow = Msg.SubmissionList.Rec(i)
          If Vars.Inst.EndJobs Then Exit For
          If Msg.CancellationRequested Then Exit For
          ' Reads SelectColumn by name. Unselected rows are skipped without any status or result
          ' entry.
          If rw1("SelectColumn") Then
            Try
              MsgSender.PostStatus(String.Format(My.Resources.General.StatusExporting, Msg.Job.JobName, rw1.Id), Msg.Job.JobID)
              ' Loads by the row's Id and Key, with True as the eighth argument. Edit and delete
              ' are both False.
              InService.LoadSubmission(Msg.Job, rw1.Id, rw1.Key, False, Submission, False, False, True, MsgSender, Result, SubmissionListManager, Template, False)
              If Submission IsNot Nothing Then
                If Msg.Job.Networkfleet Then
                  MsgSender.PostStatus(String.Format(My.Resources.General.StatusNetworkfleetRequesting, Msg.Job.JobName, i + 1, cnt), Msg.Job.JobID)
                  InNetworkfleet.PopulateSubmission(Msg.Job.JobName, Msg.Job.JobID, Template, Submission, NetworkfleetData, NetworkfleetCn, NetworkfleetVehicles, Nothing)
                End If
                If Msg.Job.Fleetmatics Then
                  MsgSender.PostStatus(String.Format(My.Resources.General.StatusFleetmaticsRequesting, Msg.Job.JobName), Msg.Job.JobID)
                  InFleetmatics.PopulateSubmission(Msg.Job.JobID, Template, Submission, FleetmaticsData, FleetmaticsCn, FleetmaticsVehicles)
                End If
                Result.NewSubmission(rw1.Id, 0)
                ' IsManual True means a failed export is recorded only in Result and not added to
                ' the error table.
                ExportSubmission(Msg, Submission, Result, Cn, False, False, False, PreviousError, SubmissionListManager, True, Template, GridFields, False)
              Else
                Result.AddMessage(String.Format(My.Resources.General.SubmissionNotFound, rw1.Id))
              End If
            Catch ex As Exception
              Result.AddSubmissionError(ex, 1)
              MsgSender.PostException(ex, "Load Submission Error", Msg.Job.JobID)
            End Try
          End If
        Next
        ' Disposed inside the outer Try, so an exception thrown out of the loop skips this
        ' dispose.
        If NetworkfleetCn IsNot Nothing Then
          NetworkfleetCn.Dispose()
        End If
      Catch ex As Exception
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Process Submission List Error", Msg.Job.JobID)
      End Try
    End If

    'CLEANUP----------------------------------------------------------------
    Try
      If Cn IsNot Nothing Then
        Cn.Close()
        Cn.DoFinalCleanup()
      End If
    Catch ex As Exception
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Export Connection Close Error", Msg.Job.JobID)
    End Try


    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusSaving, Msg.Job.JobName), Msg.Job.JobID)
      JobHelper.SaveJob(Msg, Jobs)

      'Post submission list
      Msg.SetSubmissionList(SubmissionListManager.SubmissionListDataSet)
      SubmissionListManager.Dispose()

    Catch ex As Exception
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Save Changes Error", Msg.Job.JobID)
    End Try

    Try
      LogHelper.LogMajor(CType(Result.Message, String), CType(Result.Title, String), Msg.Job.JobID)
    Catch ex As Exception
      MsgSender.PostException(ex, "Save Log Error", Msg.Job.JobID)
    End Try

    'update job in main screen if from jobrunner
    If Msg.Source = JobSourceType.ThroughJobRunner Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusUpdating, Msg.Job.JobName), Msg.Job.JobID)
        MsgSender.PostJob(Msg)
      Catch ex As Exception
        MsgSender.PostException(ex, "Update Job Error", Msg.Job.JobID)
      End Try
    End If
    MsgSender.PostResult(Result)
  End Sub

#End Region

#Region "Export submission subroutine"

  ''' <summary>
  ''' Exports one submission. In order it checks ExportOnce, transforms and validates, saves rows
  ''' for a chained job, exports results and attachments, closes the connection conditionally and
  ''' sends the merge notification, archives, deletes the local copy, records an error row on
  ''' failure, and removes the submission from the server. The local success flag only gates
  ''' transform, export and archive. Chain save, deletion, error capture and server removal are
  ''' decided by Result.SubmissionSuccess.
  ''' </summary>
  Private Sub ExportSubmission(ByRef Msg As JobMessage, ByVal Submission As DFObjects.Submission, ByRef Result As JobResult, ByRef Cn As OutConnectionLocal, IsError As Boolean, IsEdit As Boolean, IsGpsTrack As Boolean, ByRef PreviousError As Exception, SubmissionListManager As SubmissionListManager, IsManual As Boolean, Template As DFTemplate, Fields As Dictionary(Of String, CustomField), IsDelete As Boolean)
    Dim ResultTable As New DataTable
    Dim AttachmentTable As New DataTable
    Dim sVal1 As String = ""
    Dim sVal2 As String = ""
    Dim sVal3 As String = ""
    Dim sVal4 As String = ""
    Dim success As Boolean = True

    'check if previously exported
    Try
      ' The once-only check applies only to normal downloads. Error reruns, manual exports and GPS
      ' tracks always go through.
      If Not (IsError Or IsManual Or IsGpsTrack) AndAlso Msg.Job.ExportOnce Then
        ' Any earlier export row found for this RecordID marks the submission as already exported.
        ' It is logged with that export's local time, and transform, export and archive are
        ' skipped.
        Dim LastExportRow = SubmissionListManager.GetLastExportRowById(Submission.RecordID)
        If LastExportRow IsNot Nothing Then
          LogHelper.Log("Previously exported: " & CStr(LastExportRow.RecDate.ToLocalTime) & " " & Submission.RecordID, "ExportSubmission", Msg.Job.JobID, TraceEventType.Information)
          success = False
        End If
      End If
    Catch ex As Exception
      LogHelper.Log(ex, "ExportOnce", Msg.Job.JobID)
    End Try

    'TRANSFORM
    If success Then
      Try
        ' Result and attachment transforms share sVal1 to sVal4 and receive the same edit and
        ' delete flags.
        InService.TransformSubmissionResult(Msg.Job, Msg.Schema, Submission, MsgSender, ResultTable, sVal1, sVal2, sVal3, sVal4, IsEdit, Fields, IsDelete)
        InService.TransformSubmissionAttachment(Msg.Job, Submission, Msg.Image, MsgSender, AttachmentTable, sVal1, sVal2, sVal3, sVal4, IsEdit, Fields, IsDelete)
      Catch ex As Exception
        Result.AddSubmissionError(ex, 1)
        MsgSender.PostException(ex, "Transform Data Error", Msg.Job.JobID)
      End Try
      'validate
      If Result.SubmissionSuccess Then
        ' Validation runs only if the transform left the submission successful. Failures are
        ' recorded as submission errors.
        Try
          OutLocal.ValidateResultsTableDownload(Msg.Job, ResultTable)
          OutLocal.ValidateAttachmentTable(Msg.Job, AttachmentTable, Result)
        Catch ex As Exception
          Result.AddSubmissionError(ex, 1)
          MsgSender.PostException(ex, "Validate Data Error", Msg.Job.JobID)
        End Try
      End If
    End If

    'SAVE ChainTo--------------------------------------------------------------
    If Result.SubmissionSuccess Then
      Try
        ' Non-Submission chain targets get this submission's result table as job input, keyed by
        ' RecordID. Submission-type targets are handled by the file copy in RunJobDownload.
        If Msg.Job.ChainToJobID <> NoGuid AndAlso Msg.Job.ChainToJobType <> JobType.Submission Then
          'save to next job input, new submission id
          OutLocal.SaveResultToJobInput(Msg.Job.ChainToJobID, Submission.RecordID, ResultTable)
        End If
      Catch ex As Exception
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Save ChainTo Data Error", Msg.Job.JobID)
      End Try
    End If

    If success Then
      'EXPORT--------------------------------------------------------------
      If Result.SubmissionSuccess Then
        Try
          ' Results are exported first, then attachments. Both get the other table and the shared
          ' connection.
          OutLocal.ExportResultTable(Msg.Job, ResultTable, Result, Cn, AttachmentTable, IsEdit, PreviousError, IsDelete)
          InService.ExportAttachmentTable(Msg.Job, AttachmentTable, Result, Cn, ResultTable, IsEdit, MsgSender, IsDelete)
        Catch ex As Exception
          Result.AddSubmissionError(ex, 1)
          MsgSender.PostException(ex, "Export Data Error", Msg.Job.JobID)
        End Try
      End If


      'SEND TRANSPORT NOTIFICATION--------------------------------------------------------------
      If Result.SubmissionSuccess Then
        Try
          ' Calls DoConditionalClose(False) on the connection before the notification, which reads
          ' the same tables.
          Cn.DoConditionalClose(False)
          SendSubmissionNotification(Msg.Job, ResultTable, AttachmentTable, Result)
        Catch ex As Exception
          Result.AddSubmissionError(ex, 1)
          MsgSender.PostException(ex, "Send Submission Email", Msg.Job.JobID)
        End Try
      End If


      'ARCHIVE--------------------------------------------------------------
      Try
        ' GPS callers pass no manager, so only regular submissions are recorded in the export
        ' list.
        If SubmissionListManager IsNot Nothing Then
          SubmissionListManager.Export(Msg.Job.JobID, Submission.RecordKey, Submission.RecordID, Submission.ReceiveDate, Msg.Job.JobName, Result, Submission.Title, IsEdit, IsDelete)
        End If
        ' GPS tracks are not compressed one by one. RunJobGps handles the whole track file.
        If Not IsGpsTrack Then
          FileHelper.CompressSubmission(Msg.Job.JobID, Submission.RecordID)
        End If
      Catch ex As Exception
        Result.AddSubmissionError(ex, 1)
        MsgSender.PostException(ex, "Record Export Error", Msg.Job.JobID)
      End Try
    End If


    'POST-PROCESS SUCCESSFUL--------------------------------------------------------------
    If Result.SubmissionSuccess And Not IsGpsTrack Then
      'remove submission
      Try
        ' GPS tracks are excluded because their file is deleted or moved per file by RunJobGps and
        ' RunErrorsGps.
        InService.DeleteSubmission(Msg.Job, Submission, IsError, IsEdit, False, IsDelete)
        ' The export count goes up only when Result says the submission actually reached the
        ' target.
        If Result.SubmissionWasExported Then Result.IncrementSubmissionExport()
      Catch ex As Exception
        Result.AddSubmissionError(ex, 1)
        MsgSender.PostException(ex, "Remove Data Error", Msg.Job.JobID)
      End Try
    End If
    ' Only normal downloads add an error row. The error rerun and manual callers update or report
    ' their own rows. In VB, Not binds tighter than And, so each flag is negated separately.
    If Not Result.SubmissionSuccess And Not IsError And Not IsManual Then
      'save error
      Try
        LogHelper.Log("Add to error table " & Result.RecordId, "SaveError", Msg.Job.JobID, TraceEventType.Information)
        Msg.Errors.ErrorTable.AddErrorTableRow(Now, Result.PerSubmissionError, Result.RecordId, False, False, IsEdit, Result.GpsTrackIndex, IsDelete)
        If Not IsGpsTrack Then
          ' The stored submission is moved to the error area so the error rerun can later load it
          ' from its DataPath.
          FileHelper.MoveSubmissionToError(Msg.Job.JobID, Result.RecordId, IsEdit, IsDelete)
        End If
      Catch ex As Exception
        MsgSender.PostException(ex, "Save Error Error", Msg.Job.JobID)
      End Try
    End If
    'remove from server--------------------------------------------------------------
    If Result.SubmissionSuccess And Not IsGpsTrack Then
      Try
        ' Server removal is the last step, so a failure anywhere before it leaves the submission
        ' on the server.
        InService.RemoveSubmissionFromServer(Msg.Job, Submission, Result, IsEdit, MsgSender)
      Catch ex As Exception
        Result.AddSubmissionError(ex, 1)
        MsgSender.PostException(ex, "Remove From Server Error", Msg.Job.JobID)
      End Try
    End If
  End Sub

#End Region 'Export submission subroutine

#Region "Preview file upload"

  ''' <summary>
  ''' Reads the import source and posts its first table back on Msg as the preview. A file-system
  ''' client is opened only for the listed file export types. Disconnect is attempted whether or not
  ''' reading worked, and Result is never posted.
  ''' </summary>
  Public Sub PreviewUpload(Msg As JobMessage)
    Dim successFlag As Boolean = True
    Dim Result As New JobResult(Msg.Job.JobID, JobType.UploadFile, Vars.Inst.Debug)
    Dim Data As New DataTable
    Dim FileSystem As Object

    ' successFlag is still True here, so the receive stage always runs.
    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusReceiving, Msg.Job.JobName), Msg.Job.JobID)
        Select Case Msg.Job.ExportType
          Case Model.SharedConstants.ExportType.FTP_FILE, Model.SharedConstants.ExportType.SFTP_FILE, Model.SharedConstants.ExportType.LOCAL_FILE, Model.SharedConstants.ExportType.FTP_FILEZIP, Model.SharedConstants.ExportType.LOCAL_FILEZIP
            ' For any other export type, FileSystem stays Nothing when passed to GetImportDataSet
            ' and DisconnectClient.
            FileSystem = FileSystemHelper.GetClient(Msg.Job.FileSystemType, Msg.Job.JobID)
        End Select

        ' Only the first table of the imported data set reaches the preview.
        Data = InLocal.GetImportDataSet(Msg.Job, FileSystem, Result).Tables(0)
      Catch ex As Exception
        successFlag = False
        MsgSender.PostException(ex, "Receive Data Error", Msg.Job.JobID)
      End Try
    End If

    Try
      FileSystemHelper.DisconnectClient(FileSystem)
    Catch ex As Exception
      MsgSender.PostException(ex, "Disconnect File System Error", Msg.Job.JobID)
    End Try

    'UPDATE--------------------------------------------------------------
    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusUpdating, Msg.Job.JobName), Msg.Job.JobID)
        Msg.SetResultTable(Data)
        MsgSender.PostJob(Msg)
      Catch ex As Exception
        successFlag = False
        MsgSender.PostException(ex, "Update Job Error", Msg.Job.JobID)
      End Try
    End If

  End Sub

#End Region 'Preview file upload

#Region "Run job file upload"

  ''' <summary>
  ''' Runs a file upload. It checks the license run limit, reads the import table, checks it against
  ''' a snapshot, and exports it through OutService.ExportDataUpload. It then clears the snapshot on
  ''' failure, saves the job, moves or deletes the source file, logs, runs the command hook, posts
  ''' or logs the result, and sends e-mail.
  ''' </summary>
  Public Sub RunJobUpload(Msg As JobMessage)
    Dim successFlag As Boolean = True
    Dim Data As New DataTable
    Dim Result As New JobResult(Msg.Job.JobID, JobType.UploadFile, Vars.Inst.Debug)
    Dim Snapshot As New DataSet
    Dim FileSystem As Object

    'PHASE I: DOWNLOAD DATA--------------------------------------------------------------
    'initialize
    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusInitializingJob, Msg.Job.JobName), Msg.Job.JobID)
      If Not Vars.Inst.License.Valid Then
        LogHelper.Log("Invalid license", "License", Msg.Job.JobID, TraceEventType.Information)
      End If
      JobHelper.InitializeJobResult(Result, Msg)
      JobHelper.SetJobParametersBegin(Msg.Job)
      ' Without a valid license, uploads stop once the job has run more than 10 times. The license
      ' state is also passed to the export call itself.
      If Not Vars.Inst.License.Valid AndAlso Msg.Job.RunCount > 10 Then
        successFlag = False
        Result.MarkAsDemoExceeded()
      End If
    Catch ex As Exception
      successFlag = False
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Load Job Error", Msg.Job.JobID)
    End Try
    If successFlag Then
      'download data
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusReceiving, Msg.Job.JobName), Msg.Job.JobID)
        Select Case Msg.Job.ExportType
          Case Model.SharedConstants.ExportType.FTP_FILE, Model.SharedConstants.ExportType.SFTP_FILE, Model.SharedConstants.ExportType.LOCAL_FILE, Model.SharedConstants.ExportType.FTP_FILEZIP, Model.SharedConstants.ExportType.LOCAL_FILEZIP
            ' Passes the move file type when opening the client, which the preview does not.
            FileSystem = FileSystemHelper.GetClient(Msg.Job.FileSystemType, Msg.Job.JobID, Msg.Job.MoveDispatchFileType)
        End Select
        Data = InLocal.GetImportDataSet(Msg.Job, FileSystem, Result).Tables(0)

      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Receive Data Error", Msg.Job.JobID)
      End Try
    End If
    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusValidating, Msg.Job.JobName), Msg.Job.JobID)
        ' CheckSnapshot's return value becomes successFlag. A False result skips the export
        ' without recording an exception here.
        successFlag = InLocal.CheckSnapshot(Msg, Data, Result, Snapshot)
      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Validate Data Error", Msg.Job.JobID)
      End Try
    End If

    'PHASE II: EXPORT--------------------------------------------------------------
    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusExportingData, Msg.Job.JobName), Msg.Job.JobID)
        ' Receives both the job's stored snapshot on Msg and the snapshot built by CheckSnapshot,
        ' plus the error table for failed rows.
        OutService.ExportDataUpload(Msg.Job, Data, Msg.Snapshot, Msg.Errors, Vars.Inst.License.Valid, Result, Snapshot, MsgSender)
      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Export Data Error", Msg.Job.JobID)
      End Try
    End If

    'PHASE III: POST-EXPORT--------------------------------------------------------------
    Try
      ' On a failed run the stored snapshot is dropped, so the save below does not keep it.
      If Not Result.Success Then Msg.Snapshot = Nothing 'only keep snapshot if updated for requery or totals
    Catch ex As Exception
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Clear Snapshot Error", Msg.Job.JobID)
    End Try

    'save job
    Try
      ' Reset so the success of the save and source steps is judged on its own. Those steps run
      ' regardless of earlier failures.
      successFlag = True
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusSaving, Msg.Job.JobName), Msg.Job.JobID)
      JobHelper.SetJobParametersAfterDownload(Msg.Job, Result)
      JobHelper.SetJobParametersEnd(Msg.Job, Result, Msg.Command)
      JobHelper.SaveJob(Msg, Jobs)
      If Msg.Snapshot IsNot Nothing Then
        Msg.Snapshot.Dispose()
      End If
    Catch ex As Exception
      successFlag = False
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Save Changes Error", Msg.Job.JobID)
    End Try
    Try
      Select Case Msg.Job.ExportType
        Case Model.SharedConstants.ExportType.FTP_FILE, Model.SharedConstants.ExportType.SFTP_FILE, Model.SharedConstants.ExportType.LOCAL_FILE, Model.SharedConstants.ExportType.FTP_FILEZIP, Model.SharedConstants.ExportType.LOCAL_FILEZIP
          ' A move path takes precedence over deleting the source. RunJobDispatch checks these two
          ' options in the opposite order.
          If Msg.Job.MoveDispatchPath <> "" Then
            MsgSender.PostStatus(String.Format(My.Resources.General.MovingSource, Msg.Job.JobName), Msg.Job.JobID)
            FileHelper.MoveInSource(Msg.Job.JobID, Result, Msg.Job.FileSystemType, Msg.Job.MoveDispatchPath, Msg.Job.MoveDispatchFileType, FileSystem)
          ElseIf Msg.Job.DeletePreviousTable Then
            MsgSender.PostStatus(String.Format(My.Resources.General.RemovingSource, Msg.Job.JobName), Msg.Job.JobID)
            FileHelper.DeleteInSource(Msg.Job.JobID, Result, False, Msg.Job.FileSystemType, FileSystem)
          End If
      End Select
    Catch ex As Exception
      successFlag = False
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Remove Source Error", Msg.Job.JobID)
    End Try

    Try
      LogHelper.LogMajor(CType(Result.Message, String), CType(Result.Title, String), Msg.Job.JobID)
    Catch ex As Exception
      MsgSender.PostException(ex, "Save Log Error", Msg.Job.JobID)
    End Try

    Try
      ExecuteCommandLineJob(Msg.Job)
    Catch ex As Exception
      MsgSender.PostException(ex, "Cmd Job", Msg.Job.JobID)
    End Try

    Try
      'update job in main screen if from jobrunner
      If Msg.Source = JobSourceType.ThroughJobRunnerUpload Then
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusUpdating, Msg.Job.JobName), Msg.Job.JobID)
        ' The file-system client is disconnected here only for the upload job-runner source.
        FileSystemHelper.DisconnectClient(FileSystem)
        MsgSender.PostJob(Msg)
      End If
    Catch ex As Exception
      MsgSender.PostException(ex, "Update Job Error", Msg.Job.JobID)
    End Try
    If Msg.Source = JobSourceType.WebService Or Msg.Source = JobSourceType.API Then
      LogHelper.Log(Result.Message, Result.Title, Msg.Job.JobID)
    Else
      MsgSender.PostResult(Result)
    End If

    SendJobEmail(Msg.Job, Result)
  End Sub

#End Region 'Run job file upload

#Region "Preview file dispatch"

  ''' <summary>
  ''' Builds a dispatch preview. It reads the source and flattens it when the job supports the
  ''' normalized form, then builds the matching schema and result table and transforms each source
  ''' row into NewResult. The table is posted on Msg. Without a valid license only two rows are
  ''' transformed, and an empty source posts an empty table.
  ''' </summary>
  Public Sub PreviewDispatch(Msg As JobMessage)
    Dim successFlag As Boolean = True
    'create result object
    Dim Result As New JobResult(Msg.Job.JobID, JobType.UploadDispatch, Vars.Inst.Debug)
    Dim ResultTable As New DataTable
    Dim NewResult As New DataTable
    Dim ResultSet As New DataTable
    Dim SourceRow As DataRow
    Dim FileSystem As Object
    Dim SchemaDS As Model.SchemaDataSet
    Dim isFlat As Boolean = False
    Dim NewRow As DataRow

    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusReceiving, Msg.Job.JobName), Msg.Job.JobID)
        Select Case Msg.Job.ExportType
          Case Model.SharedConstants.ExportType.FTP_FILE, Model.SharedConstants.ExportType.SFTP_FILE, Model.SharedConstants.ExportType.LOCAL_FILE, Model.SharedConstants.ExportType.FTP_FILEZIP, Model.SharedConstants.ExportType.LOCAL_FILEZIP
            FileSystem = FileSystemHelper.GetClient(Msg.Job.FileSystemType, Msg.Job.JobID)
        End Select

        Dim sourceData = InLocal.GetImportDataSet(Msg.Job, FileSystem, Result)
        ' When SupportsNormalized is True, the source is flattened from its base table and the
        ' schema is expanded with the dispatch fields. Otherwise the first table and Msg.Schema
        ' are used as they are.
        isFlat = DispatchHelper.SupportsNormalized(Msg.Job)
        Dim BaseTable = DispatchHelper.GetBaseTable(Msg.Job, sourceData)

        If isFlat Then
          ResultTable = DispatchHelper.BuildFlatDataTable(sourceData, BaseTable)
        Else
          ResultTable = sourceData.Tables(0)
        End If

      Catch ex As Exception
        successFlag = False
        MsgSender.PostException(ex, "Receive Data Error", Msg.Job.JobID)
      End Try
    End If

    If successFlag Then
      Try
        'create schema dataset
        If isFlat Then
          Dim Fields = DFDispatch.GetFields(Msg.Job, MsgSender)
          SchemaDS = SchemaHelper.ExplodeSchema(Msg.Schema, Fields)
        Else
          SchemaDS = Msg.Schema
        End If
      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Transform Schema Error", Msg.Job.JobID)
      End Try
    End If

    If successFlag Then
      'ceate result table
      Dim i = 0
      ' i is both the row index and the count of rows handled. An empty source adds the NoRecords
      ' message and jumps straight to the update step.
      If ResultTable.Rows.Count > i Then
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusTransforming, Msg.Job.JobName), Msg.Job.JobID)
        SourceRow = ResultTable.Rows(i)
        ' Uses the two-argument template overload. No grid or telematics options apply to
        ' dispatch.
        Dim Template As DFTemplate = DFParser.GetTemplateFromTemplate(DFImport.GetFormTemplate(Msg.Job, MsgSender), Msg.Job.JobID)
        ' Not isFlat is passed as the third argument, so a flattened source gets the table built
        ' with False.
        NewResult = DispatchHelper.GetResultsTable(SchemaDS, Template, Not isFlat)
        NewResult.Clone()
      Else
        Result.AddMessage(My.Resources.General.NoRecords)
        ' successFlag is still True at the label, so the empty NewResult is posted as the preview.
        GoTo Cleanup
      End If

      'loop through source data and add to ResultTable
      Do While SourceRow IsNot Nothing
        ' Without a valid license, the loop stops when i reaches 2, so at most two rows are
        ' previewed. And is not short-circuiting, so both sides are evaluated.
        If Vars.Inst.EndJobs OrElse Msg.CancellationRequested OrElse (Not Vars.Inst.License.Valid And i = 2) Then Exit Do
        Try
          ' A failing row clears successFlag but the loop continues. The preview is then not
          ' posted.
          NewRow = DispatchHelper.GetTransformedRow(NewResult, SourceRow, Msg.Job.JobID)
          NewResult.Rows.Add(NewRow)
        Catch ex As Exception
          successFlag = False
          Result.AddGeneralError(ex)
          MsgSender.PostException(ex, "Transform Dispatch Error", Msg.Job.JobID)
        End Try
        ' Moves to the next source row. SourceRow becomes Nothing after the last row, which ends
        ' the loop.
        i += 1
        If ResultTable.Rows.Count > i Then
          SourceRow = ResultTable.Rows(i)
        Else
          SourceRow = Nothing
        End If
      Loop
    End If
Cleanup:
    'UPDATE--------------------------------------------------------------
    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusUpdating, Msg.Job.JobName), Msg.Job.JobID)
        ' The client is disconnected only on the success path, together with posting the table.
        FileSystemHelper.DisconnectClient(FileSystem)
        Msg.SetResultTable(NewResult)
        MsgSender.PostJob(Msg)
      Catch ex As Exception
        successFlag = False
        MsgSender.PostException(ex, "Update Job Error", Msg.Job.JobID)
      End Try
    End If
  End Sub

#End Region 'Preview file dispatch

#Region "Run job file dispatch"

  ''' <summary>
  ''' Runs a dispatch upload: reads and optionally flattens the source, builds the schema and result
  ''' table, and hands each row to ExportDispatch. Database-style targets then sync dispatch status,
  ''' file targets get their source deleted or moved, and the job is saved, logged, posted and
  ''' mailed. A license without the Dispatch feature throws before any Try, so no result is posted
  ''' or mailed.
  ''' </summary>
  Public Sub RunJobDispatch(Msg As JobMessage)
    If Not Vars.Inst.License.Features.HasFlag(Features.Dispatch) Then Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureDispatch))
    Dim successFlag As Boolean = True
    Dim Result As New JobResult(Msg.Job.JobID, JobType.UploadDispatch, Vars.Inst.Debug)
    Dim NewResult As DataTable
    Dim ResultTable As DataTable
    Dim ResultSet As DataSet
    Dim SourceRow As DataRow
    Dim DispatchCn As Object
    Dim SchemaDS As Model.SchemaDataSet
    ' Used as both the current row index and the number of rows dispatched so far.
    Dim Num As Integer = 0

    'LOAD JOB--------------------------------------------------------------
    Dim isFlat As Boolean = False
    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusInitializingJob, Msg.Job.JobName), Msg.Job.JobID)
      If Not Vars.Inst.License.Valid Then
        LogHelper.Log("Invalid license", "License", Msg.Job.JobID, TraceEventType.Information)
      End If
      'initialize job result object
      JobHelper.InitializeJobResult(Result, Msg)
      JobHelper.SetJobParametersBegin(Msg.Job)

      isFlat = DispatchHelper.SupportsNormalized(Msg.Job)

    Catch ex As Exception
      successFlag = False
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Load Job Error", Msg.Job.JobID)
    End Try

    'PHASE I: RECEIVE DISPATCH TABLE AND SCHEMA
    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusReceiving, Msg.Job.JobName), Msg.Job.JobID)
        Select Case Msg.Job.ExportType
          Case Model.SharedConstants.ExportType.FTP_FILE, Model.SharedConstants.ExportType.SFTP_FILE, Model.SharedConstants.ExportType.LOCAL_FILE, Model.SharedConstants.ExportType.FTP_FILEZIP, Model.SharedConstants.ExportType.LOCAL_FILEZIP
            DispatchCn = FileSystemHelper.GetClient(Msg.Job.FileSystemType, Msg.Job.JobID, Msg.Job.MoveDispatchFileType)
        End Select
        ' The import runs only when a client was opened for the file export types. Other types
        ' pass Nothing.
        ResultSet = InLocal.GetImportDataSet(Msg.Job, DispatchCn, Result)
        If isFlat Then
          Dim BaseTable = DispatchHelper.GetBaseTable(Msg.Job, ResultSet)
          ResultTable = DispatchHelper.BuildFlatDataTable(ResultSet, BaseTable)
        Else
          ResultTable = ResultSet.Tables(0)
        End If
        ' A Nothing table adds the NoRecords message and skips the schema, table build and
        ' dispatch loop.
        If ResultTable Is Nothing Then
          successFlag = False
          Result.AddMessage(My.Resources.General.NoRecords)
        End If

      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Receive Data Error", Msg.Job.JobID)
      End Try
    End If
    'create schema dataset
    If successFlag Then
      Try
        If isFlat Then
          Dim Fields = DFDispatch.GetFields(Msg.Job, MsgSender)
          SchemaDS = SchemaHelper.ExplodeSchema(Msg.Schema, Fields)
        Else
          SchemaDS = Msg.Schema
        End If
      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Transform Schema Error", Msg.Job.JobID)
      End Try
    End If
    'ceate result table
    If successFlag Then
      Try
        ' An empty table leaves SourceRow as Nothing, so the dispatch loop below does not run.
        If ResultTable.Rows.Count > Num Then
          SourceRow = ResultTable.Rows.Item(Num)
          Dim Template As DFTemplate = DFParser.GetTemplateFromTemplate(DFImport.GetFormTemplate(Msg.Job, MsgSender), Msg.Job.JobID)
          NewResult = DispatchHelper.GetResultsTable(SchemaDS, Template, Not isFlat)
        Else
          Result.AddMessage(My.Resources.General.NoRecords)
        End If
      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Build Result Table Error", Msg.Job.JobID)
      End Try
    End If

    'loop through source data and add to ResultTable
    If successFlag Then
      ' Shared by all rows so ExportDispatch can post a repeated error once and only log the
      ' repeats.
      Dim PreviousError As Exception
      Do Until SourceRow Is Nothing
        Try
          ' Without a valid license, dispatch stops after two rows, or at once if the job has run
          ' more than 10 times. For example, Num 0 and 1 dispatch, and Num 2 marks the demo as
          ' exceeded.
          If Not Vars.Inst.License.Valid AndAlso (Num = 2 Or Msg.Job.RunCount > 10) Then
            Result.MarkAsDemoExceeded()
            Exit Do
          End If
          If Vars.Inst.EndJobs Then Exit Do
          If Msg.CancellationRequested Then Exit Do

          ' Source rows carry no record ID, so each one gets a new GUID. ExportDispatch uses that
          ' value as the error row's RecordId and as the key of the saved error file.
          Result.NewSubmission(Guid.NewGuid.ToString, 0)
          MsgSender.PostStatus(String.Format(My.Resources.General.StatusDispatching, Msg.Job.JobName, Num + 1), Msg.Job.JobID)
          ExportDispatch(Msg, NewResult, SourceRow, Result, PreviousError, isFlat)

          Num += 1
          If ResultTable.Rows.Count > Num Then
            SourceRow = ResultTable.Rows(Num)
          Else
            SourceRow = Nothing
          End If
        Catch ex As Exception
          Result.AddSubmissionError(ex, 1)
          MsgSender.PostException(ex, "Export Dispatch Error", Msg.Job.JobID)
        End Try
      Loop
    End If

    '------------------POST PROCESS--------
    Select Case Msg.Job.ExportType
      ' For these database and DBF targets, the status rows that ExportDispatch gathered in
      ' Msg.Dispatch are synchronised back to the target.
      Case Model.SharedConstants.ExportType.FTP_DATABASE, Model.SharedConstants.ExportType.FTP_DATABASE_GZ, Model.SharedConstants.ExportType.FTP_FILE_DBF, Model.SharedConstants.ExportType.SFTP_DATABASE, Model.SharedConstants.ExportType.SFTP_FILE_DBF, Model.SharedConstants.ExportType.FILE_DBF, Model.SharedConstants.ExportType.BOX_FILE_DBF, Model.SharedConstants.ExportType.DROPBOX_FILE_DBF, Model.SharedConstants.ExportType.DROPBOX_DATABASE
        Try
          MsgSender.PostStatus(String.Format(My.Resources.General.StatusSynchronizing, Msg.Job.JobName), Msg.Job.JobID)
          OutService.DispatchSync(Msg.Job, Msg.Dispatch, Result, MsgSender)
        Catch ex As Exception
          Result.AddGeneralError(ex)
          MsgSender.PostException(ex, "Sync Dispatch Status Error", Msg.Job.JobID)
        End Try
      ' For file targets, deleting the source takes precedence over moving it.
      Case Model.SharedConstants.ExportType.FTP_FILE, Model.SharedConstants.ExportType.SFTP_FILE, Model.SharedConstants.ExportType.LOCAL_FILE, Model.SharedConstants.ExportType.FTP_FILEZIP, Model.SharedConstants.ExportType.LOCAL_FILEZIP, Model.SharedConstants.ExportType.SFTP_FILEZIP
        Try
          If Msg.Job.DeletePreviousTable Then
            MsgSender.PostStatus(String.Format(My.Resources.General.RemovingSource, Msg.Job.JobName), Msg.Job.JobID)
            FileHelper.DeleteInSource(Msg.Job.JobID, Result, False, Msg.Job.FileSystemType, DispatchCn)
          ElseIf Msg.Job.MoveDispatchPath <> "" Then
            MsgSender.PostStatus(String.Format(My.Resources.General.MovingSource, Msg.Job.JobName), Msg.Job.JobID)
            FileHelper.MoveInSource(Msg.Job.JobID, Result, Msg.Job.FileSystemType, Msg.Job.MoveDispatchPath, Msg.Job.MoveDispatchFileType, DispatchCn)
          End If
        Catch ex As Exception
          Result.AddGeneralError(ex)
          MsgSender.PostException(ex, "Dispatch Post Process Error", Msg.Job.JobID)
        End Try
    End Select

    'SAVE CHANGES--------------------------
    Try
      ' Reset before the save. Everything from here to the end runs regardless of earlier
      ' failures.
      successFlag = True
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusSaving, Msg.Job.JobName), Msg.Job.JobID)
      JobHelper.SetJobParametersAfterDownload(Msg.Job, Result)
      JobHelper.SetJobParametersEnd(Msg.Job, Result, Msg.Command)
      JobHelper.SaveJob(Msg, Jobs)
    Catch ex As Exception
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Save Changes Error", Msg.Job.JobID)
    End Try

    Try
      LogHelper.LogMajor(CType(Result.Message, String), CType(Result.Title, String), Msg.Job.JobID)
    Catch ex As Exception
      MsgSender.PostException(ex, "Save Log Error", Msg.Job.JobID)
    End Try

    Try
      ExecuteCommandLineJob(Msg.Job)
    Catch ex As Exception
      MsgSender.PostException(ex, "Cmd Job", Msg.Job.JobID)
    End Try

    Try
      ' Disconnect is attempted for every source. Only the scheduler source gets the job posted
      ' back.
      FileSystemHelper.DisconnectClient(DispatchCn)
      If Msg.Source = JobSourceType.Scheduler Then
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusUpdating, Msg.Job.JobName), Msg.Job.JobID)
        MsgSender.PostJob(Msg)
      End If
    Catch ex As Exception
      MsgSender.PostException(ex, "Update Job Error", Msg.Job.JobID)
    End Try

    If Msg.Source = JobSourceType.WebService Or Msg.Source = JobSourceType.API Then
      LogHelper.Log(Result.Message, Result.Title, Msg.Job.JobID)
    Else
      MsgSender.PostResult(Result)
    End If

    SendJobEmail(Msg.Job, Result)

  End Sub

  ''' <summary>
  ''' Reruns selected dispatch error rows. For each row it loads the saved source row from the error
  ''' store, rebuilds the template and result table, and calls ExportDispatch. Completed rows are
  ''' removed from the table and the rest are unselected. The error data set and the job are saved,
  ''' and the result is posted whatever the source. Like RunJobDispatch, it throws at once without
  ''' the Dispatch license feature.
  ''' </summary>
  Public Sub RunErrorsDispatch(Msg As JobMessage)
    If Not Vars.Inst.License.Features.HasFlag(Features.Dispatch) Then Throw New Exception(String.Format(My.Resources.General.ErrorLicenseFeature, My.Resources.General.FeatureDispatch))
    Dim successFlag As Boolean = True
    'create result object
    Dim Result As New JobResult(Msg.Job.JobID, JobType.UploadDispatch, Vars.Inst.Debug)
    Dim SchemaDS As Model.SchemaDataSet
    Dim DispatchCn As Object
    Dim DispatchRow As DataRow
    Dim isFlat As Boolean = False

    'PHASE I: LOAD ARCHIVE
    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusInitializingJob, Msg.Job.JobName), Msg.Job.JobID)
      Result.AddMessage(My.Resources.General.Job & ": " & Msg.Job.JobName & " (" & My.Resources.General.Errors & ")")

      ' The flattening choice and schema expansion match RunJobDispatch, so rerun rows are
      ' transformed the same way as in the first attempt.
      isFlat = DispatchHelper.SupportsNormalized(Msg.Job)

      If isFlat Then
        Dim Fields = DFDispatch.GetFields(Msg.Job, MsgSender)
        SchemaDS = SchemaHelper.ExplodeSchema(Msg.Schema, Fields)
      Else
        SchemaDS = Msg.Schema
      End If

      Select Case Msg.Job.ExportType
        Case Model.SharedConstants.ExportType.FTP_FILE, Model.SharedConstants.ExportType.SFTP_FILE, Model.SharedConstants.ExportType.LOCAL_FILE, Model.SharedConstants.ExportType.FTP_FILEZIP, Model.SharedConstants.ExportType.LOCAL_FILEZIP
          DispatchCn = FileSystemHelper.GetClient(Msg.Job.FileSystemType, Msg.Job.JobID)
      End Select
    Catch ex As Exception
      successFlag = False
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Load Job Error", Msg.Job.JobID)
    End Try

    If successFlag Then
      Dim Num As Integer = 1
      'loop through to update tables and columns
      For Each rw1 As Model.ErrorDataSet.ErrorTableRow In Msg.Errors.ErrorTable.Rows
        ' Cleared on every row. A later successful ExportDispatch sets it, and the removal pass
        ' depends on it.
        rw1.ExportCompleted = False
        If rw1.SelectColumn Then
          ' Stop requests are checked only when a selected row is reached.
          If Vars.Inst.EndJobs Then Exit For
          If Msg.CancellationRequested Then Exit For
          Dim ResultSet As DataSet 'collection to hold updated results table
          Dim ResultTable As DataTable
          Try
            MsgSender.PostStatus(String.Format(My.Resources.General.StatusDispatching, Msg.Job.JobName, Num), Msg.Job.JobID)
            ' Only the first row of the first table of the saved error file is dispatched. An
            ' empty file yields Nothing, which adds DispatchNotFound.
            ResultSet = FileHelper.GetDispatchError(Msg.Job.JobID, rw1.DataPath)
            If ResultSet.Tables.Count > 0 Then
              If ResultSet.Tables(0).Rows.Count > 0 Then
                DispatchRow = ResultSet.Tables(0).Rows(0)
              Else
                DispatchRow = Nothing
              End If
            Else
              DispatchRow = Nothing
            End If
          Catch ex As Exception
            Result.AddSubmissionError(ex, 1)
            MsgSender.PostException(ex, "Load Dispatch Error", Msg.Job.JobID)
          End Try
          If DispatchRow IsNot Nothing Then
            Result.NewSubmission(rw1.DataPath, 0)
            ' The template and result table are rebuilt for each rerun row.
            Dim Template As DFTemplate = DFParser.GetTemplateFromTemplate(DFImport.GetFormTemplate(Msg.Job, MsgSender), Msg.Job.JobID)
            ResultTable = DispatchHelper.GetResultsTable(SchemaDS, Template, Not isFlat)
            Dim PreviousError As Exception

            ExportDispatch(Msg, ResultTable, DispatchRow, Result, PreviousError, isFlat)

            If Result.SubmissionSuccess Then
              rw1.ExportCompleted = True
            End If

          Else
            Result.AddMessage(String.Format(My.Resources.General.DispatchNotFound, rw1.DataPath))
          End If
          Num += 1
        End If
      Next
    End If

    'remove successful from errors
    For i = Msg.Errors.ErrorTable.Rows.Count - 1 To 0 Step -1
      If Msg.Errors.ErrorTable.Item(i).ExportCompleted = True Then
        ' Called once for each completed row with the same job-level arguments and the True flag.
        FileHelper.DeleteInSource(Msg.Job.JobID, Result, True, Msg.Job.FileSystemType, DispatchCn)
        Msg.Errors.ErrorTable.Rows.RemoveAt(i)
      Else
        Msg.Errors.ErrorTable.Item(i).SelectColumn = False
      End If
    Next

    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusSaving, Msg.Job.JobName), Msg.Job.JobID)
      ' The error data set is saved explicitly before the job row, since this method changes its
      ' rows.
      FileHelper.SaveErrorDataSet(Msg.Job.JobID, Msg.Errors)
      JobHelper.SaveJob(Msg.Job, Jobs)
    Catch ex As Exception
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Save Changes Error", Msg.Job.JobID)
    End Try

    Try
      LogHelper.LogMajor(CType(Result.Message, String), CType(Result.Title, String), Msg.Job.JobID)
    Catch ex As Exception
      MsgSender.PostException(ex, "Save Log Error", Msg.Job.JobID)
    End Try

    Try
      FileSystemHelper.DisconnectClient(DispatchCn)

      'update job in main screen if from jobrunner
      If Msg.Source = JobSourceType.Scheduler Then
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusUpdating, Msg.Job.JobName), Msg.Job.JobID)
        MsgSender.PostJob(Msg)
      End If
    Catch ex As Exception
      MsgSender.PostException(ex, "Update Job Error", Msg.Job.JobID)
    End Try

    MsgSender.PostResult(Result)
  End Sub

#Region "Export single dispatch subroutine------------------------------------------"

  ''' <summary>
  ''' Sends one source row as a dispatch. It transforms the row, exports it, and imports the
  ''' returned dispatch row into Msg.Dispatch for a later status sync. On failure it builds a
  ''' placeholder row, adds an error row, saves the source row to the error store, and skips SMS and
  ''' post-processing. PreviousError is updated on each failure and never cleared here, so repeats
  ''' across rows, even with successes in between, are only logged.
  ''' </summary>
  Private Sub ExportDispatch(ByRef Msg As JobMessage, ResultTable As DataTable, SourceRow As DataRow, ByRef Result As JobResult, ByRef PreviousError As Exception, Flatten As Boolean)

    'TRANSFORM -------------------------------
    Dim ResultRow As DataRow
    Dim NewDispatchRow As Model.DispatchDataSet.DispatchRow
    Dim Success = True
    Try
      ResultRow = DispatchHelper.GetTransformedRow(ResultTable, SourceRow, Msg.Job.JobID)
      NewDispatchRow = OutService.ExportDataDispatch(Msg.Job, ResultRow, Result, MsgSender)
      ' The returned row is imported into the message's dispatch table, which DispatchSync later
      ' reads.
      Msg.Dispatch.Dispatch.ImportRow(NewDispatchRow)
    Catch ex As Exception
      Success = False
      Dim Dispatch As New Model.DispatchDataSet
      Dim Notify As Boolean = True
      ' The placeholder lives in a throwaway data set, so NewDispatchRow is never left unassigned.
      ' It is not added to Msg.Dispatch.
      NewDispatchRow = Dispatch.Dispatch.AddDispatchRow("", -1, "", Date.MinValue, "")
      ' A failure counts as a repeat when it has the same exception type and the same first 10
      ' message characters as the previous one. For example, two timeouts whose messages both
      ' begin "Connection" give one posted exception and one log entry. Left returns a shorter
      ' message whole.
      If PreviousError IsNot Nothing AndAlso (ex.GetType Is PreviousError.GetType And Left(ex.Message, 10) = Left(PreviousError.Message, 10)) Then
        Notify = False
      End If
      PreviousError = ex
      If Notify Then
        Result.AddSubmissionError(ex, 1)
      Else
        ' Repeats are recorded by message text only, not with the full exception.
        Result.AddSubmissionError(ex.Message, 1)
      End If
      'write error to table and save error file 
      Msg.Errors.ErrorTable.AddErrorTableRow(Now, Result.PerSubmissionError, Result.RecordId, False, False, False, 0, False)
      ' Saves the failed source row under the current RecordId so that RunErrorsDispatch can load
      ' it again by DataPath.
      FileHelper.MoveDispatchToError(Msg.Job.JobID, Result.RecordId, SourceRow)
      If Notify Then
        MsgSender.PostException(ex, "Upload Dispatch Error", Msg.Job.JobID)
      Else
        LogHelper.Log(ex.Message, "Upload Dispatch Error", Msg.Job.JobID, TraceEventType.Information)
      End If
    End Try

    'SEND SMS-------------------

    If Success Then
      Try
        ' An SMS needs the communication license feature, a message and a number. Either text can
        ' contain {Column} tokens, which are filled from the source row.
        If (Vars.Inst.License.Features.HasFlag(Features.CommunicationInService)) AndAlso (Msg.Job.SMSMessage <> "") And (Msg.Job.SMSNumber <> "") Then
          MsgSender.PostStatus(String.Format(My.Resources.General.StatusSendingSMS, Msg.Job.JobName), Msg.Job.JobID)
          SendDispatchSMS(Msg.Job, SourceRow)
        End If
      Catch ex As Exception
        Result.AddSubmissionError(ex, 1)
        MsgSender.PostException(ex, "Send SMS Error", Msg.Job.JobID)
      End Try
    End If

    'POST PROCESS -------------------------------
    If Success Then
      Try
        ' Post-processing gets both the source row and the dispatch row returned by the export,
        ' plus the flatten flag.
        DispatchHelper.ExecutePostUploadProcess(Msg.Job, SourceRow, NewDispatchRow, Result, Flatten)
      Catch ex As Exception
        Result.AddSubmissionError(ex, 1)
        MsgSender.PostException(ex, "Update Dispatch Source Error", Msg.Job.JobID)
      End Try
    End If
  End Sub

#End Region 'Export single dispatch subroutine

#End Region 'Run job file dispatch

#Region "Preview General"

  ''' <summary>
  ''' Empty. A GPS preview request returns without posting anything.
  ''' </summary>
  Public Sub PreviewGps(Msg As JobMessage)
  End Sub

#End Region 'Preview General

#Region "Run itinerary download------------------------------------------"


  ''' <summary>
  ''' Runs a GPS track download. It downloads tracks and saves the job, then loads track files one
  ''' by one; each file holds a list of tracks. Each track is exported with IsGpsTrack set. A file
  ''' with no new export errors is deleted and counted once, and any other file is moved whole to
  ''' the error store.
  ''' </summary>
  Public Sub RunJobGps(ByVal Msg As JobMessage)
    Dim successFlag As Boolean = True
    Dim Result As New JobResult(Msg.Job.JobID, JobType.DownloadGPSTrack, Vars.Inst.Debug)
    Dim Cn As OutConnectionLocal
    Dim Submissions As List(Of DFObjects.Submission)
    Dim Submission As Object
    Dim FileKey As String
    Dim PreviousError As Exception

    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusInitializingJob, Msg.Job.JobName), Msg.Job.JobID)
      If Not Vars.Inst.License.Valid Then
        LogHelper.Log("Invalid license", "License", Msg.Job.JobID, TraceEventType.Information)
      End If
      JobHelper.SetJobParametersBegin(Msg.Job)
      JobHelper.InitializeJobResult(Result, Msg)
      JobHelper.ValidateJobBeforeRun(Msg)
    Catch ex As Exception
      successFlag = False
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Load Job Error", Msg.Job.JobID)
    End Try

    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusReceiving, Msg.Job.JobName), Msg.Job.JobID)
        ' Passes Nothing and True with the device list. A failure here is recorded but does not
        ' clear successFlag, so saving and loading still go ahead.
        InService.DownloadTracks(Msg.Job, Nothing, Msg.Device, MsgSender, True, Result)
      Catch ex As Exception
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Receive Data Error", Msg.Job.JobID)
      End Try
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusSaving, Msg.Job.JobName), Msg.Job.JobID)
        JobHelper.SetJobParametersAfterDownload(Msg.Job, Result)
        JobHelper.SaveJob(Msg.Job, Jobs)
      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Set Job End Error", Msg.Job.JobID)
      End Try
    End If
    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusLoadingData, Msg.Job.JobName), Msg.Job.JobID)
        ' Loads the first track file into Submissions and FileKey. Nothing means there is no file
        ' to export.
        InService.LoadNextGpsTracks(Msg.Job, Submissions, Msg.Device, FileKey)
      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Get Track Error", Msg.Job.JobID)
      End Try
    End If
    If successFlag Then
      Try
        If Submissions IsNot Nothing Then
          MsgSender.PostStatus(String.Format(My.Resources.General.StatusConnecting, Msg.Job.JobName), Msg.Job.JobID)
          Cn = New OutConnectionLocal(Msg.Job, Msg.Schema, Result, Msg.Command)
        End If
      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Export Connection Error", Msg.Job.JobID)
      End Try
    End If
    If successFlag Then
      Dim Num = 0
      Dim Index = 0
      While Submissions IsNot Nothing
        ' Checked once per file, not per track. Num counts tracks, so a first file of 5 tracks
        ' exports them all, and the check stops the run before the next file.
        If Not Vars.Inst.License.Valid AndAlso ((Num >= 2) Or Msg.Job.RunCount > 10) Then
          Result.MarkAsDemoExceeded()
          Exit While
        End If
        If Vars.Inst.EndJobs Then Exit While
        If Msg.CancellationRequested Then Exit While
        For i = 0 To Submissions.Count - 1
          MsgSender.PostStatus(String.Format(My.Resources.General.StatusExporting, Msg.Job.JobName, (Num + 1)), Msg.Job.JobID)
          ' Each track is keyed by its file and its index within the file, which is what an error
          ' row's GpsIndex later points back to.
          Result.NewSubmission(FileKey, i)
          Submission = Submissions.Item(i)

          Try
            ' Passes no list manager, template or fields. IsGpsTrack True makes ExportSubmission
            ' leave compression, deletion and the error move to this method.
            ExportSubmission(Msg, Submission, Result, Cn, False, False, True, PreviousError, Nothing, False, Nothing, Nothing, False)
          Catch ex As Exception
            Result.AddSubmissionError(ex, 1)
            MsgSender.PostException(ex, "Export Track Error", Msg.Job.JobID)
          End Try

          Num += 1
          ' A background download command exports only the first track and leaves both loops. The
          ' file is neither deleted nor moved.
          If Msg.Command = CommandType.BackgroundDownload Then
            Exit For
          End If
        Next
        If Msg.Command = CommandType.BackgroundDownload Then
          Exit While
        End If

        'remove successfully exported tracks from file and move failed tracks
        If Result.RecordExportErrorCount = Index Then
          'none failed, remove all
          Try
            ' Reached when RecordExportErrorCount still equals Index, the count taken before this
            ' file. For example, 3 before and 3 after means no track in it failed, so the file is
            ' deleted and counted as one export.
            FileHelper.DeleteGpsTrackFile(Msg.Job.JobID, FileKey, False)
            Result.IncrementSubmissionExport()
          Catch ex As Exception
            Result.AddSubmissionError(ex, 1)
            MsgSender.PostException(ex, "Remove Data Error", Msg.Job.JobID)
          End Try
        Else 'failure, move exported tracks to error
          Try
            ' Any failed track moves the whole file, including tracks that did export, to the
            ' error store. RunErrorsGps then reruns single tracks by index.
            FileHelper.MoveGpsTrackToError(Msg.Job.JobID, FileKey)
          Catch ex As Exception
            MsgSender.PostException(ex, "Save Error Error", Msg.Job.JobID)
          End Try
        End If
        ' Saves the error count so the next file is judged only by its own new errors.
        Index = Result.RecordExportErrorCount
        InService.LoadNextGpsTracks(Msg.Job, Submissions, Msg.Device, FileKey)
      End While
    End If

    'CLEANUP----------------------------------------------------------------
    Try
      If Cn IsNot Nothing Then
        Cn.Close()
        Cn.DoFinalCleanup()
      End If
    Catch ex As Exception
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Close Connection Error", Msg.Job.JobID)
    End Try
    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusSaving, Msg.Job.JobName), Msg.Job.JobID)
      JobHelper.SetJobParametersEnd(Msg.Job, Result, Msg.Command)
      JobHelper.SaveJob(Msg, Jobs)
    Catch ex As Exception
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Save Changes Error", Msg.Job.JobID)
    End Try
    Try
      LogHelper.LogMajor(CType(Result.Message, String), CType(Result.Title, String), Msg.Job.JobID)
    Catch ex As Exception
      MsgSender.PostException(ex, "Save Log Error", Msg.Job.JobID)
    End Try

    Try
      ExecuteCommandLineJob(Msg.Job)
    Catch ex As Exception
      MsgSender.PostException(ex, "Cmd Job", Msg.Job.JobID)
    End Try

    Try
      If Msg.Source = JobSourceType.ThroughJobRunnerGps Then
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusUpdating, Msg.Job.JobName), Msg.Job.JobID)
        MsgSender.PostJob(Msg)
      End If
    Catch ex As Exception
      MsgSender.PostException(ex, "Update Job Error", Msg.Job.JobID)
    End Try

    'Remove GPS Preview
    Try
      FileHelper.ClearGpsPreview(Msg.Job.JobID)
    Catch ex As Exception
      MsgSender.PostException(ex, "Clear Preview Error", Msg.Job.JobID)
    End Try

    If Msg.Source = JobSourceType.WebService Or Msg.Source = JobSourceType.API Then
      LogHelper.Log(Result.Message, Result.Title, Msg.Job.JobID)
    Else
      MsgSender.PostResult(Result)
    End If

    SendJobEmail(Msg.Job, Result)
  End Sub

  ''' <summary>
  ''' Reruns selected GPS error rows. It loads the track file named by each row's DataPath and
  ''' exports the track at GpsIndex with IsError set. The row is then marked completed or given new
  ''' error text. Completed rows are removed and their track files deleted, the rest are unselected,
  ''' and the job is saved and the result posted.
  ''' </summary>
  Public Sub RunErrorsGps(ByVal Msg As JobMessage)
    Dim successFlag As Boolean = True
    Dim Result As New JobResult(Msg.Job.JobID, JobType.DownloadGPSTrack, Vars.Inst.Debug)
    Dim Cn As OutConnectionLocal
    Dim Submissions As List(Of DFObjects.Submission)
    Dim FileKey As String = ""
    Dim PreviousError As Exception

    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusInitializingJob, Msg.Job.JobName), Msg.Job.JobID)
      JobHelper.ValidateJobBeforeRun(Msg)
      Result.AddMessage(My.Resources.General.Job & ": " & Msg.Job.JobName & " (" & My.Resources.General.Errors & ")")
    Catch ex As Exception
      successFlag = False
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Load Job Error", Msg.Job.JobID)
    End Try

    If successFlag Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusConnecting, Msg.Job.JobName), Msg.Job.JobID)
        Cn = New OutConnectionLocal(Msg.Job, Msg.Schema, Result, JobCommandType.RunErrors)
      Catch ex As Exception
        successFlag = False
        Result.AddGeneralError(ex)
        MsgSender.PostException(ex, "Export Connection Error", Msg.Job.JobID)
      End Try
    End If
    If successFlag Then
      For Each rw1 As Model.ErrorDataSet.ErrorTableRow In Msg.Errors.ErrorTable.Rows
        If Vars.Inst.EndJobs Then Exit For
        If Msg.CancellationRequested Then Exit For
        rw1.ExportCompleted = False
        If rw1.SelectColumn Then
          Try
            MsgSender.PostStatus(String.Format(My.Resources.General.StatusExporting, Msg.Job.JobName, rw1.DataPath & " " & rw1.GpsIndex), Msg.Job.JobID)
            ' Reloads tracks only when the path changes. Consecutive rows from the same file reuse
            ' the list already loaded.
            If FileKey <> rw1.DataPath Then
              FileKey = rw1.DataPath
              'load track
              InService.LoadGpsTracks(Msg.Job, Submissions, Msg.Device, rw1.DataPath, True, False)
            End If
          Catch ex As Exception
            Result.AddSubmissionError(ex, 1)
            MsgSender.PostException(ex, "Load Tracks Error", Msg.Job.JobID)
          End Try
          If Submissions IsNot Nothing Then
            ' The index must fall inside the loaded list. Otherwise no export happens for this
            ' row.
            If Submissions.Count > rw1.GpsIndex Then
              Result.NewSubmission(rw1.DataPath, rw1.GpsIndex)
              ExportSubmission(Msg, Submissions.Item(rw1.GpsIndex), Result, Cn, True, False, True, PreviousError, Nothing, False, Nothing, Nothing, False)
            End If
            If Result.SubmissionSuccess Then
              rw1.ExportCompleted = True
            Else
              rw1.ErrorText = Result.PerSubmissionError
              rw1.ErrorDate = Now
            End If
          Else
            Result.AddMessage(String.Format(My.Resources.General.TrackNotFound, rw1.DataPath))
          End If
        End If
      Next
    End If

    'CLEANUP----------------------------------------------------------------
    Try
      If Cn IsNot Nothing Then
        Cn.Close()
        Cn.DoFinalCleanup()
      End If
    Catch ex As Exception
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Export Connection Close Error", Msg.Job.JobID)
    End Try

    'remove successful from errors
    FileKey = ""
    ' Walks backwards so RemoveAt leaves unvisited rows in place. The track file is deleted once
    ' for each run of consecutive completed rows sharing a DataPath, and the error data set is
    ' passed along.
    For i = Msg.Errors.ErrorTable.Rows.Count - 1 To 0 Step -1
      If Msg.Errors.ErrorTable.Item(i).ExportCompleted = True Then
        If FileKey <> Msg.Errors.ErrorTable.Item(i).DataPath Then
          FileKey = Msg.Errors.ErrorTable.Item(i).DataPath
          FileHelper.DeleteGpsTrackFile(Msg.Job.JobID, FileKey, True, Msg.Errors)
        End If
        Msg.Errors.ErrorTable.Rows.RemoveAt(i)
      Else
        Msg.Errors.ErrorTable.Item(i).SelectColumn = False
      End If
    Next

    Try
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusSaving, Msg.Job.JobName), Msg.Job.JobID)
      JobHelper.SaveJob(Msg, Jobs)
    Catch ex As Exception
      Result.AddGeneralError(ex)
      MsgSender.PostException(ex, "Save Changes Error", Msg.Job.JobID)
    End Try
    Try
      LogHelper.LogMajor(CType(Result.Message, String), CType(Result.Title, String), Msg.Job.JobID)
    Catch ex As Exception
      MsgSender.PostException(ex, "Save Log Error", Msg.Job.JobID)
    End Try
    If Msg.Source = JobSourceType.ThroughJobRunnerGps Then
      Try
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusUpdating, Msg.Job.JobName), Msg.Job.JobID)
        MsgSender.PostJob(Msg)
      Catch ex As Exception
        MsgSender.PostException(ex, "Update Job Error", Msg.Job.JobID)
      End Try
    End If
    MsgSender.PostResult(Result)
  End Sub

#End Region 'Run itinerary download

#Region "SMS merge, export and email notify"

  ''' <summary>
  ''' Replaces each {ColumnName} token in the number and message with that column's value in the
  ''' row, and a DBNull value with an empty string. For example, with column Id = 42, "Job {Id}
  ''' ready" becomes "Job 42 ready". String.Replace is case-sensitive, so tokens must match the
  ''' column name exactly. Both strings are changed in place through ByRef.
  ''' </summary>
  Private Sub MergeSMS(ByRef Number As String, ByRef Message As String, ByVal SourceRow As DataRow)
    'Perform field substitution replacing, field {fieldname} with value form dispatch row
    Dim MergeNumber = InStr(Number, "{") > 0
    Dim MergeMessage = InStr(Message, "{") > 0
    ' Skips the column loop when neither string contains a brace.
    If MergeNumber Or MergeMessage Then
      For i = 0 To SourceRow.Table.Columns.Count - 1
        Dim FieldName = "{" & SourceRow.Table.Columns.Item(i).ColumnName & "}"
        Dim FieldValue As String = ""
        If Not IsDBNull(SourceRow.Item(i)) Then
          FieldValue = CStr(SourceRow.Item(i))
        End If
        If MergeNumber AndAlso InStr(Number, FieldName) > 0 Then
          Number = Number.Replace(FieldName, FieldValue)
        End If
        If MergeMessage AndAlso InStr(Message, FieldName) > 0 Then
          Message = Message.Replace(FieldName, FieldValue)
        End If
      Next
    End If
  End Sub

  ''' <summary>
  ''' Fills in SMS tokens from the source row and sends through OutClickatell when the provider ID
  ''' is 0. Other provider IDs send nothing.
  ''' </summary>
  Private Sub SendDispatchSMS(ByVal Job As Model.JobDataSet.JobRow, ByVal SourceRow As DataRow)
    'Perform field substitution on message and number
    Dim Number As String = Job.SMSNumber.Trim
    Dim Message As String = Job.SMSMessage.Trim
    MergeSMS(Number, Message, SourceRow)
    ' Any brace left after merging, whether an unknown token or a literal brace, stops the send
    ' with an exception that shows both strings.
    If InStr(Number, "{") > 0 Or InStr(Message, "{") > 0 Then
      Throw New Exception("SMS configuration was not fully merged. Number: " & Number & "  Message: " & Message)
    End If
    Select Case Job.SMSProviderID
      Case 0
        OutClickatell.SendSMS(Job.JobID, Number, Message)
    End Select
  End Sub

  ''' <summary>
  ''' Decides between the job's own SMTP settings and the global ones, then sends at most one
  ''' message through each path that is chosen. Every failure is posted, not thrown, so mail
  ''' problems never change the run's outcome.
  ''' </summary>
  Private Sub SendJobEmail(ByVal Job As Model.JobDataSet.JobRow, ByVal Result As JobResult)
    'send empty completion notification email 
    Try
      Dim sendNotification As Boolean = False
      Dim sendNotificationDefault As Boolean = False
      Dim emailTo As String = ""
      Dim emailAttachFile As Boolean = False

      ' Job-level mail is chosen when enabled, either for every run or, with the failure-only
      ' option, only when Result is not a success.
      If Job.EmailNotification Then 'job level settings
        If Job.EmailOnlyOnFailure Then
          If Not Result.Success Then sendNotification = True
        Else
          sendNotification = True
        End If
      End If
      If sendNotification Then
        emailTo = Job.EmailTo
        emailAttachFile = Job.EmailAttachFile
        ' A job that asks for mail but has no server uses the global server instead, while keeping
        ' the job's recipient and attach flag.
        If Job.EmailServer = "" Then
          sendNotification = False
          sendNotificationDefault = True
        End If
      End If
      ' Also reached when a job's failure-only mail was not triggered. For example, a job with
      ' notification and failure-only set, on a successful run, falls through to the global
      ' settings, which may still send.
      If Not sendNotification AndAlso Not sendNotificationDefault Then 'use default job notification
        If Vars.Inst.Vals.EmailNotification Then
          If Vars.Inst.Vals.EmailOnlyOnFailure Then
            If Not Result.Success Then sendNotificationDefault = True
          Else
            sendNotificationDefault = True
          End If
        End If
      End If

      If sendNotification Then
        Dim EmailPassword = ""
        ' The stored password is decrypted only when one is set. Otherwise an empty password is
        ' used.
        If Job.EmailPassword <> "" Then EmailPassword = New Utilities.Encryption().Decrypt(Job.EmailPassword)
        Dim MsgSubject As String = My.Application.Info.Title & ": " & Result.Title
        Dim Message As New Utilities.SendNotificationMessage(Job.JobID, Job.EmailServer, Job.EmailPort, Job.EmailUserName, EmailPassword, Job.EmailFrom, emailTo, MsgSubject, CType(Result.Message, String), Job.EmailSSL, emailAttachFile, False, Result)
        MailHelper.SendSMTPEmail(Message)
      End If
      If sendNotificationDefault Then
        Dim MsgSubject As String = My.Application.Info.Title & ": " & Result.Title
        ' The job's recipient is kept when set, and the global one is the fallback. Attachments go
        ' out if either level asks for them.
        If emailTo = "" Then emailTo = Vars.Inst.Vals.EmailTo
        If emailAttachFile = False Then emailAttachFile = Vars.Inst.Vals.EmailAttachFile
        Dim Message As New Utilities.SendNotificationMessage(Job.JobID, Vars.Inst.Vals.EmailServer, Vars.Inst.Vals.EmailPort, Vars.Inst.Vals.EmailUsername, Vars.Inst.EmailPassword_Clear, Vars.Inst.Vals.EmailFrom, emailTo, MsgSubject, CType(Result.Message, String), Vars.Inst.Vals.EmailSSL, emailAttachFile, False, Result)
        MailHelper.SendSMTPEmail(Message)
      End If
    Catch ex As Exception
      MsgSender.PostException(ex, "Job Notification", Job.JobID)
    End Try
  End Sub

  ''' <summary>
  ''' Sends a per-submission merge notification when the job enables it. The recipient, the next
  ''' value and the message are taken from result columns 6, 7 and 8. Provider 0 sends them as an
  ''' SMS, and provider 1 sends them as an e-mail through the job's SMTP settings or the global
  ''' ones. Other provider IDs send nothing.
  ''' </summary>
  Private Sub SendSubmissionNotification(Job As Model.JobDataSet.JobRow, ResultTable As DataTable, AttachmentTable As DataTable, ByRef Result As Utilities.JobResult)
    If Job.EmailMerge Then
      'check if there is anything pending to send on this table
      If ResultTable.Rows.Count = 0 Then
        Exit Sub
      End If
      'get fields
      Dim MergeTo As String = ""
      Dim MergeFrom As String = ""
      Dim MergeMsg As String = ""
      ' Takes the first non-empty value of each column across all rows, so later rows only fill
      ' gaps left by earlier ones.
      For Each r As DataRow In ResultTable.Rows
        If MergeTo = "" Then MergeTo = r(6)
        If MergeFrom = "" Then MergeFrom = r(7)
        If MergeMsg = "" Then MergeMsg = r(8)
      Next

      If MergeTo = "" Then Throw New Exception("Notification error: No recipient configured.")

      If Job.EmailMergeAttach AndAlso AttachmentTable IsNot Nothing Then
        'get files
        For Each A As DataRow In AttachmentTable.Rows
          ' Column 10 of each attachment row is added to Result as a target file path when
          ' attaching is enabled.
          Result.AddSubmissionTargetFilePath(A(10))
        Next
      End If

      Select Case Job.SMSProviderID
        Case 0
          MsgSender.PostStatus(My.Resources.General.ClickatellSending, Job.JobID, False, False)
          OutClickatell.SendSMS(Job.JobID, MergeTo, MergeMsg)
        Case 1
          'check if an email connection is configured
          Dim send As Boolean = False
          ' Job-level mail is used when the job has a server. Otherwise the global server is used,
          ' and if that is empty too, an exception is thrown.
          If Job.EmailServer <> "" Then
            send = True
          ElseIf Vars.Inst.Vals.EmailServer = "" Then
            Throw New Exception("No email connection is configured.")
          End If
          'send notification
          Dim SendNotificationMsg As Utilities.SendNotificationMessage
          If send Then 'use job level email
            ' Column 7's value goes into the slot where SendJobEmail passes its subject, and the
            ' attach-merge flag fills the next-to-last slot.
            SendNotificationMsg = New Utilities.SendNotificationMessage(Job.JobID, Job.EmailServer, Job.EmailPort, Job.EmailUserName, New Utilities.Encryption().Decrypt(Job.EmailPassword), Job.EmailFrom, MergeTo, MergeFrom, MergeMsg, Job.EmailSSL, False, Job.EmailMergeAttach, Result)
          Else 'default email
            With Vars.Inst.Vals
              SendNotificationMsg = New Utilities.SendNotificationMessage(Job.JobID, .EmailServer, .EmailPort, .EmailUsername, New Utilities.Encryption().Decrypt(.EmailPassword), .EmailFrom, MergeTo, MergeFrom, MergeMsg, .EmailSSL, False, Job.EmailMergeAttach, Result)
            End With
          End If
          MsgSender.PostStatus(My.Resources.EmailSettings.MessageSending, Job.JobID, False, False)
          MailHelper.SendSMTPEmail(SendNotificationMsg)
      End Select
    End If
  End Sub

  ''' <summary>
  ''' Runs the job's optional shell command through cmd.exe /c with no window, reads its error and
  ''' output streams, and waits for it to exit. Error text is logged at information level, and
  ''' output only in Debug mode. The exit code is not read, so a failing command shows up only
  ''' through its error-stream text.
  ''' </summary>
  Private Sub ExecuteCommandLineJob(Job As Model.JobDataSet.JobRow)
    If Not Job.IsCommandLineJobNull AndAlso Job.CommandLineJob <> "" Then
      ' This combined string is used only for the status text and the log. The process gets the
      ' same command as separate file name and arguments.
      Dim CmdLine As String = "cmd.exe /c " & Job.CommandLineJob
      MsgSender.PostStatus(String.Format(My.Resources.General.StatusRunningCmd, Job.JobName, CmdLine), Job.JobID)
      LogHelper.Log("Execute: " & CmdLine, "CmdJob", Job.JobID, TraceEventType.Information)

      Dim d As New Process()
      d.StartInfo.FileName = "cmd.exe"
      d.StartInfo.Arguments = "/c " & Job.CommandLineJob
      ' Redirecting the streams requires UseShellExecute to be False.
      d.StartInfo.UseShellExecute = False
      d.StartInfo.CreateNoWindow = True
      d.StartInfo.RedirectStandardError = True
      d.StartInfo.RedirectStandardOutput = True
      d.Start()
      Dim err As String = d.StandardError.ReadToEnd
      Dim mys As String = d.StandardOutput.ReadToEnd
      d.WaitForExit()
      If err <> "" Then LogHelper.Log(err, "CmdJob Error", Job.JobID, TraceEventType.Information)
      If mys <> "" AndAlso Vars.Inst.Debug Then LogHelper.Log(mys, "CmdJob Result", Job.JobID, TraceEventType.Information)
    End If
  End Sub


#End Region


End Class
