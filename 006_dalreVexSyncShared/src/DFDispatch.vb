' Keeps a local dispatch table in step with a remote dispatch service, and also builds upload
' payloads and field lists for dispatch jobs. GetDispatchStatusToSync works in one of two modes.
' In one, it collects remote keys for each configured status through ProcessDispatchSync; in the
' other, it narrows the local rows by status and age. Either way it then requests each key's
' detail into a return set, copies changes into the caller's local set, and drops unchanged rows.
' It can also add form-template columns filled from submissions. UploadDispatch turns one DataRow
' into a quoted header line and value line, and returns the dispatch row parsed from the reply.
' The two GetFields overloads build field lists, one from a form template and one from the first
' submission, walking nested groups with ProcessGroupResponse, ProcessResponse and GetDataType.
Imports dalreVex.Sync.Model.DispatchDataSet
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities

Public Class DFDispatch
    ''' <summary>
    ''' Mutates LocalDataSet in place: rows are removed, updated or imported, and changes are
    ''' accepted. The caller's copy is therefore the new baseline, even if an exception is thrown
    ''' partway through. The returned set holds only rows whose fetched detail is new or differs
    ''' from the local row.
    ''' </summary>
    Public Shared Function GetDispatchStatusToSync(ByRef Job As JobDataSet.JobRow, ByRef LocalDataSet As DispatchDataSet, ByVal MsgSender As MessageSender) As DispatchDataSet
        ' With no status SQL configured, the method returns Nothing rather than an empty set, so
        ' callers must check for Nothing.
        If Job.StatusSQLStatement = "" Then Return Nothing

        Dim ReturnDS As New DispatchDataSet
        'check status and last status date against RemoteStatus and update app as necessary
        Dim Statuslist() As String = Job.SyncDispatchStatus.Split(",")
        Dim Today As DateTime = DateTime.UtcNow()
        ' Cut-off for the limited branch. For example, with SyncDispatchDays = 7, a row whose
        ' status date is more than seven days before the current UTC time is dropped.
        Dim MinDate As DateTime = Today.AddDays(-Job.SyncDispatchDays)

        Dim Encrypt As New Encryption
        ' Decrypted once and reused for every list and submission request in this call.
        Dim Password As String = Encrypt.Decrypt(Job.Password)

        'set submitdate to now if missing
        For Each dr As DispatchDataSet.DispatchRow In LocalDataSet.Dispatch.Rows
            ' A missing status date is stamped with the current UTC time, so the row counts as
            ' fresh for the age cut-off. This also means the later date comparison never reads a
            ' null value.
            If dr.IsDispatchStatusDateNull Then
                dr.DispatchStatusDate = DateTime.UtcNow
            End If
        Next
        ' Commits the stamped dates so they are not left as pending edits in the caller's set.
        LocalDataSet.AcceptChanges()

        'Get list of Keys and their Statuses
        If Job.SyncDispatchAllItems = True Then
            ' Gathers the remote keys from every status list into one set. FindByDispatchKey below
            ' looks rows up by DispatchKey.
            Dim RemoteDataSet As New DispatchDataSet
            For Each Status As SharedConstants.DispatchStatus In Statuslist
                ProcessDispatchSync(Job, Password, Status, RemoteDataSet, MsgSender)
            Next
            RemoteDataSet.AcceptChanges()
            'process any removed keys
            For i As Integer = LocalDataSet.Dispatch.Rows.Count - 1 To 0 Step -1
                Dim rLocal As DispatchDataSet.DispatchRow = LocalDataSet.Dispatch(i)
                Dim rRemote As DispatchDataSet.DispatchRow = RemoteDataSet.Dispatch.FindByDispatchKey(rLocal.DispatchKey)
                If rRemote Is Nothing Then
                    ' A local key missing from every remote list is moved into the remote set with
                    ' RemovedFromList status, keeping its local name, date and action. Its detail
                    ' is therefore still requested below, and it is removed from the local set.
                    RemoteDataSet.Dispatch.AddDispatchRow(rLocal.DispatchKey, SharedConstants.DispatchProcessStatus.RemovedFromList,
                                                          rLocal.DispatchStatusName, rLocal.DispatchStatusDate,
                                                          rLocal.DispatchActionStatus)
                    LocalDataSet.Dispatch.Rows.RemoveAt(i)
                End If
            Next
            LocalDataSet.AcceptChanges()
            RemoteDataSet.AcceptChanges()
            'only sync those that have changed from what we already have
            If Not Job.SyncDispatchDetectActionChanges Then
                For i As Integer = RemoteDataSet.Dispatch.Rows.Count - 1 To 0 Step -1
                    Dim rRemote As DispatchDataSet.DispatchRow = RemoteDataSet.Dispatch(i)
                    Dim rLocal As DispatchDataSet.DispatchRow = LocalDataSet.Dispatch.FindByDispatchKey(rRemote.DispatchKey)
                    If Not rLocal Is Nothing Then
                        If rRemote.DispatchStatus = rLocal.DispatchStatus Then
                            RemoteDataSet.Dispatch.Rows.RemoveAt(i)
                        End If
                    End If
                Next
                RemoteDataSet.AcceptChanges()
            End If
            'sync the rest of them
            For i = 0 To RemoteDataSet.Dispatch.Rows.Count - 1
                Dim ResponseData As String = ""
                Dim ErrorMessage As String = ""
                MsgSender.PostStatus(String.Format(My.Resources.General.StatusRequestingDispatchDetail, Job.JobName, i + 1, RemoteDataSet.Dispatch.Rows.Count), Job.JobID)
                ResponseData = DFRequest.GetDispatchStatusResponse(RemoteDataSet.Dispatch(i).DispatchKey, Job.JobID, Job.JobName,
                                                            MsgSender, Job.TextBytes, 1)
                ErrorMessage = DFParser.CheckPayloadForError(ResponseData, False)
                ' An error in any single reply aborts the whole sync. By this point, local
                ' removals have already been accepted and ReturnDS may be partly filled.
                If ErrorMessage <> "" Then
                    Throw New ApplicationException(ErrorMessage)
                Else
                    ' The parsed detail for this key is appended to ReturnDS, which the comparison
                    ' pass below checks against the local rows.
                    DFParser.LoadDispatchStatus(ResponseData, ReturnDS, RemoteDataSet.Dispatch(i).DispatchKey, Job.JobID)
                End If
            Next
            ReturnDS.AcceptChanges()
        Else 'limited dispatch sync
            'only do accepted statuss and within time period
            For i As Integer = LocalDataSet.Dispatch.Rows.Count - 1 To 0 Step -1
                If Not Statuslist.Contains(LocalDataSet.Dispatch(i).DispatchStatus) Then
                    LogHelper.Log("End status reached. Key: " & LocalDataSet.Dispatch(i).DispatchKey & " Status: " & LocalDataSet.Dispatch(i).DispatchStatus, "Dispatch", Job.JobID, TraceEventType.Information)
                    LocalDataSet.Dispatch.Rows.RemoveAt(i)
                ElseIf MinDate > LocalDataSet.Dispatch(i).DispatchStatusDate Then
                    LogHelper.Log("Max days reached. Key: " & LocalDataSet.Dispatch(i).DispatchKey & " StatusDate: " & LocalDataSet.Dispatch(i).DispatchStatusDate.ToString, "Dispatch", Job.JobID, TraceEventType.Information)
                    LocalDataSet.Dispatch.Rows.RemoveAt(i)
                End If
            Next
            LocalDataSet.AcceptChanges()

            'only sync those that have statuses that are accepted within the max days
            For i = 0 To LocalDataSet.Dispatch.Rows.Count - 1
                Dim ResponseData As String = ""
                Dim ErrorMessage As String = ""
                MsgSender.PostStatus(String.Format(My.Resources.General.StatusRequestingDispatchDetail, Job.JobName, i + 1, LocalDataSet.Dispatch.Rows.Count), Job.JobID)
                ResponseData = DFRequest.GetDispatchStatusResponse(LocalDataSet.Dispatch(i).DispatchKey, Job.JobID, Job.JobName,
                                                            MsgSender, Job.TextBytes, 1)
                ErrorMessage = DFParser.CheckPayloadForError(ResponseData, False)
                If ErrorMessage <> "" Then
                    Throw New ApplicationException(ErrorMessage)
                Else
                    DFParser.LoadDispatchStatus(ResponseData, ReturnDS, LocalDataSet.Dispatch(i).DispatchKey, Job.JobID)
                End If
            Next
        End If

        'only sync those that are different form local copy
        For i As Integer = ReturnDS.Dispatch.Rows.Count - 1 To 0 Step -1
            Dim RemoteRow As DispatchRow = ReturnDS.Dispatch(i)
            Dim LocalRow As DispatchRow = LocalDataSet.Dispatch.FindByDispatchKey(RemoteRow.DispatchKey)
            If Not LocalRow Is Nothing Then
                ' Null names on both sides are set to an empty string before comparison. Note that
                ' this writes the empty string into the local row as well.
                If RemoteRow.IsDispatchStatusNameNull Then RemoteRow.DispatchStatusName = ""
                If LocalRow.IsDispatchStatusNameNull Then LocalRow.DispatchStatusName = ""
                ' Uses And, not AndAlso, so all four fields are always evaluated. A difference in
                ' any one of status, name, date or action counts as a change.
                If RemoteRow.DispatchStatus = LocalRow.DispatchStatus And
                    RemoteRow.DispatchStatusName = LocalRow.DispatchStatusName And
                    RemoteRow.DispatchStatusDate = LocalRow.DispatchStatusDate And
                    RemoteRow.DispatchActionStatus = LocalRow.DispatchActionStatus Then
                    ReturnDS.Dispatch.Rows(i).RowError = "1"
                Else
                    ' The local row takes the remote values, so the next run compares against
                    ' them. Each change is logged with all four fields.
                    LocalRow.DispatchStatus = RemoteRow.DispatchStatus
                    LocalRow.DispatchStatusName = RemoteRow.DispatchStatusName
                    LocalRow.DispatchStatusDate = RemoteRow.DispatchStatusDate
                    LocalRow.DispatchActionStatus = RemoteRow.DispatchActionStatus
                    LogHelper.Log("Status changed. Key: " & LocalRow.DispatchKey & " Status: " & LocalRow.DispatchStatus & " StatusName: " & LocalRow.DispatchStatusName & " StatusDate: " & LocalRow.DispatchStatusDate.ToString & " ActionStatus: " & LocalRow.DispatchActionStatus, "Dispatch", Job.JobID, TraceEventType.Information)
                End If
            Else
                ' Keys without a local row are imported only in all-items mode. This includes keys
                ' just removed as RemovedFromList, which come back carrying whatever values their
                ' detail reply gave.
                If Job.SyncDispatchAllItems Then
                    LocalDataSet.Dispatch.ImportRow(RemoteRow)
                End If
            End If
        Next
        ReturnDS.AcceptChanges()
        LocalDataSet.Dispatch.AcceptChanges()

        'remove unchanged items from the return dataset
        For i As Integer = ReturnDS.Dispatch.Rows.Count - 1 To 0 Step -1
            If ReturnDS.Dispatch.Rows(i).RowError = "1" Then
                ReturnDS.Dispatch.Rows.RemoveAt(i)
            End If
        Next
        ReturnDS.AcceptChanges()

        ' The optional enrichment step; a null flag is treated as off.
        If Not Job.IsSyncDispatchIncludeFormParamsNull AndAlso Job.SyncDispatchIncludeFormParams Then
            'add extra fields from the form template
            Dim PropFT As String = DFImport.GetFormTemplate(Job, MsgSender, False)
            ' The template text is parsed into a template object and then into a name-to-field
            ' dictionary. The template object is reused below when submissions are parsed.
            Dim FormTemp As DFTemplate = DFParser.GetTemplateFromTemplate(PropFT, Job.JobID, False, False, False, Nothing, False, Nothing)
            Dim d As Dictionary(Of String, CustomField) = DFParser.GetFieldsFromFormTemplate(FormTemp, PropFT, False, False, Job.JobID, False, False, False, Nothing, False, Nothing)
            'add columns
            For Each kvp As KeyValuePair(Of String, CustomField) In d
                Dim Field As CustomField = kvp.Value
                ' Only non-repeating fields of a type valid for status sync become columns.
                ' Columns.Add with a name only creates a string column. A name that clashes with
                ' an existing column makes Add throw; that is logged and the field is skipped.
                If Field.RepeatCount = 0 AndAlso TemplateItem.GetIsValidForDispatchStatusSync(Field.TemplateType) Then
                    Try
                        ReturnDS.Dispatch.Columns.Add(kvp.Key)
                    Catch ex As Exception
                        LogHelper.Log(ex.Message & "  Column Name:" & kvp.Key, "DispatchAddColumn", Job.JobID, TraceEventType.Information)
                    End Try
                End If
            Next
            ' Makes one submission request per returned row, using the decrypted password.
            For Each Row As DispatchDataSet.DispatchRow In ReturnDS.Dispatch.Rows
                Dim Response As String = DFRequest.GetSubmissionResponse(Job.UserName, Password, Row.DispatchKey, Job.JobID, Job.JobName,
                                                                         MsgSender, False, Job.TextBytes, 1)
                Dim returnSubmissions As List(Of DFObjects.Submission) = DFParser.ParseAPIResponse(Response, False, Job.JobID, True, True, False, False, False, False, False, FormTemp, Job.UserName, False)
                ' Values are copied only when the reply parses to exactly one submission. Response
                ' keys with no matching column are ignored, and a failing assignment is logged and
                ' skipped per value.
                If returnSubmissions.Count = 1 Then
                    Dim s As DFObjects.Submission = returnSubmissions(0)
                    For Each Resp As DFObjects.Response In s.Responses
                        If ReturnDS.Dispatch.Columns.Contains(Resp.Key) Then
                            Try
                                Row(Resp.Key) = Resp.Value
                            Catch ex As Exception
                                LogHelper.Log(ex.Message & "  Response Name:" & Resp.Key, "DispatchSetValue", Job.JobID, TraceEventType.Information)
                            End Try
                        End If
                    Next
                End If
            Next
        End If

        Return ReturnDS

    End Function

    ''' <summary>
    ''' Fetches the key list for one status and loads it into the shared Dispatch set, which
    ''' accumulates results across statuses. In debug mode, the raw reply is logged only when it
    ''' carries an error.
    ''' </summary>
    Private Shared Sub ProcessDispatchSync(ByRef Job As JobDataSet.JobRow, ByVal Password As String, ByVal Status As SharedConstants.DispatchStatus, ByRef Dispatch As DispatchDataSet, ByVal MsgSender As MessageSender)
        Dim ResponseData As String = ""
        Dim ErrorMessage As String = ""
        MsgSender.PostStatus(String.Format(My.Resources.General.StatusRequestingDispatch, Job.JobName, Status), Job.JobID)

        ResponseData = DFRequest.GetDispatchListResponse(Status, Job.UserName, Password, Job.JobID, Job.JobName, MsgSender, Job.TextBytes, 1)

        ErrorMessage = DFParser.CheckPayloadForError(ResponseData, False)
        If ErrorMessage <> "" Then
            If Vars.Inst.Debug Then
                LogHelper.Log(ResponseData, "Sync Dispatch Response:" & CInt(Status), Job.JobID, TraceEventType.Information)
            End If
            Throw New ApplicationException(ErrorMessage)
        Else
            ' Here the status, not a key, is passed to LoadDispatchStatus.
            DFParser.LoadDispatchStatus(ResponseData, Dispatch, Status, Job.JobID)
        End If

    End Sub

    Public Shared Function UploadDispatch(ByRef Job As JobDataSet.JobRow, ByVal dr As System.Data.DataRow, ByRef Result As JobResult, ByVal MsgSender As MessageSender, ByVal Encrypt As Encryption) As DispatchRow
        Dim user As String = Job.UserName
        Dim Encrypter As New Encryption
        Dim pass As String = Encrypter.Decrypt(Job.Password)
        Dim sPayload As String = ""
        Dim c As Integer

        'create the column header
        For c = 0 To dr.Table.Columns.Count - 1
            If c = 0 Then
                sPayload &= """" & dr.Table.Columns(c).ColumnName & """"
            Else
                sPayload &= ",""" & dr.Table.Columns(c).ColumnName & """"
            End If
        Next
        sPayload &= "@END_LINE;"

        'write the rows
        For c = 0 To dr.Table.Columns.Count - 1

            'Check the Type and treat accordingly
            Dim DataType As SchemaHelper.DataTypes = SchemaHelper.GetDataType(dr.Table.Columns(c))
            Dim s As String = dr(c)
            Select Case DataType
                Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                    Dim d As DateTime
                    ' Values that fail to parse as dates are sent unchanged, in whatever form the
                    ' row held them.
                    If DateTime.TryParse(s, d) Then
                        s = d.ToString("yyyy-MM-ddTHH:mm:ss")
                    End If
                Case SchemaHelper.DataTypes.datetype
                    Dim d As DateTime
                    If DateTime.TryParse(s, d) Then
                        s = d.ToString("yyyy-MM-dd")
                    End If
                Case SchemaHelper.DataTypes.timetype
                    Dim d As DateTime
                    If DateTime.TryParse(s, d) Then
                        s = d.ToString("HH:mm:ss")
                    End If
                Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.longtext
                    ' Text is hex-encrypted when an encryptor is supplied, except for
                    ' @mobileNumber, which always stays readable. The line-break swap that follows
                    ' only affects plain text, because hex output contains no CRLF.
                    If Not Encrypt Is Nothing AndAlso dr.Table.Columns(c).ColumnName <> "@mobileNumber" Then
                        s = Encrypt.EncryptToHex(s)
                    End If
                    s = s.Replace(vbCrLf, "<br>")
            End Select
            If c = 0 Then
                sPayload &= """" & s & """"
            Else
                sPayload &= ",""" & s & """"
            End If
        Next
        Dim ErrorMessage As String

        Dim ResponseData As String = DFRequest.GetDispatchResponse(sPayload, user, pass, Job.JobID, Job.JobName, MsgSender, Job.TextBytes, 1)

        ErrorMessage = DFParser.CheckPayloadForError(ResponseData, True)
        If ErrorMessage <> "" Then
            ' This one error text is replaced with the job's own resource message. Other errors
            ' are rethrown as received.
            If ErrorMessage = "Missing filer params" Then ' special case
                Throw New ApplicationException(My.Resources.JobDispatch.ErrorFiler)
            Else
                ' The payload and reply are logged only when debug mode is off, and then the error
                ' is raised.
                If Not Vars.Inst.Debug Then LogHelper.Log("Payload: " & sPayload, "Dispatch", Job.JobID, TraceEventType.Information)
                If Not Vars.Inst.Debug Then LogHelper.Log("Response: " & ResponseData, "Dispatch", Job.JobID, TraceEventType.Information)
                Throw New ApplicationException(ErrorMessage)
            End If
        Else
            ' The export count rises only when the reply carries no error, before the returned row
            ' is parsed and logged.
            Result.IncrementRecordExport()
            Dim d As DispatchRow = DFParser.GetDispatchRow(ResponseData, Job.JobID)
            LogHelper.Log("Sent: " & d.DispatchKey, "Dispatch", Job.JobID, TraceEventType.Information)
            Return d
        End If
    End Function

    Public Shared Function GetFields(ByVal Job As JobDataSet.JobRow, ByVal MsgSender As MessageSender) As List(Of CustomField)
        Dim ReturnList As New List(Of CustomField)
        Dim PropFT As String = DFImport.GetFormTemplate(Job, MsgSender, True)
        If PropFT <> "" Then
            Dim bSplit As Boolean = Not DispatchHelper.SupportsNormalized(Job)
            ReturnList = DFParser.GetDispatchFieldsFromFormTemplate(PropFT, bSplit, False, Job.JobID)
            ReturnList.Add(New CustomField("@mobileNumber", SchemaHelper.DataTypes.text, 0, SharedConstants.TemplateItemType.Edit, "", "", "", "", "", False))
        End If
        Return ReturnList
    End Function

    ''' <summary>
    ''' Reads field keys from the first submission only. Exclusion and de-duplication go through
    ''' List.Contains, so they depend on how CustomField defines equality.
    ''' </summary>
    Public Shared Function GetFields(Submissions As List(Of DFObjects.Submission)) As List(Of CustomField)
        ' this only works on the initial blank record, not important because all keys should be checked, not the values.
        Dim ReturnFields As New List(Of CustomField)
        If Submissions.Count > 0 Then
            Dim IgnoreFields As New List(Of CustomField)
            ReturnFields.Add(New CustomField("@mobileNumber", SchemaHelper.DataTypes.text, 0, SharedConstants.TemplateItemType.Edit, "", "", "", "", "", False))
            IgnoreFields.Add(New CustomField("start", SchemaHelper.DataTypes.dateandtime, 0, SharedConstants.TemplateItemType.GPS, "", "", "", "", "", False))
            IgnoreFields.Add(New CustomField("end", SchemaHelper.DataTypes.dateandtime, 0, SharedConstants.TemplateItemType.GPS, "", "", "", "", "", False))
            IgnoreFields.Add(New CustomField("today", SchemaHelper.DataTypes.dateandtime, 0, SharedConstants.TemplateItemType.TodaysDate, "", "", "", "", "", False))
            IgnoreFields.Add(New CustomField("deviceid", SchemaHelper.DataTypes.text, 0, SharedConstants.TemplateItemType.Info, "", "", "", "", "", False))
            IgnoreFields.Add(New CustomField("subscriberid", SchemaHelper.DataTypes.text, 0, SharedConstants.TemplateItemType.Info, "", "", "", "", "", False))
            IgnoreFields.Add(New CustomField("simid", SchemaHelper.DataTypes.text, 0, SharedConstants.TemplateItemType.Info, "", "", "", "", "", False))
            IgnoreFields.Add(New CustomField("phonenumber", SchemaHelper.DataTypes.text, 0, SharedConstants.TemplateItemType.Info, "", "", "", "", "", False))
            IgnoreFields.Add(New CustomField("mobilekey", SchemaHelper.DataTypes.text, 0, SharedConstants.TemplateItemType.Info, "", "", "", "", "", False))
            IgnoreFields.Add(New CustomField("projectkey", SchemaHelper.DataTypes.text, 0, SharedConstants.TemplateItemType.Info, "", "", "", "", "", False))
            IgnoreFields.Add(New CustomField("recordid", SchemaHelper.DataTypes.text, 0, SharedConstants.TemplateItemType.Info, "", "", "", "", "", False))
            IgnoreFields.Add(New CustomField("Record_Name", SchemaHelper.DataTypes.text, 0, SharedConstants.TemplateItemType.Info, "", "", "", "", "", False))
            'Only need the first submission as this should be a new blank record
            Dim s As DFObjects.Submission = Submissions(0)
            'Process the responses
            For Each Resp As DFObjects.Response In s.Responses
                ' Top-level responses are handled first, then each group, so fields are added in
                ' that order.
                ProcessResponse(Resp, ReturnFields, IgnoreFields)
            Next
            'Process the groupResponses
            For Each Group As DFObjects.GroupResponse In s.GroupResponses
                ProcessGroupResponse(Group, ReturnFields, IgnoreFields)
            Next
        End If
        Return ReturnFields
    End Function

    ''' <summary>
    ''' A depth-first walk: a group's own responses are added before those of its nested groups,
    ''' recursing to any depth.
    ''' </summary>
    Private Shared Sub ProcessGroupResponse(Group As DFObjects.GroupResponse, FieldList As List(Of CustomField), IgnoreFields As List(Of CustomField))
        'Process the responses
        For Each Resp As DFObjects.Response In Group.Responses
            ProcessResponse(Resp, FieldList, IgnoreFields)
        Next
        'Process the groupResponses
        For Each g As DFObjects.GroupResponse In Group.GroupResponses
            ProcessGroupResponse(g, FieldList, IgnoreFields)
        Next
    End Sub
    Private Shared Sub ProcessResponse(Response As DFObjects.Response, FieldList As List(Of CustomField), IgnoreFields As List(Of CustomField))
        Try
            'Add the keys from the response to the field list
            If Not Response Is Nothing Then
                ' The service's type string sets the data type through GetDataType, and it is also
                ' passed on as the field's template type.
                Dim cf As New CustomField(Response.Key, GetDataType(Response.Type), 0, Response.Type, "", "", "", "", "", False)
                ' Fields whose type maps to unknown are skipped, as are fields already listed or
                ' in the ignore list.
                If cf.Type <> SchemaHelper.DataTypes.unknown AndAlso Not IgnoreFields.Contains(cf) AndAlso Not FieldList.Contains(cf) Then FieldList.Add(cf)
            End If
        Catch ex As Exception
            ' Any failure is wrapped with a fixed label, and the original exception is kept as the
            ' inner exception.
            Throw New ApplicationException("DF ProcessResponse", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Matching is exact and case-sensitive; anything unlisted returns unknown, which makes
    ''' ProcessResponse skip the field. All three JAVA_ROSA variants map to datetype, so time and
    ''' date-time responses become plain date fields.
    ''' </summary>
    Private Shared Function GetDataType(st As String) As Int16
        Select Case st
            Case "STRING" : Return SchemaHelper.DataTypes.text
            Case "INTEGER" : Return SchemaHelper.DataTypes.wholenumber
            Case "DECIMAL" : Return SchemaHelper.DataTypes.decimalnumber
            Case "BOOLEAN" : Return SchemaHelper.DataTypes.bool
            Case "DATE" : Return SchemaHelper.DataTypes.datetype
            Case "JAVA_ROSA_DATE" : Return SchemaHelper.DataTypes.datetype
            Case "JAVA_ROSA_DATETIME" : Return SchemaHelper.DataTypes.datetype
            Case "JAVA_ROSA_TIME" : Return SchemaHelper.DataTypes.datetype
            Case Else
                Return SchemaHelper.DataTypes.unknown
        End Select
    End Function
End Class
