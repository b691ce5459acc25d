Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities

Public Class DFExport

#Region "Public Methods"

    Public Shared Sub UploadTable(ByVal dt As DataTable, ByRef Job As JobDataSet.JobRow, ByVal boFile As Boolean, ByVal OldSnapshot As DataSet, ByRef Result As JobResult, MsgSender As MessageSender)
        Dim Password = (New Encryption).Decrypt(Job.Password)
        Dim Description As String = Job.UploadDescription
        If Description = "" Then Description = " "
        Dim PayLoad As String = ""
        Dim Key As String = GetKey(Job.UserName, Password, Job.AccountName, Job.UploadTarget, Result, dt, Job.JobID, Job.JobName, MsgSender, Job.TextBytes)
        If Result.Success Then
            Dim dtRowCount As Integer = dt.Rows.Count
            If dtRowCount > 0 Then
                Dim RowMoveCount As Integer = 100
                Dim FoundCryptoError As Boolean = False
                Dim crypto As Encryption
                If Vars.Inst.License.Features.HasFlag(SharedConstants.Features.AdvancedEncryption) AndAlso
                    Job.UseEncryption Then
                    'add encrypt
                    Dim tb() As Byte = Vars.Inst.EncryptionKey_Clear
                    ' With no key bytes, crypto stays Nothing, so values are sent unencrypted.
                    ' FoundCryptoError is then passed to UploadLookup as EncryptOnServer, which
                    ' only the Create call uses.
                    If tb.Length > 0 Then
                        crypto = New Utilities.Encryption(tb)
                    Else
                        FoundCryptoError = True
                    End If
                End If
                If dtRowCount > 100 Then
                    PayLoad = BuildLookupFormat(dt, 0, 100, True, crypto)
                    Dim sl As Integer = PayLoad.Length
                    ' The sample is built with the same crypto object as the real batches, so its
                    ' length includes any hex expansion. The batch size is 1,200,000 divided by
                    ' the sample length: a 60,000-character sample gives CInt(1200000 / 60000) =
                    ' 20 rows per request. With 100 rows or fewer, RowMoveCount stays 100, so the
                    ' whole table goes in one request.
                    RowMoveCount = CInt(1200000 / sl)
                End If
                Dim StartAtRow As Integer = 0
                Dim Command As String
                ' An empty key means no lookup with this name and matching columns was found, or
                ' the lookup list could not be read. Result.Success is checked above, so this
                ' branch is reached only with no recorded failure.
                If Key = "" Then
                    Command = "Create"
                ElseIf CanAppendUploadRows(Job, dt, OldSnapshot) Then
                    Command = "Append"
                    If Job.ExportOnce Then
                        StartAtRow = 0
                    Else
                        ' The snapshot rows were uploaded by an earlier run, so appending starts
                        ' just after them. With ExportOnce every row is appended from row 0.
                        StartAtRow = OldSnapshot.Tables(0).Rows.Count
                    End If
                Else
                    Command = "Update"
                End If
                'end set up for single call. now set up for multiple
                Dim iterMinus1 = (dtRowCount - StartAtRow) \ RowMoveCount
                Dim remainder = ((dtRowCount - StartAtRow) Mod RowMoveCount)
                Dim curr = 0
                Dim fin = False
                Do Until iterMinus1 <= 0
                    Dim MinRows = curr * RowMoveCount + StartAtRow
                    Dim MaxRows = ((curr + 1) * RowMoveCount) - 1 + StartAtRow
                    ' The final-request flag goes on the last full batch only when no remainder
                    ' request will follow it.
                    If remainder = 0 And iterMinus1 = 1 Then fin = True
                    If Vars.Inst.EndJobs Then
                        Exit Do
                    End If
                    MsgSender.PostStatus(String.Format(My.Resources.General.UploadingRecords, Job.JobName, MinRows + 1, MaxRows + 1), Job.JobID)
                    PayLoad = BuildLookupFormat(dt, MinRows, MaxRows, boFile, crypto)
                    UploadLookup(Job.UserName, Password, Job.AccountName, Job.UploadTarget, Description, Key, PayLoad, Command, Result, MaxRows - MinRows + 1, Job.JobID, Job.JobName, MsgSender, fin, Job.TextBytes, FoundCryptoError)
                    If Not Result.Success Then
                        Exit Do
                    End If
                    ' Once Create succeeds, the new lookup's key is fetched so later Append
                    ' batches have a target.
                    If Command = "Create" Then Key = GetKey(Job.UserName, Password, Job.AccountName, Job.UploadTarget, Result, dt, Job.JobID, Job.JobName, MsgSender, Job.TextBytes)
                    ' Only the first batch may create or replace the lookup. Every later batch
                    ' adds to what that first request left, so Update empties the lookup just
                    ' once.
                    If curr = 0 Then Command = "Append"
                    curr += 1
                    iterMinus1 -= 1
                Loop
                ' If no full batch ran, Command is still Create, Update or Append as first chosen.
                ' This request always carries the final-request flag.
                If Result.Success AndAlso remainder > 0 Then
                    Dim MinRows = curr * RowMoveCount + StartAtRow
                    Dim MaxRows = curr * RowMoveCount + remainder - 1 + StartAtRow
                    PayLoad = BuildLookupFormat(dt, MinRows, MaxRows, boFile, crypto)
                    UploadLookup(Job.UserName, Password, Job.AccountName, Job.UploadTarget, Description, Key, PayLoad, Command, Result, MaxRows - MinRows + 1, Job.JobID, Job.JobName, MsgSender, True, Job.TextBytes, FoundCryptoError)
                End If
                ' The key is stored even after a failed upload. The JobMessage overload of
                ' DeleteLookup reads it from UploadTargetSource.
                Job.UploadTargetSource = Key
                If Result.Success Then
                    ' Only rows sent by this run are counted, so an append counts just the rows
                    ' after StartAtRow.
                    Result.SetRecordExportCount(dtRowCount - StartAtRow)
                End If
            Else
                ' An empty result table empties the existing lookup rather than leaving old rows
                ' behind.
                If Key <> "" Then
                    DeleteLookup(Job.UserName, Password, Job.AccountName, Key, Job.JobID, Job.JobName, MsgSender, True)
                End If
            End If
        End If
    End Sub

