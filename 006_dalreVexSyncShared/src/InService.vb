' Static pass-through layer that service jobs use to reach DFImport, DFParser, DFTransform,
' DFExport, DFRequest and FileHelper. It downloads devices, report templates, GPS tracks and
' submissions, reloads saved submissions from disk, turns a submission into result and attachment
' tables, exports or deletes it, and builds the preview trees. DownloadSubmissions maps the job
' source and command onto flags for DFImport.GetSubmissions. It may call that method up to three
' times (new, edited, deleted), and all three calls share one SubmissionKeyDataSet that is loaded
' beforehand and pruned and saved afterwards. Several methods fill ByRef lists and create them
' when Nothing, so callers may pass Nothing.
Imports System.Xml
Imports dalreVex.Sync
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports DFObjects

Public Class InService
    ''' <summary>
    ''' Returns nothing itself; any download result can only come back through the Device dataset
    ''' handed to DFImport.GetDevices.
    ''' </summary>
    Public Shared Sub DownloadDevices(ByRef Job As JobDataSet.JobRow, ByVal Device As DeviceDataSet, ByVal MsgSender As MessageSender)

        DFImport.GetDevices(Job, Device, MsgSender)

    End Sub
    ''' <summary>
    ''' The argument order changes on the way through: DFImport.GetReportTemplates takes MsgSender
    ''' before the ReportTemplate dataset.
    ''' </summary>
    Public Shared Sub DownloadReportTemplates(ByRef Job As JobDataSet.JobRow, ByVal ReportTemplate As ReportTemplateDataSet, ByVal MsgSender As MessageSender, ByVal ForceRefresh As Boolean)

        DFImport.GetReportTemplates(Job, MsgSender, ReportTemplate, ForceRefresh)

    End Sub
    ''' <summary>
    ''' Tracks is replaced, not appended to, by the list DFImport.GetGpsTracks returns.
    ''' </summary>
    Public Shared Sub DownloadTracks(ByRef Job As JobDataSet.JobRow, ByRef Tracks As List(Of Submission), ByVal Device As DeviceDataSet, ByVal MsgSender As MessageSender, ByVal SaveToDisk As Boolean, ByVal Result As JobResult)

        Tracks = DFImport.GetGpsTracks(Job, Device, SaveToDisk, MsgSender, Result)

    End Sub

    ''' <summary>
    ''' Background variant with fixed flags. It reads the plain Job.BeginDate/EndDate and ignores
    ''' TempBeginDate/TempEndDate. It never loads or saves submission keys, and it takes no source
    ''' or command.
    ''' </summary>
    Public Shared Sub DownloadSubmissionsBackground(ByRef Job As JobDataSet.JobRow, ByRef Submissions As List(Of Submission), ByRef Result As JobResult, ByVal MsgSender As MessageSender, ByRef SubmissionListManager As SubmissionListManager, ByVal Template As DFTemplate)

        '###############################################################################################################
        ' Background processes do not need to return results to the BIS.  The only way that they will be processed 
        ' is if they are a Get All Data command.  Thus the ReturnFirst and Command Type're not passed as a variable
        ' and the ReturnFirst type is always false
        '###############################################################################################################

        Dim GetArchive As Boolean = False
        Dim IsGetAll As Boolean = False
        Dim IsEdit As Boolean = False
        Dim SubmissionKey As String = ""
        Dim FirstOnly As Boolean = False
        Dim UseSinceDate As Boolean = False
        Dim UseEndDate As Boolean = False
        Dim BeginDate As Date = Job.BeginDate
        Dim EndDate As Date = Job.EndDate
        Dim SaveSubmissionKey As Boolean = False
        Dim SubmissionKeyDataSet As New SubmissionKeyDataSet
        ' GetDeleted starts True here, unlike DownloadSubmissions, where deleted submissions are
        ' fetched only for GetAllData jobs that ask for them.
        Dim GetDeleted As Boolean = True
        Dim GetAll As Boolean = False
        Dim CreateFullEditFile As Boolean = False
        Dim UseFirstRowHeader As Boolean = False

        ' An existing list keeps its contents and new submissions are appended; a Nothing list is
        ' created so AddRange does not fail.
        If Submissions Is Nothing Then
            Submissions = New List(Of Submission)
        End If

        '###############################################################################################################
        ' All commands are handled by the command thread with the exception of ResendAll which is handled by the 
        ' command thread.
        '###############################################################################################################

        Submissions.AddRange(DFImport.GetSubmissions(Job, GetArchive, MsgSender, IsGetAll, IsEdit, SubmissionKey, FirstOnly, UseSinceDate, Result, UseEndDate, BeginDate, EndDate, SubmissionKeyDataSet, GetDeleted, SubmissionListManager, GetAll, CreateFullEditFile, Template, UseFirstRowHeader, True, SaveSubmissionKey))

    End Sub

    ''' <summary>
    ''' Fills Submissions, and optionally SubmissionsEdit and SubmissionsDelete, for one job
    ''' command. All three share the same date window and key set, and they are processed in that
    ''' order.
    ''' </summary>
    Public Shared Sub DownloadSubmissions(ByRef Job As JobDataSet.JobRow, ByRef Submissions As List(Of Submission), ByVal Source As SharedConstants.JobSourceType, ByRef Result As JobResult, ByVal MsgSender As MessageSender, ByVal ReturnFirst As Boolean, ByVal Command As SharedConstants.JobCommandType, ByVal SubmissionKey As String, ByRef SubmissionsEdit As List(Of Submission), ByRef SubmissionListManager As SubmissionListManager, ByVal Template As DFTemplate, ByRef SubmissionsDelete As List(Of Submission))

        Dim GetArchive As Boolean = False
        Dim IsGetAll As Boolean = False
        Dim IsEdit As Boolean = False
        Dim UseSinceDate As Boolean = False
        Dim SaveSubmissionKey As Boolean = False
        Dim GetAll As Boolean = False
        Dim SubmissionKeyDataSet As New SubmissionKeyDataSet
        Dim BeginDate As Date
        Dim EndDate As Date
        Dim CreateFullEditFile As Boolean = False
        Dim UseFirstRowHeader As Boolean = False
        Dim GetEdits As Boolean = False
        Dim GetDeleted1 As Boolean = False

        ' The source gives the first choice of GetArchive: only JobDispatch and PreviewData read
        ' from the archive. Some commands below force it back to False.
        Select Case Source
            Case SharedConstants.JobSourceType.JobDispatch
                GetArchive = True
            Case SharedConstants.JobSourceType.SingleSubmission
                GetArchive = False
            Case SharedConstants.JobSourceType.PreviewData
                GetArchive = True
            Case Else
                GetArchive = False
        End Select

        ' Each command sets a different mix of flags; any command not listed keeps all defaults
        ' apart from GetArchive.
        Select Case Command
            Case SharedConstants.JobCommandType.GetAllData
                ' SaveSubmissionKey is the inverse of IsGetAll. With UseUnReadData False, IsGetAll
                ' is False and SaveSubmissionKey is True, so the key-tracking steps below run.
                IsGetAll = Job.UseUnReadData
                SaveSubmissionKey = Not (IsGetAll)
                IsEdit = True
                GetAll = Job.ExportOnce
                GetEdits = Job.GetEditedSubmissions
                ' Typed DataSet column properties throw on a DBNull value, so the null test has to
                ' come before Job.GetDeletes is read; a null column means deletes are not fetched.
                If Job.IsGetDeletesNull Then
                    GetDeleted1 = False
                Else
                    GetDeleted1 = Job.GetDeletes
                End If
            ' The fetch-by-date and preview commands only turn on UseSinceDate; IsEdit and key
            ' saving stay off.
            Case SharedConstants.JobCommandType.GetNewData
                UseSinceDate = True
            Case SharedConstants.JobCommandType.GetAllDataSinceDate
                IsEdit = True
            Case SharedConstants.JobCommandType.GetAllDataBySubmissionKey
                UseSinceDate = True
            Case SharedConstants.JobCommandType.GetSubmission
                UseSinceDate = True
            Case SharedConstants.JobCommandType.GetPreviewData
                UseSinceDate = True
                UseFirstRowHeader = False
            Case SharedConstants.JobCommandType.GetPreviewDataBySubmissionKey
                UseSinceDate = True
                UseFirstRowHeader = False
            ' Overrides the source choice, e.g. JobDispatch with ExportDeviceData ends up with
            ' GetArchive False.
            Case SharedConstants.JobCommandType.ExportDeviceData
                GetArchive = False
            Case SharedConstants.JobCommandType.GetFile
                GetArchive = False
            Case SharedConstants.JobCommandType.GetEvernoteSubmission
                GetArchive = False
                ' CreateFullEditFile is set only on this command path.
                CreateFullEditFile = True
            ' These commands change no flags, so the fetch runs with defaults and the source's
            ' GetArchive value.
            Case SharedConstants.JobCommandType.GetForceDispatch
                'Do nothing
            Case SharedConstants.JobCommandType.GetGPSCoordinates
                'Do nothing
            Case SharedConstants.JobCommandType.PostInstallComplete
                'Do nothing
            Case SharedConstants.JobCommandType.PostSendReport
                'Do nothing
            Case SharedConstants.JobCommandType.ResendAll
                'Do nothing
            Case SharedConstants.JobCommandType.SetMarker
                'Do nothing

        End Select

        ' DateTime.MinValue marks an unset temporary date. Any other TempBeginDate overrides the
        ' job's stored BeginDate for this run only.
        If Job.TempBeginDate = DateTime.MinValue Then
            BeginDate = Job.BeginDate
        Else
            BeginDate = Job.TempBeginDate
        End If

        ' Same rule for the end of the window: a set TempEndDate wins over Job.EndDate.
        If Job.TempEndDate = DateTime.MinValue Then
            EndDate = Job.EndDate
        Else
            EndDate = Job.TempEndDate
        End If

        ' When keys are tracked, the window start moves back three minutes (10:00 becomes 09:57),
        ' and the job's saved keys are loaded into the shared dataset before any fetch uses it.
        If SaveSubmissionKey = True Then
            BeginDate = BeginDate.AddMinutes(-3)
            FileHelper.LoadSubmissionKeyDataSet(Job.JobID, SubmissionKeyDataSet)
        End If

        ' The list is created only when Nothing, so a caller's existing submissions stay ahead of
        ' the new ones.
        If Submissions Is Nothing Then
            Submissions = New List(Of Submission)
        End If

        ' First fetch, for new submissions. The tenth positional argument is False here and True
        ' in the edited-submissions call, which is the only difference between the two calls.
        Submissions.AddRange(DFImport.GetSubmissions(Job, GetArchive, MsgSender, ReturnFirst, IsGetAll, SubmissionKey, IsEdit, SaveSubmissionKey, Result, False, BeginDate, EndDate, SubmissionKeyDataSet, UseSinceDate, SubmissionListManager, GetAll, CreateFullEditFile, Template, UseFirstRowHeader))

        ' Runs only for GetAllData jobs with GetEditedSubmissions set; the results go to
        ' SubmissionsEdit instead of Submissions.
        If GetEdits Then
            If SubmissionsEdit Is Nothing Then
                SubmissionsEdit = New List(Of Submission)
            End If
            SubmissionsEdit.AddRange(DFImport.GetSubmissions(Job, GetArchive, MsgSender, ReturnFirst, IsGetAll, SubmissionKey, IsEdit, SaveSubmissionKey, Result, True, BeginDate, EndDate, SubmissionKeyDataSet, UseSinceDate, SubmissionListManager, GetAll, CreateFullEditFile, Template, UseFirstRowHeader))
        End If

        ' Runs only for GetAllData jobs whose GetDeletes is set. It matches the first call plus
        ' the trailing False, True arguments, and the results go to SubmissionsDelete.
        If GetDeleted1 Then
            If SubmissionsDelete Is Nothing Then
                SubmissionsDelete = New List(Of Submission)
            End If
            SubmissionsDelete.AddRange(DFImport.GetSubmissions(Job, GetArchive, MsgSender, ReturnFirst, IsGetAll, SubmissionKey, IsEdit, SaveSubmissionKey, Result, False, BeginDate, EndDate, SubmissionKeyDataSet, UseSinceDate, SubmissionListManager, GetAll, CreateFullEditFile, Template, UseFirstRowHeader, False, True))
        End If

        ' Walks backwards because Delete drops newly added rows from the collection at once, which
        ' would shift later indexes. A row is removed when its RequestEndDate is before the
        ' shifted BeginDate: with 09:57, a row ending 09:50 goes and one ending 10:05 stays.
        If SaveSubmissionKey Then
            For i As Integer = (SubmissionKeyDataSet.SubmissionKey.Rows.Count - 1) To 0 Step -1
                If SubmissionKeyDataSet.SubmissionKey.Item(i).RequestEndDate < BeginDate Then
                    SubmissionKeyDataSet.SubmissionKey.Rows(i).Delete()
                End If
            Next
            ' Saves only when something changed, whether rows were pruned here or changed by the
            ' fetches. AcceptChanges commits the deletions first so they are not written as
            ' pending rows.
            If SubmissionKeyDataSet.HasChanges Then
                SubmissionKeyDataSet.AcceptChanges()
                FileHelper.SaveSubmissionKeyDataSet(Job.JobID, SubmissionKeyDataSet)
            End If
        End If
        ' A global stop request is recorded as a canceled error after the fetches; submissions
        ' already gathered stay in the lists.
        If Vars.Inst.EndJobs Then Result.AddGeneralError(My.Resources.General.StatusCanceled)

    End Sub
    ''' <summary>
    ''' Replaces Tracks with tracks read from the named file, in the job's GPS format.
    ''' </summary>
    Public Shared Sub LoadGpsTracks(ByVal Job As JobDataSet.JobRow, ByRef Tracks As List(Of Submission), ByVal Device As DeviceDataSet, ByVal FileName As String, ByVal IsError As Boolean, ByVal IsPreview As Boolean)

        Tracks = DFImport.GetGpsTracksFromFile(Job.JobID, Device, IsPreview, IsError, FileName, Job.GpsFormat)

    End Sub
    ''' <summary>
    ''' Reloads one submission, preferring the saved file on disk. If the file is missing, it falls
    ''' back to the server by RecordKey and skips local parsing on that path.
    ''' </summary>
    Public Shared Sub LoadSubmission(ByRef Job As JobDataSet.JobRow, ByVal Recordid As String, ByVal RecordKey As String, ByVal IsError As Boolean, ByRef Submission As Object, ByVal IsEdit As Boolean, ByVal ShowBlankFields As Boolean, ByVal IsArchive As Boolean, ByVal MsgSender As MessageSender, ByVal Result As JobResult, ByVal SubmissionListManager As SubmissionListManager, ByVal Template As DFTemplate, ByVal IsDelete As Boolean)

        Dim xdoc As XmlDocument = FileHelper.GetSubmission(Job.JobID, Recordid, IsError, False, IsEdit, IsArchive, , IsDelete)
        If xdoc Is Nothing Then
            '###############################################################################################################
            ' If the command is refresh, but there is no file present, try to get the submission from the server
            '###############################################################################################################
            If RecordKey = "" Then
                '###############################################################################################################
                ' If there is no record key then, the submission can not be retrieved from the server
                '###############################################################################################################
                Submission = Nothing
                Exit Sub
            End If

            ' Server fallback: reads from the archive, uses RecordKey as the submission key and
            ' gives no date window.
            Dim Subs As List(Of Submission) = DFImport.GetSubmissions(Job, True, MsgSender, False, False, RecordKey, False, False, Result, IsEdit, Nothing, Nothing, Nothing, True, SubmissionListManager, False, IsError, Template)

            ' Only a single match is accepted. Zero or several results leave Submission as the
            ' caller passed it, which tells the caller the reload failed.
            If Subs.Count = 1 Then
                Submission = Subs(0)
            Else
                '###############################################################################################################
                ' The submission is not on the server and no file was present, so nothing can be done.
                ' Just exit the sub procedure to give an indication that the submission could not be reloaded
                '###############################################################################################################
            End If
            ' The server result is already parsed, so the file-parsing steps below are skipped.
            Exit Sub
        End If

        ' Parsing a file: an error file is not treated as a refresh, and photos are archived only
        ' when the job archives submissions and the file is not an error file.
        Dim MakeDataFlat As Boolean = JobHelper.GetMakeDataFlat(Job)
        Dim IsRefresh As Boolean = Not IsError
        Dim ArchivePhotos As Boolean = Job.ArchiveSubmissions
        If IsError Then ArchivePhotos = False
        Submission = DFParser.ParseSubmissionDocument(xdoc, MakeDataFlat, IsRefresh, ArchivePhotos, False, Template, Job.UserName, , IsDelete)

    End Sub
    ''' <summary>
    ''' Reads the next tracks file with preview and error off; FileName is passed ByRef.
    ''' </summary>
    Public Shared Sub LoadNextGpsTracks(ByVal Job As JobDataSet.JobRow, ByRef Tracks As List(Of Submission), ByVal Device As DeviceDataSet, ByRef FileName As String)

        Tracks = DFImport.GetGpsTracksFromFile(Job.JobID, Device, False, False, FileName, Job.GpsFormat)

    End Sub
    ''' <summary>
    ''' Parses the next submission file after LastFileName in the job's export folder. It always
    ''' counts as a refresh and never archives photos.
    ''' </summary>
    Public Shared Sub LoadNextSubmission(ByVal Job As JobDataSet.JobRow, ByRef stName As String, ByRef Submission As Object, ByVal LastFileName As String, ByRef IsEdit As Boolean, ByVal Template As DFTemplate, ByRef IsDelete As Boolean)

        Dim xdoc As XmlDocument = FileHelper.GetSubmissionNext(Job.JobID, stName, Job.SubmissionExportFolder, LastFileName, IsEdit, IsDelete)
        Dim MakeDataFlat As Boolean = JobHelper.GetMakeDataFlat(Job)
        Dim IsRefresh As Boolean = True

        Submission = DFParser.ParseSubmissionDocument(xdoc, MakeDataFlat, IsRefresh, False, False, Template, Job.UserName, , IsDelete)

    End Sub

    ''' <summary>
    ''' Job.ExpandSingleRepeats is read from the job here and passed on; the other arguments pass
    ''' straight through.
    ''' </summary>
    Public Shared Sub TransformSubmissionResult(ByVal Job As JobDataSet.JobRow, ByVal Schema As SchemaDataSet, ByVal Submission As Submission, ByVal MsgSender As MessageSender, ByRef ResultTable As DataTable, ByRef PdfUrl As String, ByRef PdfFileName As String, ByRef ExcelUrl As String, ByRef ExcelFileName As String, ByVal IsEdit As Boolean, ByVal Fields As Dictionary(Of String, CustomField), ByVal IsDelete As Boolean)

        ResultTable = DFTransform.GetResultTable(Job, Schema, Submission, MsgSender, PdfUrl, PdfFileName, ExcelUrl, ExcelFileName, IsEdit, Fields, Job.ExpandSingleRepeats, IsDelete)

    End Sub
    Public Shared Sub TransformSubmissionAttachment(ByVal Job As JobDataSet.JobRow, ByVal Submission As Submission, ByVal Image As ImageDataSet, ByVal MsgSender As MessageSender, ByRef AttachmentTable As DataTable, ByRef PdfUrl As String, ByRef PdfFileName As String, ByRef ExcelUrl As String, ByRef ExcelFileName As String, ByVal IsEdit As Boolean, ByVal Fields As Dictionary(Of String, CustomField), ByVal IsDelete As Boolean)

        ' PDF and Excel outputs come back through the ByRef Url and FileName parameters, as in
        ' TransformSubmissionResult.
        AttachmentTable = DFTransform.GetAttachmentTable(Job, Image, Submission, MsgSender, PdfUrl, PdfFileName, ExcelUrl, ExcelFileName, IsEdit, Fields, IsDelete)

    End Sub

    Public Shared Sub ExportAttachmentTable(ByRef Job As JobDataSet.JobRow, ByVal AttachmentTable As DataTable, ByRef Result As JobResult, ByVal Cn As OutConnectionLocal, ByVal ResultTable As DataTable, ByVal IsEdit As Boolean, ByVal MsgSender As MessageSender, ByVal IsDelete As Boolean)

        ' ResultTable is accepted but only the attachment table is passed on to DFExport.
        DFExport.ExportAttachments(Job, AttachmentTable, Result, Cn, IsEdit, MsgSender, IsDelete)

    End Sub

    ''' <summary>
    ''' Submission must be a Submission instance, or CType throws InvalidCastException. Only its
    ''' RecordID and the flags choose which local file is removed.
    ''' </summary>
    Public Shared Sub DeleteSubmission(ByVal Job As JobDataSet.JobRow, ByVal Submission As Object, ByVal IsError As Boolean, ByVal IsEdit As Boolean, ByVal IsArchive As Boolean, ByVal IsDelete As Boolean)

        FileHelper.DeleteSubmission(Job.JobID, CType(Submission, Submission).RecordID, IsError, IsEdit, IsArchive, IsDelete)

    End Sub
    Public Shared Sub RemoveSubmissionFromServer(ByVal Job As JobDataSet.JobRow, ByVal Submission As Object, ByVal Result As JobResult, ByVal IsEdit As Boolean, ByVal MsgSender As MessageSender)

        ' Server deletion happens only when the job asks for it, and never for edited submissions.
        If Job.RemoveFromServer = True And IsEdit = False Then
            DFRequest.DeleteSubmission(CType(Submission, Submission), Result, Job.JobID, Job.JobName, MsgSender)
        End If

    End Sub

    ''' <summary>
    ''' Builds preview trees for one of three job types. Import/export jobs use their imported
    ''' DataSet. Service jobs use submissions, downloaded or loaded when the caller passed none.
    ''' Tracker jobs use GPS tracks.
    ''' </summary>
    Public Shared Sub PopulateTrees(ByRef Msg As JobMessage, ByRef Submissions As List(Of Submission), ByRef Trees As List(Of Windows.Forms.TreeNode), ByVal MsgSender As MessageSender, ByVal Result As JobResult, ByVal Template As DFTemplate, ByVal FromTemplate As Boolean)

        Select Case Msg.Job.JobType
            Case Model.JobTypes.ImportExport
                Dim Client As Object = Nothing
                Select Case Msg.Job.ExportType
                    ' Only export types 112 through 116 open a file-system client; all other types
                    ' pass Nothing to InLocal.
                    Case 112, 113, 114, 115, 116
                        Client = FileSystemHelper.GetClient(Msg.Job.FileSystemType, Msg.Job.JobID)
                End Select
                Dim Import As DataSet = InLocal.GetImportDataSet(Msg.Job, Client, Nothing)
                Dim Normalized As Boolean = DispatchHelper.SupportsNormalized(Msg.Job)
                Dim BaseTable As String = DispatchHelper.GetBaseTable(Msg.Job, Import)
                Trees = TreeHelper.GetTrees(Import, Normalized, BaseTable)
                ' Called even when no client was opened, so Client may be Nothing here.
                FileSystemHelper.DisconnectClient(Client)
            Case Model.JobTypes.Service

                ' Submissions supplied by the caller are used as they are, and no download or file
                ' load happens.
                If Submissions Is Nothing Then
                    If Msg.Command = SharedConstants.JobCommandType.GetSubmission Then
                        '###############################################################################################################
                        ' This is get submissions
                        '###############################################################################################################
                        Using SubmissionListManager As SubmissionListManager = New SubmissionListManager(Msg.Job.JobID, Msg.Job.UserName, Msg.Job.TempBeginDate)

                            ' Fetches with ReturnFirst off and no submission key. Nothing is
                            ' passed for the edit and delete lists, and the list manager is
                            ' disposed when the Using block ends.
                            DownloadSubmissions(Msg.Job, Submissions, Msg.Source, Result, MsgSender, False, Msg.Command, "", Nothing, SubmissionListManager, Template, Nothing)

                        End Using

                    Else
                        ' Non-GetSubmission commands read saved preview submissions. If there are
                        ' none, a blank submission is built from the template and FromTemplate is
                        ' set, which turns off the fleet lookups below.
                        Dim MakeDataFlat As Boolean = JobHelper.GetMakeDataFlat(Msg.Job)

                        Submissions = DFImport.GetPreviewSubmissions(Msg.Job.JobID, MakeDataFlat, False, Template, Msg.Job.UserName)

                        If Submissions.Count = 0 Then
                            FromTemplate = True
                            Submissions = DFImport.GetBlankSubmission(Msg.Job, MsgSender, Template, Msg.Networkfleet, Msg.Fleetmatics)
                        End If

                    End If

                End If

                If Msg.Job.Networkfleet AndAlso FromTemplate = False Then
                    ' The status text is given the job name, a literal "1" and the submission
                    ' count as its format arguments.
                    MsgSender.PostStatus(String.Format(My.Resources.General.StatusNetworkfleetRequesting, Msg.Job.JobName, "1", Submissions.Count), Msg.Job.JobID)
                    ' cn starts as Nothing; the Using block disposes it only if it is not Nothing
                    ' at the end.
                    Using cn As Networkfleet.NetworkfleetConnection = Nothing
                        InNetworkfleet.PopulateSubmissions(Msg.Job.JobName, Msg.Job.JobID, Template, Submissions, Msg.Networkfleet, cn, Nothing, MsgSender)
                    End Using
                End If

                If Msg.Job.Fleetmatics AndAlso FromTemplate = False Then
                    MsgSender.PostStatus(String.Format(My.Resources.General.StatusFleetmaticsRequesting, Msg.Job.JobName), Msg.Job.JobID)
                    ' Same pattern as Networkfleet, but with no status count and a shorter
                    ' argument list.
                    Using cn As Fleetmatics.FleetmaticsConnection = Nothing
                        InFleetmatics.PopulateSubmissions(Msg.Job.JobID, Template, Submissions, Msg.Fleetmatics, cn)
                    End Using
                End If

                ' Both service paths end here, whether the submissions were supplied, downloaded,
                ' loaded or built blank.
                Trees = DFTree.GetTrees(Submissions)

            Case Model.JobTypes.Tracker

                If Submissions Is Nothing Then
                    ' With no temporary start date, tracks come from the saved file in preview
                    ' mode; otherwise they are downloaded for the job's window.
                    If Msg.Job.TempBeginDate = DateTime.MinValue Then
                        Submissions = DFImport.GetGpsTracksFromFile(Msg.Job.JobID, Msg.Device, True, False, "", Msg.Job.GpsFormat)
                    Else
                        Submissions = DFImport.GetGpsTracks(Msg.Job, Msg.Device, False, MsgSender, Result)
                    End If
                End If

                Trees = DFTree.GetTrees(Submissions)

        End Select

    End Sub
    ''' <summary>
    ''' The field list comes straight from DFDispatch.GetFields for the job.
    ''' </summary>
    Public Shared Function GetFields(ByVal Job As JobDataSet.JobRow, ByVal MsgSender As MessageSender) As List(Of CustomField)

        Return DFDispatch.GetFields(Job, MsgSender)

    End Function
End Class
