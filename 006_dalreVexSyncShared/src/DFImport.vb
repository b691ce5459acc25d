' Pulls account, form, report, device, GPS and submission data from the remote service through
' DFRequest, checks and parses each payload with DFParser, and keeps local copies through
' FileHelper. Most methods follow one path: read a cached or archived copy from disk where
' allowed, otherwise request it, check the payload for an error, parse it, then write the result
' back to disk. Submission and GPS downloads cover a date range in windows through two recursive
' methods, which shrink a window tenfold when IsTimeoutError flags the reply and double it after a
' light reply. GetSubmissions picks one of three download modes (unread queue, date range, single
' record) and adds its counts to the shared JobResult and, when one is given, the
' SubmissionListManager. Setting Vars.Inst.EndJobs ends the unread and date-range loops between
' requests and makes IsTimeoutError report no timeout.
Imports System.IO
Imports System.Text
Imports System.Web
Imports System.Xml
Imports PELTANIX.DalreVex
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports System.Net.Http
Imports System.Threading

''' <summary>
''' Every member is Shared and the class has no fields, so each call gets its job, credentials and
''' output targets as arguments. The only state that outlives a call is what goes to disk through
''' FileHelper and what is written into ByRef arguments and DataSet rows.
''' </summary>
Public Class DFImport
    ''' <summary>
    ''' Returns an empty string on success and the prefixed error text on failure, so callers test
    ''' the result against "". The parsed account data is written into the caller's
    ''' AuthenticateDataSet, which is then merged into the credential set kept on disk.
    ''' </summary>
    Public Shared Function Authenticate(ByVal UserName As String, ByVal Password As String, ByRef AuthenticateDataSet As AuthenticateDataSet) As String
        Dim sREQUEST As String
        Dim sERROR As String
        Dim nAttemptNumber As Integer = 1

        ' API REQUEST --- BEGIN
        sREQUEST = DFRequest.Authenticate(UserName, Password, nAttemptNumber, 0)
        ' API REQUEST --- END

        'Check for error
        sERROR = DFParser.CheckPayloadForError(sREQUEST, True)
        ' On an error nothing is parsed and the saved credentials on disk stay as they were.
        If sERROR <> "" Then
            sERROR = "Authenticate error: " & sERROR
            LogHelper.Log(sERROR, "Authenticate", Guid.Empty, TraceEventType.Error)
            Return sERROR
        End If

        ' PARSING --- BEGIN
        DFParser.LoadAuthenticateDataSet(sREQUEST, AuthenticateDataSet, UserName, Password)

        ' MERGE --- BEGINS
        If AuthenticateDataSet.Account.Rows.Count > 0 Then
            ' The merge runs only when the reply held at least one account row, so an empty reply
            ' never overwrites the stored accounts. LocalAuthenticate is the set that gets saved,
            ' so the merged result has to end up in it.
            Dim LocalAuthenticate As New AuthenticateDataSet

            ' LOAD FROM DISK
            FileHelper.LoadAuthenticateDataSet(LocalAuthenticate)

            ' MERGE
            ApplicationHelper.MergeAuthenticate(AuthenticateDataSet, LocalAuthenticate)

            ' SAVE TO DISK
            FileHelper.SaveAuthenticateDataSet(LocalAuthenticate)
        End If
        ' MERGE --- ENDS

        Return ""
    End Function

    ''' <summary>
    ''' Validates account credentials by requesting the project and form list; a True result means
    ''' that list was parsed and saved to disk under the account name. Errors are logged and give
    ''' False, never an exception from this method.
    ''' </summary>
    Public Shared Function AuthenticateProjectForm(ByVal Account As String, ByVal Email As String, ByVal Password As String, ByVal MsgSender As MessageSender) As Boolean
        Dim sREQUEST As String
        Dim sERROR As String
        Dim nAttemptNumber As Integer = 1

        sREQUEST = DFRequest.GetProjectFormResponse(Account, Email, Password, Guid.Empty, "", MsgSender, nAttemptNumber, 1)
        sERROR = DFParser.CheckPayloadForError(sREQUEST, True)
        If sERROR <> "" Then
            sERROR = "Authenticate error: " & sERROR
            LogHelper.Log(sERROR, "Authenticate", Guid.Empty, TraceEventType.Error)
            Return False
        End If
        ' A payload that passes the error check can still fail to parse; a Nothing result is
        ' reported as a failed login and nothing is saved.
        Dim nProjectFormDataSet As ProjectFormDataSet = DFParser.GetProjectForm(sREQUEST)
        If nProjectFormDataSet Is Nothing Then
            Return False
        Else
            FileHelper.SaveProjectFormDataSet(nProjectFormDataSet, Account)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Looks up the web service that matches a project and form key and returns Nothing when the
    ''' service reports an error.
    ''' </summary>
    Public Shared Function GetWebService(ByVal ProjectKey As String, ByVal FormKey As String, ByVal JobID As Guid, ByVal MsgSender As MessageSender) As Wss
        Dim sREQUEST As String
        Dim sERROR As String
        Dim nAttemptNumber As Integer = 1

        ' API REQUEST --- BEGIN
        sREQUEST = DFRequest.GetWssByProjectFormResponse(ProjectKey, FormKey, JobID, "", MsgSender, nAttemptNumber, 0)
        ' API REQUEST --- END

        'Check for error
        sERROR = DFParser.CheckPayloadForError(sREQUEST, False)
        ' This failure is logged at Information level rather than Error, and it stops nothing
        ' beyond this lookup: the caller only gets Nothing back.
        If sERROR <> "" Then
            sERROR = "Get web service error: " & sERROR
            LogHelper.Log(sERROR, "PopulateWebService", JobID, TraceEventType.Information)
            Return Nothing
        End If

        ' PARSING --- BEGIN
        Return DFParser.GetWssByProjectForm(sREQUEST)
    End Function

    ''' <summary>
    ''' Fills ExcelUrl and ExcelFileName for one record's Excel report and returns True. A non-edit
    ''' job that archives submissions first tries the archived report; otherwise, or when that copy
    ''' is unusable, it requests the report and retries by calling itself on any error. This method
    ''' never changes AttemptNumber itself; it passes it ByRef to DFRequest.GetExcelReport, so
    ''' reaching the retry limit depends on that call raising it.
    ''' </summary>
    Public Shared Function PopulateExcelValues(ByVal Job As JobDataSet.JobRow, ByVal RecordKey As String, ByVal Recordid As String, ByVal RecordNumber As Integer, ByVal MsgSender As MessageSender, ByRef ExcelUrl As String, ByRef ExcelFileName As String, ByVal IsEdit As Boolean, Optional ByRef AttemptNumber As Integer = 1) As Boolean
        Dim sREQUEST As String = ""
        Dim sERROR As String = ""
        Dim bSaveResult As Boolean = False

        ' DISK --- BEGIN
        If IsEdit = False And Job.ArchiveSubmissions = True Then
            ' Edit runs always skip the archive, because an edited record needs a fresh report
            ' rather than the one stored for the first version.
            sREQUEST = FileHelper.GetExcelReportFromArchive(Job.JobID, Recordid)
        End If
        ' DISK --- END

        ' PARSE TO GET FILENAME --- BEGIN
        If sREQUEST <> "" Then
            ' An archived reply is kept only if the file it names is also present in the record's
            ' archive folder; otherwise the reply is cleared and the report is requested again.
            ExcelFileName = DFParser.GetFileNameFromExcelReport(sREQUEST, Job.JobID)
            If FileHelper.GetFileExistsInArchive(Job.JobID, Recordid, ExcelFileName) = False Then
                sREQUEST = ""
            End If
        End If
        ' PARSE TO GET FILENAME --- END

        ' API REQUEST --- BEGIN
        If sREQUEST = "" Then
            ' bSaveResult marks that this reply came from the service, so only fresh replies are
            ' written to the archive below.
            sREQUEST = DFRequest.GetExcelReport(RecordKey, Recordid, Job.JobID, Job.JobName, MsgSender, IsEdit, Job.ReportTemplateKey, AttemptNumber)
            bSaveResult = True
            sERROR = DFParser.CheckPayloadForError(sREQUEST, False)
        End If
        ' API REQUEST --- END

        If sERROR <> "" Then
            ' Once AttemptNumber is above My.Settings.RequestRetryCount, the raw error is thrown
            ' to the caller instead of being retried or logged here.
            If AttemptNumber > My.Settings.RequestRetryCount Then
                Throw New Exception(sERROR)
            End If
            sERROR = "Get Excel report error: " & sERROR
            LogHelper.Log(sERROR, "PopulateExcelValues", Job.JobID, TraceEventType.Error)
            ' The retry is a full new call, so it checks the archive again before it goes back to
            ' the service.
            Return PopulateExcelValues(Job, RecordKey, Recordid, RecordNumber, MsgSender, ExcelUrl, ExcelFileName, IsEdit, AttemptNumber)
        End If

        ' The report is archived only when the job archives submissions and the reply was not read
        ' from the archive, so an archived copy is never written back over itself.
        If Job.ArchiveSubmissions And bSaveResult Then
            FileHelper.SaveExcelReport(Job.JobID, Recordid, sREQUEST)
        End If

        ' Name and URL are always taken from the final payload, whether it came from disk or from
        ' the service.
        ExcelFileName = DFParser.GetFileNameFromExcelReport(sREQUEST, Job.JobID)
        ExcelUrl = DFParser.GetUrlFromExcelReport(sREQUEST, Job.JobID)

        ' URLs that contain the literal "mydalrevex" also need the file name as a query value; for
        ' a URL ending in "?id=7" and a file "r.xlsx" the result ends in "?id=7&blobName=r.xlsx".
        If InStr(ExcelUrl, "mydalrevex") > 0 Then
            ExcelUrl = ExcelUrl & "&blobName=" & ExcelFileName
        End If

        Return True
    End Function

    ''' <summary>
    ''' Same flow as PopulateExcelValues but for a PDF report, with one more case: the service can
    ''' answer that the report task is still running, and the answer carries a task key that the
    ''' retry passes back so the same task is polled rather than restarted. The retry limit works
    ''' the same way, through the ByRef AttemptNumber given to DFRequest.GetPdfReport.
    ''' </summary>
    Public Shared Function PopulatePdfValues(ByVal Job As JobDataSet.JobRow, ByVal RecordKey As String, ByVal Recordid As String, ByVal RecordNumber As Integer, ByVal MsgSender As MessageSender, ByRef PdfUrl As String, ByRef PdfFileName As String, ByVal IsEdit As Boolean, ByVal TaskKey As String, Optional ByRef AttemptNumber As Integer = 1) As Boolean
        Dim sREQUEST As String = ""
        Dim sERROR As String = ""
        Dim bSaveResult As Boolean = False

        ' DISK --- BEGIN
        If IsEdit = False And Job.ArchiveSubmissions = True Then
            ' Archived PDFs are looked up by record and by report template key, so each template's
            ' report is kept apart.
            sREQUEST = FileHelper.GetPdfReportFromArchive(Job.JobID, Recordid, Job.ReportTemplateKey)
        End If
        ' DISK --- END

        ' PARSE TO GET FILENAME --- BEGIN
        If sREQUEST <> "" Then
            PdfFileName = DFParser.GetFileNameFromPdfReport(sREQUEST, Job.JobID)
            ' Archived PDF files are stored with the template key in front; with key "T1" and
            ' parsed name "r.pdf" the archive is checked for "T1$$r.pdf". The name returned to the
            ' caller later is the unprefixed "r.pdf".
            If String.IsNullOrWhiteSpace(Job.ReportTemplateKey) = False Then
                PdfFileName = Job.ReportTemplateKey & "$$" & PdfFileName
            End If
            If FileHelper.GetFileExistsInArchive(Job.JobID, Recordid, PdfFileName) = False Then
                sREQUEST = ""
            End If
        End If
        ' PARSE TO GET FILENAME --- END

        ' API REQUEST --- BEGIN
        If sREQUEST = "" Then
            ' TaskKey is empty on the first call and holds the key from a "TaskKey=" reply on a
            ' follow-up call.
            sREQUEST = DFRequest.GetPdfReport(RecordKey, Recordid, Job.JobID, Job.JobName, MsgSender, IsEdit, Job.ReportTemplateKey, TaskKey, AttemptNumber)
            bSaveResult = True
            sERROR = DFParser.CheckPayloadForError(sREQUEST, False)
        End If
        ' API REQUEST --- END

        If sERROR <> "" Then
            'check the error message and determine if we just got a "task is not completed yet" response from the server.
            If AttemptNumber > My.Settings.RequestRetryCount Then
                Throw New Exception(sERROR)
            End If

            ' A "TaskKey=abc" reply yields "abc"; only the text between the first and second "="
            ' is kept. This path retries with the new key without logging, because the task is
            ' still being worked on and this is not treated as a failure.
            If sERROR.StartsWith("TaskKey=") Then
                Dim nKey() As String = sERROR.Split("="c)
                Dim sKey As String = nKey(1)
                Return PopulatePdfValues(Job, RecordKey, Recordid, RecordNumber, MsgSender, PdfUrl, PdfFileName, IsEdit, sKey, AttemptNumber)
            Else
                sERROR = "Get Pdf report error: " & sERROR
                LogHelper.Log(sERROR, "PopulatePdfValues", Job.JobID, TraceEventType.Error)
                ' Any other error is logged and retried with the same TaskKey the call began with.
                Return PopulatePdfValues(Job, RecordKey, Recordid, RecordNumber, MsgSender, PdfUrl, PdfFileName, IsEdit, TaskKey, AttemptNumber)
            End If

        End If

        ' The template key is passed on so the saved file gets the same "key$$name" form that the
        ' archive check above looks for.
        If Job.ArchiveSubmissions And bSaveResult Then
            FileHelper.SavePdfReport(Job.JobID, Recordid, sREQUEST, Job.ReportTemplateKey)
        End If

        ' Reparsed from the final payload, so an archived hit still returns the bare file name,
        ' without the template prefix.
        PdfFileName = DFParser.GetFileNameFromPdfReport(sREQUEST, Job.JobID)
        PdfUrl = DFParser.GetUrlFromPdfReport(sREQUEST, Job.JobID)

        If InStr(PdfUrl, "mydalrevex") > 0 Then
            PdfUrl = PdfUrl & "&blobName=" & PdfFileName
        End If

        Return True
    End Function

    ''' <summary>
    ''' Refreshes each account row's Devices column with the number of mobile units the service
    ''' lists for it. Accounts without both a stored user name and password are skipped, and a
    ''' failure on one account is logged and does not stop the others.
    ''' </summary>
    Public Shared Sub PopulateDevices(ByVal Authenticate As AuthenticateDataSet, ByRef Accounts As AccountsDataSet)
        Dim sREQUEST As String
        Dim nDs As DataSet
        Dim sAccount As String
        Dim sUsername As String
        Dim sPassword As String
        Dim nAttemptNumber As Integer

        For Each nRow As AccountsDataSet.AccountRow In Accounts.Account
            Try

                sUsername = ""
                sPassword = ""
                ' Credentials come from the authentication set by AccountID; the two locals are
                ' reset first so a value from the previous account can never carry over.
                ApplicationHelper.LoadUsernamePassword(nRow.AccountID, Authenticate, sUsername, sPassword)

                ' Both values must be non-empty; an account with only one of them is left
                ' unchanged.
                If sUsername <> "" And sPassword <> "" Then

                    sAccount = nRow.AccountName
                    ' API REQUEST --- BEGIN
                    nAttemptNumber = 1
                    sREQUEST = DFRequest.GetMobileUnitsResponse(sAccount, sUsername, sPassword, Guid.Empty, Nothing, Nothing, nAttemptNumber)
                    ' API REQUEST --- END

                    ' PARSING --- BEGIN
                    nDs = New DataSet

                    ' Disabling the resolver keeps the reader from fetching any external DTD or
                    ' entity that the payload refers to.
                    Dim nReader As New XmlTextReader(New StringReader(sREQUEST))
                    nReader.XmlResolver = Nothing
                    nDs.ReadXml(nReader)
                    ' PARSING --- END

                    If nDs.Tables("MobileUnit") Is Nothing = False Then
                        ' The column is written only when it is null or differs from the new
                        ' count, so an unchanged count leaves the row untouched; no MobileUnit
                        ' table means the account has zero devices.
                        If nRow.IsDevicesNull Then
                            nRow.Devices = nDs.Tables("MobileUnit").Rows.Count
                        ElseIf nRow.Devices <> nDs.Tables("MobileUnit").Rows.Count Then
                            nRow.Devices = nDs.Tables("MobileUnit").Rows.Count
                        End If
                    Else
                        If nRow.IsDevicesNull Then
                            nRow.Devices = 0
                        ElseIf nRow.Devices <> 0 Then
                            nRow.Devices = 0
                        End If
                    End If

                End If
            Catch ex As Exception
                ' The catch is inside the loop, so a failed request or parse affects only this
                ' account row.
                LogHelper.Log(ex, "PopulateDevices", Guid.Empty)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Merges the job account's mobile units into Device, creating the set when the caller passed
    ''' Nothing. Rows are matched by key, so repeated calls update number and nickname in place and
    ''' leave any other column, such as the selection, as the user set it.
    ''' </summary>
    Public Shared Sub GetDevices(ByRef Job As JobDataSet.JobRow, ByRef Device As DeviceDataSet, ByVal MsgSender As MessageSender)
        Dim sREQUEST As String
        Dim nDs As DataSet
        Dim nAttemptNumber As Integer = 1

        ' API REQUEST --- BEGIN
        sREQUEST = DFRequest.GetMobileUnitsResponse(Job.AccountName, Job.UserName, New Encryption().Decrypt(Job.Password), Job.JobID, Job.JobName, MsgSender, nAttemptNumber)
        ' API REQUEST --- END

        ' PARSING --- BEGIN
        nDs = New DataSet

        ' External resource resolution is switched off before parsing, as in PopulateDevices.
        Dim nReader As New XmlTextReader(New StringReader(sREQUEST))
        nReader.XmlResolver = Nothing
        nDs.ReadXml(nReader)
        ' PARSING --- END

        If Device Is Nothing Then Device = New DeviceDataSet

        ' A reply without a MobileUnit table adds nothing and removes no existing rows.
        If nDs.Tables("MobileUnit") Is Nothing = False Then
            For Each r As DataRow In nDs.Tables("MobileUnit").Rows
                ' Columns are read by position: column 0 is the key, column 1 the mobile number
                ' and column 3 the nickname; column 2 is not used.
                Dim nDeviceRow As DeviceDataSet.DevicesRow = Device.Devices.FindByKey(CType(r.Item(0), String))

                If nDeviceRow Is Nothing Then
                    ' New devices are added with the final flag False, so a device appears in the
                    ' set before it is chosen for download.
                    Device.Devices.AddDevicesRow(CType(r.Item(0), String), CType(r.Item(1), String), CType(r.Item(3), String), False)
                Else
                    nDeviceRow.MobileNumber = CType(r.Item(1), String)
                    nDeviceRow.MobileNickname = CType(r.Item(3), String)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Downloads GPS tracks for every selected device over the job's date range and returns them
    ''' all in one list. The range uses the temporary dates when they are set, and the export type
    ''' picks the request format. All devices share one Tracks list, and its final size becomes
    ''' Result.GpsDownloadCount.
    ''' </summary>
    Public Shared Function GetGpsTracks(ByRef Job As JobDataSet.JobRow, ByVal Device As DeviceDataSet, ByVal SaveToDisk As Boolean, ByVal MsgSender As MessageSender, ByVal Result As JobResult) As List(Of DFObjects.Submission)
        Dim dtStartDate As Date
        ' An unset Date equals Nothing (its default value), so TempBeginDate and TempEndDate
        ' override the stored range only when they have been assigned.
        If Job.TempBeginDate = Nothing Then
            dtStartDate = Job.BeginDate
        Else
            dtStartDate = Job.TempBeginDate
        End If
        Dim dtEndDate As Date
        If Job.TempEndDate = Nothing Then
            dtEndDate = Job.EndDate
        Else
            dtEndDate = Job.TempEndDate
        End If
        ' This span is the first window size; GetGpsTracksRecursive then shrinks it on timeouts
        ' and doubles it after light replies.
        Dim lTicks As Long = dtEndDate.Ticks - dtStartDate.Ticks
        Dim nFormat As Integer
        ' Any export type other than GPS text or GPS XML is requested as KML.
        Select Case Job.ExportType
            Case Enums.ExportTypes.GpsText
                nFormat = Enums.GpsFormats.Text
            Case Enums.ExportTypes.GpsXml
                nFormat = Enums.GpsFormats.XML
            Case Else
                nFormat = Enums.GpsFormats.Kml
        End Select
        Dim Tracks As New List(Of DFObjects.Submission)
        ' Only selected devices are fetched. Because the preview cap in the recursion checks the
        ' shared Tracks total, once an earlier device has passed it each later device makes just
        ' one request.
        For Each mDevicesRow As DeviceDataSet.DevicesRow In Device.Devices
            If mDevicesRow.Selected Then
                GetGpsTracksRecursive(Job.UserName, New Encryption().Decrypt(Job.Password), Job.AccountName, dtStartDate, dtEndDate, mDevicesRow.Key, nFormat, Job.JobID, SaveToDisk, MsgSender, Job.JobName, lTicks, dtEndDate, 0, Tracks, mDevicesRow.MobileNumber, mDevicesRow.MobileNickname, Job.GpsFormat, Job.TextBytes)
            End If
        Next

        ' The count is the total across all devices, taken after every device has been fetched.
        Result.GpsDownloadCount = Tracks.Count

        Return Tracks
    End Function

    ''' <summary>
    ''' Reads one saved GPS track file back into submissions. The file is the preview file, the
    ''' named error file, or the next pending track file, in that order of precedence. FileName is
    ''' both input (the name used by the error and next-file lookups) and output (the chosen file's
    ''' name without extension, or "" when none was found, in which case Nothing is returned).
    ''' </summary>
    Public Shared Function GetGpsTracksFromFile(ByVal JobID As Guid, ByVal Device As DeviceDataSet, ByVal IsPreview As Boolean, ByVal IsError As Boolean, ByRef FileName As String, ByVal GpsFormat As Integer) As List(Of DFObjects.Submission)
        '## Get n gps tracks from disk

        Dim sTrackPath As String = ""
        ' IsPreview wins over IsError, so a call with both set reads the preview file.
        If IsPreview Then
            sTrackPath = FileHelper.GetPreviewGpsTrackName(JobID)
        ElseIf IsError Then
            sTrackPath = FileHelper.GetGpsTrackPath(JobID, FileName, IsError)
        Else
            sTrackPath = FileHelper.GetNextGpsTrackName(JobID, FileName)
        End If

        If sTrackPath <> "" Then
            ' Device key and request format are both read from the file's name, so a track file
            ' has to keep the naming FileHelper gave it when it was saved.
            Dim sMobileKey As String = FileHelper.GetDeviceKeyFromGpsFileName(sTrackPath)
            Dim nFormat As Integer = CType(FileHelper.GetFormatFromGpsFileName(sTrackPath), Integer)
            Dim sMobileNumber As String = ""
            Dim sNickname As String = ""
            ' A device that has since been removed from the set still parses, but with an empty
            ' number and nickname.
            Dim nDeviceRow As DeviceDataSet.DevicesRow = Device.Devices.FindByKey(sMobileKey)
            If nDeviceRow Is Nothing = False Then
                sMobileNumber = nDeviceRow.MobileNumber
                sNickname = nDeviceRow.MobileNickname
            End If

            ' The parse passes False as its save flag, so reading a file back does not write it to
            ' disk again.
            Dim tracks As List(Of DFObjects.Submission) = DFParser.ParseGpsTracks(File.ReadAllText(sTrackPath), False, JobID, sMobileKey, sMobileNumber, sNickname, nFormat, False, GpsFormat)
            Dim result As New List(Of DFObjects.Submission)

            For i As Integer = 0 To tracks.Count - 1
                result.Add(tracks(i))
            Next

            ' Returning the base name lets the caller pass it back in to move on to or act on this
            ' file.
            FileName = System.IO.Path.GetFileNameWithoutExtension(sTrackPath)

            Return result
        Else
            FileName = ""
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Builds a single empty submission from the job's form template so the caller has the form's
    ''' field layout with no real data. The list is empty when no template text could be obtained.
    ''' </summary>
    Public Shared Function GetBlankSubmission(ByVal Job As JobDataSet.JobRow, ByVal MsgSender As MessageSender, Template As DFTemplate, ByVal NetworkfleetSettings As NetworkfleetDataSet, ByVal FleetmaticsSettings As FleetmaticsDataSet) As List(Of DFObjects.Submission)
        Dim Result As New List(Of DFObjects.Submission)
        Dim FormTemplateString As String = GetFormTemplate(Job, MsgSender, False)
        If FormTemplateString <> "" Then
            Dim MakeDataFlat As Boolean = JobHelper.GetMakeDataFlat(Job)
            Dim Submission As DFObjects.Submission
            Submission = DFParser.GetSubmissionFromFormTemplate(FormTemplateString, True, MakeDataFlat, Job.JobID, Template, Job.ConvertGridToTable, Job.ExpandSingleRepeats, Job.Networkfleet, NetworkfleetSettings, Job.Fleetmatics, FleetmaticsSettings)
            Result.Add(Submission)
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Returns the form template text, from the disk cache unless ForceRefresh is set, else from
    ''' the service, and saves any fresh copy. An error payload throws ApplicationException; an
    ''' empty reply returns "" and is not cached.
    ''' </summary>
    Public Shared Function GetFormTemplate(ByVal Job As JobDataSet.JobRow, ByVal MsgSender As MessageSender, Optional ByVal ForceRefresh As Boolean = False) As String
        Dim Result As String = Nothing
        If ForceRefresh = False Then
            Result = FileHelper.GetFormTemplate(Job.JobID)
        End If
        ' Result starts as Nothing, and in Visual Basic Nothing compares equal to "", so both a
        ' forced refresh and a missing cache entry go to the service.
        If Result = "" Then
            Dim nAttemptNumber As Integer = 1
            Result = DFRequest.GetFormTemplateResponse(Job.UserName, New Encryption().Decrypt(Job.Password), Job.JobID, Job.JobName, MsgSender, nAttemptNumber)
            ' Only a non-empty reply is checked and saved, so a blank reply leaves whatever was
            ' cached before.
            If Result <> "" Then
                Dim sERROR As String = DFParser.CheckPayloadForError(Result, True)
                If sERROR <> "" Then
                    sERROR = "Get form template error: " & sERROR
                    Throw New ApplicationException(sERROR)
                End If
                ' The saved copy is what later calls with ForceRefresh False will read.
                FileHelper.SaveFormTemplate(Job.JobID, Result)
            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Fills ReportTemplate with the report templates available to the job's user, loading the
    ''' per-user disk copy unless ForceRefresh is set. The service is asked only when the table is
    ''' still empty, whatever ForceRefresh says, so a refresh has an effect only when the caller
    ''' passes an empty set.
    ''' </summary>
    Public Shared Sub GetReportTemplates(ByVal Job As JobDataSet.JobRow, ByVal MsgSender As MessageSender, ByRef ReportTemplate As ReportTemplateDataSet, ByVal ForceRefresh As Boolean)
        Dim sREQUEST As String
        Dim sERROR As String
        Dim nAttemptNumber As Integer

        If ForceRefresh = False Then
            FileHelper.LoadReportTemplateDataSet(ReportTemplate, Job.UserName)
        End If

        ' A request error throws ApplicationException before anything is added or saved.
        If ReportTemplate.ReportTemplate.Rows.Count = 0 Then
            ' API REQUEST --- BEGIN
            nAttemptNumber = 1
            sREQUEST = DFRequest.GetReportTemplates(Job.UserName, New Encryption().Decrypt(Job.Password), Job.JobID, Job.JobName, MsgSender, nAttemptNumber)
            sERROR = DFParser.CheckPayloadForError(sREQUEST, True)
            If sERROR <> "" Then
                sERROR = "Get report templates error: " & sERROR
                Throw New ApplicationException(sERROR)
            End If

            ' PARSING --- BEGIN
            Dim nDs As New DataSet
            Dim nReader As New XmlTextReader(New StringReader(sREQUEST))
            nReader.XmlResolver = Nothing
            nDs.ReadXml(nReader)
            ' Each ExcelTemplateItem row gives a key and a name. A reply without that table still
            ' leads to the save below, storing an empty template set for the user.
            If nDs.Tables.Contains("ExcelTemplateItem") = True Then
                For Each r As DataRow In nDs.Tables("ExcelTemplateItem").Rows
                    ReportTemplate.ReportTemplate.AddReportTemplateRow(CType(r("Key"), String), CType(r("Name"), String))
                Next
            End If
            ' PARSING --- END
            FileHelper.SaveReportTemplateDataSet(ReportTemplate, Job.UserName)
        End If
    End Sub

    ''' <summary>
    ''' Parses every preview submission document saved on disk for the job into submission objects,
    ''' in the order FileHelper returns them, with no service call.
    ''' </summary>
    Public Shared Function GetPreviewSubmissions(ByVal JobID As Guid, ByVal MakeDataFlat As Boolean, ByVal SaveArchive As Boolean, ByVal Template As DFTemplate, ByVal WebserviceId As String) As List(Of DFObjects.Submission)
        Dim result As New List(Of DFObjects.Submission)
        Dim submissions As List(Of XmlDocument) = FileHelper.GetPreviewSubmissions(JobID)

        For Each submission As XmlDocument In submissions
            Dim nSuccess As DFObjects.Submission = DFParser.ParseSubmissionDocument(submission, MakeDataFlat, False, SaveArchive, False, Template, WebserviceId, True, False)
            result.Add(nSuccess)
        Next

        Return result
    End Function

    ''' <summary>
    ''' Picks the download mode for a job: the unread queue when UseUnRead is set, a single record
    ''' when RecordId is given, otherwise the date range from BeginDate to EndDate. The job password
    ''' is decrypted here and passed on in plain form. Job is ByRef because the unread path changes
    ''' IsFirstUnreadRun on the row.
    ''' </summary>
    Public Shared Function GetSubmissions(ByRef Job As JobDataSet.JobRow, ByVal PopulateSubmissions As Boolean, ByVal MsgSender As MessageSender, ByVal ReturnFirst As Boolean, ByVal UseUnRead As Boolean, ByVal RecordId As String, ByVal SaveCache As Boolean, ByVal TrackRecordKeys As Boolean, ByRef Result As JobResult, ByVal IsEdit As Boolean, ByVal BeginDate As Date, ByVal EndDate As Date, ByRef PreviousSubmissions As SubmissionKeyDataSet, ByVal ReturnSubmissions As Boolean, ByRef SubmissionListManager As SubmissionListManager, ByVal ExportOnce As Boolean, ByVal SaveError As Boolean, ByVal Template As DFTemplate, Optional ByVal LimitCount As Boolean = False, Optional ByVal BackgroundDownload As Boolean = False, Optional ByVal IsDelete As Boolean = False) As List(Of DFObjects.Submission)
        Dim MakeDataFlat As Boolean = JobHelper.GetMakeDataFlat(Job)

        If UseUnRead = True Then
            ' The flag is cleared before the download, so only the first unread run filters by
            ' BeginDate; every later run accepts all unread items, even if this one fails.
            If Job.IsFirstUnreadRun = True Then
                Job.IsFirstUnreadRun = False
                Return GetSubmissionsListUnread(Job.UserName, New Encryption().Decrypt(Job.Password), Job.JobID, SaveCache, PopulateSubmissions, BeginDate, True, MakeDataFlat, Result, Job.JobName, MsgSender, Job.ArchiveSubmissions, ReturnSubmissions, SubmissionListManager, Template, Job.TextBytes)
            Else
                Return GetSubmissionsListUnread(Job.UserName, New Encryption().Decrypt(Job.Password), Job.JobID, SaveCache, PopulateSubmissions, BeginDate, False, MakeDataFlat, Result, Job.JobName, MsgSender, Job.ArchiveSubmissions, ReturnSubmissions, SubmissionListManager, Template, Job.TextBytes)
            End If
        Else
            ' An empty RecordId means a date-range download; any other value fetches exactly that
            ' submission key.
            If RecordId = "" Then
                Return GetSubmissionsByDate(Job.UserName, New Encryption().Decrypt(Job.Password), BeginDate, EndDate, Job.JobID, SaveCache, PopulateSubmissions, MsgSender, ReturnFirst, Job.JobName, TrackRecordKeys, PreviousSubmissions, IsEdit, MakeDataFlat, Result, Job.ArchiveSubmissions, ReturnSubmissions, SubmissionListManager, ExportOnce, Template, LimitCount, Job.TextBytes, BackgroundDownload, IsDelete)
            Else
                Return GetSubmissionsListSingle(Job.UserName, New Encryption().Decrypt(Job.Password), Job.JobID, Job.JobName, MsgSender, RecordId, MakeDataFlat, Result, Job.ArchiveSubmissions, SubmissionListManager, IsEdit, SaveError, Template, Job.TextBytes)
            End If
        End If
    End Function

    ''' <summary>
    ''' Downloads one submission by key. The counts become 1 only when the reply parses to exactly
    ''' one submission; any other number of results leaves an empty list and both counts at 0.
    ''' </summary>
    Private Shared Function GetSubmissionsListSingle(ByVal WebserviceId As String, ByVal Password As String, ByVal JobID As Guid, ByVal JobName As String, ByVal MsgSender As MessageSender, ByVal SubmissionKey As String, ByVal MakeDataFlat As Boolean, ByRef Result As JobResult, ByVal SaveArchive As Boolean, ByRef SubmissionListManager As SubmissionListManager, ByVal IsEdit As Boolean, ByVal SaveError As Boolean, ByVal Template As DFTemplate, ByRef TextBytes As Double) As List(Of DFObjects.Submission)
        Dim Submissions As New List(Of DFObjects.Submission)

        If MsgSender Is Nothing = False Then MsgSender.PostStatus(String.Format(My.Resources.General.StatusReceiving, JobName), JobID)

        Dim nAttemptNumber As Integer = 1
        Dim submissionList As List(Of DFObjects.Submission) = DFParser.ParseAPIResponse(DFRequest.GetSubmissionResponse(WebserviceId, Password, SubmissionKey, JobID, JobName, MsgSender, IsEdit, TextBytes, nAttemptNumber), False, JobID, True, True, False, MakeDataFlat, True, SaveArchive, SaveError, Template, WebserviceId, False)
        ' The key passed in is what gets recorded with the SubmissionListManager, next to the
        ' record id taken from the parsed submission.
        If submissionList.Count = 1 Then
            Dim e As DFObjects.Submission = submissionList(0)
            Submissions.Add(e)
            If Not SubmissionListManager Is Nothing Then SubmissionListManager.Receive(JobID, SubmissionKey, e.RecordID, e.ReceiveDate, JobName, False, e.Title, False)
        End If

        ' The counts are assigned, not added to, so they replace whatever the JobResult held.
        Result.SubmissionCount = Submissions.Count
        Result.SubmissionDownloadCount = Submissions.Count
        Return Submissions
    End Function

    ''' <summary>
    ''' Drains the unread queue one item per request until a request yields nothing or a stop is
    ''' asked for. Each item that is kept adds to both counts and is recorded with the
    ''' SubmissionListManager; the submission objects are collected only when ReturnSubmissions is
    ''' set, so the returned list can be empty while the counts grow.
    ''' </summary>
    Private Shared Function GetSubmissionsListUnread(ByVal WebserviceId As String, ByVal Password As String, ByVal JobID As Guid, ByVal SaveCache As Boolean, ByVal PopulateSubmissions As Boolean, ByVal BeginDate As Date, ByVal IsFirstRun As Boolean, ByVal MakeDataFlat As Boolean, ByRef Result As JobResult, ByVal JobName As String, MsgSender As MessageSender, ByVal SaveArchive As Boolean, ByVal ReturnSubmissions As Boolean, ByVal SubmissionListManager As SubmissionListManager, Template As DFTemplate, ByRef TextBytes As Double) As List(Of DFObjects.Submission)
        Dim Submissions As New List(Of DFObjects.Submission)
        Dim Response As String
        Dim Attempt As Integer = 1

        ' One item per request keeps each reply small; the loop below uses this same value to tell
        ' whether more may be waiting.
        Const UnreadCount As Integer = 1

        Response = DFRequest.GetUnreadResponse(WebserviceId, Password, UnreadCount, JobID, JobName, MsgSender, TextBytes, Attempt)
        If Response <> "" Then
            Dim SubmissionList As List(Of DFObjects.Submission) = DFParser.ParseAPIResponse(Response, SaveCache, JobID, PopulateSubmissions, False, False, MakeDataFlat, True, SaveArchive, False, Template, WebserviceId, False)

            For nCount As Integer = 0 To SubmissionList.Count - 1
                ' On a first run, items received before BeginDate are still fetched and parsed but
                ' are neither counted, returned nor recorded.
                If IsFirstRun = True Then
                    Dim sub1 As DFObjects.Submission = SubmissionList(nCount)
                    If sub1.ReceiveDate >= BeginDate Then
                        Result.IncrementSubmissionCount()
                        Result.IncrementSubmissionDownloadCount()
                        If ReturnSubmissions = True Then Submissions.Add(SubmissionList(nCount))

                        If Not SubmissionListManager Is Nothing Then SubmissionListManager.Receive(JobID, sub1.RecordKey, sub1.RecordID, sub1.ReceiveDate, JobName, False, sub1.Title, False)
                    End If
                Else
                    Result.IncrementSubmissionCount()
                    Result.IncrementSubmissionDownloadCount()
                    If ReturnSubmissions = True Then Submissions.Add(SubmissionList(nCount))

                    If Not SubmissionListManager Is Nothing Then SubmissionListManager.Receive(JobID, SubmissionList(nCount).RecordKey, SubmissionList(nCount).RecordID, SubmissionList(nCount).ReceiveDate, JobName, False, SubmissionList(nCount).Title, False)
                End If
            Next

            ' An empty first reply, or a first reply that parses to nothing, skips the loop, so
            ' one request is enough when the queue is empty.
            If SubmissionList.Count = UnreadCount Then
                'Skipping first instance, parse subsequent instances
                While SubmissionList.Count >= UnreadCount
                    ' The stop flag is checked before each further request, so the current item
                    ' always finishes processing.
                    If Vars.Inst.EndJobs = True Then
                        Exit While
                    End If
                    ' Each request starts its own attempt count, so the retry budget is per item
                    ' rather than shared across the whole drain.
                    Dim LoopAttempt As Integer = 1
                    Response = DFRequest.GetUnreadResponse(WebserviceId, Password, UnreadCount, JobID, JobName, MsgSender, TextBytes, LoopAttempt)

                    ' A blank reply empties SubmissionList, which ends the While condition.
                    If Response = "" Then
                        SubmissionList.Clear()
                    Else
                        SubmissionList = DFParser.ParseAPIResponse(Response, SaveCache, JobID, PopulateSubmissions, False, False, MakeDataFlat, True, SaveArchive, False, Template, WebserviceId, False)
                        For nCount As Integer = 0 To SubmissionList.Count - 1
                            If IsFirstRun = True Then
                                Dim sub1 As DFObjects.Submission = SubmissionList(nCount)
                                If sub1.ReceiveDate >= BeginDate Then
                                    Result.IncrementSubmissionCount()
                                    Result.IncrementSubmissionDownloadCount()
                                    If ReturnSubmissions = True Then Submissions.Add(SubmissionList(nCount))

                                    If Not SubmissionListManager Is Nothing Then SubmissionListManager.Receive(JobID, sub1.RecordKey, sub1.RecordID, sub1.ReceiveDate, JobName, False, sub1.Title, False)
                                End If
                            Else
                                Result.IncrementSubmissionCount()
                                Result.IncrementSubmissionDownloadCount()
                                If ReturnSubmissions = True Then Submissions.Add(SubmissionList(nCount))

                                If Not SubmissionListManager Is Nothing Then SubmissionListManager.Receive(JobID, SubmissionList(nCount).RecordKey, SubmissionList(nCount).RecordID, SubmissionList(nCount).ReceiveDate, JobName, False, SubmissionList(nCount).Title, False)
                            End If
                        Next
                    End If
                End While
            End If
        End If

        Return Submissions
    End Function

    ''' <summary>
    ''' Downloads every submission whose key the service lists for the date range, plus keys queued
    ''' from earlier failed downloads. For each key it decides whether to skip it (seen in
    ''' PreviousSubmissions, already exported, or archived during a background download), read it
    ''' from the archive, build it from list data (deletes), or request it. Counts start at the
    ''' number of keys and are lowered for each skip. Successful keys are added to
    ''' PreviousSubmissions and removed from the queue on disk.
    ''' </summary>
    Private Shared Function GetSubmissionsByDate(ByVal WebserviceId As String, ByVal Password As String, ByVal BeginDate As Date, ByVal EndDate As Date, ByVal JobID As Guid, ByVal SaveCache As Boolean, ByVal PopulateSubmissions As Boolean, ByVal MsgSender As MessageSender, ByVal ReturnFirst As Boolean, ByVal JobName As String, ByVal TrackRecordKeys As Boolean, ByVal PreviousSubmissions As SubmissionKeyDataSet, ByVal IsEdit As Boolean, ByVal MakeDataFlat As Boolean, ByRef Result As JobResult, ByVal SaveArchive As Boolean, ByVal ReturnSubmissions As Boolean, ByVal SubmissionListManager As SubmissionListManager, ByVal ExportOnce As Boolean, Template As DFTemplate, ByVal LimitCount As Boolean, ByRef TextBytes As Double, ByVal BackgroundDownload As Boolean, ByVal IsDelete As Boolean) As List(Of DFObjects.Submission)
        Dim List As New List(Of String)
        Dim Submissions As New List(Of DFObjects.Submission)

        Dim sLogModule As String = "GetSubmissionListByDate"
        Dim nTicks As Long = EndDate.Ticks - BeginDate.Ticks

        ' The download list holds keys that failed on an earlier run; edit and delete runs keep
        ' separate lists.
        Dim DownloadList As DownloadListDataSet = JobHelper.GetDownloadList(JobID, IsDelete)

        ' Queued keys are retried only when both caching and key tracking are on, and they are
        ' placed ahead of the keys listed for this range.
        If SaveCache = True And TrackRecordKeys = True Then
            If DownloadList.DownloadList.Rows.Count > 0 Then
                For Each r As DownloadListDataSet.DownloadListRow In DownloadList.DownloadList.Rows
                    List.Add(r.SubmissionKey)
                Next
            End If
        End If

        ' The recursion appends every listed key to List, walking from BeginDate to EndDate in
        ' windows that adapt to timeouts; the window starts as the whole range.
        GetSubmissionListRecursive(WebserviceId, Password, BeginDate, EndDate, JobID, MsgSender, ReturnFirst, JobName, nTicks, EndDate, 1, List, IsEdit, MakeDataFlat, SaveCache, TextBytes, IsDelete)

        If List Is Nothing = False Then
            Dim count As Integer = List.Count
            ' In a limited run only the first PreviewCount keys are processed; with 250 keys and
            ' PreviewCount 20, count is 20 and the other 230 are left alone.
            If LimitCount = True AndAlso List.Count > My.Settings.PreviewCount Then
                count = My.Settings.PreviewCount
            End If
            ' The starting count goes to the edit, delete or normal total, and each skip below
            ' lowers that same total by one.
            If IsEdit = True Then
                Result.SubmissionEditCount = count
            ElseIf IsDelete Then
                Result.SubmissionDeleteCount = count
            Else
                Result.SubmissionCount = count
            End If
            For nSubmCount As Integer = 0 To count - 1
                If Vars.Inst.EndJobs = True Then
                    Exit For
                End If
                Dim sKey As String = List(nSubmCount)
                Dim bDownload As Boolean = True
                Dim sRecordKey As String = sKey
                Dim sHistoryItem As String = ""
                ' Each PreviousSubmissions row with the same key decides what to do with the key;
                ' the scan stops at the first row that gives a decision.
                If PreviousSubmissions Is Nothing = False Then
                    For Each p As SubmissionKeyDataSet.SubmissionKeyRow In PreviousSubmissions.SubmissionKey
                        If p.SubmissionKey = sKey Then
                            ' On a normal run any earlier row means the submission was already
                            ' downloaded, so it is skipped and not counted.
                            If IsEdit = False And IsDelete = False Then
                                If p.IsRecordIDNull = False Then
                                    sRecordKey = p.RecordID
                                End If
                                LogHelper.Log("Previously downloaded: " & p.RequestEndDate.ToString & " " & sRecordKey, sLogModule, JobID, TraceEventType.Information)
                                bDownload = False
                                Result.SubmissionCount -= 1
                                Exit For
                            Else
                                ' A delete run skips keys already recorded as deleted; a row that
                                ' is not a delete lets the scan go on to other rows.
                                If IsDelete And p.IsDelete = True Then
                                    If p.IsRecordIDNull = False Then sRecordKey = p.RecordID
                                    LogHelper.Log("Previously downloaded Delete: " & p.RequestEndDate.ToString & " " & sRecordKey, sLogModule, JobID, TraceEventType.Information)
                                    bDownload = False
                                    Result.SubmissionDeleteCount -= 1
                                    Exit For
                                Else
                                    If IsEdit = True Then
                                        ' A matching EndDate means the row was written during this
                                        ' same run, since each row is stored with the run's
                                        ' EndDate.
                                        If p.RequestEndDate = EndDate Then
                                            ' The row came from the archive in this run: with
                                            ' ExportOnce the archived original is removed from
                                            ' disk so only the edited version is exported, and
                                            ' either way the edit is still downloaded.
                                            If p.FromArchive = True Then
                                                If ExportOnce = True Then
                                                    If p.IsRecordIDNull = False Then sRecordKey = p.RecordID
                                                    LogHelper.Log("Removing from Sub folder so only Edit version is processed: " & sRecordKey, sLogModule, JobID, TraceEventType.Information)
                                                    ' The flags passed here differ from the ones used at
                                                    ' the edit-folder delete below, which selects the
                                                    ' non-edit copy of the record.
                                                    FileHelper.DeleteSubmission(JobID, p.RecordID, False, False, False, False)
                                                    Exit For
                                                Else
                                                    Exit For
                                                End If
                                            Else
                                                ' An edit already fetched from the service in this
                                                ' same run is not fetched again.
                                                If p.IsRecordIDNull = False Then sRecordKey = p.RecordID
                                                LogHelper.Log("Previously downloaded on current job run: " & sRecordKey, sLogModule, JobID, TraceEventType.Information)
                                                bDownload = False
                                                Result.SubmissionEditCount -= 1
                                                Exit For
                                            End If
                                        Else
                                            ' An edit row from an earlier run gives its edit date;
                                            ' after download, a submission whose edit date still
                                            ' matches is treated as already processed.
                                            If p.IsEditDateStringNull = True Then
                                                sHistoryItem = ""
                                            Else
                                                sHistoryItem = p.EditDateString
                                            End If
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
                If bDownload Then
                    ' With ExportOnce, a key that already has an export record in the date range
                    ' is skipped; this call needs a non-null SubmissionListManager. Unlike the
                    ' checks above, this skip does not lower any count.
                    If ExportOnce Then
                        Dim nLastExportRow As SubmissionRecDataSet.RecRow = SubmissionListManager.GetLastExportRowByKey(sKey, BeginDate, EndDate)
                        If nLastExportRow Is Nothing = False Then
                            LogHelper.Log("Previously exported: " & nLastExportRow.RecDate.ToLocalTime & " " & sRecordKey, sLogModule, JobID, TraceEventType.Information)
                            bDownload = False
                        End If
                    End If
                End If
                If bDownload Then
                    If MsgSender Is Nothing = False Then
                        If IsEdit Then
                            MsgSender.PostStatus(String.Format(My.Resources.General.StatusReceivingEditSubmission, JobName, nSubmCount + 1, count.ToString), JobID)
                        ElseIf IsDelete Then
                            MsgSender.PostStatus(String.Format(My.Resources.General.StatusReceivingDeleteSubmission, JobName, nSubmCount + 1, count.ToString), JobID)
                        Else
                            MsgSender.PostStatus(String.Format(My.Resources.General.StatusReceivingSubmission, JobName, nSubmCount + 1, count.ToString), JobID)
                        End If
                    End If
                    Dim sSubmission As String = ""
                    Dim bIsApiResponse As Boolean = False
                    Try
                        ' Deletes are not downloaded; a minimal reply in the same shape as a
                        ' service response is built from the key and any record info the manager
                        ' holds, so the normal API parser handles it.
                        If IsDelete Then
                            Dim r As SubmissionListDataSet.RecRow = SubmissionListManager.GetSubmissionInfo(sKey, BeginDate, EndDate)
                            ' The opening "<?" is split from "xml" by a concatenation; the joined
                            ' text is an ordinary XML declaration.
                            sSubmission = "<?" & "xml version=""1.0"" encoding=""UTF-8"" standalone=""no""?>"
                            sSubmission &= "<Root version=""1.0""><StatusCode>200</StatusCode><ErrorMessage>Success</ErrorMessage>"
                            sSubmission &= "<data id="""" recordId=""" & sKey & """ recordKey=""" & sKey & """>"
                            If r Is Nothing = False Then
                                sSubmission &= "<recordid type=""STRING""><![CDATA[" & r.Id & "]]></recordid>"
                                sSubmission &= "<Record_Name><![CDATA[" & r.Name & "]]></Record_Name>"
                                sSubmission &= "<Date_Created>" & r.Dt & "</Date_Created>"
                            End If
                            sSubmission &= "</data>"
                            sSubmission &= "</Root>"
                            bIsApiResponse = True
                        Else
                            'GET FROM DISK IF ARCHIVED --- BEGINS
                            If IsEdit = False AndAlso SaveArchive = True Then
                                ' The archive is used only for non-edit runs on archiving jobs and
                                ' only for keys the SubmissionListManager knows in this range; a
                                ' background download skips such keys entirely, with no parse and
                                ' no count.
                                Dim RecRow As SubmissionListDataSet.RecRow = SubmissionListManager.GetSubmissionInfo(sKey, BeginDate, EndDate)
                                If RecRow Is Nothing = False Then
                                    If BackgroundDownload Then
                                        bDownload = False
                                    Else
                                        sSubmission = FileHelper.GetSubmissionFromArchive(JobID, RecRow.Id)
                                    End If
                                End If
                            End If
                            'GET FROM DISK IF ARCHIVED --- ENDS

                            'GET API RESPONSE IF NEEDED --- BEGINS
                            If sSubmission = "" Then
                                ' bDownload is False here only when the background-download rule
                                ' above applied, so no request is made for an archived key.
                                If bDownload = True Then
                                    Dim nAttemptNumber As Integer = 1
                                    sSubmission = DFRequest.GetSubmissionResponse(WebserviceId, Password, sKey, JobID, JobName, MsgSender, IsEdit, TextBytes, nAttemptNumber)
                                    bIsApiResponse = True
                                End If
                            End If
                            'GET API RESPONSE IF NEEDED --- ENDS
                        End If
                    Catch ex As Exception
                        ' A failed fetch is queued in the download list for a later run when
                        ' caching and key tracking are on; sSubmission stays empty, so nothing
                        ' below runs for this key.
                        If SaveCache And TrackRecordKeys Then JobHelper.AddSubmissionKeyToDownloadList(sKey, JobID, IsDelete)
                        LogHelper.Log("Submission " & sRecordKey & " could not be downloaded after " & My.Settings.RequestRetryCount & " attempts.", sLogModule, JobID, TraceEventType.Information)
                    End Try
                    If sSubmission <> "" Then
                        Dim submissionList As List(Of DFObjects.Submission)
                        ' Service replies and built delete replies go through the API parser with
                        ' the archive flag set; archived text goes through ParseSubmission with
                        ' False where the API path passes SaveArchive, so archived content is
                        ' parsed without that flag.
                        If bIsApiResponse = True Then
                            submissionList = DFParser.ParseAPIResponse(sSubmission, SaveCache, JobID, PopulateSubmissions, ReturnFirst, IsEdit, MakeDataFlat, True, SaveArchive, False, Template, WebserviceId, IsDelete)
                        Else
                            submissionList = DFParser.ParseSubmission(sSubmission, SaveCache, JobID, PopulateSubmissions, ReturnFirst, IsEdit, MakeDataFlat, True, False, False, Template, WebserviceId, IsDelete)
                        End If
                        If submissionList.Count = 1 Then
                            Dim s As DFObjects.Submission = submissionList(0)
                            ' An edit whose edit date equals the one stored from an earlier run
                            ' has nothing new; its count is withdrawn and its file in the edit
                            ' folder is deleted.
                            If (IsEdit = True And sHistoryItem = s.EditDateString) Then
                                Result.SubmissionEditCount -= 1
                                LogHelper.Log("Removing from SubEdit folder because this edit has already been processed: " & s.RecordID & "  EditDate: " & sHistoryItem & "(current UTC time is " & DateTime.UtcNow.ToShortTimeString & ")  RecordKey:" & sRecordKey, sLogModule, JobID, TraceEventType.Information)
                                FileHelper.DeleteSubmission(JobID, s.RecordID, False, True, False, False)
                                s = Nothing
                            Else
                                If ReturnSubmissions = True Then Submissions.Add(s)

                                ' Only submissions from the service, or built delete replies, are
                                ' recorded with the manager and add to the download counts;
                                ' archived submissions count only in the starting total.
                                If bIsApiResponse Then
                                    If Not SubmissionListManager Is Nothing Then SubmissionListManager.Receive(JobID, sKey, s.RecordID, s.ReceiveDate, JobName, IsEdit, s.Title, IsDelete)
                                    If IsEdit = True Then
                                        Result.IncrementSubmissionEditDownloadCount()
                                    ElseIf IsDelete Then
                                        Result.IncrementSubmissionDeleteDownloadCount()
                                    Else
                                        Result.IncrementSubmissionDownloadCount()
                                    End If
                                End If

                                Try
                                    ' FromArchive is stored as the opposite of bIsApiResponse; the
                                    ' edit path above relies on it to tell archived originals from
                                    ' fresh downloads within the same run.
                                    PreviousSubmissions.SubmissionKey.AddSubmissionKeyRow(sKey, EndDate, IsEdit, Not bIsApiResponse, s.RecordID, s.EditDateString, IsDelete)
                                Catch ex As System.Data.ConstraintException
                                    LogHelper.Log(ex, sLogModule, JobID)
                                End Try

                                'Remove from download list --- BEGINS
                                Try
                                    ' The queue on disk is rewritten after each removal, so a run
                                    ' that stops part-way still keeps only the keys not yet
                                    ' fetched.
                                    If DownloadList.DownloadList.Count > 0 Then
                                        Dim DownloadRow As DownloadListDataSet.DownloadListRow = DownloadList.DownloadList.FindBySubmissionKey(sKey)
                                        If DownloadRow Is Nothing = False Then
                                            DownloadList.DownloadList.RemoveDownloadListRow(DownloadRow)
                                            FileHelper.SaveDownloadListDataSet(JobID, DownloadList, IsDelete)
                                        End If
                                    End If
                                Catch ex As Exception
                                    LogHelper.Log(ex, sLogModule, JobID)
                                End Try
                                'Remove from download list --- ENDS

                                If ReturnSubmissions = False Then
                                    s = Nothing
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            Return Submissions
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Collects submission, edit or delete keys from BeginDate to OriginalEndDate by calling itself
    ''' once per time window. A timeout shrinks the window to a tenth, waits ten seconds and retries
    ''' from the same BeginDate; a reply with fewer than 100 keys doubles the next window. Example:
    ''' a 30-day range times out, the retry asks for 3 days and gets 40 keys, so the next window
    ''' runs 6 days from there. Each window adds one stack level, and List is shared by every level.
    ''' </summary>
    Private Shared Sub GetSubmissionListRecursive(ByVal UserName As String, ByVal Password As String, ByVal BeginDate As Date, ByVal EndDate As Date, ByVal JobID As Guid, ByVal MsgSender As MessageSender, ByVal ReturnFirst As Boolean, ByVal JobName As String, ByVal Ticks As Long, ByVal OriginalEndDate As Date, ByVal RequestCount As Integer, ByRef List As List(Of String), ByVal IsEdit As Boolean, ByVal MakeDataFlat As Boolean, ByVal SaveToDisk As Boolean, ByRef TextBytes As Double, ByVal IsDelete As Boolean)
        Dim nREQUEST As String
        Dim sLogModule As String = "GetSubmissionList"
        Dim attemptNumber As Integer = 1

        If IsEdit = True Then sLogModule &= " Edit"

        If MsgSender Is Nothing = False Then
            If IsEdit = True Then
                MsgSender.PostStatus(String.Format(My.Resources.General.StatusRequestingEditData, JobName, BeginDate.ToLocalTime.ToString, EndDate.ToLocalTime.ToString), JobID)
            ElseIf IsDelete Then
                MsgSender.PostStatus(String.Format(My.Resources.General.StatusRequestingDeleteData, JobName, BeginDate.ToLocalTime.ToString, EndDate.ToLocalTime.ToString), JobID)
            Else
                MsgSender.PostStatus(String.Format(My.Resources.General.StatusRequestingData, JobName, BeginDate.ToLocalTime.ToString, EndDate.ToLocalTime.ToString), JobID)
            End If
        End If

        ' RequestCount rises by one per level, so it counts the requests in this chain, and chains
        ' of more than 20 requests are logged.
        If RequestCount > 20 Then LogHelper.Log("Request count " & RequestCount.ToString, sLogModule, JobID, TraceEventType.Information)
        RequestCount += 1

        ' API REQUEST --- BEGIN
        If IsEdit Then
            nREQUEST = DFRequest.GetEditListResponse(UserName, Password, BeginDate, EndDate, False, JobID, JobName, MsgSender, TextBytes, attemptNumber)
        ElseIf IsDelete Then
            nREQUEST = DFRequest.GetDeleteListResponse(UserName, Password, BeginDate, EndDate, JobID, JobName, MsgSender, TextBytes, attemptNumber)
        Else
            nREQUEST = DFRequest.GetSubmissionListResponse(UserName, Password, BeginDate, EndDate, JobID, JobName, MsgSender, TextBytes, attemptNumber)
        End If
        ' API REQUEST --- END

        If IsTimeoutError(nREQUEST, JobID) Then
            ' Ticks are 100-nanosecond units, so 100000000 ticks is ten seconds; a timeout on a
            ' window shorter than that is thrown rather than split again.
            If Ticks < 100000000 Then
                Throw New ApplicationException("Last request was for less than ten seconds. Web service returned: " & nREQUEST)
            Else
                ' Ticks / 10 gives a Double that is converted back to Long. Only EndDate moves, so
                ' the retry covers the start of the window that failed, and OriginalEndDate keeps
                ' the later calls going to the end of the range.
                Ticks = Ticks / 10
                EndDate = BeginDate.AddTicks(Ticks)
                ' The ten-second pause comes before the retry request; the GPS recursion does not
                ' have this pause.
                Thread.Sleep(10 * 1000)
                GetSubmissionListRecursive(UserName, Password, BeginDate, EndDate, JobID, MsgSender, ReturnFirst, JobName, Ticks, OriginalEndDate, RequestCount, List, IsEdit, MakeDataFlat, SaveToDisk, TextBytes, IsDelete)
            End If
            Exit Sub
        End If

        ' Keys are added only after the timeout check, so a failed window adds nothing and its
        ' retry cannot add the same keys twice.
        Dim nKeyList As List(Of String) = DFParser.ParseAPIResponseKeys(nREQUEST, ReturnFirst)
        LogHelper.Log("Received " & nKeyList.Count & " keys " & BeginDate.ToString & " - " & EndDate.ToString, sLogModule, JobID, TraceEventType.Information)

        For i As Integer = 0 To nKeyList.Count - 1
            List.Add(nKeyList(i))
        Next

        ' In preview runs (SaveToDisk False) the walk stops once more keys than PreviewCount have
        ' been collected, even if the range is not finished.
        If SaveToDisk = False AndAlso List.Count > My.Settings.PreviewCount Then
            ' Make certain that we do not hit the recursive loop in preview mode
        ElseIf OriginalEndDate > EndDate Then
            ' A window that returned 100 keys or more keeps its size, because the reply may have
            ' been cut off at a limit.
            If nKeyList.Count < 100 Then
                'This was less than the max and therefore an optimum number, double the ticks next time.
                Ticks *= 2
            End If
            ' The next window starts where this one ended and is clipped at OriginalEndDate; when
            ' EndDate equals OriginalEndDate the condition above fails and the recursion ends.
            BeginDate = EndDate
            EndDate = EndDate.AddTicks(Ticks)
            If EndDate > OriginalEndDate Then EndDate = OriginalEndDate
            GetSubmissionListRecursive(UserName, Password, BeginDate, EndDate, JobID, MsgSender, ReturnFirst, JobName, Ticks, OriginalEndDate, RequestCount, List, IsEdit, MakeDataFlat, SaveToDisk, TextBytes, IsDelete)
        End If
    End Sub

    ''' <summary>
    ''' GPS version of the windowed walk: fetches one device's tracks from BeginDate to
    ''' OriginalEndDate, splitting the window tenfold on timeouts and doubling it after replies with
    ''' fewer than 100 tracks. Parsed tracks are appended to the shared Tracks list, which may
    ''' already hold other devices' tracks.
    ''' </summary>
    Private Shared Sub GetGpsTracksRecursive(ByVal UserName As String, ByVal Password As String, ByVal Account As String, ByVal BeginDate As Date, ByVal EndDate As Date, ByVal MobileKey As String, ByVal Format As Integer, ByVal JobID As Guid, ByVal SaveToDisk As Boolean, ByVal MsgSender As MessageSender, ByVal JobName As String, ByVal Ticks As Long, ByVal OriginalEndDate As Date, ByVal RequestCount As Integer, ByRef Tracks As List(Of DFObjects.Submission), ByVal MobileNumber As String, ByVal Nickname As String, ByVal GpsFormat As Integer, ByRef StringBytes As Double)
        Dim nREQUEST As String
        Dim nAttemptNumber As Integer = 1

        If MsgSender Is Nothing = False Then MsgSender.PostStatus(String.Format(My.Resources.General.StatusRequestingData, JobName, BeginDate.ToLocalTime.ToString, EndDate.ToLocalTime.ToString), JobID)
        If RequestCount > 20 Then LogHelper.Log("Request count " & RequestCount.ToString, "GetGpsTracksListRecursive", JobID, TraceEventType.Information)
        RequestCount += 1
        ' API REQUEST --- BEGIN
        nREQUEST = DFRequest.GetGpsTracksResponse(Account, UserName, Password, MobileKey, BeginDate, EndDate, Format, JobID, JobName, MsgSender, StringBytes, nAttemptNumber)
        ' API REQUEST --- END
        If IsTimeoutError(nREQUEST, JobID) Then
            ' Same ten-second floor as the submission walk; shorter windows that time out throw.
            ' The retry here starts again at once, with no pause.
            If Ticks < 100000000 Then
                Throw New ApplicationException("Last request was for less than ten seconds. Web service returned: " & nREQUEST)
            Else
                Ticks = Ticks / 10
                EndDate = BeginDate.AddTicks(Ticks)
                GetGpsTracksRecursive(UserName, Password, Account, BeginDate, EndDate, MobileKey, Format, JobID, SaveToDisk, MsgSender, JobName, Ticks, OriginalEndDate, RequestCount, Tracks, MobileNumber, Nickname, GpsFormat, StringBytes)
            End If
            Exit Sub
        End If
        Dim newTracks As List(Of DFObjects.Submission) = DFParser.ParseGpsTracks(nREQUEST, SaveToDisk, JobID, MobileKey, MobileNumber, Nickname, Format, True, GpsFormat)
        If newTracks.Count > 0 Then LogHelper.Log("Received " & newTracks.Count & " tracks " & MobileNumber & " " & BeginDate.ToString & " " & EndDate.ToString, "GetGpsTracksListRecursive", JobID, TraceEventType.Information)

        For i As Integer = 0 To newTracks.Count - 1
            Tracks.Add(newTracks(i))
        Next

        ' The preview cap checks the shared Tracks total, so tracks from earlier devices count
        ' toward it.
        If SaveToDisk = False AndAlso Tracks.Count > My.Settings.PreviewCount Then
            'make certain that we do not hit the recursive loop in preview mode
        ElseIf OriginalEndDate > EndDate Then
            If newTracks.Count < 100 Then
                Ticks *= 2
            End If
            BeginDate = EndDate
            EndDate = EndDate.AddTicks(Ticks)
            If EndDate > OriginalEndDate Then EndDate = OriginalEndDate
            GetGpsTracksRecursive(UserName, Password, Account, BeginDate, EndDate, MobileKey, Format, JobID, SaveToDisk, MsgSender, JobName, Ticks, OriginalEndDate, RequestCount, Tracks, MobileNumber, Nickname, GpsFormat, StringBytes)
        End If
    End Sub

    ''' <summary>
    ''' Decides whether a list reply should be treated as a timeout and retried with a smaller
    ''' window. Empty or single-space text, text starting with "Server Error", text that does not
    ''' parse as XML, and XML that has an errorCode element all count as timeouts and are logged.
    ''' Three exact JSON error replies throw ApplicationException with a resource message instead,
    ''' so password, not-found and forbidden failures are never retried.
    ''' </summary>
    Private Shared Function IsTimeoutError(ByVal st As String, ByVal JobID As Guid) As Boolean
        ' When jobs are being ended no reply counts as a timeout, so the callers go straight to
        ' parsing and finish without further retries.
        If Vars.Inst.EndJobs = True Then
            Return False
        End If

        Dim nReturn As Boolean = False

        ' Empty and single-space replies are both counted as timeouts.
        If st = "" Then
            nReturn = True
        ElseIf st = " " Then
            nReturn = True
        ElseIf st = "{""error"":""wrong password""}" Then
            ' These comparisons are exact, so the same error with different spacing or letter case
            ' goes on to the XML check and is treated as a timeout.
            Throw New ApplicationException(My.Resources.General.ErrorPassword)
        ElseIf st = "{""error"":""Data not found.""}" Then
            Throw New ApplicationException(My.Resources.General.WebServiceNotFound)
        ElseIf st = "{""error"":""Forbidden""}" Then
            Throw New ApplicationException(My.Resources.General.AuthorizeFailed)
        ElseIf Left(st, 12) = "Server Error" Then
            nReturn = True
        Else
            Try
                Dim dom As New XmlDocument

                ' Any reply that is not well-formed XML, including other JSON, fails here and is
                ' treated as a timeout.
                dom.LoadXml(st)

                If dom.GetElementsByTagName("errorCode").Count > 0 Then
                    nReturn = True
                End If
            Catch ex As Exception
                ' The parse error message is put in front of the reply so the log shows why it was
                ' rejected.
                st = ex.Message & vbCrLf & st
                nReturn = True
            End Try
        End If


        ' Both the offending text and a plain "Timeout" line are logged, in that order, for every
        ' reply counted as a timeout.
        If nReturn = True Then
            LogHelper.Log(st, "DFImport IsTimeout", JobID, TraceEventType.Information)
            LogHelper.Log("Timeout", "DFImport IsTimeout", JobID, TraceEventType.Information)
        End If

        Return nReturn
    End Function
End Class