#Region "Attachments"

    Public Shared Sub ExportAttachments(ByRef Job As JobDataSet.JobRow, ByVal AttachmentTable As DataTable, ByVal Result As JobResult, ByVal Cn As OutConnectionLocal, ByVal IsEdit As Boolean, ByVal MsgSender As MessageSender, ByVal IsDelete As Boolean)

        If AttachmentTable Is Nothing Then Exit Sub

        Select Case Job.ExportType
            Case SharedConstants.ExportType.CouchDB
                'do nothing
            Case Else
                If AttachmentTable.Rows.Count > 0 Then
                    Dim fileSystemType = CType(Job.AttachmentFileSystemType, SharedConstants.FileSystemType)
                    Dim AttachmentThreads As Integer = AttachmentTable.Rows.Count
                    If AttachmentThreads > My.Settings.AttachmentThreads Then AttachmentThreads = My.Settings.AttachmentThreads
                    ' Remote file systems get one thread, so attachments are saved there one at a
                    ' time.
                    If fileSystemType = SharedConstants.FileSystemType.Remote Then AttachmentThreads = 1
                    Dim PreviousError As Exception = Nothing
                    Dim LocalJob = Job
                    ' Results are fully buffered and counted below on this thread, so the Result
                    ' counters and Job.AttachmentBytes are only updated after all workers finish.
                    Dim ResultCollection = (From dr In AttachmentTable.AsEnumerable().AsParallel().WithMergeOptions(ParallelMergeOptions.FullyBuffered).
                        WithDegreeOfParallelism(AttachmentThreads) Select
                            ExportAttachment(LocalJob, dr, fileSystemType, Result.RecordId, Cn, IsEdit, MsgSender, PreviousError)).ToList

                    For Each ar In ResultCollection
                        ' Nothing comes back when jobs are ending, when a later retry is cut short
                        ' by EndJobs, or when the row has no address in column 9. Each of these
                        ' counts as one attachment error.
                        If ar Is Nothing Then
                            Result.IncrementAttachmentError()
                        Else
                            For z As Integer = 0 To ar.AttachmentExportCount - 1
                                Result.IncrementAttachmentExport()
                            Next
                            For z As Integer = 0 To ar.AttachmentErrorCount - 1
                                Result.IncrementAttachmentError()
                            Next
                            If ar.PerSubmissionError <> "" Then Result.AddSubmissionError(ar.PerSubmissionError, 1)
                            Job.AttachmentBytes += ar.AttachmentBytes
                        End If
                    Next
                End If
        End Select
    End Sub

    Private Shared Function ExportAttachment(ByVal Job As JobDataSet.JobRow,
                                             ByVal dr As DataRow,
                                             ByVal AttachmentFileSystemType As SharedConstants.FileSystemType,
                                             ByVal RecordId As String,
                                             ByVal Cn As OutConnectionLocal,
                                             ByVal IsEdit As Boolean,
                                             ByVal MsgSender As MessageSender,
                                             ByRef PreviousError As Exception) As JobResult

        If Vars.Inst.EndJobs Then Return Nothing

        ' Column 9 holds the address the attachment stream is fetched from. A row without one is
        ' not fetched.
        If dr(9) = "" Then Return Nothing

        Dim ResultPart As New JobResult(Job.JobID, SharedConstants.JobType.Attachment, Vars.Inst.Debug)
        Dim BoPosted As Boolean = False
        ' Each attempt is tried only when the previous one returned no stream, with a one-second
        ' pause between attempts. If RequestRetryCount is 0, no attempt runs and the row is
        ' reported as an error.
        For i As Integer = 0 To My.Settings.RequestRetryCount - 1
            If Vars.Inst.EndJobs Then Return Nothing
            If i = 0 Then
                MsgSender.PostStatus(String.Format(My.Resources.General.StatusExportingAttachment, Job.JobName, dr(11)), Job.JobID)
            Else
                MsgSender.PostStatus(String.Format(My.Resources.General.StatusExportingAttachmentAttempt, Job.JobName, dr(11), i + 1), Job.JobID)
            End If

            Using ms As System.IO.MemoryStream = DFRequest.GetImageResponse(dr(9), RecordId, Job.ArchiveSubmissions, Job.JobID, IsEdit, ResultPart.AttachmentBytes, Job.ReportTemplateKey)
                If ms IsNot Nothing Then
                    If Vars.Inst.EndJobs Then Return Nothing
                    Select Case Job.ExportType
                        Case SharedConstants.ExportType.Salesforce
                            Cn.SFConnection.ExportAttachment(dr(11), dr(10), ms, ResultPart, IsEdit)
                        Case Else
                            OutLocal.SaveAttachmentToDisk(AttachmentFileSystemType, Cn.AttachmentFileSystemClient, dr(10), ms, ResultPart, Job.JobID, Job.OverwriteAttachments, PreviousError)
                    End Select
                    ' A stream that arrived counts as posted even if the save records its own
                    ' error in ResultPart, so no retry follows.
                    BoPosted = True
                End If
            End Using
            If BoPosted Then Exit For
            If Vars.Inst.EndJobs Then Return ResultPart
            Threading.Thread.Sleep(1000)
        Next
        If Not BoPosted Then
            Dim ErrMsg = "No image stream found at " & dr(9)
            ResultPart.IncrementAttachmentError()
            ResultPart.AddSubmissionError(ErrMsg, 1)
        End If
        Return ResultPart
    End Function

