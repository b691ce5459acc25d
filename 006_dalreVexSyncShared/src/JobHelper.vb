' Static helpers that manage sync jobs stored in a shared JobDataSet. They load a job, and the
' per-job data sets its type needs, into a JobMessage; they also fill defaults for null columns,
' move the download date window around a run, and save, copy, export and delete jobs. Every load
' and save of the job data set here happens inside the same named SystemLock, so separate
' processes do not interleave their reads and writes of the job store. SetJobParametersBegin fills
' an empty window before a run and SetJobParametersAfterDownload rolls it forward after one.
' Chaining links a Submission job to a target through ChainToJobID on the source and
' ChainFromJobName on the target, which SaveJob, DeleteJob, GetJobList and FilterForChainTo keep
' in step.
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports DFObjects
Imports System.Reflection
Imports System.Xml
Imports System.Windows.Forms

''' <summary>
''' Shared members only, with no fields. All state lives in the job data set and in the per-job
''' stores reached through FileHelper and Db.
''' </summary>
Public Class JobHelper

#Region "Load Job"

    ''' <summary>
    ''' Loads every job under the job lock. Rows whose JobType is null get Submission written into
    ''' them, matching how InitializeJob and GetJobList treat untyped rows.
    ''' </summary>
    Public Shared Function LoadJobs() As JobDataSet

        Dim ds As JobDataSet
        ' The lock is released as soon as the set has been read. The type defaulting below changes
        ' only this in-memory copy and is not saved here.
        Using New SystemLock("Global\SyncAndSave_Job", 1000)
            ds = FileHelper.GetJobDataSet(Guid.Empty, 1)
        End Using
        For Each dr As JobDataSet.JobRow In ds.Job.Rows
            If (dr.IsJobTypeNull) Then
                dr.JobType = JobType.Submission
            End If
        Next
        Return ds

    End Function

    ''' <summary>
    ''' Builds a JobMessage for the job with Msg.JobID, filling only the components its type uses.
    ''' Lookup gets the snapshot; Submission gets schema, attachments, errors, the Jobs set and the
    ''' Networkfleet and Fleetmatics data; Dispatch gets schema, errors and dispatch rows; Gps gets
    ''' schema, errors and devices. Every component is read fresh from the store. Throws
    ''' ApplicationException when the ID is not found, and returns Nothing for a job type outside
    ''' these four.
    ''' </summary>
    Public Shared Function LoadJob(Msg As JobIDMessage, ByRef Jobs As JobDataSet, Command As JobCommandType) As JobMessage

        ' Service and Browser instances use the Jobs set the caller passes in as it is. Every
        ' other instance replaces it through the ByRef parameter with a fresh copy read under the
        ' job lock, so the caller sees the reloaded set afterwards.
        If Not (Vars.Inst.InstanceType = InstanceType.Service Or Vars.Inst.InstanceType = InstanceType.Browser) Then
            Using New SystemLock("Global\SyncAndSave_Job", 1000)
                Jobs = FileHelper.GetJobDataSet(Msg.JobID, 1)
            End Using
        End If
        ' GetJob also runs InitializeJob on the found row, so JobType is filled in before the
        ' Select below reads it.
        Dim jr As JobDataSet.JobRow = GetJob(Msg, Jobs)
        If Not (jr Is Nothing) Then
            Select Case jr.JobType
                Case JobType.Lookup
                    ' The JobMessage constructor is positional, with seventeen slots in the order
                    ' used by GetMessageFromContract further down: command, source, job, schema,
                    ' image, errors, snapshot, form, an unnamed slot, result table, dispatch,
                    ' device, submission key value, jobs, submission list, Networkfleet,
                    ' Fleetmatics.
                    Return New JobMessage(Command, Msg.Source, jr, Nothing, Nothing, Nothing, GetSnapshot(jr), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case JobType.Submission
                    ' In all three LoadJob overloads only Submission messages carry the Jobs set
                    ' in slot fourteen. GetForm always returns Nothing, so the form slot stays
                    ' empty.
                    Return New JobMessage(Command, Msg.Source, jr, GetSchema(jr), GetImage(jr), GetErrors(jr), Nothing, GetForm(), Nothing, Nothing, Nothing, Nothing, Nothing, Jobs, Nothing, GetNetworkfleet(jr), GetFleetmatics(jr))
                Case JobType.Dispatch
                    Return New JobMessage(Command, Msg.Source, jr, GetSchema(jr), Nothing, GetErrors(jr), Nothing, GetForm(), Nothing, Nothing, GetDispatch(jr), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case JobType.Gps
                    Return New JobMessage(Command, Msg.Source, jr, GetSchema(jr), Nothing, GetErrors(jr), Nothing, Nothing, Nothing, Nothing, Nothing, GetDevice(jr), Nothing, Nothing, Nothing, Nothing, Nothing)
            End Select
        Else
            ' JobError is a format string whose first placeholder receives the job ID.
            Throw New ApplicationException(String.Format(My.Resources.General.JobError, Msg.JobID.ToString))
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' Same as the ID overload, but the job is found by name, case-insensitively, with the first
    ''' match winning. Every message built here is stamped with JobSourceType.Object instead of a
    ''' source taken from the request.
    ''' </summary>
    Public Shared Function LoadJob(Msg As JobNameMessage, ByRef Jobs As JobDataSet, Command As JobCommandType) As JobMessage

        If Not (Vars.Inst.InstanceType = InstanceType.Service Or Vars.Inst.InstanceType = InstanceType.Browser) Then
            Using New SystemLock("Global\SyncAndSave_Job", 1000)
                Jobs = FileHelper.GetJobDataSet(Nothing, 1)
            End Using
        End If
        Dim jr As JobDataSet.JobRow = GetJob(Msg, Jobs)
        If Not (jr Is Nothing) Then
            Select Case jr.JobType
                Case JobType.Lookup
                    Return New JobMessage(Command, JobSourceType.Object, jr, Nothing, Nothing, Nothing, GetSnapshot(jr), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case JobType.Submission
                    Return New JobMessage(Command, JobSourceType.Object, jr, GetSchema(jr), GetImage(jr), GetErrors(jr), Nothing, GetForm(), Nothing, Nothing, Nothing, Nothing, Nothing, Jobs, Nothing, GetNetworkfleet(jr), GetFleetmatics(jr))
                Case JobType.Dispatch
                    Return New JobMessage(Command, JobSourceType.Object, jr, GetSchema(jr), Nothing, GetErrors(jr), Nothing, GetForm(), Nothing, Nothing, GetDispatch(jr), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case JobType.Gps
                    Return New JobMessage(Command, JobSourceType.Object, jr, GetSchema(jr), Nothing, GetErrors(jr), Nothing, Nothing, Nothing, Nothing, Nothing, GetDevice(jr), Nothing, Nothing, Nothing, Nothing, Nothing)
            End Select
        Else
            ' The error text reports the name that was searched for.
            Throw New ApplicationException(String.Format(My.Resources.General.JobError, Msg.JobName))
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' Used when the caller already holds an edited job. GetJob copies every column of Msg.Job into
    ''' the stored row, or adds it as a new row. Each component is then taken from the message when
    ''' present and read from the store only when the message slot is Nothing, so unsaved edits in
    ''' the message survive the reload. Lookup jobs are the exception: they always get a fresh
    ''' snapshot from the store.
    ''' </summary>
    Public Shared Function LoadJob(Msg As JobMessage, ByRef Jobs As JobDataSet, Command As JobCommandType) As JobMessage

        If Not (Vars.Inst.InstanceType = InstanceType.Service Or Vars.Inst.InstanceType = InstanceType.Browser) Then
            Using New SystemLock("Global\SyncAndSave_Job", 1000)
                ' The set is reloaded first and then overwritten from the message. The returned
                ' Jobs set therefore holds the message's values for this job and the stored values
                ' for every other job.
                Jobs = FileHelper.GetJobDataSet(Msg.Job.JobID, 1)
            End Using
        End If
        Dim jr As JobDataSet.JobRow = GetJob(Msg, Jobs)
        If Not (jr Is Nothing) Then
            Select Case jr.JobType
                Case JobType.Lookup
                    Return New JobMessage(Command, Msg.Source, jr, Nothing, Nothing, Nothing, GetSnapshot(jr), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case JobType.Submission
                    Return New JobMessage(Command, Msg.Source, jr, GetSchema(Msg), GetImage(Msg), GetErrors(Msg), Nothing, GetForm(Msg), Nothing, Nothing, Nothing, Nothing, Nothing, Jobs, Nothing, GetNetworkfleet(Msg), GetFleetmatics(Msg))
                Case JobType.Dispatch
                    Return New JobMessage(Command, Msg.Source, jr, GetSchema(Msg), Nothing, GetErrors(Msg), Nothing, GetForm(Msg), Nothing, Nothing, GetDispatch(Msg), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case JobType.Gps
                    Return New JobMessage(Command, Msg.Source, jr, GetSchema(Msg), Nothing, GetErrors(Msg), Nothing, Nothing, Nothing, Nothing, Nothing, GetDevice(Msg), Nothing, Nothing, Nothing, Nothing, Nothing)
            End Select
        Else
            Throw New ApplicationException(String.Format(My.Resources.General.JobError, Msg.Job.JobID.ToString))
        End If
        Return Nothing

    End Function

#End Region

#Region "Load Job Components"

    ''' <summary>
    ''' Decides whether the snapshot should be consulted. The answer is always yes when the job's
    ''' Snapshot flag is on. Otherwise it is yes only for runs started from a Task, Object or Button
    ''' source, and only when ExportOnce is off. Example: Snapshot False, source Button, ExportOnce
    ''' True gives False; the same job run from a Service source also gives False.
    ''' </summary>
    Public Shared Function ShouldCheckSnapshot(Msg As JobMessage) As Boolean

        If Msg.Job.Snapshot Then
            Return True
        Else
            Select Case Msg.Source
                Case JobSourceType.Task, JobSourceType.Object, JobSourceType.Button
                    If Msg.Job.ExportOnce Then Return False Else Return True
                Case Else
                    Return False
            End Select
        End If

    End Function

    ''' <summary>
    ''' Replaces any snapshot the message already carries with the copy stored for the job. This is
    ''' unlike GetSnapshot(Msg), which would keep the message's own snapshot.
    ''' </summary>
    Public Shared Sub LoadSnapshot(ByRef Msg As JobMessage)

        Msg.Snapshot = GetSnapshot(Msg.Job)

    End Sub

    ''' <summary>
    ''' Throws before a Submission run that has nothing to export. SharePoint library and
    ''' attachment-only exports need at least one attachment row; every other export type needs more
    ''' than nine schema rows. Expects Image or Schema to be loaded on the message, as LoadJob does
    ''' for Submission jobs. Lookup, Dispatch and Gps jobs pass without checks.
    ''' </summary>
    Public Shared Sub ValidateJobBeforeRun(Msg As JobMessage)

        Select Case Msg.Job.JobType
            Case JobType.Submission
                Select Case Msg.Job.ExportType
                    Case ExportType.SpLibrary, ExportType.AttachmentOnly
                        If Msg.Image.Image.Rows.Count = 0 Then Throw New Exception("No attachments have been configured.")
                    Case Else
                        If Not Msg.Schema.Schema.Rows.Count > 9 Then Throw New Exception("No Format fields have been configured.")
                End Select
            Case JobType.Lookup
            Case JobType.Dispatch
            Case JobType.Gps
        End Select

    End Sub

#End Region

#Region "Initialize JobResult"

    ''' <summary>
    ''' Writes the opening lines of a run log into Result: the job name, then a target line chosen
    ''' by job type and export type, then the date range being downloaded for Submission and Gps
    ''' jobs. For those two types it also copies ChainFromJobName into the result. Dispatch jobs get
    ''' only the name line, and export types not listed below get no target line.
    ''' </summary>
    Public Shared Sub InitializeJobResult(Result As JobResult, Msg As JobMessage)

        Result.AddMessage(My.Resources.General.Job & ": " & Msg.Job.JobName & ".")
        Select Case Msg.Job.JobType
            Case JobType.Lookup
                ' Lookup jobs report UploadTarget rather than a table.
                Result.AddMessage(My.Resources.General.Target & ": " & Msg.Job.UploadTarget & ".")
            Case JobType.Submission, JobType.Gps
                Dim Begin As DateTime
                Dim [End] As DateTime
                ' ExportFile and ExportPath hold different things per export type, as the labels
                ' below show. ExportFile holds the database for SQL Server, MySQL and ASE, the
                ' data source for Oracle, the company for Sage and the notebook for Evernote.
                ' ExportPath holds the ODBC connection string, the QuickBooks company and the
                ' ServiceCEO URL.
                Select Case Msg.Job.ExportType
                    Case ExportType.AccessJet, ExportType.AccessAce,
                            ExportType.AccessAutomationJet, ExportType.AccessAutomationAce
                        Result.AddMessage(My.Resources.General.Target & ": " & Msg.Job.TableName & ".")
                    Case ExportType.SqlServer2000, ExportType.SqlServer2005
                        Result.AddMessage(My.Resources.General.Server & ": " & Msg.Job.DatabaseServer & ".")
                        Result.AddMessage(My.Resources.General.Database & ": " & Msg.Job.ExportFile & ".")
                        Result.AddMessage(My.Resources.General.Table & ": " & Msg.Job.TableName & ".")
                    Case ExportType.MySql, ExportType.Ase
                        ' MySQL and ASE show server and port joined by a colon. Example: server
                        ' db01 and port 3306 give db01:3306.
                        Result.AddMessage(My.Resources.General.Server & ": " & Msg.Job.DatabaseServer & ":" & Msg.Job.DatabasePort & ".")
                        Result.AddMessage(My.Resources.General.Database & ": " & Msg.Job.ExportFile & ".")
                        Result.AddMessage(My.Resources.General.Table & ": " & Msg.Job.TableName & ".")
                    Case ExportType.Oracle
                        Result.AddMessage(My.Resources.General.DataSource & ": " & Msg.Job.ExportFile & ".")
                        Result.AddMessage(My.Resources.General.Table & ": " & Msg.Job.TableName & ".")
                    Case ExportType.Odbc
                        ' The ODBC connection string passes through EncryptConnectionString first,
                        ' which replaces its password value with three dots before it reaches the
                        ' log.
                        Dim encrypted As String = EncryptConnectionString(Msg.Job.ExportPath)
                        Result.AddMessage(My.Resources.General.ConnectionString & ": " & encrypted & ".")
                    Case ExportType.ExcelXls, ExportType.ExcelXlsx, ExportType.ExcelXlsm
                        Result.AddMessage(My.Resources.General.Worksheet & ": " & Msg.Job.TableName & ".")
                    Case ExportType.QuickBooksInvoice, ExportType.QuickBooksSalesOrder,
                            ExportType.QuickBooksEstimate, ExportType.QuickBooksTimeEntry,
                            ExportType.QuickBooksCustomer, ExportType.QuickBooksSalesReceipt,
                            ExportType.QuickBooksVendor, ExportType.QuickBooksPurchaseOrder, ExportType.QuickBooksBill, ExportType.QuickBooksItemReceipt, ExportType.QuickBooksReceivePayment
                        Result.AddMessage("Company: " & Msg.Job.ExportPath & ".")
                    Case ExportType.Sage100ARInvoice, ExportType.Sage100SalesOrder, ExportType.Sage100SOInvoice
                        Result.AddMessage("Company: " & Msg.Job.ExportFile & ".")
                    Case ExportType.Sage50Customer, ExportType.Sage50Quote, ExportType.Sage50SalesOrder, ExportType.Sage50Invoice
                        Result.AddMessage("Company: " & Msg.Job.ExportFile & ".")
                    Case ExportType.Evernote
                        Result.AddMessage(My.Resources.General.Notebook & ": " & Msg.Job.ExportFile & ".")
                    Case ExportType.ServiceCEO
                        Result.AddMessage("Url: " & Msg.Job.ExportPath & ".")
                    Case ExportType.LanrazoPerformance, ExportType.LanrazoTracking
                        ' The Lanrazo URL comes from the global settings, not from the job row.
                        Result.AddMessage("Url: " & Vars.Inst.Vals.LanraZoSiteUrl & ".")
                End Select
                ' A TempBeginDate other than MinValue marks a one-off range for this run, and it
                ' wins over the stored BeginDate/EndDate. The choice rests on TempBeginDate alone,
                ' and the end is taken from the same pair. Both dates go through ToLocalTime
                ' below, so they are treated as UTC values.
                If Msg.Job.TempBeginDate = Date.MinValue Then
                    Begin = Msg.Job.BeginDate
                    [End] = Msg.Job.EndDate
                Else
                    Begin = Msg.Job.TempBeginDate
                    [End] = Msg.Job.TempEndDate
                End If
                Select Case Msg.Job.JobType
                    Case JobType.Submission
                        Result.AddMessage(String.Format(My.Resources.General.SubmissionRange, Begin.ToLocalTime.ToString, [End].ToLocalTime.ToString))
                    Case JobType.Gps
                        Result.AddMessage(String.Format(My.Resources.General.GpsRange, Begin.ToLocalTime.ToString, [End].ToLocalTime.ToString))
                End Select
                ' Tells the result which job, if any, chains into this one. An empty string means
                ' no job chains to it.
                Result.ChainFromJobName = Msg.Job.ChainFromJobName
            Case JobType.Dispatch
        End Select

    End Sub

    ''' <summary>
    ''' Returns the connection string with the value of its first password-like key (Password, Pwd
    ''' or PW, in any case) replaced by three dots. Example: Dsn=Sales;Uid=u;PWD=secret becomes
    ''' Dsn=Sales;Uid=u;PWD=...; with a trailing semicolon. When no such key is present, the input
    ''' comes back unchanged, without the trailing semicolon the masked form gets.
    ''' </summary>
    Public Shared Function EncryptConnectionString(ConnectionString As String) As String

        Dim connectionStringArray() As String
        Dim isEncrypted As Boolean = False
        ' Pwd appears in several spellings, but the comparison below ignores case, so in effect
        ' these are three names.
        Dim passwordFields() As String = {"Password", "Pwd", "PWD", "pwd", "PW"}
        connectionStringArray = ConnectionString.Split(";")
        For x As Integer = 0 To connectionStringArray.Count - 1
            ' Splitting with a limit of two keeps any equals sign inside the value: Pwd=a=b yields
            ' key Pwd and value a=b. Segments with no equals sign are left untouched.
            Dim keyvalue As String() = connectionStringArray(x).Split(New Char() {"="c}, 2)
            If keyvalue.Count = 2 Then
                ' The key is trimmed before comparing, so a segment with spaces around Pwd still
                ' matches. The rebuilt segment keeps the untrimmed key text.
                If Array.Exists(passwordFields, Function(p) String.Equals(p, keyvalue(0).Trim, StringComparison.OrdinalIgnoreCase)) Then
                    connectionStringArray(x) = keyvalue(0) & "=" & "..."
                    isEncrypted = True
                    ' Only the first matching key is replaced; the scan stops there.
                    Exit For
                End If
            End If
        Next
        ' The rebuild drops empty segments, such as the one after a trailing semicolon in the
        ' input, and ends every kept segment with a semicolon.
        If isEncrypted Then
            Dim connectionStringReturn As String = ""
            For Each str As String In connectionStringArray
                If Not str = "" Then
                    connectionStringReturn &= str & ";"
                End If
            Next
            Return connectionStringReturn
        Else
            Return ConnectionString
        End If

    End Function

#End Region

#Region "Set Job Parameters"

    ''' <summary>
    ''' Prepares the download window for Submission, Dispatch and Gps jobs before a run; Lookup jobs
    ''' are left alone. Null date columns are first set to Nothing, which for a Date is
    ''' Date.MinValue, so the comparisons below never meet DBNull. When no begin date is set, the
    ''' window starts one second after the last end, or five days ago in UTC for a job with no last
    ''' end. When no end is set, it ends at SharedRequest.GetApplicationTime(0).
    ''' </summary>
    Public Shared Sub SetJobParametersBegin(ByRef Job As JobDataSet.JobRow)

        Select Case Job.JobType
            Case JobType.Submission, JobType.Dispatch, JobType.Gps
                If Job.IsTempBeginDateNull Then Job.TempBeginDate = Nothing
                If Job.IsBeginDateNull Then Job.BeginDate = Nothing
                If Job.IsTempEndDateNull Then Job.TempEndDate = Nothing
                If Job.IsEndDateNull Then Job.EndDate = Nothing
                If Job.IsLastEndDateNull Then Job.LastEndDate = Nothing
                ' Both the one-off TempBeginDate and the stored BeginDate must be empty. A set
                ' TempBeginDate leaves BeginDate untouched, so the regular window is kept for
                ' later runs.
                If Job.TempBeginDate = Date.MinValue AndAlso Job.BeginDate = Date.MinValue Then
                    If Job.LastEndDate <> Date.MinValue Then
                        ' Example: LastEndDate 10:00:00 gives BeginDate 10:00:01, so consecutive
                        ' windows do not share their boundary second.
                        Job.BeginDate = Job.LastEndDate.AddSeconds(1)
                    Else
                        Job.BeginDate = Now.ToUniversalTime().AddDays(-5)
                    End If
                End If
                If Job.TempEndDate = Date.MinValue AndAlso Job.EndDate = Date.MinValue Then
                    Job.EndDate = SharedRequest.GetApplicationTime(0)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Records the outcome of a run on the job row: status and message from Result, and the record
    ''' count added to SubmissionCount. Submission jobs add downloads; the other types add exported
    ''' records. Lookup jobs also get an ErrorCount of 0 or 1 that reflects only this run. RunCount
    ''' and LastRunDate (UTC) change only for JobCommandType.Run. The row is not saved here.
    ''' </summary>
    Public Shared Sub SetJobParametersEnd(ByRef Job As JobDataSet.JobRow, Result As JobResult, Command As JobCommandType)

        If Result.Success Then
            Job.JobStatus = JobStatusType.Success
        Else
            Job.JobStatus = JobStatusType.Failure
        End If
        Job.JobStatusMessage = Result.Message
        Select Case Job.JobType
            Case JobType.Submission
                ' These counts accumulate across runs. They feed the per-account totals in
                ' PopulateAccountMetrics and the summary that DeleteJob keeps.
                Job.SubmissionCount += Result.SubmissionDownloadCount
            Case JobType.Lookup
                Job.SubmissionCount += Result.RecordExportCount
                If Job.JobStatus = JobStatusType.Success Then
                    Job.ErrorCount = 0
                Else
                    Job.ErrorCount = 1
                End If
            Case JobType.Dispatch
                Job.SubmissionCount += Result.RecordExportCount
            Case JobType.Gps
                Job.SubmissionCount += Result.RecordExportCount
        End Select
        Select Case Command
            Case JobCommandType.Run
                Job.RunCount += 1
                Job.LastRunDate = Now.ToUniversalTime()
        End Select

    End Sub

    ''' <summary>
    ''' Moves the date window forward after a download; Lookup jobs are untouched. On success for
    ''' Submission, Dispatch and Gps jobs, the window just used is kept in
    ''' LastBeginDate/LastEndDate. For a regular run, BeginDate becomes EndDate plus one second.
    ''' EndDate and the temporary pair are then cleared, so SetJobParametersBegin picks a fresh end
    ''' on the next run.
    ''' </summary>
    Public Shared Sub SetJobParametersAfterDownload(ByRef Job As JobDataSet.JobRow, Result As JobResult)

        If Result.Success Then
            Select Case Job.JobType
                Case JobType.Submission, JobType.Dispatch, JobType.Gps
                    ' Worked example of a regular run: BeginDate 08:00:00, EndDate 12:00:00, no
                    ' temp range. Afterwards LastBeginDate is 08:00:00, LastEndDate is 12:00:00,
                    ' BeginDate is 12:00:01 and EndDate is empty.
                    If Job.TempBeginDate = Date.MinValue Then
                        If Job.BeginDate <> Date.MinValue Then Job.LastBeginDate = Job.BeginDate
                        If Job.EndDate <> Date.MinValue Then Job.BeginDate = Job.EndDate.AddSeconds(1)
                    Else
                        Job.LastBeginDate = Job.TempBeginDate
                    End If
                    If Job.TempEndDate = Date.MinValue Then
                        If Job.EndDate <> Date.MinValue Then Job.LastEndDate = Job.EndDate
                    Else
                        Job.LastEndDate = Job.TempEndDate
                    End If
                    Job.EndDate = Nothing
                    Job.TempBeginDate = Nothing
                    Job.TempEndDate = Nothing
                Case JobType.Lookup
            End Select
        Else
            Select Case Job.JobType
                Case JobType.Submission
                    If Job.ChainFromJobName = "" Then
                        Job.EndDate = Nothing
                        Job.TempBeginDate = Nothing
                        Job.TempEndDate = Nothing
                    End If
                Case JobType.Lookup
                Case JobType.Dispatch
                    If Job.ChainFromJobName = "" Then
                        Job.EndDate = Nothing
                        Job.TempBeginDate = Nothing
                        Job.TempEndDate = Nothing
                    End If
                Case JobType.Gps
                    If Job.ChainFromJobName = "" Then
                        Job.EndDate = Nothing
                        Job.TempBeginDate = Nothing
                        Job.TempEndDate = Nothing
                    End If
            End Select
        End If

    End Sub

#End Region

#Region "Chaining"

    ''' <summary>
    ''' Passes the window a source job just covered to the job it chains to. The target row's
    ''' BeginDate and EndDate become the source's LastBeginDate and LastEndDate, which
    ''' SetJobParametersAfterDownload sets after a successful download. The target is looked up in
    ''' the set FileHelper returns inside the job lock, and nothing happens when it is not found.
    ''' </summary>
    Public Shared Sub CopyJobParameters(SourceJob As JobDataSet.JobRow)

        Using New SystemLock("Global\SyncAndSave_Job", 1000)
            Dim ChainToJobRow As JobDataSet.JobRow = FileHelper.GetJobDataSet(SourceJob.JobID, 1).Job.FindByJobID(SourceJob.ChainToJobID)
            If Not (ChainToJobRow Is Nothing) Then
                ChainToJobRow.BeginDate = SourceJob.LastBeginDate
                ChainToJobRow.EndDate = SourceJob.LastEndDate
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Collects the tree nodes that InService.PopulateTrees builds for the given submissions into a
    ''' new list, then hands that list to the message through SetTrees.
    ''' </summary>
    Public Shared Sub LoadTrees(ByRef Msg As JobMessage, Submissions As List(Of Submission), MsgSender As MessageSender, Result As JobResult, Template As DFTemplate, FromTemplate As Boolean)

        Dim Trees As New List(Of TreeNode)
        InService.PopulateTrees(Msg, Submissions, Trees, MsgSender, Result, Template, FromTemplate)
        Msg.SetTrees(Trees)

    End Sub

    ''' <summary>
    ''' Acts only for the ListDetailSubmissionId command. For every row ticked in SelectColumn of
    ''' the message's submission list, it parses the locally stored submission XML when there is
    ''' one, using the job's flatten setting from GetMakeDataFlat. When there is no local copy, it
    ''' asks InService to download that submission by its key. Parsed submissions are appended to
    ''' the caller's list.
    ''' </summary>
    Public Shared Sub LoadSubmissions(ByRef Msg As JobMessage, MsgSender As MessageSender, Result As JobResult, ByRef Submissions As List(Of Submission), Template As DFTemplate)

        If Msg.Command = CommandType.ListDetailSubmissionId Then
            ' The list manager wraps the message's own list, is handed to every download call and
            ' is disposed when the loop ends.
            Using SubmissionListManager As New SubmissionListManager(Msg.Job.JobID, Msg.Job.UserName, Msg.SubmissionList)
                Dim MakeDataFlat As Boolean = GetMakeDataFlat(Msg.Job)
                For Each dr As SubmissionListDataSet.RecRow In Msg.SubmissionList.Rec
                    ' SelectColumn is read through the untyped indexer and CBool, so the column
                    ' must exist on the row and hold a value convertible to Boolean.
                    If CBool(dr("SelectColumn")) Then
                        Dim Xml As XmlDocument = FileHelper.GetSubmission(Msg.Job.JobID, dr.Id, False, False, False, True, "", False)
                        If Xml Is Nothing Then
                            InService.DownloadSubmissions(Msg.Job, Submissions, Msg.Source, Result, MsgSender, False, Msg.Command, dr.Key, Nothing, SubmissionListManager, Template, Nothing)
                        Else
                            Submissions.Add(DFParser.ParseSubmissionDocument(Xml, MakeDataFlat, False, False, False, Template, Msg.Job.UserName, True, False))
                        End If
                    End If
                Next
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Downloads submissions in one of three ways, chosen by the message command. It re-downloads
    ''' selected list entries by key, or re-downloads the submissions behind selected error rows.
    ''' For any other command it runs a full download for the job starting from TempBeginDate and
    ''' puts the resulting list back on the message. Nothing is collected in memory here: the
    ''' Submissions argument of each InService call is Nothing.
    ''' </summary>
    Public Shared Sub DownloadSubmissions(ByRef Msg As JobMessage, MsgSender As MessageSender, Result As JobResult, Template As DFTemplate)

        If Msg.Command = CommandType.DownloadSubmissionId Then
            Using SubmissionListManager As New SubmissionListManager(Msg.Job.JobID, Msg.Job.UserName, Msg.SubmissionList)
                For Each dr As SubmissionListDataSet.RecRow In Msg.SubmissionList.Rec
                    If CBool(dr("SelectColumn")) Then
                        ' The stored copy of the selected submission is deleted before the
                        ' download by key is requested, so a failed download leaves no old copy
                        ' behind.
                        FileHelper.DeleteSubmission(Msg.Job.JobID, dr.Id, False, False, True, False)
                        InService.DownloadSubmissions(Msg.Job, Nothing, Msg.Source, Result, MsgSender, False, Msg.Command, dr.Key, Nothing, SubmissionListManager, Template, Nothing)
                    End If
                Next
            End Using
        ElseIf Msg.Command = CommandType.DownloadErrorId Then
            For Each dr As ErrorDataSet.ErrorTableRow In Msg.Errors.ErrorTable
                If CBool(dr("SelectColumn")) Then
                    Dim Sub1 As Submission
                    ' Error rows record only where the submission was stored. It is loaded from
                    ' DataPath first to get its record key and receive date, and a missing local
                    ' copy stops the whole loop with an exception.
                    InService.LoadSubmission(Msg.Job, dr.DataPath, "", True, Sub1, False, False, False, MsgSender, Result, Nothing, Nothing, False)
                    If Sub1 Is Nothing Then Throw New ApplicationException("The submission could not be found locally: " & dr.DataPath)
                    ' Each error row gets its own list manager, seeded with the submission's
                    ' ReceiveDate. The download runs with JobSourceType.Service rather than the
                    ' message's source.
                    Dim SubmissionListManager As New SubmissionListManager(Msg.Job.JobID, Msg.Job.UserName, Sub1.ReceiveDate)
                    InService.DownloadSubmissions(Msg.Job, Nothing, JobSourceType.Service, Result, MsgSender, False, Msg.Command, Sub1.RecordKey, Nothing, SubmissionListManager, Template, Nothing)
                End If
            Next
        Else
            ' The full download uses TempBeginDate as the manager's starting point. The list the
            ' manager built is copied onto the message before the manager is disposed.
            Using SubmissionListManager As New SubmissionListManager(Msg.Job.JobID, Msg.Job.UserName, Msg.Job.TempBeginDate)
                InService.DownloadSubmissions(Msg.Job, Nothing, Msg.Source, Result, MsgSender, False, Msg.Command, "", Nothing, SubmissionListManager, Template, Nothing)
                Msg.SetSubmissionList(SubmissionListManager.SubmissionListDataSet)
            End Using
        End If

    End Sub

#End Region

#Region "Set Job Message Values"

#Region "Load"

    ''' <summary>
    ''' Reads the column list of the job's destination and merges it into the message schema through
    ''' SchemaHelper.AddFieldsToSchema. Submission and Gps jobs open an OutConnectionLocal and, for
    ''' the database and SharePoint export types listed, query the table or the SharePoint list
    ''' named in ExportFile; the connection is then closed and cleaned up. Dispatch jobs ask
    ''' InService for their fields. Lookup jobs, and export types with no case below, pass an empty
    ''' list to the merge.
    ''' </summary>
    Public Shared Sub LoadFields(ByRef Msg As JobMessage, MsgSender As MessageSender)

        Dim fl As New List(Of CustomField)
        Select Case Msg.Job.JobType
            Case JobType.Submission, JobType.Gps
                Dim OutConnection As New OutConnectionLocal(Msg.Job, Msg.Schema, Nothing, JobCommandType.None)
                ' The connection is opened for every Submission or Gps job, including export types
                ' that have no field query below.
                OutConnection.Open()
                Select Case Msg.Job.ExportType
                    Case ExportType.AccessJet, ExportType.AccessAce
                        fl = OutLocal.AccessGetFields(OutConnection.AccessConnection, Msg.Job.TableName, Msg.Job.JobID)
                    Case ExportType.AccessAutomationJet, ExportType.AccessAutomationAce
                        fl = OutLocal.AccessAutomationGetFields(OutConnection.AccessAutomation, Msg.Job.TableName, Msg.Job.JobID)
                    Case ExportType.MySql
                        fl = OutLocal.MySqlGetFields(OutConnection.MySqlConnection, Msg.Job.TableName, Msg.Job.JobID)
                    Case ExportType.Oracle
                        fl = OutLocal.OracleGetFields(OutConnection.OracleConnection, Msg.Job.TableName, Msg.Job.JobID)
                    Case ExportType.Ase
                        fl = OutLocal.AseGetFields(OutConnection.AseConnection, Msg.Job.TableName, Msg.Job.JobID)
                    Case ExportType.Odbc
                        fl = OutLocal.OdbcGetFields(OutConnection.OdbcConnection, Msg.Job.TableName, Msg.Job.JobID)
                    Case ExportType.SqlServer2000, ExportType.SqlServer2005
                        fl = OutLocal.SqlGetFields(OutConnection.SqlConnection, Msg.Job.TableName, Msg.Job.JobID)
                    Case ExportType.SpList, ExportType.SpLibrary
                        fl = OutSP.GetFields(OutConnection.SPContext, Msg.Job.ExportFile, Msg.Job.JobID, Nothing)
                End Select
                OutConnection.Close()
                OutConnection.DoFinalCleanup()
            Case JobType.Lookup
            Case JobType.Dispatch
                fl = InService.GetFields(Msg.Job, MsgSender)
        End Select
        ' Runs for every job type, so the schema always passes through the merge, even when the
        ' field list is empty.
        SchemaHelper.AddFieldsToSchema(Msg.Schema, fl, Msg.Job)

    End Sub

#End Region

#Region "Make Trees Flat"

    ''' <summary>
    ''' Flattening is on only when DetailProcessType equals 1; the separate MakeDataFlat column is
    ''' not read here. LoadSubmissions passes this flag to DFParser.ParseSubmissionDocument.
    ''' </summary>
    Public Shared Function GetMakeDataFlat(Job As JobDataSet.JobRow) As Boolean

        Return Job.DetailProcessType = 1

    End Function

#End Region

#Region "Load Refresh"

    ''' <summary>
    ''' Fills a new DeviceDataSet through InService for the job and sets it on the message. The
    ''' message therefore gets the downloaded list, not the stored one that GetDevice reads.
    ''' </summary>
    Public Shared Sub LoadDevices(ByRef Msg As JobMessage, MsgSender As MessageSender)

        Dim ds As New DeviceDataSet
        InService.DownloadDevices(Msg.Job, ds, MsgSender)
        Msg.SetDevices(ds)

    End Sub

    ''' <summary>
    ''' Same pattern for report templates; ForceRefresh is passed to InService unchanged.
    ''' </summary>
    Public Shared Sub LoadReportTemplates(ByRef Msg As JobMessage, MsgSender As MessageSender, ForceRefresh As Boolean)

        Dim ds As New ReportTemplateDataSet
        InService.DownloadReportTemplates(Msg.Job, ds, MsgSender, ForceRefresh)
        Msg.SetReportTemplate(ds)

    End Sub

#End Region

#End Region

#Region "Job List"

    ''' <summary>
    ''' Recomputes per-account usage in place on Accounts: job, record, run and error counts per job
    ''' type, plus text and attachment bytes. Totals from current jobs are added to the stored
    ''' accounts summary, which DeleteJob fills with the records, runs and bytes of deleted jobs.
    ''' Record, run and byte totals therefore survive deletion, while job and error counts reflect
    ''' only jobs that still exist. The work is done on a copy and written back cell by cell.
    ''' </summary>
    Public Shared Sub PopulateAccountMetrics(ByRef Accounts As AccountsDataSet)

        Dim Jobs As JobDataSet
        Using New SystemLock("Global\SyncAndSave_Job", 1000)
            Jobs = FileHelper.GetJobDataSet(Guid.Empty, 1)
        End Using
        Dim Summary As New AccountsDataSet
        FileHelper.LoadAccountsSummaryDataSet(Summary)
        ' Working on a copy leaves Accounts unchanged until the final write-back, where rows are
        ' matched back by AccountID.
        Dim Accounts2 As AccountsDataSet = Accounts.Copy
        For Each pr As AccountsDataSet.AccountRow In Accounts2.Account
            pr.SubmissionJobs = 0
            pr.SubmissionRecords = 0
            pr.SubmissionRuns = 0
            pr.SubmissionErrors = 0
            pr.LookupJobs = 0
            pr.LookupRecords = 0
            pr.LookupRuns = 0
            pr.LookupErrors = 0
            pr.DispatchJobs = 0
            pr.DispatchRecords = 0
            pr.DispatchRuns = 0
            pr.DispatchErrors = 0
            pr.GpsJobs = 0
            pr.GpsRecords = 0
            pr.GpsRuns = 0
            pr.GpsErrors = 0
            pr.TextBytes = 0
            pr.AttachmentBytes = 0
            ' Null names become empty strings, so the name comparisons below compare strings
            ' rather than DBNull.
            If pr.IsAccountNameNull Then pr.AccountName = ""
            If pr.IsPreviousAccountNameNull Then pr.PreviousAccountName = ""
        Next
        For Each dr As JobDataSet.JobRow In Jobs.Job
            ' InitializeJob fills null counters with 0 before they are summed; this defaulting
            ' stays in the in-memory set.
            JobHelper.InitializeJob(dr)
            For Each fr As AccountsDataSet.AccountRow In Accounts2.Account
                ' A job counts toward the first account whose current or previous name equals the
                ' job's AccountName, so jobs recorded under an account's previous name are still
                ' counted. Exit For stops a job from being counted twice.
                If dr.AccountName = fr.AccountName Or dr.AccountName = fr.PreviousAccountName Then
                    Select Case dr.JobType
                        Case JobType.Submission
                            fr.SubmissionJobs += 1
                            fr.SubmissionRecords += dr.SubmissionCount
                            fr.SubmissionRuns += dr.RunCount
                            fr.SubmissionErrors += dr.ErrorCount
                        Case JobType.Lookup
                            fr.LookupJobs += 1
                            fr.LookupRecords += dr.SubmissionCount
                            fr.LookupRuns += dr.RunCount
                            fr.LookupErrors += dr.ErrorCount
                        Case JobType.Dispatch
                            fr.DispatchJobs += 1
                            fr.DispatchRecords += dr.SubmissionCount
                            fr.DispatchRuns += dr.RunCount
                            fr.DispatchErrors += dr.ErrorCount
                        Case JobType.Gps
                            fr.GpsJobs += 1
                            fr.GpsRecords += dr.SubmissionCount
                            fr.GpsRuns += dr.RunCount
                            fr.GpsErrors += dr.ErrorCount
                    End Select
                    fr.TextBytes += dr.TextBytes
                    fr.AttachmentBytes += dr.AttachmentBytes
                    Exit For
                End If
            Next
        Next
        ' Summary rows add only records, runs and bytes; job and error counts come from live jobs
        ' alone.
        For Each pr As AccountsDataSet.AccountRow In Summary.Account
            For Each fr As AccountsDataSet.AccountRow In Accounts2.Account
                If pr.AccountName = fr.AccountName Or pr.AccountName = fr.PreviousAccountName Then
                    fr.SubmissionRecords += pr.SubmissionRecords
                    fr.SubmissionRuns += pr.SubmissionRuns
                    fr.LookupRecords += pr.LookupRecords
                    fr.LookupRuns += pr.LookupRuns
                    fr.DispatchRecords += pr.DispatchRecords
                    fr.DispatchRuns += pr.DispatchRuns
                    fr.GpsRecords += pr.GpsRecords
                    fr.GpsRuns += pr.GpsRuns
                    fr.TextBytes += pr.TextBytes
                    fr.AttachmentBytes += pr.AttachmentBytes
                    Exit For
                End If
            Next
        Next
        ' Write-back: a null cell in the original is always set; otherwise a cell is written only
        ' when its value differs. Example: SubmissionRuns 4 in Accounts and 4 in the copy is left
        ' alone, while 4 against 6 becomes 6.
        For Each fr As AccountsDataSet.AccountRow In Accounts2.Account
            Dim pr As AccountsDataSet.AccountRow = Accounts.Account.FindByAccountID(fr.AccountID)
            If Not pr Is Nothing Then
                For x As Integer = 0 To fr.Table.Columns.Count - 1
                    If IsDBNull(pr.Item(x)) Then
                        pr.Item(x) = fr.Item(x)
                    Else
                        If (pr.Item(x) <> fr.Item(x)) Then
                            pr.Item(x) = fr.Item(x)
                        End If
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds the display list for the job grid from Jobs. When the caller passes Nothing, the
    ''' whole set is loaded under the job lock and returned through the ByRef parameter. Null
    ''' columns get display defaults, and LastRunDate is shown in local time or left unset. Chains
    ''' are then grouped: each job that chains to another but is not chained from starts a group,
    ''' and FindChainToJob follows the links to number its members.
    ''' </summary>
    Public Shared Function GetJobList(ByRef Jobs As JobDataSet) As JobListDataSet

        Dim ds As New JobListDataSet
        Dim ChainGroup As Integer = 0
        Dim ChainGroupOrder As Integer = 0
        If Jobs Is Nothing Then
            Using New SystemLock("Global\SyncAndSave_Job", 1000)
                Jobs = FileHelper.GetJobDataSet(Guid.Empty, 1)
            End Using
        End If
        If Not Jobs Is Nothing Then
            For Each jr As JobDataSet.JobRow In Jobs.Job
                Dim jlr As JobListDataSet.JobListRow = ds.JobList.NewJobListRow
                jlr.JobID = jr.JobID
                jlr.JobName = jr.JobName
                If jr.IsJobTypeNull Then jlr.JobType = JobType.Submission Else jlr.JobType = jr.JobType
                If jr.IsRunCountNull Then jlr.RunCount = 0 Else jlr.RunCount = jr.RunCount
                If jr.IsSubmissionCountNull Then jlr.SubmissionCount = 0 Else jlr.SubmissionCount = jr.SubmissionCount
                If jr.IsJobStatusNull Then jlr.JobStatus = JobStatusType.None Else jlr.JobStatus = jr.JobStatus
                If jr.IsJobStatusMessageNull Then jlr.JobStatusMessage = "" Else jlr.JobStatusMessage = jr.JobStatusMessage
                If jr.IsCreateDateNull Then jlr.CreateDate = Nothing Else jlr.CreateDate = jr.CreateDate
                ' NoGuid stands for no chain link throughout this class, and the chain logic below
                ' compares against it rather than testing for null.
                If jr.IsChainToJobIDNull Then jlr.ChainToJobID = NoGuid Else jlr.ChainToJobID = jr.ChainToJobID
                ' Rows outside any chain keep ChainGroupOrder 0; chained rows get group|position
                ' strings below.
                jlr.ChainGroupOrder = "0"
                If jr.IsChainFromJobNameNull Then jlr.ChainFromJobName = "" Else jlr.ChainFromJobName = jr.ChainFromJobName
                ' A MinValue LastRunDate is treated as never run and leaves the list cell unset,
                ' rather than showing the minimum date.
                If (Not jr.IsLastRunDateNull AndAlso jr.LastRunDate <> Date.MinValue) Then
                    jlr.LastRunDate = jr.LastRunDate.ToLocalTime()
                End If
                If Not jr.IsNextRunDateNull Then jlr.NextRunDate = jr.NextRunDate
                If Not jr.IsAccountNameNull Then jlr.AccountName = jr.AccountName
                If jr.IsErrorCountNull Then jlr.ErrorCount = 0
                If Not jr.IsErrorCountNull Then
                    jlr.ErrorCount = jr.ErrorCount
                    If jr.ErrorCount > 0 Then jr.JobStatus = JobStatusType.Failure
                End If
                ds.JobList.AddJobListRow(jlr)
            Next
            For Each jlr As JobListDataSet.JobListRow In ds.JobList
                ' A chain head has a target, an empty ChainFromJobName and no group yet. Example
                ' with A chaining to B and B to C: A gets group 1 and order 1|0, B gets 1|1, C
                ' gets 1|2; A.ChainToJobName becomes B and B.ChainToJobName becomes C.
                If Not jlr.ChainToJobID = NoGuid And jlr.ChainFromJobName = "" And jlr.ChainGroup = 0 Then
                    ChainGroup += 1
                    ChainGroupOrder = 0
                    jlr.ChainGroup = ChainGroup
                    jlr.ChainGroupOrder = ChainGroup & "|" & ChainGroupOrder
                    ' A cycle makes FindChainToJob throw. The error is logged and the list is
                    ' still returned, with the rows visited before the throw already grouped.
                    Try
                        jlr.ChainToJobName = FindChainToJob(ds, jlr.ChainToJobID, ChainGroup, ChainGroupOrder)
                    Catch ex As Exception
                        LogHelper.Log(ex, "GetJobList", Guid.Empty)
                    End Try
                End If
            Next
        End If
        Return ds

    End Function

    ''' <summary>
    ''' Recursive step of the chain numbering. It finds the row with ChainToJobID, gives it the
    ''' group and the next position, then follows that row's own link and stores its successor's
    ''' name on it. Returns the found row's name, or an empty string when the ID is not in the list.
    ''' ChainGroupOrder is passed by value, so each level counts on from the position its caller
    ''' reached.
    ''' </summary>
    Private Shared Function FindChainToJob(ByRef ds As JobListDataSet, ChainToJobID As Guid, ChainGroup As Integer, ChainGroupOrder As Integer, Optional CallCount As Integer = 1) As String

        Dim ChainToJobName As String = ""
        Dim jlr As JobListDataSet.JobListRow = ds.JobList.FindByJobID(ChainToJobID)
        If Not jlr Is Nothing Then
            ChainGroupOrder += 1
            jlr.ChainGroup = ChainGroup
            jlr.ChainGroupOrder = ChainGroup & "|" & ChainGroupOrder
            ChainToJobName = jlr.JobName
            CallCount += 1
            ' CallCount starts at 1 and rises by one for each row found, so the 90th nested call
            ' throws. This is what stops a circular chain, such as A to B to A, from recursing
            ' without end.
            If CallCount > 90 Then Throw New Exception("Circular chain detected.")
            If Not jlr.ChainToJobID = NoGuid Then jlr.ChainToJobName = FindChainToJob(ds, jlr.ChainToJobID, ChainGroup, ChainGroupOrder, CallCount)
        End If
        Return ChainToJobName

    End Function

    ''' <summary>
    ''' Returns one more than the largest ChainGroup stored on any job, ignoring nulls. With no
    ''' grouped jobs, or no jobs at all, it returns 1.
    ''' </summary>
    Public Shared Function GetNextChainGroup(Jobs As JobDataSet) As Integer

        Dim nexChainGroup As Integer = 0
        For Each jr As JobDataSet.JobRow In Jobs.Job
            If Not jr.IsChainGroupNull Then
                If jr.ChainGroup > nexChainGroup Then nexChainGroup = jr.ChainGroup
            End If
        Next
        Return nexChainGroup + 1

    End Function

#End Region

#Region "Save"

    ''' <summary>
    ''' Writes the given row into a freshly loaded job set under the job lock, copying every column
    ''' by index, then saves the set. The indexes line up because both rows belong to JobDataSet's
    ''' Job table. If the row's JobID is not in the stored set, it is not added and nothing is
    ''' saved; Jobs is still replaced with the fresh set.
    ''' </summary>
    Public Shared Sub SaveJob(JobRow As JobDataSet.JobRow, ByRef Jobs As JobDataSet)

        If Not JobRow Is Nothing Then
            Using New SystemLock("Global\SyncAndSave_Job", 1000)
                Jobs = FileHelper.GetJobDataSet(JobRow.JobID, 1)
                Dim dr As JobDataSet.JobRow = Jobs.Job.FindByJobID(JobRow.JobID)
                If Not dr Is Nothing Then
                    For x As Integer = 0 To Jobs.Job.Columns.Count - 1
                        dr.Item(x) = JobRow.Item(x)
                    Next
                    FileHelper.SaveJobDataSet(JobRow.JobID, Jobs)
                End If
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Saves a job from a message under the job lock. It updates the stored row or adds a new one,
    ''' keeps the chain link on the target job in step and recomputes the next run time. It then
    ''' saves the job set and every component the message carries: schema, attachments, errors,
    ''' snapshot, dispatch and devices through FileHelper, and Networkfleet and Fleetmatics through
    ''' Db. Components left as Nothing keep whatever is stored. ChainMode records the link change: 0
    ''' none, 1 link set, 2 link removed.
    ''' </summary>
    Public Shared Sub SaveJob(Msg As JobMessage, ByRef Jobs As JobDataSet)

        If Not Msg.Job Is Nothing Then
            Using New SystemLock("Global\SyncAndSave_Job", 1000)
                Jobs = FileHelper.GetJobDataSet(Msg.Job.JobID, 1)
                Dim dr As JobDataSet.JobRow = Jobs.Job.FindByJobID(Msg.Job.JobID)
                Dim ChainMode As Integer = 0
                Dim ChainJobID As Guid

                If Not dr Is Nothing Then
                    'edit
                    If Msg.Job.JobType = JobType.Submission Then
                        ' A null link becomes NoGuid, so the comparisons below never meet DBNull.
                        ' The change is made on Msg.Job and reaches the stored row through the
                        ' merge below.
                        If Msg.Job.IsChainToJobIDNull Then Msg.Job.ChainToJobID = NoGuid
                        If Not Msg.Job.ChainToJobID = NoGuid Then
                            ChainMode = 1
                            ChainJobID = Msg.Job.ChainToJobID
                            Dim ChainFromJobName As String = Msg.Job.ChainFromJobName
                            Dim ChainToJobRow As JobDataSet.JobRow = Jobs.Job.FindByJobID(ChainJobID)
                            If Not ChainToJobRow Is Nothing Then
                                Msg.Job.ChainToJobType = ChainToJobRow.JobType
                            End If
                        End If
                        If dr.IsChainToJobIDNull Then dr.ChainToJobID = NoGuid
                        ' A removal is detected by comparing the stored row, which still has the
                        ' old target, with the message, which no longer has one. The old target is
                        ' remembered so its ChainFromJobName can be cleared, and the source leaves
                        ' its chain group.
                        If Not dr.ChainToJobID = NoGuid And Msg.Job.ChainToJobID = NoGuid Then
                            'removed chain link
                            ChainMode = 2
                            ChainJobID = dr.ChainToJobID
                            Msg.Job.ChainGroup = 0
                            Msg.Job.ChainToJobType = JobType.Submission
                        End If
                    End If
                    ' ErrorCount is taken from the message's error table, so saving after the
                    ' errors are cleared resets the count to zero.
                    If Not Msg.Errors Is Nothing Then Msg.Job.ErrorCount = Msg.Errors.ErrorTable.Rows.Count
                    ' Columns are merged one by one and assigned only when the value changes, with
                    ' DBNull on either side counting as a change. Unchanged columns are not
                    ' written.
                    For x As Integer = 0 To Jobs.Job.Columns.Count - 1
                        If IsDBNull(dr.Item(x)) Then
                            If Not IsDBNull(Msg.Job.Item(x)) Then dr.Item(x) = Msg.Job.Item(x)
                        Else
                            If (IsDBNull(Msg.Job.Item(x))) Then
                                dr.Item(x) = Msg.Job.Item(x)
                            Else
                                If (dr.Item(x) <> Msg.Job.Item(x)) Then
                                    dr.Item(x) = Msg.Job.Item(x)
                                End If
                            End If
                        End If
                    Next
                    ' SetNextRunDate runs after the merge, so the schedule it reads is the one
                    ' just taken from the message.
                    SetNextRunDate(dr, Now)
                Else
                    'new
                    If Msg.Job.JobType = JobType.Submission Then
                        If Msg.Job.IsChainToJobIDNull Then Msg.Job.ChainToJobID = NoGuid
                        If Not Msg.Job.ChainToJobID = NoGuid Then
                            ChainMode = 1
                            ChainJobID = Msg.Job.ChainToJobID
                        End If
                        Dim ChainToJobRow As JobDataSet.JobRow = Jobs.Job.FindByJobID(ChainJobID)
                        If Not ChainToJobRow Is Nothing Then
                            Msg.Job.ChainToJobType = ChainToJobRow.JobType
                        End If
                    End If
                    ' A new job copies every column from the message as it is, nulls included.
                    dr = Jobs.Job.NewJobRow
                    For x As Integer = 0 To Jobs.Job.Columns.Count - 1
                        dr.Item(x) = Msg.Job.Item(x)
                    Next
                    SetNextRunDate(dr, Now)
                    Jobs.Job.AddJobRow(dr)
                End If
                ' ChainMode is an Integer used as a condition, so any non-zero mode enters this
                ' block.
                If ChainMode Then
                    Dim cr As JobDataSet.JobRow = Jobs.Job.FindByJobID(ChainJobID)
                    If Not cr Is Nothing Then
                        ' For a new link, the target records the source's name in
                        ' ChainFromJobName, and the target's own Schedule flag is switched off
                        ' with an information log entry.
                        If ChainMode = 1 Then
                            If cr.IsChainFromJobNameNull Then
                                cr.ChainFromJobName = dr.JobName
                            Else
                                If Not cr.ChainFromJobName = dr.JobName Then
                                    cr.ChainFromJobName = dr.JobName
                                End If
                            End If
                            If cr.IsScheduleNull Then
                                cr.Schedule = False
                                LogHelper.Log("Stopping schedule for chained to job.", "SaveJob", cr.JobID, TraceEventType.Information)
                            Else
                                If cr.Schedule = True Then
                                    cr.Schedule = False
                                    LogHelper.Log("Stopping schedule for chained to job.", "SaveJob", cr.JobID, TraceEventType.Information)
                                End If
                            End If
                        Else
                            ' For a removed link, the old target's ChainFromJobName is emptied.
                            ' GetJobList and FilterForChainTo then treat it as an unchained job
                            ' again.
                            If Not cr.IsChainFromJobNameNull AndAlso Not cr.ChainFromJobName = "" Then cr.ChainFromJobName = ""
                        End If
                    End If
                End If
                ' The job set is saved before the component sets, and all of these writes happen
                ' while the job lock is held.
                FileHelper.SaveJobDataSet(Msg.Job.JobID, Jobs)
                If Not Msg.Schema Is Nothing Then FileHelper.SaveSchemaDataSet(Msg.Job.JobID, Msg.Schema)
                If Not Msg.Image Is Nothing Then FileHelper.SaveImageDataSet(Msg.Job.JobID, Msg.Image)
                If Not Msg.Errors Is Nothing Then FileHelper.SaveErrorDataSet(Msg.Job.JobID, Msg.Errors)
                If Not Msg.Snapshot Is Nothing Then FileHelper.SaveSnapshotDataSet(Msg.Job.JobID, Msg.Snapshot)
                If Not Msg.Dispatch Is Nothing Then FileHelper.SaveDispatchDataSet(Msg.Job.JobID, Msg.Dispatch)
                If Not Msg.Device Is Nothing Then FileHelper.SaveDeviceDataSet(Msg.Job.JobID, Msg.Device)
                If Msg.Networkfleet IsNot Nothing Then Db.SaveNetworkfleet(Msg.Networkfleet, Msg.Job.JobID)
                If Msg.Fleetmatics IsNot Nothing Then Db.SaveFleetmatic(Msg.Fleetmatics, Msg.Job.JobID)
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Sets NextRunDate through TimerTask when the job is scheduled and the global RunTimer switch
    ''' is on, and returns True only if the row's NextRunDate changed. When the job is unscheduled,
    ''' the timer is off or TimerTask throws, NextRunDate is reset to Nothing, which for a Date is
    ''' MinValue. That reset also turns a null cell into MinValue and counts as a change.
    ''' </summary>
    Public Shared Function SetNextRunDate(ByRef dr As JobDataSet.JobRow, CurrentTime As DateTime) As Boolean

        Dim ChangeMade As Boolean = False
        Dim success As Boolean = False
        If Not dr.IsScheduleNull AndAlso dr.Schedule AndAlso Vars.Inst.Vals.RunTimer = True Then
            Try
                Dim t As New TimerTask(dr)
                Dim SchedNextDate As DateTime = t.GetNextRunDate(CurrentTime)
                Dim NextDate As DateTime
                If dr.IsNextRunDateNull Then
                    NextDate = Nothing
                Else
                    NextDate = dr.NextRunDate
                End If
                ' The row is written only when the value differs, so the return value reports real
                ' changes only.
                If Not NextDate.Equals(SchedNextDate) Then
                    dr.NextRunDate = SchedNextDate
                    ChangeMade = True
                    LogHelper.Log("Set next run " & dr.JobName & " " & dr.NextRunDate, "Task", dr.JobID, TraceEventType.Information)
                End If
                success = True
            Catch ex As Exception
                LogHelper.Log(ex.ToString & "|" & dr.JobName & "|" & dr.ScheduleDays & "|" & dr.ScheduleInterval &
                              "|" & dr.ScheduleIntervalType & "|" & dr.ScheduleStart.ToString & "|" & dr.ScheduleStop.ToString, "SetNextRunDate", dr.JobID, TraceEventType.Information)
            End Try
        End If
        ' Example: a job with Schedule False and NextRunDate null ends with NextRunDate MinValue
        ' and returns True; a second call returns False because the value is already MinValue.
        If Not success Then
            If dr.IsNextRunDateNull Then
                dr.NextRunDate = Nothing
                ChangeMade = True
            Else
                If Not dr.NextRunDate.Equals(Date.MinValue) Then
                    dr.NextRunDate = Nothing
                    ChangeMade = True
                End If
            End If
        End If
        Return ChangeMade

    End Function

#End Region

#Region "Delete"

    ''' <summary>
    ''' Removes a job and its stored data. Inside the job lock, it detaches a chained-to target and
    ''' adds the job's records, runs and byte counts to the accounts summary, so
    ''' PopulateAccountMetrics keeps counting them. It then saves the job set without the row. The
    ''' per-job stores (submissions, schema, attachments, errors, snapshot, dispatch, submission
    ''' keys and devices) are deleted after the lock is released.
    ''' </summary>
    Public Shared Sub DeleteJob(JobID As Guid, ByRef Jobs As JobDataSet)

        Using New SystemLock("Global\SyncAndSave_Job", 1000)
            Jobs = FileHelper.GetJobDataSet(JobID, 1)
            Dim y As New AccountsDataSet
            FileHelper.LoadAccountsSummaryDataSet(y)
            Dim dr As JobDataSet.JobRow = Jobs.Job.FindByJobID(JobID)
            If Not dr Is Nothing Then
                ' SaveJob manages chain links only for Submission jobs, so only those are checked
                ' here before the target's ChainFromJobName is cleared.
                If dr.JobType = JobType.Submission AndAlso dr.ChainToJobID <> NoGuid Then
                    Dim pr As JobDataSet.JobRow = Jobs.Job.FindByJobID(dr.ChainToJobID)
                    If Not pr Is Nothing Then pr.ChainFromJobName = ""
                End If
                Dim InPr As Boolean = False
                ' The summary is matched on the job's AccountName only; PopulateAccountMetrics
                ' later matches summary rows against both current and previous account names.
                For Each nr As AccountsDataSet.AccountRow In y.Account
                    If dr.AccountName = nr.AccountName Then
                        Select Case dr.JobType
                            Case JobType.Submission
                                nr.SubmissionRecords += dr.SubmissionCount
                                nr.SubmissionRuns += dr.RunCount
                            Case JobType.Lookup
                                nr.LookupRecords += dr.SubmissionCount
                                nr.LookupRuns += dr.RunCount
                            Case JobType.Dispatch
                                nr.DispatchRecords += dr.SubmissionCount
                                nr.DispatchRuns += dr.RunCount
                            Case JobType.Gps
                                nr.GpsRecords += dr.SubmissionCount
                                nr.GpsRuns += dr.RunCount
                        End Select
                        If Not dr.IsTextBytesNull Then nr.TextBytes += dr.TextBytes
                        If Not dr.IsAttachmentBytesNull Then nr.AttachmentBytes += dr.AttachmentBytes
                        InPr = True
                        Exit For
                    End If
                Next
                ' An account with no summary row yet gets a new row, with a fresh GUID string as
                ' its AccountID.
                If Not InPr Then
                    Dim nr As AccountsDataSet.AccountRow = y.Account.NewAccountRow
                    nr.AccountID = Guid.NewGuid.ToString
                    nr.AccountName = dr.AccountName
                    Select Case dr.JobType
                        Case JobType.Submission
                            nr.SubmissionRecords = dr.SubmissionCount
                            nr.SubmissionRuns = dr.RunCount
                        Case JobType.Lookup
                            nr.LookupRecords = dr.SubmissionCount
                            nr.LookupRuns = dr.RunCount
                        Case JobType.Dispatch
                            nr.DispatchRecords = dr.SubmissionCount
                            nr.DispatchRuns = dr.RunCount
                        Case JobType.Gps
                            nr.GpsRecords = dr.SubmissionCount
                            nr.GpsRuns = dr.RunCount
                    End Select
                    If dr.IsTextBytesNull Then nr.TextBytes = 0 Else nr.TextBytes = dr.TextBytes
                    If dr.IsAttachmentBytesNull Then nr.AttachmentBytes = 0 Else nr.AttachmentBytes = dr.AttachmentBytes
                    y.Account.AddAccountRow(nr)
                End If
                ' AcceptChanges marks the summary rows unchanged before the set is written.
                y.AcceptChanges()
                FileHelper.SaveAccountsSummaryDataSet(y)
            End If
            Jobs.Job.RemoveJobRow(Jobs.Job.FindByJobID(JobID))
            FileHelper.SaveJobDataSet(JobID, Jobs)
        End Using
        ' These deletions run outside the lock, after the job row is already gone from the saved
        ' set.
        FileHelper.DeleteSubmissions(JobID)
        FileHelper.DeleteSchemaDataSet(JobID)
        FileHelper.DeleteImageDataSet(JobID)
        FileHelper.DeleteErrorDataSet(JobID)
        FileHelper.DeleteSnapshotDataSet(JobID)
        FileHelper.DeleteDispatchDataSet(JobID)
        FileHelper.DeleteSubmissionKeyDataSet(JobID)
        FileHelper.DeleteDeviceDataSet(JobID)
        LogHelper.Log(JobID.ToString & " deleted.", "Job", JobID, TraceEventType.Information)

    End Sub

#End Region

#Region "Copy"

    ''' <summary>
    ''' Duplicates a job under a new ID. The source is loaded through LoadJob and every column is
    ''' copied. The ID, the name (with the localized copy suffix), the creation date and all run
    ''' statistics are then reset; schedule and chain columns carry over unchanged. After the set is
    ''' saved, only the schema, attachment and device sets are copied to the new ID. The copy
    ''' therefore starts without errors, snapshot, dispatch rows, Networkfleet or Fleetmatics data.
    ''' </summary>
    Public Shared Sub CopyJob(Msg As JobIDMessage, ByRef Jobs As JobDataSet)

        Dim OJob As JobMessage
        Dim NewJobID As Guid
        Using New SystemLock("Global\SyncAndSave_Job", 1000)
            Jobs = FileHelper.GetJobDataSet(Msg.JobID, 1)
            ' LoadJob throws for an unknown ID, so nothing is written in that case. Components a
            ' job type's message lacks are skipped by the Nothing checks below: Lookup has no
            ' schema, and Dispatch and Gps have no attachment set.
            OJob = LoadJob(Msg, Jobs, Msg.Command)
            Dim dr As JobDataSet.JobRow = Jobs.Job.NewJobRow
            For x As Integer = 0 To Jobs.Job.Columns.Count - 1
                dr.Item(x) = OJob.Job.Item(x)
            Next
            NewJobID = Guid.NewGuid
            dr.JobID = NewJobID
            dr.JobName &= " - " & My.Resources.General.Copy
            ' CreateDate uses local time, the same as the default InitializeJob gives.
            dr.CreateDate = DateTime.Now
            dr.LastRunDate = Nothing
            dr.RunCount = 0
            dr.SubmissionCount = 0
            dr.ErrorCount = 0
            dr.TextBytes = 0
            dr.AttachmentBytes = 0
            Jobs.Job.AddJobRow(dr)
            Jobs.AcceptChanges()
            FileHelper.SaveJobDataSet(Msg.JobID, Jobs)
        End Using
        If Not OJob.Schema Is Nothing Then FileHelper.SaveSchemaDataSet(NewJobID, OJob.Schema)
        If Not OJob.Image Is Nothing Then FileHelper.SaveImageDataSet(NewJobID, OJob.Image)
        If Not OJob.Device Is Nothing Then FileHelper.SaveDeviceDataSet(NewJobID, OJob.Device)
        LogHelper.Log(OJob.Job.JobName & " copied to " & NewJobID.ToString, "Job", Msg.JobID, TraceEventType.Information)

    End Sub

#End Region

#Region "Export"

    ''' <summary>
    ''' Writes the job and the components in the message into one XML file with its schema embedded.
    ''' An Export table is added holding the application version and the UTC export time. Components
    ''' that are Nothing are left out, and the Fleetmatics set is not included.
    ''' </summary>
    Public Shared Sub ExportJob(Msg As JobMessage, FileName As String)

        LogHelper.Log("Exporting " & Msg.Job.JobName & " to " & FileName, "Job", Msg.Job.JobID, TraceEventType.Information)
        Dim ds As DataSet = New DataSet
        Dim js As New JobDataSet
        ds.DataSetName = "Export"
        ' ImportRow copies the row into a fresh JobDataSet, leaving the caller's row in its own
        ' table.
        js.Tables(0).ImportRow(Msg.Job)
        ds.Merge(js)
        If Not Msg.Schema Is Nothing Then ds.Merge(Msg.Schema)
        If Not Msg.Image Is Nothing Then ds.Merge(Msg.Image)
        If Not Msg.Errors Is Nothing Then ds.Merge(Msg.Errors)
        If Not Msg.Snapshot Is Nothing Then ds.Merge(Msg.Snapshot)
        If Not Msg.Dispatch Is Nothing Then ds.Merge(Msg.Dispatch)
        If Not Msg.Device Is Nothing Then ds.Merge(Msg.Device)
        If Not Msg.Networkfleet Is Nothing Then ds.Merge(Msg.Networkfleet)
        Dim dt As New DataTable("Export")
        dt.Columns.Add(New DataColumn("VersionNumber"))
        dt.Columns.Add(New DataColumn("ExportDate"))
        dt.Rows.Add(My.Application.Info.Version.ToString, Date.UtcNow.ToString)
        ds.Merge(dt)
        ' WriteSchema stores the table definitions with the data, so the file can be read back
        ' into typed columns.
        ds.WriteXml(FileName, XmlWriteMode.WriteSchema)
        LogHelper.Log(Msg.Job.JobName & " exported to " & FileName, "Job", Msg.Job.JobID, TraceEventType.Information)

    End Sub

#End Region

#Region "DownloadList"

    ''' <summary>
    ''' Appends a submission key to one of the job's two download lists, with IsDelete choosing
    ''' which, and saves the list immediately. A failure while adding or saving is logged with the
    ''' key and not rethrown, so the caller carries on.
    ''' </summary>
    Public Shared Sub AddSubmissionKeyToDownloadList(SubmissionKey As String, JobID As Guid, IsDelete As Boolean)

        Dim ds As DownloadListDataSet = GetDownloadList(JobID, IsDelete)
        Try
            ds.DownloadList.AddDownloadListRow(SubmissionKey)
            FileHelper.SaveDownloadListDataSet(JobID, ds, IsDelete)
        Catch ex As Exception
            LogHelper.Log(ex.Message & " " & SubmissionKey, "AddToDownloadList", JobID, TraceEventType.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites the chosen list with an empty data set.
    ''' </summary>
    Public Shared Sub ClearDownloadList(JobID As Guid, IsDelete As Boolean)

        Dim ds As New DownloadListDataSet
        FileHelper.SaveDownloadListDataSet(JobID, ds, IsDelete)

    End Sub

    ''' <summary>
    ''' Loads the stored list chosen by IsDelete into a new data set on each call, so every caller
    ''' gets its own instance.
    ''' </summary>
    Public Shared Function GetDownloadList(JobID As Guid, IsDelete As Boolean) As DownloadListDataSet

        Dim ds As New DownloadListDataSet
        FileHelper.LoadDownloadListDataSet(JobID, ds, IsDelete)
        Return ds

    End Function

#End Region

#Region "Export Type List"

    ''' <summary>
    ''' Fills the export-type picker. Each entry appears when the license has the matching feature
    ''' or when it is the job's current type, so a job still lists its own type without the feature.
    ''' IsGps hides the types not offered to GPS jobs. Plugin entries depend on the DLL names
    ''' returned by FileHelper.GetPlugins.
    ''' </summary>
    Public Shared Sub PopulateExportType(ByRef ds As ExportTypeDataSet, CurrentType As ExportType, IsGps As Boolean)

        Dim plugins As New List(Of String)
        ' Plugins are queried only when the Plugin feature is licensed. Otherwise the list stays
        ' empty and plugin entries show only as the current type.
        If Vars.Inst.License.Features.HasFlag(Features.Plugin) Then plugins = FileHelper.GetPlugins()
        ' All four Access variants, the Jet ones included, depend on the AccessAce feature.
        If Vars.Inst.License.Features.HasFlag(Features.AccessAce) Or CurrentType = ExportType.AccessAce Then ds.ExportType.AddExportTypeRow(ExportType.AccessAce, My.Resources.Job.TypeAccdb)
        If Vars.Inst.License.Features.HasFlag(Features.AccessAce) Or CurrentType = ExportType.AccessJet Then ds.ExportType.AddExportTypeRow(ExportType.AccessJet, My.Resources.Job.TypeMdb)
        If Vars.Inst.License.Features.HasFlag(Features.AccessAce) Or CurrentType = ExportType.AccessAutomationAce Then ds.ExportType.AddExportTypeRow(ExportType.AccessAutomationAce, My.Resources.Job.TypeAccdbAutomation)
        If Vars.Inst.License.Features.HasFlag(Features.AccessAce) Or CurrentType = ExportType.AccessAutomationJet Then ds.ExportType.AddExportTypeRow(ExportType.AccessAutomationJet, My.Resources.Job.TypeMdbAutomation)
        If Not IsGps Then
            ' Attachment-only is offered to every non-GPS job without a license check.
            ds.ExportType.AddExportTypeRow(ExportType.AttachmentOnly, My.Resources.Job.TypeAttachmentOnly)
        End If
        If Vars.Inst.License.Features.HasFlag(Features.Csv) Or CurrentType = ExportType.ExcelCsv Then ds.ExportType.AddExportTypeRow(ExportType.ExcelCsv, My.Resources.Job.TypeCsv)
        If Vars.Inst.License.Features.HasFlag(Features.Csv) Or CurrentType = ExportType.ExcelTab Then ds.ExportType.AddExportTypeRow(ExportType.ExcelTab, My.Resources.Job.TypeTab)
        If Not IsGps Then
            If plugins.Contains("dalreVex.Sync.Dravario.dll") Or CurrentType = ExportType.DravarioPod Then ds.ExportType.AddExportTypeRow(ExportType.DravarioPod, "DRAVARIO Proof of Delivery")
            If Vars.Inst.License.Features.HasFlag(Features.Dispatches) Or CurrentType = ExportType.Dispatch Then ds.ExportType.AddExportTypeRow(ExportType.Dispatch, My.Resources.Job.DispatchJob)
            If plugins.Contains("CalvalinOneTM.dll") Or CurrentType = ExportType.CalvalinOneTM Then ds.ExportType.AddExportTypeRow(ExportType.CalvalinOneTM, My.Resources.Job.TypeCalvalinOneTM)
        End If
        If Vars.Inst.License.Features.HasFlag(Features.Evernote) Or CurrentType = ExportType.Evernote Then ds.ExportType.AddExportTypeRow(ExportType.Evernote, My.Resources.Job.TypeEvernote)
        If Vars.Inst.License.Features.HasFlag(Features.Excel) Or CurrentType = ExportType.ExcelXls Then ds.ExportType.AddExportTypeRow(ExportType.ExcelXls, My.Resources.Job.TypeXls)
        If Vars.Inst.License.Features.HasFlag(Features.Excel) Or CurrentType = ExportType.ExcelXlsm Then ds.ExportType.AddExportTypeRow(ExportType.ExcelXlsm, My.Resources.Job.TypeXlsm)
        If Vars.Inst.License.Features.HasFlag(Features.Excel) Or CurrentType = ExportType.ExcelXlsx Then ds.ExportType.AddExportTypeRow(ExportType.ExcelXlsx, My.Resources.Job.TypeXlsx)
        If Vars.Inst.License.Features.HasFlag(Features.Csv) Or CurrentType = ExportType.Fix Then ds.ExportType.AddExportTypeRow(ExportType.Fix, My.Resources.Job.TypeFix)
        If Vars.Inst.License.Features.HasFlag(Features.GoogleSheets) Or CurrentType = ExportType.GoogleSheets Then ds.ExportType.AddExportTypeRow(ExportType.GoogleSheets, My.Resources.Job.TypeGSheet)
        If Not IsGps Then
            If Vars.Inst.License.Features.HasFlag(Features.RenvoVik) Or CurrentType = ExportType.GpInvoice Then ds.ExportType.AddExportTypeRow(ExportType.GpInvoice, My.Resources.Job.TypeGPInvoice)
        End If
        If Vars.Inst.License.Features.HasFlag(Features.Csv) Or CurrentType = ExportType.Json Then ds.ExportType.AddExportTypeRow(ExportType.Json, My.Resources.Job.TypeJson)
        If Vars.Inst.License.Features.HasFlag(Features.Method) Or CurrentType = ExportType.Method Then ds.ExportType.AddExportTypeRow(ExportType.Method, My.Resources.Job.TypeMethod)
        If Vars.Inst.License.Features.HasFlag(Features.MySql) Or CurrentType = ExportType.MySql Then ds.ExportType.AddExportTypeRow(ExportType.MySql, My.Resources.Job.TypeMysql)
        If Vars.Inst.License.Features.HasFlag(Features.Odbc) Or CurrentType = ExportType.Odbc Then ds.ExportType.AddExportTypeRow(ExportType.Odbc, My.Resources.Job.TypeOdbc)
        If Vars.Inst.License.Features.HasFlag(Features.Oracle) Or CurrentType = ExportType.Oracle Then ds.ExportType.AddExportTypeRow(ExportType.Oracle, My.Resources.Job.TypeOracle)
        ' The Lanrazo feature adds both Lanrazo entries together.
        If Vars.Inst.License.Features.HasFlag(Features.LanrazoApiSite) Or CurrentType = ExportType.LanrazoPerformance Then
            ds.ExportType.AddExportTypeRow(ExportType.LanrazoPerformance, My.Resources.Job.TypeLanrazoPerformance)
            ds.ExportType.AddExportTypeRow(ExportType.LanrazoTracking, My.Resources.Job.TypeLanrazoTracking)
        End If
        If Not IsGps Then
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.QuickBooksBill Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksBill, "QuickBooks Bill")
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.QuickBooksCustomer Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksCustomer, "QuickBooks Customer")
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.QuickBooksEstimate Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksEstimate, "QuickBooks Estimate")
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.QuickBooksInvoice Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksInvoice, "QuickBooks Invoice")
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.QuickBooksItemReceipt Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksItemReceipt, "QuickBooks Item Receipt")
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.QuickBooksPurchaseOrder Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksPurchaseOrder, "QuickBooks Purchase Order")
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.QuickBooksReceivePayment Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksReceivePayment, "QuickBooks Receive Payment")
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.QuickBooksSalesOrder Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksSalesOrder, "QuickBooks Sales Order")
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.QuickBooksSalesReceipt Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksSalesReceipt, "QuickBooks Sales Receipt")
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.QuickBooksTimeEntry Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksTimeEntry, "QuickBooks Time Entry")
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.QuickBooksVendor Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksVendor, "QuickBooks Vendor")
            If Vars.Inst.License.Features.HasFlag(Features.QuickBooksOnline) Or CurrentType = ExportType.QuickBooksOnlineBill Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksOnlineBill, My.Resources.Job.TypeQBOBill)
            If Vars.Inst.License.Features.HasFlag(Features.QuickBooksOnline) Or CurrentType = ExportType.QuickBooksOnlineCustomer Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksOnlineCustomer, My.Resources.Job.TypeQBOCustomer)
            If Vars.Inst.License.Features.HasFlag(Features.QuickBooksOnline) Or CurrentType = ExportType.QuickBooksOnlineEstimate Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksOnlineEstimate, My.Resources.Job.TypeQBOEstimate)
            If Vars.Inst.License.Features.HasFlag(Features.QuickBooksOnline) Or CurrentType = ExportType.QuickBooksOnlineInvoice Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksOnlineInvoice, My.Resources.Job.TypeQBOInvoice)
            If Vars.Inst.License.Features.HasFlag(Features.QuickBooksOnline) Or CurrentType = ExportType.QuickBooksOnlinePO Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksOnlinePO, My.Resources.Job.TypeQBOPurchaseOrder)
            If Vars.Inst.License.Features.HasFlag(Features.QuickBooksOnline) Or CurrentType = ExportType.QuickBooksOnlineSalesReceipt Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksOnlineSalesReceipt, My.Resources.Job.TypeQBOSalesReceipt)
            If Vars.Inst.License.Features.HasFlag(Features.QuickBooksOnline) Or CurrentType = ExportType.QuickBooksOnlineTimeActivity Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksOnlineTimeActivity, My.Resources.Job.TypeQBOTimeActivity)
            If Vars.Inst.License.Features.HasFlag(Features.QuickBooksOnline) Or CurrentType = ExportType.QuickBooksOnlineVendor Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksOnlineVendor, My.Resources.Job.TypeQBOVendor)
            If Vars.Inst.License.Features.HasFlag(Features.Sage50) Or CurrentType = ExportType.Sage50Customer Then ds.ExportType.AddExportTypeRow(ExportType.Sage50Customer, My.Resources.Job.TypeSG50Customer)
            If Vars.Inst.License.Features.HasFlag(Features.Sage50) Or CurrentType = ExportType.Sage50Quote Then ds.ExportType.AddExportTypeRow(ExportType.Sage50Quote, My.Resources.Job.TypeSG50Quote)
            If Vars.Inst.License.Features.HasFlag(Features.Sage50) Or CurrentType = ExportType.Sage50Invoice Then ds.ExportType.AddExportTypeRow(ExportType.Sage50Invoice, My.Resources.Job.TypeSG50Invoice)
            If Vars.Inst.License.Features.HasFlag(Features.Sage50) Or CurrentType = ExportType.Sage50SalesOrder Then ds.ExportType.AddExportTypeRow(ExportType.Sage50SalesOrder, My.Resources.Job.TypeSG50SalesOrder)
            If Vars.Inst.License.Features.HasFlag(Features.Sage100) Or CurrentType = ExportType.Sage100ARInvoice Then ds.ExportType.AddExportTypeRow(ExportType.Sage100ARInvoice, "Sage 100 AR Invoice")
            If Vars.Inst.License.Features.HasFlag(Features.Sage100) Or CurrentType = ExportType.Sage100SalesOrder Then ds.ExportType.AddExportTypeRow(ExportType.Sage100SalesOrder, "Sage 100 Sales Order")
            If Vars.Inst.License.Features.HasFlag(Features.Sage100) Or CurrentType = ExportType.Sage100SOInvoice Then ds.ExportType.AddExportTypeRow(ExportType.Sage100SOInvoice, "Sage 100 SO Invoice")
        End If
        If Vars.Inst.License.Features.HasFlag(Features.SalesForce) Or CurrentType = ExportType.SalesForce Then ds.ExportType.AddExportTypeRow(ExportType.SalesForce, My.Resources.Job.TypeSalesForce)
        If Not IsGps Then
            If Vars.Inst.License.Features.HasFlag(Features.ServiceCEO) Or CurrentType = ExportType.ServiceCEO Then ds.ExportType.AddExportTypeRow(ExportType.ServiceCEO, My.Resources.Job.TypeServiceCEO)
        End If
        If Vars.Inst.License.Features.HasFlag(Features.SharePoint) Or CurrentType = ExportType.SpLibrary Then ds.ExportType.AddExportTypeRow(ExportType.SpLibrary, My.Resources.Job.TypeSpLibrary)
        If Vars.Inst.License.Features.HasFlag(Features.SharePoint) Or CurrentType = ExportType.SpList Then ds.ExportType.AddExportTypeRow(ExportType.SpList, My.Resources.Job.TypeSpList)
        If Vars.Inst.License.Features.HasFlag(Features.Sql2000) Or CurrentType = ExportType.SqlServer2000 Then ds.ExportType.AddExportTypeRow(ExportType.SqlServer2000, My.Resources.Job.TypeSql2000)
        If Vars.Inst.License.Features.HasFlag(Features.Sql2000) Or CurrentType = ExportType.SqlServer2005 Then ds.ExportType.AddExportTypeRow(ExportType.SqlServer2005, My.Resources.Job.TypeSql2005)
        If Vars.Inst.License.Features.HasFlag(Features.Sybase) Or CurrentType = ExportType.Ase Then ds.ExportType.AddExportTypeRow(ExportType.Ase, My.Resources.Job.TypeAse)
        If Vars.Inst.License.Features.HasFlag(Features.Word) Or CurrentType = ExportType.Word Then ds.ExportType.AddExportTypeRow(ExportType.Word, My.Resources.Job.TypeWord)
        If Vars.Inst.License.Features.HasFlag(Features.Csv) Or CurrentType = ExportType.Xml Then ds.ExportType.AddExportTypeRow(ExportType.Xml, My.Resources.Job.TypeXml)
    End Sub

    ''' <summary>
    ''' Fills the picker of upload and dispatch source types using the same rule: licensed feature
    ''' or current type. IsDispatch narrows the list to the sources a Dispatch job can read and adds
    ''' two dispatch-only entries: a QuickBooks sales-order source and a Submission job source.
    ''' Plugins are not looked up for dispatch.
    ''' </summary>
    Public Shared Sub PopulateImportType(ByRef ds As ExportTypeDataSet, CurrentType As ExportType, IsDispatch As Boolean)

        Dim plugins As New List(Of String)
        ' The HL7 entries below appear only when the HL7 plugin DLL is present or one of them is
        ' the current type.
        If Not IsDispatch AndAlso Vars.Inst.License.Features.HasFlag(Features.Plugin) Then plugins = FileHelper.GetPlugins()
        If Vars.Inst.License.Features.HasFlag(Features.AccessAce) Or CurrentType = ExportType.Access2 Then ds.ExportType.AddExportTypeRow(ExportType.Access2, My.Resources.JobUpload.Access2)
        If Vars.Inst.License.Features.HasFlag(Features.AccessAce) Or CurrentType = ExportType.Access1 Then ds.ExportType.AddExportTypeRow(ExportType.Access1, My.Resources.JobUpload.Access1)
        If Not IsDispatch Then
            If Vars.Inst.License.Features.HasFlag(Features.AccessAce) Or CurrentType = ExportType.Access4 Then ds.ExportType.AddExportTypeRow(ExportType.Access4, My.Resources.JobUpload.Access4)
            If Vars.Inst.License.Features.HasFlag(Features.AccessAce) Or CurrentType = ExportType.Access3 Then ds.ExportType.AddExportTypeRow(ExportType.Access3, My.Resources.JobUpload.Access3)
        End If
        If Vars.Inst.License.Features.HasFlag(Features.Csv) Or CurrentType = ExportType.CSV Then ds.ExportType.AddExportTypeRow(ExportType.CSV, My.Resources.JobUpload.Csv)
        If Vars.Inst.License.Features.HasFlag(Features.Excel) Or CurrentType = ExportType.Xls Then ds.ExportType.AddExportTypeRow(ExportType.Xls, My.Resources.JobUpload.Xls)
        If Vars.Inst.License.Features.HasFlag(Features.Excel) Or CurrentType = ExportType.Xlsm Then ds.ExportType.AddExportTypeRow(ExportType.Xlsm, My.Resources.JobUpload.Xlsm)
        If Vars.Inst.License.Features.HasFlag(Features.Excel) Or CurrentType = ExportType.Xlsx Then ds.ExportType.AddExportTypeRow(ExportType.Xlsx, My.Resources.JobUpload.Xlsx)
        If Not IsDispatch Then
            If Vars.Inst.License.Features.HasFlag(Features.Fleetmatics) Or CurrentType = ExportType.Fleetmatics Then ds.ExportType.AddExportTypeRow(ExportType.Fleetmatics, My.Resources.JobUpload.FleetmaticsVehicles)
            If Vars.Inst.License.Features.HasFlag(Features.GoogleSheets) Or CurrentType = ExportType.UploadGoogleSheets Then ds.ExportType.AddExportTypeRow(ExportType.UploadGoogleSheets, My.Resources.Job.TypeGSheet)
            If Vars.Inst.License.Features.HasFlag(Features.RenvoVik) Or CurrentType = ExportType.GPCustomer Then ds.ExportType.AddExportTypeRow(ExportType.GPCustomer, My.Resources.JobUpload.GPCustomers)
            If plugins.Contains("dalreVex.Sync.HL7.dll") Or CurrentType = ExportType.HL7Allergy Then ds.ExportType.AddExportTypeRow(ExportType.HL7Allergy, My.Resources.Job.TypeHL7Allergy)
            If plugins.Contains("dalreVex.Sync.HL7.dll") Or CurrentType = ExportType.HL7Diagnosis Then ds.ExportType.AddExportTypeRow(ExportType.HL7Diagnosis, My.Resources.Job.TypeHL7Diagnosis)
            If plugins.Contains("dalreVex.Sync.HL7.dll") Or CurrentType = ExportType.HL7Insurance Then ds.ExportType.AddExportTypeRow(ExportType.HL7Insurance, My.Resources.Job.TypeHL7Insurance)
            If plugins.Contains("dalreVex.Sync.HL7.dll") Or CurrentType = ExportType.HL7Kin Then ds.ExportType.AddExportTypeRow(ExportType.HL7Kin, My.Resources.Job.TypeHL7Kin)
            If plugins.Contains("dalreVex.Sync.HL7.dll") Or CurrentType = ExportType.HL7Patient Then ds.ExportType.AddExportTypeRow(ExportType.HL7Patient, My.Resources.Job.TypeHL7Patient)
        End If
        If Vars.Inst.License.Features.HasFlag(Features.Method) Or CurrentType = ExportType.UploadMethod Then ds.ExportType.AddExportTypeRow(ExportType.UploadMethod, My.Resources.JobUpload.Method)
        If Vars.Inst.License.Features.HasFlag(Features.MySql) Or CurrentType = ExportType.UploadMySql Then ds.ExportType.AddExportTypeRow(ExportType.UploadMySql, My.Resources.JobUpload.MySql)
        If Not IsDispatch Then
            If Vars.Inst.License.Features.HasFlag(Features.NetworkFleet) Or CurrentType = ExportType.NetworkfleetDriver Then ds.ExportType.AddExportTypeRow(ExportType.NetworkfleetDriver, My.Resources.JobUpload.NetworkFleetDriver)
            If Vars.Inst.License.Features.HasFlag(Features.NetworkFleet) Or CurrentType = ExportType.NetworkfleetVehicle Then ds.ExportType.AddExportTypeRow(ExportType.NetworkfleetVehicle, My.Resources.JobUpload.NetworkFleetVehicle)
        End If
        If Vars.Inst.License.Features.HasFlag(Features.Odbc) Or CurrentType = ExportType.UploadOdbc Then ds.ExportType.AddExportTypeRow(ExportType.UploadOdbc, My.Resources.JobUpload.Odbc)
        If Vars.Inst.License.Features.HasFlag(Features.Oracle) Or CurrentType = ExportType.UploadOracle Then ds.ExportType.AddExportTypeRow(ExportType.UploadOracle, My.Resources.JobUpload.Oracle)
        If IsDispatch Then
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.QuickbooksDispatch Then ds.ExportType.AddExportTypeRow(ExportType.QuickbooksDispatch, "QuickBooks Sales Order")
        Else
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.UploadQuickBooksCustomer Then ds.ExportType.AddExportTypeRow(ExportType.UploadQuickBooksCustomer, "QuickBooks Customers")
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.QuickBooksEmployee Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksEmployee, "QuickBooks Employees")
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.UploadQuickBooksInvoice Then ds.ExportType.AddExportTypeRow(ExportType.UploadQuickBooksInvoice, "QuickBooks Invoices")
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.QuickBooksItem Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksItem, "QuickBooks Items")
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.QuickBooksShipToAddress Then ds.ExportType.AddExportTypeRow(ExportType.QuickBooksShipToAddress, "QuickBooks Ship To Addresses")
            If Vars.Inst.License.Features.HasFlag(Features.Sdk) Or CurrentType = ExportType.UploadQuickBooksVendor Then ds.ExportType.AddExportTypeRow(ExportType.UploadQuickBooksVendor, "QuickBooks Vendors")
            If Vars.Inst.License.Features.HasFlag(Features.QuickBooksOnline) Or CurrentType = ExportType.QBOCustomer Then ds.ExportType.AddExportTypeRow(ExportType.QBOCustomer, My.Resources.JobUpload.QBOCustomer)
            If Vars.Inst.License.Features.HasFlag(Features.QuickBooksOnline) Or CurrentType = ExportType.QBOItem Then ds.ExportType.AddExportTypeRow(ExportType.QBOItem, My.Resources.JobUpload.QBOItem)
            If Vars.Inst.License.Features.HasFlag(Features.QuickBooksOnline) Or CurrentType = ExportType.QBOVendor Then ds.ExportType.AddExportTypeRow(ExportType.QBOVendor, My.Resources.JobUpload.QBOVendor)
        End If
        If Vars.Inst.License.Features.HasFlag(Features.SalesForce) Or CurrentType = ExportType.UploadSalesForce Then ds.ExportType.AddExportTypeRow(ExportType.UploadSalesForce, My.Resources.JobUpload.SalesForce)
        If Not IsDispatch Then
            If Vars.Inst.License.Features.HasFlag(Features.Sage50) Or CurrentType = ExportType.UploadSage50Customer Then ds.ExportType.AddExportTypeRow(ExportType.UploadSage50Customer, My.Resources.JobUpload.Sage50Customer)
            If Vars.Inst.License.Features.HasFlag(Features.Sage50) Or CurrentType = ExportType.Sage50Item Then ds.ExportType.AddExportTypeRow(ExportType.Sage50Item, My.Resources.JobUpload.Sage50Item)
        End If
        If Not IsDispatch Then
            If Vars.Inst.License.Features.HasFlag(Features.SharePoint) Or CurrentType = ExportType.SharePoint Then ds.ExportType.AddExportTypeRow(ExportType.SharePoint, My.Resources.JobUpload.Sharepoint)
        End If
        If Vars.Inst.License.Features.HasFlag(Features.Sql2000) Or CurrentType = ExportType.Sql Then ds.ExportType.AddExportTypeRow(ExportType.Sql, My.Resources.JobUpload.Sql)
        If IsDispatch Then
            ' Added for every dispatch list without a license check. FilterForChainTo keeps
            ' Dispatch jobs with this source type as possible chain targets.
            ds.ExportType.AddExportTypeRow(ExportType.Submission, My.Resources.JobDispatch.SubmissionJob)
        End If
        If Vars.Inst.License.Features.HasFlag(Features.Sybase) Or CurrentType = ExportType.UploadAse Then ds.ExportType.AddExportTypeRow(ExportType.UploadAse, My.Resources.Job.TypeAse)
        If Vars.Inst.License.Features.HasFlag(Features.Csv) Or CurrentType = ExportType.UploadXml Then ds.ExportType.AddExportTypeRow(ExportType.UploadXml, My.Resources.JobUpload.Xml)

    End Sub

#End Region

#Region "Get Object Data"

    ''' <summary>
    ''' Matches names case-insensitively by upper-casing both. The first row in table order that
    ''' matches is defaulted through InitializeJob and returned; Nothing when none match.
    ''' </summary>
    Private Shared Function GetJob(Msg As JobNameMessage, ByRef Jobs As JobDataSet) As JobDataSet.JobRow

        Dim JobName As String = Msg.JobName.ToUpper
        For Each dr As JobDataSet.JobRow In Jobs.Job.Rows
            If dr.JobName.ToUpper = JobName Then
                InitializeJob(dr)
                Return dr
            End If
        Next
        Return Nothing

    End Function

    ''' <summary>
    ''' FindByJobID may return Nothing. InitializeJob ignores Nothing, and LoadJob raises the
    ''' not-found error afterwards.
    ''' </summary>
    Private Shared Function GetJob(Msg As JobIDMessage, ByRef Jobs As JobDataSet) As JobDataSet.JobRow

        Dim dr As JobDataSet.JobRow = Jobs.Job.FindByJobID(Msg.JobID)
        InitializeJob(dr)
        Return dr

    End Function

    ''' <summary>
    ''' Writes the message's job into the set, either overwriting the stored row column by column or
    ''' adding a new row. The returned row therefore always exists and carries the message's values,
    ''' with null columns defaulted.
    ''' </summary>
    Private Shared Function GetJob(Msg As JobMessage, Jobs As JobDataSet) As JobDataSet.JobRow

        Dim dr As JobDataSet.JobRow = Jobs.Job.FindByJobID(Msg.Job.JobID)
        If Not dr Is Nothing Then
            For x As Integer = 0 To Jobs.Job.Columns.Count - 1
                dr.Item(x) = Msg.Job.Item(x)
            Next
        Else
            dr = Jobs.Job.NewJobRow
            For x As Integer = 0 To Jobs.Job.Columns.Count - 1
                dr.Item(x) = Msg.Job.Item(x)
            Next
            Jobs.Job.AddJobRow(dr)
        End If
        InitializeJob(dr)
        Return dr

    End Function

#End Region

#Region "Filter For Chain To"

    ''' <summary>
    ''' Trims a job set to the jobs the job JobID may chain to, then adds a blank row (NoGuid, empty
    ''' name) as the no-link choice. A row is kept only if it is not the job itself and neither
    ''' chains onward nor is already chained from; the current target ChainToJobID is exempt from
    ''' these two chain checks. It must also be a Submission job of the same user (rows without a
    ''' type count as Submission) or a Dispatch job whose source type is Submission. Lookup and Gps
    ''' jobs are always removed.
    ''' </summary>
    Public Shared Sub FilterForChainTo(ds As JobDataSet, JobID As Guid, UserName As String, ChainToJobID As Guid)

        ' Walking backwards keeps the remaining indexes valid when Delete removes a newly added
        ' row outright; rows that were already saved are only marked deleted.
        For x As Integer = ds.Job.Rows.Count - 1 To 0 Step -1
            Dim FilterMe As Boolean = False
            If ds.Job(x).JobID = JobID Then FilterMe = True
            If Not ds.Job(x).IsChainToJobIDNull AndAlso Not ds.Job(x).ChainToJobID = NoGuid AndAlso Not ds.Job(x).JobID = ChainToJobID Then FilterMe = True
            If Not FilterMe AndAlso Not ds.Job(x).IsChainFromJobNameNull AndAlso Not ds.Job(x).ChainFromJobName = "" AndAlso Not ds.Job(x).JobID = ChainToJobID Then FilterMe = True
            If ds.Job(x).IsJobTypeNull Then
                If Not ds.Job(x).UserName = UserName Then FilterMe = True
            Else
                Select Case ds.Job(x).JobType
                    Case JobType.Submission
                        If Not ds.Job(x).UserName = UserName Then FilterMe = True
                    Case JobType.Lookup, JobType.Gps
                        FilterMe = True
                    Case JobType.Dispatch
                        If Not ds.Job(x).ExportType = ExportType.Submission Then FilterMe = True
                End Select
            End If
            If FilterMe Then ds.Job(x).Delete()
        Next
        ' The blank row is added after filtering, so the filter never removes it.
        Dim dr As JobDataSet.JobRow = ds.Job.NewJobRow
        dr.JobID = NoGuid
        dr.JobName = ""
        ds.Job.AddJobRow(dr)

    End Sub

#End Region

#Region "InitializeJob"

    ''' <summary>
    ''' Replaces null columns of a job row with defaults, first by job type and then for the columns
    ''' all types share. A null JobType becomes Submission before the Select, so untyped rows get
    ''' the Submission defaults. Non-null values are kept, except where noted below. Nothing is
    ''' ignored, and the row changes in memory only.
    ''' </summary>
    Public Shared Sub InitializeJob(ByRef JobRow As JobDataSet.JobRow)

        If Not JobRow Is Nothing Then
            If JobRow.IsJobTypeNull Then JobRow.JobType = JobType.Submission
            Select Case JobRow.JobType
                Case JobType.Lookup
                    If JobRow.IsExportTypeNull Then JobRow.ExportType = ExportType.CSV
                    If JobRow.IsUploadTargetNull Then JobRow.UploadTarget = ""
                    If JobRow.IsUploadTargetSourceNull Then JobRow.UploadTargetSource = ""
                    ' Lookup jobs default to keeping a snapshot.
                    If JobRow.IsSnapshotNull Then JobRow.Snapshot = True
                    If JobRow.IsSnapshotDateNull Then JobRow.SnapshotDate = Nothing
                    If JobRow.IsAccountNameNull Then JobRow.AccountName = ""
                    If JobRow.IsUploadDescriptionNull Then JobRow.UploadDescription = ""
                    If JobRow.IsMoveDispatchPathNull Then JobRow.MoveDispatchPath = ""
                    If JobRow.IsMoveDispatchFileTypeNull Then JobRow.MoveDispatchFileType = 0
                Case JobType.Submission
                    If JobRow.IsExportTypeNull Then JobRow.ExportType = ExportType.ExcelCsv
                    If JobRow.IsBackUpPreviousFilesNull Then JobRow.BackUpPreviousFiles = False
                    If JobRow.IsClearUnsetValuesNull Then JobRow.ClearUnsetValues = True
                    If JobRow.IsIncludeColumnHeadersNull Then JobRow.IncludeColumnHeaders = True
                    If JobRow.IsIncludeDateInFileNameNull Then JobRow.IncludeDateInFileName = False
                    If JobRow.IsIncludeTimeInFileNameNull Then JobRow.IncludeTimeInFileName = False
                    If JobRow.IsExportImagesNull Then JobRow.ExportImages = False
                    ' An empty table name is treated like a null one.
                    If JobRow.IsTableNameNull Then JobRow.TableName = "Results" Else If JobRow.TableName = "" Then JobRow.TableName = "Results"
                    ' The account name is derived from the job's UserName through DFParser instead
                    ' of being left empty.
                    If JobRow.IsAccountNameNull() Then JobRow.AccountName = DFParser.GetAccountFromRecordIdOrWebserviceId(JobRow.UserName)
                    If JobRow.IsDeletePreviousTableNull Then JobRow.DeletePreviousTable = True
                    If JobRow.IsFormVersionNull Then JobRow.FormVersion = 0
                    If JobRow.IsSnapshotNull Then JobRow.Snapshot = False
                    ' Submission jobs never keep Snapshot on: a stored True is turned off every
                    ' time the row is initialized.
                    If JobRow.Snapshot Then JobRow.Snapshot = False
                    If JobRow.IsUseUnReadDataNull Then JobRow.UseUnReadData = False
                    ' A missing or MinValue BeginDate becomes five days before now, so a new job's
                    ' window starts five days back.
                    If JobRow.IsBeginDateNull Then JobRow.BeginDate = Now.AddDays(-5) Else If JobRow.BeginDate = Date.MinValue Then JobRow.BeginDate = Now.AddDays(-5)
                    If JobRow.IsEndDateNull Then JobRow.EndDate = Nothing
                    If JobRow.IsTempBeginDateNull Then JobRow.TempBeginDate = Nothing
                    If JobRow.IsTempEndDateNull Then JobRow.TempEndDate = Nothing
                    If JobRow.IsLastBeginDateNull Then JobRow.LastBeginDate = Nothing
                    If JobRow.IsLastEndDateNull Then JobRow.LastEndDate = Nothing
                    If JobRow.IsRemoveFromServerNull Then JobRow.RemoveFromServer = False
                    If JobRow.IsSubmissionExportFolderNull Then JobRow.SubmissionExportFolder = ""
                    If JobRow.IsAuthorizationTypeNull Then JobRow.AuthorizationType = ConnectionSP.AuthType.SPClaims
                    If JobRow.IsExportPathNull Then JobRow.ExportPath = ""
                    If JobRow.IsIsFirstUnreadRunNull Then JobRow.IsFirstUnreadRun = True
                    ' The delimiter defaults to the stored string 0009, with DelimiterUseUnicode
                    ' defaulting to True.
                    If JobRow.IsDelimiterNull Then JobRow.Delimiter = "0009"
                    If JobRow.IsLineEndingNull Then JobRow.LineEnding = LineEnding.CrLf
                    If JobRow.IsDelimiterUseUnicodeNull Then JobRow.DelimiterUseUnicode = True
                    If JobRow.IsAttachmentBasePathNull Then JobRow.AttachmentBasePath = ""
                    ' ArchiveSubmissions follows the global default for Submission jobs but
                    ' defaults to False for Gps jobs.
                    If JobRow.IsArchiveSubmissionsNull Then JobRow.ArchiveSubmissions = Vars.Inst.Vals.ArchiveDefault
                    If JobRow.IsConvertGridToTableNull Then JobRow.ConvertGridToTable = False
                    If JobRow.IsNetworkfleetNull Then JobRow.Networkfleet = False
                    If JobRow.IsFleetmaticsNull Then JobRow.Fleetmatics = False
                    If JobRow.IsOverwriteAttachmentsNull Then JobRow.OverwriteAttachments = True
                    If JobRow.IsDownloadBackgroundNull Then JobRow.DownloadBackground = True
                    If JobRow.IsReportTemplateKeyNull Then JobRow.ReportTemplateKey = ""
                Case JobType.Gps
                    If JobRow.IsExportTypeNull Then JobRow.ExportType = ExportType.ExcelCsv
                    If JobRow.IsBackUpPreviousFilesNull Then JobRow.BackUpPreviousFiles = False
                    If JobRow.IsClearUnsetValuesNull Then JobRow.ClearUnsetValues = True
                    If JobRow.IsIncludeColumnHeadersNull Then JobRow.IncludeColumnHeaders = True
                    If JobRow.IsIncludeDateInFileNameNull Then JobRow.IncludeDateInFileName = False
                    If JobRow.IsIncludeTimeInFileNameNull Then JobRow.IncludeTimeInFileName = False
                    If JobRow.IsExportImagesNull Then JobRow.ExportImages = False
                    If JobRow.IsTableNameNull Then JobRow.TableName = "Results" Else If JobRow.TableName = "" Then JobRow.TableName = "Results"
                    If JobRow.IsAccountNameNull Then JobRow.AccountName = ""
                    If JobRow.IsDeletePreviousTableNull Then JobRow.DeletePreviousTable = True
                    If JobRow.IsBeginDateNull Then JobRow.BeginDate = Now.AddDays(-5) Else If JobRow.BeginDate = Date.MinValue Then JobRow.BeginDate = Now.AddDays(-5)
                    If JobRow.IsEndDateNull Then JobRow.EndDate = Nothing
                    If JobRow.IsTempBeginDateNull Then JobRow.TempBeginDate = Nothing
                    If JobRow.IsTempEndDateNull Then JobRow.TempEndDate = Nothing
                    If JobRow.IsLastBeginDateNull Then JobRow.LastBeginDate = Nothing
                    If JobRow.IsLastEndDateNull Then JobRow.LastEndDate = Nothing
                    If JobRow.IsAuthorizationTypeNull Then JobRow.AuthorizationType = ConnectionSP.AuthType.SPClaims
                    If JobRow.IsExportPathNull Then JobRow.ExportPath = ""
                    If JobRow.IsIsFirstUnreadRunNull Then JobRow.IsFirstUnreadRun = True
                    If JobRow.IsDelimiterNull Then JobRow.Delimiter = "0009"
                    If JobRow.IsLineEndingNull Then JobRow.LineEnding = LineEnding.CrLf
                    If JobRow.IsDelimiterUseUnicodeNull Then JobRow.DelimiterUseUnicode = True
                    If JobRow.IsGpsFormatNull Then JobRow.GpsFormat = 0
                    If JobRow.IsRemoveFromServerNull Then JobRow.RemoveFromServer = False
                    If JobRow.IsUseUnReadDataNull Then JobRow.UseUnReadData = False
                    If JobRow.IsArchiveSubmissionsNull Then JobRow.ArchiveSubmissions = False
                Case JobType.Dispatch
                    If JobRow.IsExportTypeNull Then JobRow.ExportType = ExportType.CSV
                    If JobRow.IsTableNameNull Then JobRow.TableName = "Sheet1"
                    If JobRow.IsAccountNameNull() Then JobRow.AccountName = DFParser.GetAccountFromRecordIdOrWebserviceId(JobRow.UserName)
                    If JobRow.IsDeletePreviousTableNull Then JobRow.DeletePreviousTable = False
                    If JobRow.IsFormVersionNull Then JobRow.FormVersion = 0
                    If JobRow.IsPostSQLStatementNull Then JobRow.PostSQLStatement = ""
                    If JobRow.IsStatusSQLStatementNull Then JobRow.StatusSQLStatement = ""
                    If JobRow.IsIncludeColumnHeadersNull Then JobRow.IncludeColumnHeaders = True
                    If JobRow.IsKeyFieldNull Then JobRow.KeyField = ""
                    If JobRow.IsMoveDispatchPathNull Then JobRow.MoveDispatchPath = ""
                    If JobRow.IsMoveDispatchFileTypeNull Then JobRow.MoveDispatchFileType = 0
                    ' Dispatch defaults: a comma-separated status list and a day count of 10.
                    If JobRow.IsSyncDispatchStatusNull Then JobRow.SyncDispatchStatus = "1,2,3,4,5"
                    If JobRow.IsSyncDispatchDaysNull Then JobRow.SyncDispatchDays = 10
            End Select
            If JobRow.IsRunCountNull Then JobRow.RunCount = 0
            If JobRow.IsLastRunDateNull Then JobRow.LastRunDate = Nothing
            If JobRow.IsSubmissionCountNull Then JobRow.SubmissionCount = 0
            If JobRow.IsJobStatusNull Then JobRow.JobStatus = JobStatusType.None
            If JobRow.IsJobStatusMessageNull Then JobRow.JobStatusMessage = ""
            If JobRow.IsCreateDateNull Then JobRow.CreateDate = Now
            If JobRow.IsSQLStatementNull Then JobRow.SQLStatement = ""
            If JobRow.IsSQLStatementEditNull Then JobRow.SQLStatementEdit = False
            If JobRow.IsEditSQLStatementNull Then JobRow.EditSQLStatement = ""
            ' When null, GetEditedSubmissions is derived from EditSQLStatement, which the line
            ' before has already defaulted: an empty statement gives False, any text gives True.
            If JobRow.IsGetEditedSubmissionsNull Then If JobRow.EditSQLStatement = "" Then JobRow.GetEditedSubmissions = False Else JobRow.GetEditedSubmissions = True
            If JobRow.IsDatabasePasswordNull Then JobRow.DatabasePassword = ""
            If JobRow.IsDatabaseUsernameNull Then JobRow.DatabaseUsername = ""
            If JobRow.IsDatabaseServerNull Then JobRow.DatabaseServer = ""
            If JobRow.IsDatabasePortNull Then JobRow.DatabasePort = ""
            If JobRow.IsDatabaseIntegratedAuthNull Then JobRow.DatabaseIntegratedAuth = False
            If JobRow.IsEmailNotificationNull Then JobRow.EmailNotification = False
            If JobRow.IsEmailOnlyOnFailureNull Then JobRow.EmailOnlyOnFailure = True
            If JobRow.IsEmailFromNull Then JobRow.EmailFrom = ""
            If JobRow.IsEmailToNull Then JobRow.EmailTo = ""
            If JobRow.IsEmailServerNull Then JobRow.EmailServer = ""
            If JobRow.IsEmailPortNull Then JobRow.EmailPort = ""
            If JobRow.IsEmailPasswordNull Then JobRow.EmailPassword = ""
            If JobRow.IsEmailUserNameNull Then JobRow.EmailUserName = ""
            If JobRow.IsEmailSSLNull Then JobRow.EmailSSL = False
            If JobRow.IsEmailAttachFileNull Then JobRow.EmailAttachFile = False
            If JobRow.IsScheduleNull Then JobRow.Schedule = False
            If JobRow.IsScheduleIntervalNull Then JobRow.ScheduleInterval = 0
            If JobRow.IsScheduleIntervalTypeNull Then JobRow.ScheduleIntervalType = ScheduleType.Minute
            If JobRow.IsScheduleDaysNull Then JobRow.ScheduleDays = ""
            ' The default schedule window runs from midnight to 23:59 on a fixed date.
            If JobRow.IsScheduleStartNull Then JobRow.ScheduleStart = New Date(2000, 1, 1)
            If JobRow.IsScheduleStopNull Then JobRow.ScheduleStop = New Date(2000, 1, 1, 23, 59, 0)
            If JobRow.IsFilterNull Then JobRow.Filter = ""
            If JobRow.IsBlankDateValueNull Then JobRow.BlankDateValue = ""
            If JobRow.IsChainGroupNull Then JobRow.ChainGroup = 0
            If JobRow.IsChainToJobIDNull Then JobRow.ChainToJobID = NoGuid
            If JobRow.IsChainFromJobNameNull Then JobRow.ChainFromJobName = ""
            If JobRow.IsChainToJobTypeNull Then JobRow.ChainToJobType = JobType.Submission
            If JobRow.IsExportNullsNull Then JobRow.ExportNulls = False
            If JobRow.IsExpandSingleRepeatsNull Then JobRow.ExpandSingleRepeats = False
            If JobRow.IsFileSystemTypeNull Then JobRow.FileSystemType = FileSystemType.FileSystem
            If JobRow.IsAttachmentFileSystemTypeNull Then JobRow.AttachmentFileSystemType = FileSystemType.FileSystem
            If JobRow.IsTemplateFileSystemTypeNull Then JobRow.TemplateFileSystemType = FileSystemType.FileSystem
            If JobRow.IsMakeDataFlatNull Then JobRow.MakeDataFlat = False
            If JobRow.IsDetailProcessTypeNull Then JobRow.DetailProcessType = DetailProcessType.None
            If JobRow.IsSalesforceSandboxNull Then JobRow.SalesforceSandbox = False
            If JobRow.IsUseEncryptionNull Then JobRow.UseEncryption = False
            If JobRow.IsExportOnceNull Then JobRow.ExportOnce = False
            If JobRow.IsErrorCountNull Then JobRow.ErrorCount = 0
            If JobRow.IsTextBytesNull Then JobRow.TextBytes = 0
            If JobRow.IsAttachmentBytesNull Then JobRow.AttachmentBytes = 0
            If JobRow.IsEmailMergeNull Then JobRow.EmailMerge = False
            If JobRow.IsEmailMergeAttachNull Then JobRow.EmailMergeAttach = False
            If JobRow.IsEmailMergeToNull Then JobRow.EmailMergeTo = ""
            If JobRow.IsEmailMergeSubjectNull Then JobRow.EmailMergeSubject = ""
            If JobRow.IsEmailMergeMessageNull Then JobRow.EmailMergeMessage = ""
            If JobRow.IsSMSNull Then JobRow.SMS = False
            If JobRow.IsSMSProviderIDNull Then JobRow.SMSProviderID = 1
            If JobRow.IsSMSNumberNull Then JobRow.SMSNumber = ""
            If JobRow.IsSMSMessageNull Then JobRow.SMSMessage = ""
            If JobRow.IsTemplatePathNull Then JobRow.TemplatePath = ""
        End If

    End Sub

#End Region

#Region "Get Message Components"

#Region "Get Object Data"

    ''' <summary>
    ''' The JobRow overloads of these Get helpers read the component stored for the job into a new
    ''' data set. The JobMessage overloads return the component the message already carries and read
    ''' the stored copy only when that slot is Nothing.
    ''' </summary>
    Private Shared Function GetDevice(Job As JobDataSet.JobRow) As DeviceDataSet

        Dim ds As New DeviceDataSet
        FileHelper.LoadDeviceDataSet(Job.JobID, ds)
        Return ds

    End Function

    Private Shared Function GetDevice(Msg As JobMessage) As DeviceDataSet

        If Not (Msg.Device Is Nothing) Then Return Msg.Device Else Return GetDevice(Msg.Job)

    End Function

    Private Shared Function GetDispatch(Job As JobDataSet.JobRow) As DispatchDataSet

        Dim ds As New DispatchDataSet
        FileHelper.LoadDispatchDataSet(Job.JobID, ds)
        Return ds

    End Function

    Private Shared Function GetDispatch(Msg As JobMessage) As DispatchDataSet

        If Not (Msg.Dispatch Is Nothing) Then Return Msg.Dispatch Else Return GetDispatch(Msg.Job)

    End Function

    Private Shared Function GetSchema(Job As JobDataSet.JobRow) As SchemaDataSet

        Dim ds As New SchemaDataSet
        FileHelper.LoadSchemaDataSet(Job.JobID, ds)
        Return ds

    End Function

    Private Shared Function GetSchema(Msg As JobMessage) As SchemaDataSet

        If Not (Msg.Schema Is Nothing) Then Return Msg.Schema Else Return GetSchema(Msg.Job)

    End Function

    Private Shared Function GetImage(Job As JobDataSet.JobRow) As ImageDataSet

        Dim ds As New ImageDataSet
        FileHelper.LoadImageDataSet(Job.JobID, ds)
        Return ds

    End Function

    Private Shared Function GetImage(Msg As JobMessage) As ImageDataSet

        If Not (Msg.Image Is Nothing) Then Return Msg.Image Else Return GetImage(Msg.Job)

    End Function

    Private Shared Function GetErrors(Job As JobDataSet.JobRow) As ErrorDataSet

        Dim ds As New ErrorDataSet
        FileHelper.LoadErrorDataSet(Job.JobID, ds)
        Return ds

    End Function

    Private Shared Function GetErrors(Msg As JobMessage) As ErrorDataSet

        If Not (Msg.Errors Is Nothing) Then Return Msg.Errors Else Return GetErrors(Msg.Job)

    End Function

    Private Shared Function GetSnapshot(Job As JobDataSet.JobRow) As DataSet

        Dim ds As New DataSet
        FileHelper.LoadSnapshotDataSet(Job.JobID, ds)
        Return ds

    End Function

    Private Shared Function GetSnapshot(Msg As JobMessage) As DataSet

        If Not (Msg.Snapshot Is Nothing) Then Return Msg.Snapshot Else Return GetSnapshot(Msg.Job)

    End Function

    Private Shared Function GetSubmissionKey(Job As JobDataSet.JobRow) As DataSet

        Dim ds As New DataSet
        FileHelper.LoadSubmissionKeyDataSet(Job.JobID, ds)
        Return ds

    End Function

    ''' <summary>
    ''' Unlike the other message overloads, this one ignores the message's contents and always reads
    ''' the stored keys.
    ''' </summary>
    Private Shared Function GetSubmissionKey(Msg As JobMessage) As DataSet

        Return GetSubmissionKey(Msg.Job)

    End Function

    ''' <summary>
    ''' Both GetForm overloads return Nothing, so every JobMessage built by LoadJob carries no form
    ''' set.
    ''' </summary>
    Private Shared Function GetForm() As FormDataSet

        Return Nothing

    End Function

    Private Shared Function GetForm(Msg As JobMessage) As FormDataSet

        Return Nothing

    End Function

    Private Shared Function GetNetworkfleet(Msg As JobMessage)

        If Msg.Networkfleet IsNot Nothing Then Return Msg.Networkfleet Else Return GetNetworkfleet(Msg.Job)

    End Function

    ''' <summary>
    ''' Networkfleet and Fleetmatics data come from Db rather than FileHelper, matching SaveJob,
    ''' which writes them through Db.
    ''' </summary>
    Private Shared Function GetNetworkfleet(Job As JobDataSet.JobRow) As NetworkfleetDataSet

        Dim ds As New NetworkfleetDataSet
        Db.LoadNetworkfleet(ds, Job.JobID)
        Return ds

    End Function

    Private Shared Function GetFleetmatics(Msg As JobMessage)

        If Msg.Fleetmatics IsNot Nothing Then Return Msg.Fleetmatics Else Return GetFleetmatics(Msg.Job)

    End Function

    Private Shared Function GetFleetmatics(Job As JobDataSet.JobRow) As FleetmaticsDataSet

        Dim ds As New FleetmaticsDataSet
        Db.LoadFleetmatics(ds, Job.JobID)
        Return ds

    End Function

#End Region

#Region "Conversion To Contracts"

    ''' <summary>
    ''' A message with a non-empty FileName becomes a contract built from the ID and file name only,
    ''' without command and source; otherwise command, ID and source are carried. In Visual Basic a
    ''' Nothing FileName compares equal to an empty string, so it takes the second path.
    ''' GetMessageFromContract mirrors this rule.
    ''' </summary>
    Public Shared Function GetContractFromMessage(JobIDMessage As JobIDMessage) As JobIDContract

        If JobIDMessage.FileName <> "" Then
            Return New JobIDContract(JobIDMessage.JobID, JobIDMessage.FileName)
        End If
        Return New JobIDContract(JobIDMessage.Command, JobIDMessage.JobID, JobIDMessage.Source)

    End Function

    Public Shared Function GetMessageFromContract(JobIDContract As JobIDContract) As JobIDMessage

        If JobIDContract.FileName <> "" Then
            Return New JobIDMessage(JobIDContract.JobID, JobIDContract.FileName)
        End If
        Return New JobIDMessage(JobIDContract.Command, JobIDContract.JobID, JobIDContract.Source)

    End Function

    ''' <summary>
    ''' Copies the message field by field in the constructor's positional order. The ninth slot is
    ''' passed as Nothing in both directions, so whatever it holds is not carried across.
    ''' </summary>
    Public Shared Function GetContractFromMessage(JobMessage As JobMessage) As JobContract

        Return New JobContract(JobMessage.Command, JobMessage.Source, JobMessage.Job, JobMessage.Schema, _
                               JobMessage.Image, JobMessage.Errors, JobMessage.Snapshot, JobMessage.Form, Nothing, _
                               JobMessage.ResultTable, JobMessage.Dispatch, JobMessage.Device, JobMessage.SubmissionKeyValue, JobMessage.Jobs, JobMessage.SubmissionList,
                               JobMessage.Networkfleet, JobMessage.Fleetmatics)

    End Function

    ''' <summary>
    ''' Reverse of GetContractFromMessage, using the same slot order.
    ''' </summary>
    Public Shared Function GetMessageFromContract(JobContract As JobContract) As JobMessage

        Return New JobMessage(JobContract.Command, JobContract.Source, JobContract.Job, JobContract.Schema, _
                              JobContract.Image, JobContract.Errors, JobContract.Snapshot, JobContract.Form, _
                              Nothing, JobContract.ResultTable, JobContract.Dispatch, JobContract.Device, _
                              JobContract.SubmissionKeyValue, JobContract.Jobs, JobContract.SubmissionList,
                              JobContract.Networkfleet, JobContract.Fleetmatics)

    End Function

#End Region

#End Region

End Class
