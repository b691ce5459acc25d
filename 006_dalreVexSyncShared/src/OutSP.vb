' Writes a job's result rows to a SharePoint list or document library through the client object
' model. Export is the entry point. It finds or creates the target list with FindList. For export
' type 17 it deletes stale items through Remove and writes each row with Upsert. For type 18 it
' uploads each attachment row's file with Upload, then writes the matching result row's values
' onto that file's list item. A SubmissionLinkManager shared across these calls maps source rows
' to SharePoint item IDs, so edit and delete passes can find items written earlier. Each row or
' attachment runs in its own Try block, so a failure goes to OutLocal.HandleError and the loop
' continues.
Imports System.Net
Imports System.Web
Imports System.Xml
Imports PELTANIX.DalreVex
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports Microsoft.SharePoint.Client
Imports Microsoft.SharePoint.Client.WebParts

Partial Public Class OutSP


    ''' <summary>
    ''' Runs one export pass. The target list and its field metadata are fetched once and reused for
    ''' every row. rowCount counts processed rows whether they succeed or fail, and it is passed to
    ''' Upsert as its attempt number.
    ''' </summary>
    Public Shared Sub Export(ByVal ResultTable As DataTable, ByRef Job As JobDataSet.JobRow, ErrorTitle As String, cn As ConnectionSP, ByVal Result As JobResult, AttachmentTable As DataTable, IsEdit As Boolean, ByRef PreviousError As Exception, IsDelete As Boolean)
        Dim rowCount As Integer = 0

        ' Finds the list by title, and creates it with columns derived from ResultTable when no
        ' list matches.
        Dim oList As List = FindList(ResultTable, cn, Job.ExportFile, Job.ExportType, Job.JobID)

        ' Field metadata is read once here; Upsert matches each column's CN against these fields'
        ' names.
        Dim Fields = GetFields(cn, Job.ExportFile, Job.JobID, oList)
        Using link As New SubmissionLinkManager(Job.JobID, ResultTable)
            Dim removeIDs As New List(Of String)
            ' Type 17 writes list items and type 18 uploads files into a document library. Any
            ' other type does nothing after the list and field lookup.
            Select Case Job.ExportType
                Case 17
                    ' A delete pass only removes the IDs the link manager reports. It then returns
                    ' before any row is written, even when SyncDeletes is off.
                    If IsDelete Then
                        If Not Job.IsSyncDeletesNull AndAlso Job.SyncDeletes Then
                            ' These IDs come from the link manager alone, not from ResultTable.
                            removeIDs = link.GetAllIDsToRemove
                            For Each id In removeIDs
                                ' Each removal has its own Try, so one failed delete does not stop
                                ' the rest.
                                Try
                                    Remove(id, cn, Job.ExportType, oList, Job, Result, link)
                                Catch ex As Exception
                                    OutLocal.HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
                                End Try
                            Next
                        End If
                        Return
                    End If
                    ' On an edit pass with SyncEdits set, the items the link manager derives from
                    ' ResultTable are deleted before the rows are upserted.
                    If IsEdit AndAlso Not Job.IsSyncEditsNull AndAlso Job.SyncEdits Then
                        removeIDs = link.GetIDsToRemove(ResultTable)
                        For Each id In removeIDs
                            Try
                                Remove(id, cn, Job.ExportType, oList, Job, Result, link)
                            Catch ex As Exception
                                OutLocal.HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
                            End Try
                        Next
                    End If
                    ' Every row is upserted. Upsert chooses between update and insert through the
                    ' link manager, so rows exported earlier are updated only when SyncEdits is
                    ' set.
                    For Each dr As DataRow In ResultTable.Rows
                        Try
                            Upsert(ResultTable, dr, cn, Job.ExportFile, Job.ExportType, rowCount, Fields, oList, Nothing, Job, Result, IsEdit, link)
                        Catch ex As Exception
                            OutLocal.HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
                        Finally
                            ' Incremented in Finally so the count also advances for rows that
                            ' failed.
                            rowCount += 1
                        End Try
                    Next
                Case 18
                    ' Column 3 of an attachment row holds the index of the result row that carries
                    ' the file's metadata.
                    For Each drAttach As DataRow In AttachmentTable.Rows
                        Try
                            Dim dataRow As DataRow = SchemaHelper.GetResultRowByIndex(ResultTable, CInt(drAttach(3)))
                            ' The file is uploaded first because its list item is what Upsert
                            ' fills in. Upload returns Nothing when there is no source, no stream
                            ' or a failed folder check, and Upsert then logs and returns.
                            Dim File As File = Upload(cn, Job, drAttach, oList, Result, IsEdit)
                            ' When no result row is found, the file stays uploaded without
                            ' metadata.
                            If dataRow IsNot Nothing Then
                                Upsert(ResultTable, dataRow, cn, Job.ExportFile, Job.ExportType, rowCount, Fields, oList, File, Job, Result, IsEdit, link)
                            End If
                        Catch ex As Exception
                            OutLocal.HandleError(ex, ErrorTitle, Result, Job.JobID, PreviousError)
                        Finally
                            rowCount += 1
                        End Try
                    Next
            End Select

        End Using
    End Sub

    ''' <summary>
    ''' Loads only the Title of every list in the web, in one round trip, and matches TableName
    ''' case-insensitively. When nothing matches, a new list is created and one field per data
    ''' column is queued. All of these go to the server in the same request that creates the list.
    ''' </summary>
    Private Shared Function FindList(ByVal ResultTable As DataTable, ByVal cn As ClientContext, TableName As String, ExportType As SharedConstants.ExportType, JobID As Guid) As List
        Dim oList As List
        Dim lists As ListCollection = cn.Web.Lists
        Dim results As IEnumerable(Of List) = cn.LoadQuery(lists.Include(Function(l) l.Title))
        cn.ExecuteQuery()
        oList = results.FirstOrDefault(Function(l) l.Title.ToLower = TableName.ToLower)
        If oList Is Nothing Then
            Dim listCreationInformation As New ListCreationInformation
            listCreationInformation.Title = TableName
            ' Type 17 creates a generic list and type 18 a document library; any other type leaves
            ' the template at its default.
            Select Case ExportType
                Case 17
                    listCreationInformation.TemplateType = ListTemplateType.GenericList
                Case 18
                    listCreationInformation.TemplateType = ListTemplateType.DocumentLibrary
            End Select
            oList = lists.Add(listCreationInformation)

            Dim log As String = ""
            ' Columns before index 9 never become fields. Attachment columns are skipped because
            ' their files are attached to items rather than stored in a field.
            For iCol As Integer = 9 To ResultTable.Columns.Count - 1
                Dim col As DataColumn = ResultTable.Columns(iCol)
                Dim datatype As String = col.ExtendedProperties("T")
                If datatype = SchemaHelper.DataTypes.attachment Then
                    Continue For
                End If
                ' The display name is the column's CN extended property, which is also the name
                ' Upsert later matches against.
                Dim field As String = "<Field DisplayName='" & col.ExtendedProperties("CN") & "' "
                Select Case field
                    ' A column named Title adds no field, so its values go to the list's existing
                    ' Title field.
                    Case "<Field DisplayName='Title' "

                    Case Else
                        ' Maps schema types onto SharePoint field types: float becomes Currency
                        ' and both date types become DateTime. For example, a float column with CN
                        ' Amount produces <Field DisplayName='Amount' Type='Currency'/>.
                        Select Case datatype
                            Case SchemaHelper.DataTypes.bit
                                field &= "Type='Boolean'/>"
                            Case SchemaHelper.DataTypes.int
                                field &= "Type='Integer'/>"
                            Case SchemaHelper.DataTypes.float
                                field &= "Type='Currency'/>"
                            Case SchemaHelper.DataTypes.dateandtime
                                field &= "Type='DateTime'/>"
                            Case SchemaHelper.DataTypes.datetime
                                field &= "Type='DateTime'/>"
                            Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.textnounderscore
                                field &= "Type='Text'/>"
                            Case SchemaHelper.DataTypes.longtext
                                field &= "Type='Note'/>"
                            Case SchemaHelper.DataTypes.user
                                field &= "Type='User'/>"
                            Case SchemaHelper.DataTypes.url
                                field &= "Type='URL'/>"
                        End Select
                        If Vars.Inst.Debug Then
                            log &= field
                        End If
                        ' True adds the field to the list's default view. The call is only queued
                        ' and is sent together with the list creation.
                        oList.Fields.AddFieldAsXml(field, True, AddFieldOptions.DefaultValue)

                End Select
            Next
            ' The log text is only filled in debug mode.
            LogHelper.Log(log, "SharePoint AddList", JobID, TraceEventType.Information)
            ' One round trip creates the list and every queued field.
            cn.ExecuteQuery()
        Else
            If Vars.Inst.Debug Then
                LogHelper.Log("List " & oList.Title & " found.", "SharePoint FindList", JobID, TraceEventType.Information)
            End If
        End If
        ' For an existing list only Title has been loaded; for a new list the returned object is
        ' the one queued by Add.
        Return oList
    End Function


    ''' <summary>
    ''' Deletes one list item by ID for type 17. Only after the server accepts the delete is the
    ''' item's link dropped and the removal counted, so a failed delete leaves the link in place.
    ''' Errors are logged and rethrown to Export's handler, and other export types do nothing.
    ''' </summary>
    Private Shared Sub Remove(ByVal Id As String, cn As ConnectionSP, ExportType As Integer, List As List, ByRef Job As JobDataSet.JobRow, ByRef Result As JobResult, ByRef Link As SubmissionLinkManager)
        Select Case ExportType
            Case 17
                Try
                    Dim oListItem As ListItem = List.GetItemById(Id)
                    oListItem.DeleteObject()
                    cn.ExecuteQuery()
                    Link.Remove(Id)
                    Result.IncrementRecordRemove()
                Catch ex As Exception
                    LogHelper.Log("Could not remove " & Id & " :" & ex.Message, "SharePoint Remove", Job.JobID, TraceEventType.Information)
                    Throw
                End Try
        End Select

    End Sub


    ''' <summary>
    ''' Writes one result row onto a SharePoint item. For type 17 this is the linked item when
    ''' SyncEdits is set and the item still loads, otherwise a new item; for type 18 it is the
    ''' uploaded file's item. Values are queued and sent in one ExecuteQuery, then the item ID is
    ''' recorded in the link manager and counters are updated. Finally, type 17 attachment columns
    ''' are downloaded and attached to the item.
    ''' </summary>
    Private Shared Sub Upsert(ByVal ResultTable As DataTable, ByVal dr As DataRow, ByVal cn As ConnectionSP, TableName As String, ExportType As Integer, AttemptNumber As Integer, ByRef Fields As List(Of CustomField), ByVal List As List, UploadFile As File, ByRef Job As JobDataSet.JobRow, ByRef Result As JobResult, IsEdit As Boolean, Links As SubmissionLinkManager)
        Dim Item As ListItem
        Dim log As String = ""
        Dim Id As String = Nothing
        Dim IsUpdate As Boolean = False
        Dim logType As String = "SharePoint Insert"
        Select Case ExportType
            Case 17
                If Not Job.IsSyncEditsNull AndAlso Job.SyncEdits Then
                    ' FindTargetID is only consulted when edits are synchronised; otherwise every
                    ' row becomes a new item.
                    Id = Links.FindTargetID(dr)
                End If
                If Id IsNot Nothing Then
                    Try
                        Item = List.GetItemById(Id)
                        ' Loading the Id forces a round trip, which fails if the linked item no
                        ' longer exists.
                        cn.Load(Item, Function(i) i.Id)
                        cn.ExecuteQuery()
                        IsUpdate = True
                        logType = "SharePoint Update"
                    Catch ex As Exception
                        ' When the linked item cannot be loaded, a new item is created instead and
                        ' IsUpdate stays False, so the row counts as an export.
                        LogHelper.Log("Can't load " & Id & " :" & ex.Message, logType, Job.JobID, TraceEventType.Information)
                        Dim creationInformation As ListItemCreationInformation = New ListItemCreationInformation()
                        Item = List.AddItem(creationInformation)
                    End Try
                Else
                    Dim creationInformation As ListItemCreationInformation = New ListItemCreationInformation()
                    Item = List.AddItem(creationInformation)
                End If
            Case 18
                If UploadFile Is Nothing Then
                    LogHelper.Log("No uploaded file info received.", logType, Job.JobID, TraceEventType.Information)
                    Return
                End If
                ' For a document library, the row's values go onto the metadata item of the file
                ' just uploaded.
                Item = UploadFile.ListItemAllFields
        End Select

        If Item Is Nothing Then
            Exit Sub
        End If
        ' Only columns from index 9 onward are mapped, and only those whose CN equals a field's
        ' Name. The matched field's InternalName is the key used on the item.
        For i As Integer = 9 To dr.ItemArray.Count - 1
            Dim IsColFound As Boolean = False
            Dim FieldName As String = dr.Table.Columns(i).ExtendedProperties("CN")
            Dim TargetField As CustomField = Nothing
            For Each fld In Fields
                If fld.Name = FieldName Then
                    FieldName = fld.InternalName
                    TargetField = fld
                    IsColFound = True
                    Exit For
                End If
            Next
            If IsColFound Then
                Dim datatype As Object = dr.Table.Columns(i).ExtendedProperties("T")
                ' Boolean, integer and float values are assigned unchanged from the cell.
                If datatype = SchemaHelper.DataTypes.bit Then 'Boolean True/False
                    Item(FieldName) = dr(i)
                    log &= FieldName & "=" & dr(i) & " [bit],"
                ElseIf datatype = SchemaHelper.DataTypes.int Then 'Integer
                    Item(FieldName) = dr(i)
                    log &= FieldName & "=" & dr(i) & " [int],"
                ElseIf datatype = SchemaHelper.DataTypes.float Then
                    Item(FieldName) = dr(i)
                    log &= FieldName & "=" & dr(i) & " [float],"
                ElseIf datatype = SchemaHelper.DataTypes.dateandtime OrElse datatype = SchemaHelper.DataTypes.dateandtimelocal Then
                    Dim target As DateTime
                    ' Parsing uses the current culture. A value that does not parse leaves the
                    ' field untouched and is logged as null.
                    If DateTime.TryParse(dr(i), target) Then
                        Item(FieldName) = target
                        log &= FieldName & "=" & dr(i) & " [datetime],"
                    Else
                        log &= FieldName & "=null [datetime not parsed " & dr(i) & "],"
                    End If
                ElseIf datatype = SchemaHelper.DataTypes.text OrElse datatype = SchemaHelper.DataTypes.textnounderscore Then
                    Dim v As String = dr(i).ToString
                    Dim IsFieldSet As Boolean = False
                    If TargetField IsNot Nothing Then
                        ' A non-empty LookupListId marks a lookup field, whose text is resolved to
                        ' items in the lookup list instead of being stored as text.
                        If Not TargetField.LookupListId = "" Then 'This is a lookup field
                            ' Labels are separated by ;#. For 'Red;#Blue' both labels are looked
                            ' up and assigned as a list of lookup values, while 'Red' alone is
                            ' assigned as a single value.
                            Dim aValues As String() = v.Split(New [String]() {";#"}, StringSplitOptions.RemoveEmptyEntries)
                            If aValues.Count = 1 Then
                                Dim fv As FieldLookupValue = GetLookupItem(cn, TargetField.LookupListId, TargetField.LookupFieldName, v, Job.JobID)
                                If fv IsNot Nothing Then
                                    Item(FieldName) = fv
                                    IsFieldSet = True
                                    log &= FieldName & "=" & v & " [lookup]" & ","
                                End If
                            Else
                                Dim fls As New List(Of FieldLookupValue)
                                For Each label As String In aValues
                                    Dim fv As FieldLookupValue = GetLookupItem(cn, TargetField.LookupListId, TargetField.LookupFieldName, label, Job.JobID)
                                    If fv IsNot Nothing Then
                                        fls.Add(fv)
                                    End If
                                Next
                                If fls.Count > 0 Then
                                    Item(FieldName) = fls
                                    IsFieldSet = True
                                    log &= FieldName & "=" & v & " [lookup list]" & ","
                                End If
                            End If
                            If Not IsFieldSet Then
                                log &= FieldName & "=" & "null [lookup not found " & v & "],"
                            End If
                            ' Set whatever the lookup outcome, so an unresolved lookup is never
                            ' written as plain text.
                            IsFieldSet = True
                        End If
                    End If
                    If Not IsFieldSet Then
                        ' Text fields are cut to 255 characters, so a 300-character value is
                        ' stored as its first 255.
                        If v.Length > 255 Then
                            Item(FieldName) = Left(v, 255)
                            log &= FieldName & "=" & Left(v, 255) & " [text truncated]" & ","
                        Else
                            Item(FieldName) = v
                            log &= FieldName & "=" & v & " [text]" & ","
                        End If
                    End If
                ElseIf datatype = SchemaHelper.DataTypes.longtext Then
                    Item(FieldName) = dr(i)
                    log &= FieldName & "=" & dr(i) & " [longtext]" & ","
                ElseIf datatype = SchemaHelper.DataTypes.user Then
                    ' Users come as a comma-separated list. Each name becomes a FieldUserValue and
                    ' the whole array is assigned, so 'a,b' yields two users.
                    Dim values As String() = dr(i).ToString.Split(New Char() {","c})
                    Dim userArray As FieldUserValue()
                    ReDim userArray(values.Count - 1)
                    For u As Integer = 0 To values.Count - 1
                        Dim userValue As FieldUserValue = FieldUserValue.FromUser(values(u))
                        userArray(u) = userValue
                    Next
                    Item(FieldName) = userArray
                    log &= FieldName & "=" & dr(i) & " [users]" & ","
                ElseIf datatype = SchemaHelper.DataTypes.url Then
                    ' The first comma-separated part is the address, and the remaining parts are
                    ' joined without separators as the description. For 'u,Home,Page' the address
                    ' is 'u' and the description 'HomePage'.
                    Dim s As String() = dr(i).ToString.Split(New Char() {","c})
                    Dim u As String = ""
                    Dim d As String = ""
                    For x As Integer = 0 To s.Count - 1
                        If x = 0 Then
                            u = s(x)
                        Else
                            d &= s(x)
                        End If
                    Next
                    Dim urlValue As New FieldUrlValue
                    urlValue.Description = d
                    urlValue.Url = u
                    Item(FieldName) = urlValue
                    log &= FieldName & "=" & u & " " & d & " [url],"
                End If
                ' Update only queues the change. It runs once per mapped field, and all changes
                ' reach the server with the ExecuteQuery below.
                Item.Update()
            End If
        Next
        ' The field log is only written in debug mode.
        If Vars.Inst.Debug Then
            LogHelper.Log(log, logType, Job.JobID, TraceEventType.Information)
        End If
        Try
            ' Sends every queued value in one request; a new item receives its ID here.
            cn.ExecuteQuery()
            ' An inserted item's Id is not loaded by the insert, so it is fetched before the row
            ' is linked.
            If Not Item.IsPropertyAvailable("Id") Then
                cn.Load(Item, Function(i) i.Id)
                cn.ExecuteQuery()
            End If

            Try
                ' Link failures are only logged, so the item still counts as written even when its
                ' link was not stored.
                Links.Export(dr, Item.Id)
            Catch ex As Exception
                LogHelper.Log(ex.Message, "SharePoint Links", Job.JobID, TraceEventType.Information)
            End Try
            Select Case ExportType
                Case 17
                    ' Type 17 counts updates and inserts separately, while type 18 counts each
                    ' written item as an attachment export.
                    If IsUpdate Then
                        Result.IncrementRecordUpdate()
                    Else
                        Result.IncrementRecordExport()
                    End If
                Case 18
                    Result.IncrementAttachmentExport()
            End Select


        Catch Serove As ServerException
            ' Server errors are logged with SharePoint's error type and value, then rethrown.
            ' Rethrowing also skips this row's attachments.
            LogHelper.Log("Error information: " & Serove.ServerErrorTypeName + " " & Serove.ServerErrorValue, logType, Job.JobID, TraceEventType.Error)
            LogHelper.Log(Serove, logType, Job.JobID)
            Throw
        Catch ex As Exception
            LogHelper.Log(ex, logType, Job.JobID)
            Throw
        End Try
        'Attachments
        Select Case ExportType
            Case 17
                ' Attachments of type 17 rows are handled after the item is saved, because
                ' attaching needs the item's ID.
                For i As Integer = 9 To dr.ItemArray.Count - 1
                    If dr.Table.Columns(i).ExtendedProperties("T") = SchemaHelper.DataTypes.attachment _
                            AndAlso dr(i) <> "" Then
                        Dim attachmentSuccess As Boolean = False
                        ' Each attachment is tried up to RequestRetryCount times, one second
                        ' apart. Only a Nothing stream is retried; an exception inside the loop
                        ' leaves the method at once.
                        For r = 0 To My.Settings.RequestRetryCount - 1
                            ' When jobs are ending, the row stops here without raising the error
                            ' below.
                            If Vars.Inst.EndJobs Then
                                Exit Sub
                            End If
                            Using InStream As System.IO.MemoryStream = DFRequest.GetImageResponse(dr(i), Result.RecordId, Job.ArchiveSubmissions, Job.JobID, IsEdit, Job.AttachmentBytes, Job.ReportTemplateKey)
                                If InStream IsNot Nothing Then
                                    ' The column's CN becomes the attachment name, with a name
                                    ' taken from the cell's address as fallback.
                                    Dim filename As String = dr.Table.Columns(i).ExtendedProperties("CN")
                                    If filename = "" Then
                                        filename = DFTransform.GetFileNameFromUrl(dr(i), Job.JobID)
                                    End If

                                    ' Access-token connections attach through the client object
                                    ' model. The other connection types call the Lists.asmx web
                                    ' service with the connection's cookies or credentials.
                                    If cn.AuthorizationType = ConnectionSP.AuthType.SPAccessToken Then
                                        'Uploads the attachments in the my Item variable and executes
                                        Dim attInfo As New AttachmentCreationInformation()
                                        attInfo.FileName = filename
                                        attInfo.ContentStream = InStream
                                        Dim attachment As Attachment = Item.AttachmentFiles.Add(attInfo)
                                        cn.Load(attachment)
                                        cn.ExecuteQuery()
                                    Else
                                        Dim lists As New SPListService.Lists
                                        Select Case cn.AuthorizationType
                                            Case ConnectionSP.AuthType.SPClaims
                                                lists.CookieContainer = cn.ClaimsHelper.CookieContainer
                                            Case ConnectionSP.AuthType.SPWindows
                                                lists.Credentials = cn.Credentials
                                            Case ConnectionSP.AuthType.SPForms
                                                lists.Credentials = cn.Credentials
                                        End Select
                                        ' The service is addressed under the connection's site URL
                                        ' and takes the list title, item ID, file name and bytes.
                                        lists.Url = cn.Url & "/_vti_bin/Lists.asmx"
                                        Dim bin As Byte() = InStream.ToArray()
                                        'uploads file as attachment
                                        lists.AddAttachment(TableName, Item.Id, filename, bin)

                                    End If
                                    attachmentSuccess = True
                                    If Vars.Inst.Debug Then
                                        LogHelper.Log(filename & " added", "SharePoint Attachment", Job.JobID, TraceEventType.Information)
                                    End If
                                End If
                            End Using
                            If attachmentSuccess Then Exit For
                            Threading.Thread.Sleep(1000)
                        Next
                        ' After every attempt has come back without a stream, the row fails and
                        ' Export's handler records it.
                        If Not attachmentSuccess Then
                            Throw New ApplicationException("No image stream exported from " & dr(i))
                        End If
                    End If
                Next
            Case 18

        End Select

    End Sub


    ''' <summary>
    ''' Downloads one attachment row's file and stores it in the library, at the path in column 10
    ''' relative to the root folder. Column 9 holds the source. When it is empty nothing happens and
    ''' Nothing is returned. A Nothing stream is counted as an attachment error and a submission
    ''' error instead of throwing.
    ''' </summary>
    Private Shared Function Upload(cn As ConnectionSP, ByRef Job As JobDataSet.JobRow, AttachmentRow As DataRow, List As List, Result As JobResult, IsEdit As Boolean) As File
        Dim File As File
        If AttachmentRow(9) <> "" Then
            Dim InStream As System.IO.MemoryStream = DFRequest.GetImageResponse(AttachmentRow(9), Result.RecordId, Job.ArchiveSubmissions, Job.JobID, IsEdit, Job.AttachmentBytes, Job.ReportTemplateKey)
            If InStream IsNot Nothing Then
                cn.Load(List.RootFolder)
                cn.ExecuteQuery()
                ' Doubled slashes from joining the parts are collapsed: for root /Lib and path
                ' A/x.pdf, '//Lib/A/x.pdf' becomes '/Lib/A/x.pdf'.
                Dim fileUrl As String = "/" & List.RootFolder.ServerRelativeUrl & "/" & AttachmentRow(10)
                fileUrl = fileUrl.Replace("//", "/")
                ' Folders on the path are created first; if that fails, no upload is made.
                If CheckFolder(cn, List, fileUrl, Job.JobID) Then
                    ' The upload method comes from configuration, and any value other than these
                    ' two uploads nothing.
                    Select Case Vars.Inst.Vals.SharepointUploadType
                        Case "ExecuteQuery"
                            File = UploadQuery(fileUrl, Job.JobID, cn, InStream, List)
                        Case "SaveBinaryDirect"
                            File = UploadDirect(fileUrl, Job.JobID, cn, InStream)
                    End Select
                End If
                ' The stream is released here whichever upload path ran.
                InStream.Dispose()
            Else
                Dim zMsg As String = "No image stream found at " & AttachmentRow(9)
                LogHelper.Log(zMsg, "SP Upload Attachment", Job.JobID, TraceEventType.Information)
                Result.IncrementAttachmentError()
                Result.AddSubmissionError(zMsg, 1)
            End If
        End If
        Return File
    End Function

    ''' <summary>
    ''' Adds the file to the library's root folder through the client object model, overwriting any
    ''' file already there. Files up to 1 MiB go in one request. Larger ones go in 1 MiB chunks
    ''' under one upload ID through StartUpload, ContinueUpload and FinishUpload. Each chunk takes
    ''' its own round trip, and the offset the server returns feeds the next call.
    ''' </summary>
    Private Shared Function UploadQuery(fileUrl As String, JobID As Guid, cn As ConnectionSP, ms As System.IO.MemoryStream, List As List) As File
        Dim uploadedFile As File
        Try
            If Vars.Inst.Debug Then
                LogHelper.Log("Uploading to " & fileUrl, "SharePointUpload", JobID, TraceEventType.Information)
            End If
            Dim fileChunkSize As Integer = 1024 * 1024
            Dim fileSize As Long = ms.Length
            Dim uploadId As Guid = Guid.NewGuid()
            If fileSize <= fileChunkSize Then
                Dim fci As New FileCreationInformation()
                fci.Content = ms.ToArray()
                fci.Url = fileUrl
                fci.Overwrite = True
                uploadedFile = List.RootFolder.Files.Add(fci)
                cn.ExecuteQuery()
            Else
                Using br As New System.IO.BinaryReader(ms)
                    Dim buffer(fileChunkSize - 1) As Byte
                    Dim lastBuffer As Byte() = Nothing
                    Dim fileOffset As Long = 0
                    Dim bytesUploaded As Long = 0
                    Dim bytesRead As Integer
                    Dim isFirstChunk As Boolean = True
                    Dim isLastChunk As Boolean = False
                    While Not isLastChunk
                        ' For a 2.5 MiB file: 1 MiB goes to StartUpload and 1 MiB to
                        ' ContinueUpload. The final 0.5 MiB read brings the total to the length,
                        ' so it is copied into a 524,288-byte buffer for FinishUpload.
                        bytesRead = br.Read(buffer, 0, buffer.Length)
                        bytesUploaded += bytesRead
                        ' The last chunk is detected by total bytes rather than by a short read,
                        ' so a file that is an exact multiple of 1 MiB ends with a full-size
                        ' FinishUpload.
                        If bytesUploaded = fileSize Then
                            isLastChunk = True
                            ReDim lastBuffer(bytesRead - 1)
                            Array.Copy(buffer, 0, lastBuffer, 0, bytesRead)
                        End If
                        If (isFirstChunk) Then
                            Using s As New System.IO.MemoryStream()
                                Dim fci As New FileCreationInformation()
                                ' The file is first created empty, and the first chunk is then
                                ' sent through StartUpload.
                                fci.ContentStream = s
                                fci.Url = fileUrl
                                fci.Overwrite = True
                                uploadedFile = List.RootFolder.Files.Add(fci)
                                Using ms2 As New System.IO.MemoryStream(buffer)
                                    Dim result = uploadedFile.StartUpload(uploadId, ms2)
                                    cn.ExecuteQuery()
                                    fileOffset = result.Value
                                End Using
                            End Using
                            isFirstChunk = False
                        Else
                            ' Later chunks address the file by URL instead of reusing the object
                            ' from the first chunk.
                            uploadedFile = cn.Web.GetFileByServerRelativeUrl(fileUrl)
                            If (isLastChunk) Then
                                Using ms2 As New System.IO.MemoryStream(lastBuffer)
                                    uploadedFile = uploadedFile.FinishUpload(uploadId,
                                                                   fileOffset,
                                                                   ms2)
                                    cn.ExecuteQuery()
                                End Using
                                ' The file is fetched again by URL so the caller receives an
                                ' object for the completed file.
                                uploadedFile = cn.Web.GetFileByServerRelativeUrl(fileUrl)
                            Else
                                Using ms2 As New System.IO.MemoryStream(buffer)
                                    Dim result = uploadedFile.ContinueUpload(uploadId,
                                                                                     fileOffset,
                                                                                    ms2)
                                    cn.ExecuteQuery()
                                    fileOffset = result.Value
                                End Using
                            End If
                        End If
                    End While
                End Using
            End If
        Catch ex As Exception
            ' The target URL is logged before the exception so the failing path is recorded.
            LogHelper.Log("Uploading to " & fileUrl, "SharePointUpload",
                              JobID, TraceEventType.Information)
            LogHelper.Log(ex, "SharepointUpload", JobID)
            Throw
        End Try
        Return uploadedFile
    End Function

    ''' <summary>
    ''' Writes the whole stream to the URL with SaveBinaryDirect, overwriting any file there, and
    ''' returns a file object for it. The Load is only queued. The file's properties arrive with the
    ''' next ExecuteQuery on the connection, which Upsert sends after setting the item's fields.
    ''' </summary>
    Private Shared Function UploadDirect(fileUrl As String, JobID As Guid, cn As ConnectionSP, ms As System.IO.MemoryStream) As File
        Dim uploadedFile As File
        Try
            If Vars.Inst.Debug Then
                LogHelper.Log("Uploading to " & fileUrl, "SharePointUpload Direct", JobID, TraceEventType.Information)
            End If
            File.SaveBinaryDirect(cn, fileUrl, ms, True)
            uploadedFile = cn.Web.GetFileByServerRelativeUrl(fileUrl)
            cn.Load(uploadedFile)
        Catch ex As Exception
            LogHelper.Log("Uploading to " & fileUrl, "SharePointUpload Direct",
                              JobID, TraceEventType.Information)
            LogHelper.Log(ex, "SharepointUpload Direct", JobID)
            Throw
        End Try
        Return uploadedFile
    End Function

    ''' <summary>
    ''' Makes sure the folder part of FileUrl exists under the list's root folder, and reports
    ''' whether the file can be written there. Only a ServerException yields False; other errors
    ''' propagate to the caller.
    ''' </summary>
    Private Shared Function CheckFolder(cn As ConnectionSP, List As List, FileUrl As String, JobID As Guid) As Boolean

        ' Everything before the last slash is the folder. A file directly in the root needs no
        ' check, and RootFolder must already be loaded, as Upload does.
        Dim FolderUrl As String = FileUrl.Substring(0, FileUrl.LastIndexOf("/"))
        If FolderUrl = List.RootFolder.ServerRelativeUrl Then Return True
        Try
            Dim oFolders As FolderCollection = List.RootFolder.Folders
            ' Only the root folder's direct subfolders are loaded, and they are compared
            ' case-insensitively with the whole folder URL.
            Dim results As IEnumerable(Of Folder) = cn.LoadQuery(oFolders.Include(Function(folder) folder.ServerRelativeUrl))
            cn.ExecuteQuery()
            Dim oFolder As Folder = results.FirstOrDefault(Function(folder) folder.ServerRelativeUrl.ToLower = FolderUrl.ToLower)
            If oFolder Is Nothing Then
                ' The root URL is stripped and each remaining segment is added under the previous
                ' one. For root /Lib and folder /Lib/A/B, segments A and B are created as /Lib/A
                ' and /Lib/A/B.
                Dim append As String = FolderUrl.Remove(0, List.RootFolder.ServerRelativeUrl.Length)
                LogHelper.Log("Adding folder " & append, "SP Folder", JobID, TraceEventType.Information)
                Dim folders As String() = append.Split(New String() {"/"}, StringSplitOptions.RemoveEmptyEntries)
                Dim test As Folder = List.RootFolder
                For Each folder As String In folders
                    test = test.Folders.Add(folder)
                Next
                ' Loading the innermost folder and executing sends all queued folder additions in
                ' one request.
                cn.Load(test)
                cn.ExecuteQuery()
            End If
        Catch ex As ServerException
            LogHelper.Log(ex.Message & " Url: " & FolderUrl, "SP Check Folder", JobID, TraceEventType.Information)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Reads a field's schema XML as a fragment and returns the List and ShowField attributes of
    ''' its Field element through the ByRef arguments. If several Field elements occur, the last one
    ''' wins.
    ''' </summary>
    Private Shared Sub SetLookupValues(SchemaXml As String, ByRef ListId As String, ByRef FieldName As String, JobID As Guid)
        Dim xmlReaderSettings As New XmlReaderSettings()
        xmlReaderSettings.ConformanceLevel = ConformanceLevel.Fragment
        Using reader As XmlReader = XmlReader.Create(New System.IO.StringReader(SchemaXml), xmlReaderSettings)
            While reader.Read()
                If reader.NodeType = XmlNodeType.Element And reader.Name = "Field" Then
                    ListId = reader.GetAttribute("List")
                    FieldName = reader.GetAttribute("ShowField")
                End If
            End While
        End Using
        ' A missing attribute comes back as Nothing, which Visual Basic treats as equal to an
        ' empty string, so absent attributes are logged as well.
        If ListId = "" Or FieldName = "" Then LogHelper.Log("Could not parse lookup schema: " & SchemaXml, "SharePoint Lookup", JobID, TraceEventType.Information)
    End Sub


End Class