#End Region

    Private Shared Function GetKey(ByVal UserName As String, ByVal Password As String, ByVal AccountName As String, ByVal UploadTarget As String, ByRef Result As JobResult, ByVal dt As DataTable, ByVal JobID As Guid, ByVal JobName As String, MsgSender As MessageSender, ByRef TextBytes As Double) As String
        Dim NewReceived As Boolean
        Dim TablesResponse = GetLookupTablesText(JobID, AccountName, UserName, Password, JobName, Result, MsgSender, NewReceived, TextBytes, False)
        Dim KeyReturn As String = ""
        ' The cached lookup list is tried first. The server is asked again only if the name is
        ' missing, or the columns differ and the list was not already fresh. This gives at most
        ' one refresh per call.
        If TablesResponse <> "" Then
            KeyReturn = DFParser.GetLookupKeyByTableName(TablesResponse, UploadTarget, JobID)
            If KeyReturn = "" AndAlso Not NewReceived Then
                TablesResponse = GetLookupTablesText(JobID, AccountName, UserName, Password, JobName, Result, MsgSender, NewReceived, TextBytes, True)
                If TablesResponse <> "" Then KeyReturn = DFParser.GetLookupKeyByTableName(TablesResponse, UploadTarget, JobID)
            End If
            If KeyReturn <> "" Then
                Dim UploadColumns As List(Of String) = DFParser.GetColumnsByKey(TablesResponse, KeyReturn, JobID)
                Dim errMessage As String
                errMessage = MatchUploadColumns(dt, UploadColumns)
                If errMessage = "" Then
                    Return KeyReturn
                Else
                    ' The list was just fetched from the server, so a refresh cannot help and the
                    ' column mismatch is reported.
                    If NewReceived Then
                        Result.AddGeneralError(Global.dalreVex.Sync.Shared.My.Resources.General.ErrorUploadColumns)
                    Else
                        TablesResponse = GetLookupTablesText(JobID, AccountName, UserName, Password, JobName, Result, MsgSender, NewReceived, TextBytes, True)
                        If TablesResponse <> "" Then
                            KeyReturn = DFParser.GetLookupKeyByTableName(TablesResponse, UploadTarget, JobID)
                            If KeyReturn <> "" Then
                                UploadColumns = DFParser.GetColumnsByKey(TablesResponse, KeyReturn, JobID)
                                Dim errMessage2 As String
                                errMessage2 = MatchUploadColumns(dt, UploadColumns)
                                If errMessage2 = "" Then
                                    Return KeyReturn
                                Else
                                    Result.AddGeneralError(errMessage2)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' An empty key means both "not found" and "failed". The caller treats it as Create unless
        ' an error has made Result.Success false.
        Return ""
    End Function

    Private Shared Function GetLookupTablesText(ByVal JobID As Guid, ByVal AccountCode As String, ByVal UserName As String, ByVal Password As String, ByVal JobName As String, ByRef Result As JobResult, ByVal MsgSender As MessageSender, ByRef NewReceived As Boolean, ByRef TextBytes As Double, Optional ByVal Refresh As Boolean = False) As String
        ' NewReceived is true only for data that came from the server and passed the error check.
        ' Only that data is written back to the cache file.
        NewReceived = False
        Dim TablesResponse As String
        If Refresh Then
            TablesResponse = dalreVex.Sync.Shared.DFRequest.GetLookupTablesResponse(UserName, Password, AccountCode, JobID, JobName, MsgSender, TextBytes, 1)
            NewReceived = True
        Else
            TablesResponse = FileHelper.GetLookupTables(JobID, AccountCode)
            Dim tablemessage = dalreVex.Sync.Shared.DFParser.CheckPayloadForError(TablesResponse, False)
            ' A cached file holding an error payload is discarded and replaced by a server fetch.
            If tablemessage <> "" Then
                tablemessage = "LookupTables.xml contains: " & tablemessage
                dalreVex.Sync.Shared.LogHelper.Log(tablemessage, "GetLookupTablesFile", JobID, TraceEventType.Information)
                TablesResponse = ""
            End If
            If TablesResponse = "" Then
                TablesResponse = dalreVex.Sync.Shared.DFRequest.GetLookupTablesResponse(UserName, Password, AccountCode, JobID, JobName, MsgSender, TextBytes, 1)
                NewReceived = True
            End If
        End If
        Dim Message = dalreVex.Sync.Shared.DFParser.CheckPayloadForError(TablesResponse, False)
        If Message <> "" Then
            Message = "Get Lookup Tables Error: " & Message
            dalreVex.Sync.Shared.LogHelper.Log(Message, "GetLookupTablesText", JobID, TraceEventType.Information)
            Result.AddGeneralError(Message)
            NewReceived = False
            Return ""
        End If

        If NewReceived Then FileHelper.SaveLookupTables(JobID, TablesResponse, AccountCode)

        Return TablesResponse
    End Function

    Private Shared Function MatchUploadColumns(ByVal dt As DataTable, ByVal Columns As List(Of String)) As String
        ' Columns must match in count, order and exact name. A renamed or reordered column makes
        ' the existing lookup unusable for this table.
        If dt.Columns.Count <> Columns.Count Then
            Return Global.dalreVex.Sync.Shared.My.Resources.General.ErrorUploadColumns & " " & String.Format(Global.dalreVex.Sync.Shared.My.Resources.General.ErrorUploadColumnsCount, Columns.Count, dt.Columns.Count)
        Else
            For i As Integer = 0 To dt.Columns.Count - 1
                If dt.Columns(i).ColumnName <> Columns(i) Then Return Global.dalreVex.Sync.Shared.My.Resources.General.ErrorUploadColumns & " " & String.Format(Global.dalreVex.Sync.Shared.My.Resources.General.ErrorUploadColumnsName, Columns(i), dt.Columns(i).ColumnName)
            Next
        End If
        Return ""
    End Function

    Private Shared Function CanAppendUploadRows(ByVal Job As dalreVex.Sync.Model.JobDataSet.JobRow, ByVal dt As DataTable, ByVal Snapshot As DataSet) As Boolean
        ' ExportOnce always appends, whether or not a snapshot exists.
        If Job.ExportOnce Then Return True
        If Not Job.Snapshot Then Return False
        If Snapshot Is Nothing Then Return False
        If Snapshot.Tables.Count <> 1 Then Return False
        ' Appending needs dt to hold strictly more rows than the snapshot, and each snapshot row
        ' must equal, by column values, the dt row at the same index. Example: a snapshot of 80
        ' rows and 100 rows in dt with the first 80 equal appends rows 80-99.
        If dt.Rows.Count <= Snapshot.Tables(0).Rows.Count Then Return False
        Dim comparer = DataRowComparer.Default
        For i As Int32 = 0 To Snapshot.Tables(0).Rows.Count - 1
            If Not comparer.Equals(Snapshot.Tables(0).Rows(i), dt.Rows(i)) Then Return False
        Next
        Return True
    End Function

    Private Shared Function UploadLookup(ByVal UserName As String, ByVal Password As String, ByVal AccountName As String, ByVal UploadTarget As String, ByVal Description As String, ByVal Key As String, ByVal Payload As String, ByVal Command As String, ByRef Result As JobResult, ByVal RowCount As Integer, ByVal JobID As Guid, JobName As String, ByVal MsgSender As MessageSender, ByVal IsFinalRequest As Boolean, ByRef TextBytes As Double, EncryptOnServer As Boolean) As String
        Dim msg As String
        Select Case Command
            Case "Create"
                msg = dalreVex.Sync.Shared.DFRequest.GetCreateLookupResponse(UserName,
                                                                            Password,
                                                                            AccountName,
                                                                            UploadTarget,
                                                                            Description,
                                                                            Payload,
                                                                            JobID,
                                                                            JobName,
                                                                            MsgSender,
                                                                            IsFinalRequest,
                                                                            TextBytes,
                                                                            EncryptOnServer,
                                                                            1)
            Case "Update"
                ' Update first empties the lookup's existing rows, without the final flag, then
                ' sends the new rows.
                DeleteLookup(UserName, Password, AccountName, Key, JobID, JobName, MsgSender, False)
                msg = dalreVex.Sync.Shared.DFRequest.GetUpdateLookupResponse(UserName,
                                                                            Password,
                                                                            AccountName,
                                                                            UploadTarget,
                                                                            Description,
                                                                            Key,
                                                                            Payload,
                                                                            JobID,
                                                                            JobName,
                                                                            MsgSender,
                                                                            IsFinalRequest,
                                                                            TextBytes,
                                                                            1)
            Case "Append"
                msg = dalreVex.Sync.Shared.DFRequest.GetAppendLookupResponse(UserName,
                                                                            Password,
                                                                            AccountName,
                                                                            UploadTarget,
                                                                            Key,
                                                                            Description,
                                                                            Payload,
                                                                            JobID,
                                                                            JobName,
                                                                            MsgSender,
                                                                            IsFinalRequest,
                                                                            TextBytes,
                                                                            1)
        End Select
        Dim message As String = dalreVex.Sync.Shared.DFParser.CheckPayloadForError(msg, True)
        If message <> "" Then
            message = message & " " & Command & " " & RowCount & " records."
            If Vars.Inst.Debug Then
                LogHelper.Log(message, "Upload Server Error", JobID, TraceEventType.Information)
            Else
                LogHelper.Log(message & " Payload: " & Payload, "Upload Server Error", JobID, TraceEventType.Information)
            End If
            Result.AddGeneralError(message)
        End If
        ' An empty return means the server reported no error.
        Return message
    End Function

    Public Shared Sub DeleteLookup(ByVal Msg As JobMessage, MsgSender As MessageSender, ByVal IsFinalRequest As Boolean)
        Dim Password = (New Encryption).Decrypt(Msg.Job.Password)
        DeleteLookup(Msg.Job.UserName, Password, Msg.Job.AccountName, Msg.Job.UploadTargetSource, Msg.Job.JobID, Msg.Job.JobName, MsgSender, IsFinalRequest)
    End Sub

    Public Shared Sub DeleteLookup(ByVal UserName As String, ByVal Password As String, ByVal AccountName As String, ByVal Key As String, ByVal JobID As Guid, JobName As String, MsgSender As MessageSender, ByVal IsFinalRequest As Boolean)
        Dim bo = True
        Dim Iteration = 0
        Dim Message As String
        Dim response As String
        Do While bo
            If Vars.Inst.EndJobs Then Exit Do
            response = DFRequest.GetDeleteLookupResponse(UserName, Password, AccountName, Key, JobID, JobName, MsgSender, False, 1)
            Message = DFParser.CheckPayloadForError(response, False)
            If Message <> "" Then
                bo = True
                LogHelper.Log(Message, "DeleteLookup", JobID, TraceEventType.Error)
            Else
                bo = DFParser.GetHasMoreRecords(response, JobID)
            End If
            Iteration += 1
            ' The loop keeps calling while the server reports an error or says more records
            ' remain. With a limit of 3, the third such call throws. With a limit of 0, the first
            ' call is exempt and the second throws.
            If bo AndAlso Iteration >= Vars.Inst.Vals.MaxLookupDeleteAttempts AndAlso Not (Vars.Inst.Vals.MaxLookupDeleteAttempts = 0 And Iteration = 1) Then
                Throw New Exception("deleteLookupTableData called " & Iteration.ToString & " times. Aborting delete. You may need to increase the number of delete attempts under Tools > Options > Jobs > Lookup. You may also need to update the username and password used by this job.")
            End If
        Loop
        ' The closing call with the final flag set is sent separately, after the batched deletes
        ' have stopped.
        If IsFinalRequest AndAlso Not Vars.Inst.EndJobs Then
            response = DFRequest.GetDeleteLookupResponse(UserName, Password, AccountName, Key, JobID, JobName, MsgSender, True, 1)
        End If
    End Sub

    Private Shared Sub TempUpload(ByVal dt As DataTable, ByVal Job As JobDataSet.JobRow, ByVal boFile As Boolean, ByRef Result As JobResult)
        Dim PayLoad As String = ""
        Dim Delimiter As String = ","
        Dim DelimiterQuote As String = Chr(34)
        Dim RowCount As Int32 = 0

        If dt.Rows.Count > 0 Then
            For Each dc As DataColumn In dt.Columns
                PayLoad += DelimiterQuote & dc.ColumnName & DelimiterQuote & Delimiter
            Next
            PayLoad = PayLoad.Remove(PayLoad.Length - 1, 1)
            For Each dr As DataRow In dt.Rows
                If boFile = False Then
                    RowCount += 1
                End If
                PayLoad += vbCrLf
                For i As Integer = 0 To dt.Columns.Count - 1
                    PayLoad += DelimiterQuote & dr.Item(i).ToString() & DelimiterQuote & Delimiter
                Next
                PayLoad = PayLoad.Remove(PayLoad.Length - 1, 1)
                ' When boFile is False, at most two data rows are written. When it is True, every
                ' row is written.
                If RowCount > 1 Then Exit For
            Next
        End If

        If PayLoad <> "" Then
            Dim fstm As System.IO.FileStream = Nothing
            Dim strmWrite As System.IO.StreamWriter = Nothing
            Try
                Dim location As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\" & Job.UploadTarget & ".csv"
                ' FileMode.Create overwrites any earlier file for the same upload target.
                fstm = New System.IO.FileStream(location, IO.FileMode.Create)
                strmWrite = New System.IO.StreamWriter(fstm)
                strmWrite.Write(PayLoad)
                Result.AddMessage(location & " created.")
            Catch ex As System.Exception
                Result.AddMessage(ex.Message)
            Finally
                If Not strmWrite Is Nothing Then strmWrite.Close()
                If Not fstm Is Nothing Then fstm.Close()
            End Try
            ' This reports the full table's row count, even when fewer rows were written.
            Result.AddMessage(String.Format(My.Resources.General.RecordsUploaded, dt.Rows.Count.ToString()))
        Else
            Result.AddMessage(My.Resources.General.NoRecords)
        End If

    End Sub

    Private Shared Function BuildLookupFormat(ByVal dt As DataTable, ByVal StartAtIndex As Integer, ByVal EndAtIndex As Integer, ByVal boFile As Boolean, Encrypt As Encryption) As String
        Dim PayLoad As String = ""
        Dim Delimiter As String = ","
        Dim DelimiterQuote As String = ControlChars.Quote
        Dim EndLine As String = "@END_LINE;"
        Dim RowCount As Int32 = 0
        If dt.Rows.Count > StartAtIndex AndAlso dt.Columns.Count > 0 Then
            For Each dc As DataColumn In dt.Columns
                PayLoad += DelimiterQuote & dc.ColumnName & DelimiterQuote & Delimiter
            Next
            If PayLoad.Length > 0 Then PayLoad = PayLoad.Remove(PayLoad.Length - 1, 1)
            PayLoad += EndLine
            For i As Integer = StartAtIndex To EndAtIndex
                RowCount += 1
                PayLoad += vbCrLf
                For j As Integer = 0 To dt.Columns.Count - 1
                    Dim bld = dt.AsEnumerable(i)(j).ToString
                    ' CRLF inside a value would split the row, so it is sent as "<br>".
                    bld = bld.Replace(vbCrLf, "<br>")
                    If Encrypt Is Nothing Then
                        ' Unencrypted values double embedded quotes, CSV style. Encrypted values
                        ' are hex, so they hold no quotes to escape.
                        bld = bld.Replace(DelimiterQuote, DelimiterQuote & DelimiterQuote)
                    Else
                        bld = Encrypt.EncryptToHex(bld)
                    End If
                    PayLoad += DelimiterQuote & bld & DelimiterQuote & Delimiter
                Next
                PayLoad = PayLoad.Remove(PayLoad.Length - 1, 1)
                PayLoad += EndLine
                ' When boFile is False, at most two data rows are written, whatever range was
                ' asked for.
                If Not boFile And RowCount > 1 Then Exit For
            Next
        End If
        Return PayLoad
    End Function

#End Region

End Class
