' Turns XML payloads from the web service into the sync model: error text, account and
' project-form rows, submissions, dispatch rows, GPS track rows, and form templates with their
' groups, fields and select options. Many payloads carry a second XML document as the text of a
' Data element, and that text is parsed again. Template parsing walks the inner document with a
' forward-only XmlReader in numbered phases keyed on the data, itext, model/bind and body
' sections, so each scan depends on that section order. Vars.Inst flags (Debug, EndJobs, License)
' change logging and output.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports System.Globalization
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Shared.ApplicationHelper
Imports System.ComponentModel
Imports dalreVex.Sync.ModelCs

''' <summary>
''' All members are Shared and keep no state between calls. Each parse works only on the string,
''' node or dataset it is given, plus the Vars.Inst settings.
''' </summary>
Public Class DFParser

    ''' <summary>
    ''' Classifies a bind element for the grid walks. Only FreeForm starts a grid in
    ''' AddGridsToGroupsFromFormTemplate and ConvertGridToTableFields; the header kinds are returned
    ''' but start nothing there.
    ''' </summary>
    Private Enum GridType
        NotGrid = 0
        FreeForm = 1
        RowHeader = 2
        ColumnHeader = 3
    End Enum

    ''' <summary>
    ''' Check if Payload return has an error
    ''' </summary>
    ''' <param name="Payload"></param>
    ''' <param name="ErrorOnNoResult">Capture when the API returns with 201 so we can avoid infinite loop</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CheckPayloadForError(ByVal Payload As String, ByVal ErrorOnNoResult As Boolean) As String
        ' An empty result means no error. Every branch below only sets a message, so callers test
        ' the result against "".
        Dim Message As String = ""

        ' An empty payload is reported as a parse error, not treated as success. Nothing compares
        ' equal to "" in VB, so a Nothing payload takes the same path.
        If Payload <> "" Then
            Dim XDoc As New XmlDocument()
            Try
                XDoc.LoadXml(Payload)
                Dim StatusCodeNode As XmlNodeList
                ' GetElementsByTagName searches the whole tree, so the first StatusCode anywhere
                ' in the payload decides the outcome, not only one directly under the root.
                StatusCodeNode = XDoc.GetElementsByTagName("StatusCode")
                If StatusCodeNode.Count > 0 Then
                    Select Case StatusCodeNode.Item(0).InnerText
                        Case "200"
                        ' 201 is silent unless the caller sets ErrorOnNoResult. Even then, a
                        ' message comes back only when the payload also has an ErrorMessage
                        ' element, so a 201 without one still counts as success.
                        Case "201"
                            If ErrorOnNoResult Then
                                'We want to log this so we can avoid infinite loop
                                Dim ErrorMessageNode As XmlNodeList = XDoc.GetElementsByTagName("ErrorMessage")
                                If ErrorMessageNode.Count > 0 Then Message = My.Resources.General.WebServiceError & ": " & StatusCodeNode.Item(0).InnerText + " " + ErrorMessageNode.Item(0).InnerText
                            End If
                        Case "501"
                            Message = "Bad credentials"
                        Case "504"
                            ' A quota overrun raises the shared notification before the message is
                            ' returned, so every path that checks payloads produces the same
                            ' notice.
                            NotifyWebServiceQuota()
                            Message = My.Resources.General.WebServiceErrorOverQuota
                        Case "509"
                            ' A 509 that carries a taskInfoKey returns "TaskKey=" followed by the
                            ' key instead of an error text. The result is still non-empty and
                            ' fails any plain Message <> "" test, so code that wants the key must
                            ' look for that prefix.
                            Dim TaskKeyNode As XmlNodeList = XDoc.GetElementsByTagName("taskInfoKey")
                            If TaskKeyNode.Count > 0 Then
                                Message = "TaskKey=" + TaskKeyNode.Item(0).InnerText
                            Else
                                Message = My.Resources.General.WebServiceError & ": " & StatusCodeNode.Item(0).InnerText + " Still converting"
                            End If
                        ' Any other status code yields a message only when an ErrorMessage element
                        ' exists. An unknown code without an ErrorMessage returns "" and counts as
                        ' success.
                        Case Else
                            Dim ErrorMessageNode As XmlNodeList = XDoc.GetElementsByTagName("ErrorMessage")
                            If ErrorMessageNode.Count > 0 Then Message = My.Resources.General.WebServiceError & ": " & StatusCodeNode.Item(0).InnerText + " " + ErrorMessageNode.Item(0).InnerText
                    End Select
                Else
                    'This does not exist in newer code, but will exist in DFAPI code.txt
                    Dim ErrorCodeNode As XmlNodeList = XDoc.GetElementsByTagName("errorCode")
                    ' Payloads without a StatusCode fall back to the errorCode/error element pair.
                    ' A payload that has neither returns "" and counts as success.
                    If ErrorCodeNode.Count > 0 Then
                        Dim ErrorCode As String = ErrorCodeNode.Item(0).InnerText
                        ' errorCode 500 never includes the error element's text, even when one is
                        ' present.
                        If ErrorCode = "500" Then
                            Message = My.Resources.General.WebServiceError & ": " & ErrorCode
                        Else
                            Dim ErrorNode As XmlNodeList = XDoc.GetElementsByTagName("error")
                            If ErrorNode.Count > 0 Then
                                Message = My.Resources.General.WebServiceError & ": " & ErrorCode + " " + ErrorNode.Item(0).InnerText
                            Else
                                Message = My.Resources.General.WebServiceError & ": " & ErrorCode
                            End If
                        End If
                    End If
                End If

            Catch ex As Exception
                ' Malformed XML is not rethrown. The exception text and the whole payload become
                ' the message, so a parse failure reads as an error to the caller.
                Message = "CheckResponseForError Error: " & ex.Message & " Response: " & Payload
            End Try
        Else
            Message = My.Resources.General.WebServiceErrorParse2
        End If

        ' Logging happens only in debug mode and only for a non-empty message. It writes the
        ' complete payload, so large responses go straight into the log.
        If Vars.Inst.Debug And Message <> "" Then
            LogHelper.Log(Message, "Error Message", Nothing, TraceEventType.Information)
            LogHelper.Log(Payload, "Error Payload", Nothing, TraceEventType.Information)
        End If

        Return Message

    End Function

#Region "GetStuff"

    ''' <summary>
    ''' Get information from the Authenticate webservice
    ''' </summary>
    ''' <param name="Payload"></param>
    ''' <param name="AuthenticateDataSet"></param>
    ''' <remarks>This is still used by SynchApp and SynchApi</remarks>
    Public Shared Sub LoadAuthenticateDataSet(ByVal Payload As String, ByRef AuthenticateDataSet As AuthenticateDataSet, ByVal Username As String, ByVal Password As String)
        ' ReadXml infers the table layout from the payload, so Account columns are read by
        ' position. Columns 0 to 3 must come in the order AddAccountRow expects, and a row with
        ' fewer columns or a DBNull cell throws on CStr.
        Try
            Dim ParseDataSet As New DataSet()
            ParseDataSet.ReadXml(New XmlTextReader(New StringReader(Payload)))
            If Not ParseDataSet.Tables("Account") Is Nothing Then
                ' The password is encrypted once. The same ciphertext and the same UTC login time
                ' are stored on every account row added from this payload.
                Dim Encrypt As New Encryption()
                Dim PasswordEncrypted As String = Encrypt.Encrypt(Password)
                Dim LastLoginDate As DateTime = DateTime.UtcNow
                For Each row As DataRow In ParseDataSet.Tables("Account").Rows
                    AuthenticateDataSet.Account.AddAccountRow(CStr(row(0)), CStr(row(1)), CStr(row(2)), CStr(row(3)), Username, PasswordEncrypted, LastLoginDate)
                Next
            End If

        Catch ex As Exception
            LogHelper.Log(ex, "Parse Authorize", Nothing)
            ' On any failure the whole AuthenticateDataSet is cleared, including rows it held
            ' before this call, so a partly loaded set is never left behind.
            AuthenticateDataSet.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Get information from the GetProjectsForms webservice
    ''' </summary>
    ''' <param name="Payload"></param>
    ''' <remarks>This is exclusively used by SynchApp</remarks>
    Public Shared Function GetProjectForm(ByVal Payload As String) As ProjectFormDataSet
        ' Returns an empty dataset when the payload has no ProjectForm table, but Nothing when
        ' parsing fails. Callers must handle both outcomes.
        Try
            Dim ReturnProjectFormDataSet As New ProjectFormDataSet()
            Dim ParseDataSet As New DataSet()
            ParseDataSet.ReadXml(New XmlTextReader(New StringReader(Payload)))
            If Not ParseDataSet.Tables("ProjectForm") Is Nothing Then
                For Each ProjectForm As DataRow In ParseDataSet.Tables("ProjectForm").Rows
                    ' Columns are read by position 0 to 3. The inferred table needs at least four
                    ' columns, in the order AddProjectFormRow expects.
                    ReturnProjectFormDataSet.ProjectForm.AddProjectFormRow(CStr(ProjectForm(0)), CStr(ProjectForm(1)), CStr(ProjectForm(2)), CStr(ProjectForm(3)))
                Next
            End If
            Return ReturnProjectFormDataSet

        Catch ex As Exception
            LogHelper.Log(ex, "Parse ProjectForm", Nothing)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Reads only the first WebService row: column 0 becomes WsID and column 1 becomes PW. Nothing
    ''' is returned when the table is missing, empty or unparsable, so a logged failure and a
    ''' missing table look the same to the caller.
    ''' </summary>
    Public Shared Function GetWssByProjectForm(Payload As String) As Wss
        Try
            Dim ParseDataSet As New DataSet()
            ParseDataSet.ReadXml(New XmlTextReader(New StringReader(Payload)))
            If Not ParseDataSet.Tables("WebService") Is Nothing Then
                If ParseDataSet.Tables("WebService").Rows.Count > 0 Then
                    Dim creds As New Wss

                    creds.WsID = CStr(ParseDataSet.Tables("WebService").Rows(0)(0))
                    creds.PW = CStr(ParseDataSet.Tables("WebService").Rows(0)(1))
                    Return creds
                End If

            End If
        Catch ex As Exception
            LogHelper.Log(ex, "ParseWssByProjectForm", Nothing)
            Return Nothing
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the inner text of each row element under a top-level data element, or only the first
    ''' when ReturnFirst is set. An empty response returns an empty list only while
    ''' Vars.Inst.EndJobs is set. Otherwise LoadXml throws on the empty string and it is reported as
    ''' a submissions error.
    ''' </summary>
    Public Shared Function ParseAPIResponseKeys(ByVal SubmissionsResp As String, ByVal ReturnFirst As Boolean) As List(Of String)
        Dim tgr As New List(Of String)

        'DEVNOTE: Used to return blank list
        'DEVNOTE: Replace When Senario was added
        If Vars.Inst.EndJobs AndAlso SubmissionsResp = "" Then Return tgr

        'NOTE: Documents that have only one record have different XML structure
        Try
            Dim xdoc As New XmlDocument()
            xdoc.LoadXml(SubmissionsResp)

            ' Only top-level nodes are checked. A document whose root is not named data leaves the
            ' loop and ends in the WebServiceErrorParse exception at the bottom.
            For Each XNode As XmlNode In xdoc.ChildNodes
                If XNode.Name = "data" Then
                    Return ParseResultsKeys(XNode, ReturnFirst)
                End If
            Next

        Catch xEx As XmlException
            ' A JSON not-found body cannot load as XML, so it arrives here as an XmlException.
            ' That exact string becomes the not-found message; any other non-XML text becomes a
            ' submissions error that carries the raw response.
            If SubmissionsResp = "{""error"":""Data not found.""}" _
            Then
                Throw New ApplicationException(My.Resources.General.WebServiceNotFound, xEx)
            Else
                Throw New ApplicationException(My.Resources.General.SubmissionsError & ": " & SubmissionsResp, xEx)
            End If

        Catch ex As Exception
            Throw New ApplicationException(My.Resources.General.SubmissionsError & ": " & SubmissionsResp, ex)
        End Try

        Throw New ApplicationException(My.Resources.General.WebServiceErrorParse)
    End Function

    ''' <summary>
    ''' Accepts a Root element whose first child is either StatusCode or data. A 200 status, or a
    ''' data first child, sends the whole Root to ParseResults, which builds one submission per data
    ''' child. Any other status throws with the raw response, and 504 raises the quota notice first.
    ''' </summary>
    Public Shared Function ParseAPIResponse(ByVal SubmissionsResp As String, ByVal SaveCache As Boolean, ByVal JobID As Guid, ByVal PopulateSubmissions As Boolean, ByVal ReturnFirst As Boolean, ByVal IsEdit As Boolean, ByVal MakeDataFlat As Boolean, ByVal SavePreview As Boolean, ByVal SaveArchive As Boolean, ByVal SaveError As Boolean, ByVal Template As DFTemplate, ByVal WebserviceId As String, ByVal IsDelete As Boolean) As List(Of DFObjects.Submission)
        Dim tgr As New List(Of DFObjects.Submission)

        'DEVNOTE: Used to return blank list
        'DEVNOTE: Replace When Senario was added
        If Vars.Inst.EndJobs AndAlso SubmissionsResp = "" Then Return tgr

        'NOTE: Documents that have only one record have different XML structure
        Try
            Dim xdoc As New XmlDocument()
            xdoc.LoadXml(SubmissionsResp)

            For Each XNode As XmlNode In xdoc.ChildNodes
                If XNode.Name = "Root" Then
                    ' Only the first child of Root is examined. On an empty Root, ChildNodes(0) is
                    ' Nothing and reading its Name throws; the general catch then reports that as
                    ' a submissions error.
                    Dim XChildNode As XmlNode = XNode.ChildNodes(0)
                    If XChildNode.Name = "StatusCode" Then
                        If XChildNode.InnerText = "200" Then
                            Return ParseResults(XNode, SaveCache, JobID, PopulateSubmissions, ReturnFirst, IsEdit, MakeDataFlat, SavePreview, SaveArchive, SaveError, Template, WebserviceId, IsDelete)
                        ElseIf XChildNode.InnerText = "504" Then
                            NotifyWebServiceQuota()
                            ' These ApplicationExceptions are thrown inside the Try, so the
                            ' general Catch below wraps them again with the SubmissionsError
                            ' prefix. The status payload ends up as the inner exception's message.
                            Throw New ApplicationException(SubmissionsResp)
                        Else
                            Throw New ApplicationException(SubmissionsResp)
                        End If
                    ElseIf XChildNode.Name = "data" Then
                        Return ParseResults(XNode, SaveCache, JobID, PopulateSubmissions, ReturnFirst, IsEdit, MakeDataFlat, SavePreview, SaveArchive, SaveError, Template, WebserviceId, IsDelete)
                    Else
                        Throw New ApplicationException("Invalid reponse format: " & SubmissionsResp)
                    End If
                End If
            Next

        Catch xEx As XmlException
            If SubmissionsResp = "{""error"":""Data not found.""}" _
            Then
                Throw New ApplicationException(My.Resources.General.WebServiceNotFound, xEx)
            Else
                Throw New ApplicationException(My.Resources.General.SubmissionsError & ": " & SubmissionsResp, xEx)
            End If

        Catch ex As Exception
            Throw New ApplicationException(My.Resources.General.SubmissionsError & ": " & SubmissionsResp, ex)
        End Try

        Throw New ApplicationException(My.Resources.General.WebServiceErrorParse)
    End Function

    ''' <summary>
    ''' Handles a payload whose document has exactly one top-level node, which is parsed as a single
    ''' submission. The list holds at most one entry. Any extra top-level node, such as an XML
    ''' declaration or a comment beside the root, gives an empty list.
    ''' </summary>
    Public Shared Function ParseSubmission(ByVal SubmissionsResp As String, ByVal SaveCache As Boolean, ByVal JobID As Guid, ByVal PopulateSubmissions As Boolean, ByVal ReturnFirst As Boolean, ByVal IsEdit As Boolean, ByVal MakeDataFlat As Boolean, ByVal SavePreview As Boolean, ByVal SaveArchive As Boolean, ByVal SaveError As Boolean, ByVal Template As DFTemplate, ByVal WebserviceId As String, ByVal IsDelete As Boolean) As List(Of DFObjects.Submission)
        Dim tgr As New List(Of DFObjects.Submission)

        'NOTE: Documents that have only one record have different XML structure
        Try
            Dim xdoc As New XmlDocument()
            xdoc.LoadXml(SubmissionsResp)
            If Not xdoc Is Nothing AndAlso xdoc.ChildNodes.Count = 1 Then
                Dim XNode As XmlNode = xdoc.ChildNodes(0)
                tgr.Add(ParseSubmission(XNode, SaveCache, JobID, PopulateSubmissions, IsEdit, MakeDataFlat, SavePreview, SaveArchive, SaveError, Template, WebserviceId, IsDelete))
            End If

        Catch xEx As XmlException
            If SubmissionsResp = "{""error"":""Data not found.""}" _
            Then
                Throw New ApplicationException(My.Resources.General.WebServiceNotFound, xEx)
            Else
                Throw New ApplicationException(My.Resources.General.SubmissionsError & ": " & SubmissionsResp, xEx)
            End If

        Catch ex As Exception
            Throw New ApplicationException(My.Resources.General.SubmissionsError & ": " & SubmissionsResp, ex)
        End Try

        Return tgr
    End Function

    ''' <summary>
    ''' Applies the same single-top-level-node rule to an already loaded document. It passes
    ''' SaveCache False, an empty Guid as the job (VB turns Nothing into the default Guid) and
    ''' IsEdit False; DoFullParse decides whether responses are filled in.
    ''' </summary>
    Public Shared Function ParseSubmissionDocument(ByVal xDoc As XmlDocument, ByVal MakeDataFlat As Boolean, ByVal SavePreview As Boolean, ByVal SaveArchive As Boolean, ByVal SaveError As Boolean, ByVal Template As DFTemplate, ByVal WebserviceId As String, Optional ByVal DoFullParse As Boolean = True, Optional ByVal IsDelete As Boolean = False) As DFObjects.Submission
        If Not xDoc Is Nothing AndAlso xDoc.ChildNodes.Count = 1 Then
            Dim TempNode As XmlNode = xDoc.ChildNodes(0)
            Return ParseSubmission(TempNode, False, Nothing, DoFullParse, False, MakeDataFlat, SavePreview, SaveArchive, SaveError, Template, WebserviceId, IsDelete)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Collects the inner text of each row child in document order. With ReturnFirst the loop stops
    ''' after the first row, so the list holds at most one key.
    ''' </summary>
    Private Shared Function ParseResultsKeys(ByVal ResultNode As XmlNode, ByVal ReturnFirst As Boolean) As List(Of String)
        Dim tgr As New List(Of String)

        For Each XChildNode As XmlNode In ResultNode.ChildNodes
            If XChildNode.Name = "row" Then
                tgr.Add(XChildNode.InnerText)
                If ReturnFirst Then Exit For
            End If
        Next

        Return tgr
    End Function

    ''' <summary>
    ''' Builds one submission for each data child, in document order; ReturnFirst stops after the
    ''' first one. Other children, such as a leading StatusCode, are skipped.
    ''' </summary>
    Private Shared Function ParseResults(ByVal ResultNode As XmlNode, ByVal SaveCache As Boolean, ByVal JobID As Guid, ByVal PopulateSubmissions As Boolean, ByVal ReturnFirst As Boolean, ByVal IsEdit As Boolean, ByVal MakeDataFlat As Boolean, ByVal SavePreview As Boolean, ByVal SaveArchive As Boolean, ByVal SaveError As Boolean, ByVal Template As DFTemplate, ByVal WebserviceId As String, ByVal IsDelete As Boolean) As List(Of DFObjects.Submission)
        Dim tgr As New List(Of DFObjects.Submission)

        For Each XChildNode As XmlNode In ResultNode.ChildNodes
            If XChildNode.Name = "data" Then
                tgr.Add(ParseSubmission(XChildNode, SaveCache, JobID, PopulateSubmissions, IsEdit, MakeDataFlat, SavePreview, SaveArchive, SaveError, Template, WebserviceId, IsDelete))
                If ReturnFirst Then Exit For
            End If
        Next

        Return tgr
    End Function

    ''' <summary>
    ''' Works in two passes over the child elements. The first picks out header values (record id,
    ''' dates, title, phone, edit date); the second, only when PopulateSubmissions is set, turns
    ''' every child into a response or group. The raw node is saved between the passes, so it is
    ''' written even when responses are not populated.
    ''' </summary>
    Private Shared Function ParseSubmission(ByVal SubmissionNode As XmlNode, ByVal SaveCache As Boolean, ByVal JobID As Guid, ByVal PopulateSubmissions As Boolean, ByVal IsEdit As Boolean, ByVal MakeDataFlat As Boolean, ByVal SavePreview As Boolean, ByVal SaveArchive As Boolean, ByVal SaveError As Boolean, ByVal Template As DFTemplate, ByVal WebserviceId As String, ByVal IsDelete As Boolean) As DFObjects.Submission
        Dim tgr As New DFObjects.Submission(Template, False, JobID)

        'Get RecordID
        Dim RecordKeyAttrib As XmlAttribute = SubmissionNode.Attributes("recordKey")
        If Not RecordKeyAttrib Is Nothing Then
            tgr.RecordKey = RecordKeyAttrib.Value
        End If
        ' Both attributes are optional. When one is absent, the matching property keeps whatever
        ' the Submission constructor gave it.
        Dim RecordIdAttrib As XmlAttribute = SubmissionNode.Attributes("recordId")
        If RecordIdAttrib IsNot Nothing Then tgr.RequestRecordId = RecordIdAttrib.Value
        'Get RecordID Set by the synchserver
        For Each XNode As XmlNode In SubmissionNode.ChildNodes
            ' Header elements are matched by exact, case-sensitive name. If no recordid element
            ' exists, the id is built after the loop from the web service id's base plus at most
            ' the last 30 characters of RequestRecordId; Right returns the whole string when it is
            ' shorter.
            Select Case XNode.Name
                Case "recordid"
                    tgr.RecordID = XNode.InnerText
                    ' RecordNumber comes from the text after the last "&" in the id: "...&17"
                    ' gives 17, and a non-numeric tail gives 0.
                    tgr.RecordNumber = GetNumberFromRecordId(XNode.InnerText)
                Case "Date_Created"
                    Dim tempDateTime As DateTime
                    ' Dates are parsed with the current culture. A value that fails to parse is
                    ' skipped silently and the property keeps its default.
                    If DateTime.TryParse(XNode.InnerText, tempDateTime) Then tgr.CreateDate = tempDateTime
                Case "Date_Received"
                    Dim tempDateTime As DateTime
                    If DateTime.TryParse(XNode.InnerText, tempDateTime) Then tgr.ReceiveDate = tempDateTime
                Case "Record_Name"
                    tgr.Title = XNode.InnerText
                Case "phonenumber"
                    tgr.PhoneNumber = XNode.InnerText
                Case "edit_datestring"
                    tgr.EditDateString = XNode.InnerText
            End Select
        Next

        'If no recordid, fix
        If tgr.RecordID = "" Then tgr.RecordID = FileHelper.GetRecordIdBaseFromWebserviceId(WebserviceId) & Right(tgr.RequestRecordId, 30)

        'Save the downloaded submission file even if Vars.Inst.Debug = False, save in Documents folder
        FileHelper.SaveSubmission(JobID, tgr.RecordID, SubmissionNode, IsEdit, SaveCache, SavePreview, SaveArchive, SaveError, IsDelete)

        'Check if submissions should be populated
        If PopulateSubmissions Then
            ' A child with more than one child node is read as a group; anything else is read as a
            ' single response. An element holding only text has one child, so it stays a response.
            ' The header elements read above pass through here again and also become responses.
            For Each XNode As XmlNode In SubmissionNode.ChildNodes
                If XNode.ChildNodes.Count > 1 Then
                    ParseGroupResponse(XNode, tgr)
                Else
                    ParseResponse(XNode, tgr)
                End If
            Next
            ' Report columns are added when no license feature bits are set at all, or when the
            ' Report flag is present. Both tests are evaluated because Or does not short-circuit.
            If Vars.Inst.License.Features = 0 Or Vars.Inst.License.Features.HasFlag(Features.Report) Then
                tgr.AddResponse(New DFObjects.Response("Pdf_Report", ""), True)
                tgr.AddResponse(New DFObjects.Response("Excel_Report", ""), True)
            End If

            If MakeDataFlat Then tgr.Flatten()
        End If

        Return tgr
    End Function

    ''' <summary>
    ''' A node counts as a group only when its first child is a repeat_count element holding an
    ''' integer; otherwise the node and everything under it is dropped. A group response is opened
    ''' and closed only for a name the template knows and that is not a converted grid. Children of
    ''' converted grids therefore land in the enclosing group or at submission level. Nested groups
    ''' recurse the same way.
    ''' </summary>
    Private Shared Sub ParseGroupResponse(ByVal GroupResponseNode As XmlNode, ByRef Submission As DFObjects.Submission)
        If GroupResponseNode.FirstChild.Name = "repeat_count" Then
            Dim repeat As Integer
            If Integer.TryParse(GroupResponseNode.FirstChild.InnerText, repeat) Then
                If Not (Submission.Template Is Nothing) AndAlso Submission.Template.Groups.ContainsKey(GroupResponseNode.Name) AndAlso Not Submission.Template.Groups(GroupResponseNode.Name).IsConvertedGrid Then
                    Submission.AddGroupResponse(GroupResponseNode.Name, Submission.Template.Groups(GroupResponseNode.Name))
                End If
                ' The repeat_count child is iterated as well. ParseResponse filters it out by
                ' name, so it never becomes a response.
                For Each XNode As XmlNode In GroupResponseNode
                    If XNode.ChildNodes.Count > 1 Then
                        ParseGroupResponse(XNode, Submission)
                    Else
                        ParseResponse(XNode, Submission)
                    End If
                Next
                If Not (Submission.Template Is Nothing) AndAlso Submission.Template.Groups.ContainsKey(GroupResponseNode.Name) AndAlso Not Submission.Template.Groups(GroupResponseNode.Name).IsConvertedGrid Then
                    Submission.EndCurrentGroupResponse(False, False)
                End If
            End If
        End If
    End Sub

    Private Shared Sub ParseResponse(ByVal ResponseNode As XmlNode, ByRef Submission As DFObjects.Submission)
        ' Keeps repeat_count out of the responses, along with any node named "#whitespace", the
        ' name XmlDocument gives whitespace nodes when it keeps them. And evaluates both
        ' comparisons.
        If ResponseNode.Name <> "repeat_count" And ResponseNode.Name <> "#whitespace" Then
            Submission.AddResponse(New DFObjects.Response(ResponseNode.Name, ResponseNode.InnerText), True)
        End If
    End Sub

    ''' <summary>
    ''' Extract the WebserviceID from an entry from the list of WebServices in Settings
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <returns></returns>
    Public Shared Function GetWSIDFromEntry(ByVal Value As String) As String
        Dim tgr As String

        Value = Value.Trim()

        'check to see if this is a URL
        If Left(Value, 7) = "http://" Or Left(Value, 8) = "https://" Then
            'Don't use a Regex expression because that is error prone on deployment
            'Use im stupid string functions

            Dim Len As Integer = Value.Length
            ' InStr is 1-based and returns 0 when the text is not found. Without "&pwd=", PwdIndex
            ' is -1 and the length goes negative, as it does when "&pwd=" comes before "url=";
            ' both cases throw below. Without "url=", UrlIndex is 3 and the text from index 3 up
            ' to "&pwd=" is returned.
            Dim UrlIndex As Integer = InStr(Value, "url=") + 3
            Dim PwdIndex As Integer = InStr(Value, "&pwd=") - 1

            Dim WsIdLen As Integer = Len - UrlIndex - (Len - PwdIndex)

            'Make sure the WsIdLen exists before doing Substring
            If WsIdLen <= 0 Then
                Throw New Exception("Invalid format in Webservice ID: " & Value)
            End If

            tgr = Value.Substring(UrlIndex, WsIdLen)
        Else
            tgr = Value
        End If

        Return tgr
    End Function

    ''' <summary>
    ''' Returns the first DownloadURL element found anywhere in the payload. An empty payload, a
    ''' missing element and a parse failure all give ""; failures are logged at Information level
    ''' and not thrown.
    ''' </summary>
    Public Shared Function GetUrlFromExcelReport(ByVal Payload As String, ByVal JobID As Guid) As String

        Try
            If Payload <> "" Then

                Dim XDoc As New XmlDocument()
                XDoc.LoadXml(Payload)

                Dim UrlNode As XmlNodeList = XDoc.GetElementsByTagName("DownloadURL")
                If UrlNode.Count > 0 Then
                    Return UrlNode.Item(0).InnerText
                End If

            End If

        Catch ex As Exception
            LogHelper.Log(ex.Message & " : " & Payload, "GetUrlFromExcelReport", JobID, TraceEventType.Information)
        End Try

        Return ""

    End Function

    ''' <summary>
    ''' Same shape as the URL reader, but returns the first FileName element. An empty payload, a
    ''' missing element and a parse failure all give "".
    ''' </summary>
    Public Shared Function GetFileNameFromExcelReport(ByVal Payload As String, ByVal JobID As Guid) As String

        Try
            'something like "<FileName>DevelopmentTemplate_Serial Number V2 Import sn cw.xlsx</FileName>"
            If Payload <> "" Then

                Dim XDoc As New XmlDocument()
                XDoc.LoadXml(Payload)

                Dim UrlNode As XmlNodeList = XDoc.GetElementsByTagName("FileName")
                If UrlNode.Count > 0 Then
                    Return UrlNode.Item(0).InnerText
                End If

            End If

        Catch ex As Exception
            LogHelper.Log(ex.Message & " : " & Payload, "GetFileNameFromExcelReport", JobID, TraceEventType.Information)
        End Try

        Return ""

    End Function

    ''' <summary>
    ''' Same lookup as GetUrlFromExcelReport and only the log source name differs, so both report
    ''' kinds read the same DownloadURL element.
    ''' </summary>
    Public Shared Function GetUrlFromPdfReport(ByVal Payload As String, ByVal JobID As Guid) As String

        Try
            If Payload <> "" Then

                Dim XDoc As New XmlDocument()
                XDoc.LoadXml(Payload)

                Dim UrlNode As XmlNodeList = XDoc.GetElementsByTagName("DownloadURL")
                If UrlNode.Count > 0 Then
                    Return UrlNode.Item(0).InnerText
                End If

            End If

        Catch ex As Exception
            LogHelper.Log(ex.Message & " : " & Payload, "GetUrlFromPdfReport", JobID, TraceEventType.Information)
        End Try

        Return ""

    End Function

    ''' <summary>
    ''' Returns the first FileName element, as GetFileNameFromExcelReport does. Failures are logged
    ''' under their own source name and give "".
    ''' </summary>
    Public Shared Function GetFileNameFromPdfReport(ByVal Payload As String, ByVal JobID As Guid) As String

        Try
            'something like "<FileName>SyncApp3_1_Serial Number V1_3_2012.pdf</FileName>"
            If Payload <> "" Then

                Dim XDoc As New XmlDocument()
                XDoc.LoadXml(Payload)

                Dim UrlNode As XmlNodeList = XDoc.GetElementsByTagName("FileName")
                If UrlNode.Count > 0 Then
                    Return UrlNode.Item(0).InnerText
                End If

            End If

        Catch ex As Exception
            LogHelper.Log(ex.Message & " : " & Payload, "GetFileNameFromPdfReport", JobID, TraceEventType.Information)
        End Try

        Return ""

    End Function

    ''' <summary>
    ''' Parses the text after the last "&amp;" as an integer. In "abc&amp;42" the "&amp;" is at
    ''' index 3, so Mid starts at 1-based position 5 and yields "42". Without any "&amp;",
    ''' LastIndexOf gives -1, Mid starts at 1 and the whole id must be numeric. Unparsable or
    ''' overflowing text returns 0.
    ''' </summary>
    Public Shared Function GetNumberFromRecordId(ByVal RecordId As String) As Integer
        Dim Number As Integer = 0
        Dim ampIndex As Integer = RecordId.LastIndexOf("&")
        If Integer.TryParse(Mid(RecordId, ampIndex + 2), Number) Then Return Number
        Return 0
    End Function

    ''' <summary>
    ''' An empty response counts as having more records, and a payload without hasMoreRecords counts
    ''' as having none. Only the exact lowercase text "false" ends paging; "False" or any other
    ''' value means more records. Parse errors are logged with the full response and rethrown
    ''' unchanged.
    ''' </summary>
    Public Shared Function GetHasMoreRecords(ByVal stResponse As String, ByVal JobID As Guid) As Boolean
        If stResponse = "" Then Return True

        Dim xdoc As New XmlDocument()

        Try
            'NOTE: xdoc.loadxml needs product to have the same security, which the .net 2.1 framework doesn't seem to do
            xdoc.LoadXml(stResponse)

            Dim MoreRecordsNode As XmlNodeList = xdoc.GetElementsByTagName("hasMoreRecords")
            If MoreRecordsNode.Count > 0 Then
                If MoreRecordsNode(0).InnerText = "false" Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            LogHelper.Log(stResponse, "GetHasMoreRecords Error", JobID, TraceEventType.Error)
            Throw
        End Try

    End Function

    ''' <summary>
    ''' The Data element's text is itself an XML document and is loaded into the same XmlDocument,
    ''' replacing the outer one. Each line under that document's data root is scanned for key and
    ''' tableName children. The key of the first line whose tableName equals stTable exactly is
    ''' returned, and "" means no match. If a line repeats a child, the last value wins.
    ''' </summary>
    Public Shared Function GetLookupKeyByTableName(ByVal stResponse As String, ByVal stTable As String, ByVal JobID As Guid) As String

        Dim xdoc As New XmlDocument()

        Try
            xdoc.LoadXml(stResponse)
            Dim DataNode As XmlNodeList = xdoc.GetElementsByTagName("Data")
            If DataNode.Count > 0 Then
                ' From here on stResponse holds the inner document, so a later failure logs the
                ' inner text, not the original response.
                stResponse = DataNode.Item(0).InnerText
                xdoc.LoadXml(stResponse)

                For Each XmlNode As XmlNode In xdoc.ChildNodes
                    If XmlNode.Name = "data" Then
                        For Each LineXmlNode As XmlNode In XmlNode.ChildNodes
                            If LineXmlNode.Name = "line" Then
                                Dim TableName As String = ""
                                Dim TableKey As String = ""
                                For Each lkpXmlNode As XmlNode In LineXmlNode.ChildNodes
                                    If lkpXmlNode.Name = "key" Then
                                        TableKey = lkpXmlNode.InnerText
                                    End If
                                    If lkpXmlNode.Name = "tableName" Then
                                        TableName = lkpXmlNode.InnerText
                                    End If
                                Next
                                If stTable = TableName Then
                                    Return TableKey
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            LogHelper.Log("Table: " & stTable & " Response: " & stResponse, "GetLookupKeyByTableName Error", JobID, TraceEventType.Information)
            Throw
        End Try

        Return ""

    End Function

    ''' <summary>
    ''' Uses the same two-level parse as GetLookupKeyByTableName. For the first line whose key
    ''' equals stKey, it returns the text of each columnsName child, in order. No match returns
    ''' Nothing, not an empty list.
    ''' </summary>
    Public Shared Function GetColumnsByKey(ByVal stResponse As String, ByVal stKey As String, ByVal JobID As Guid) As List(Of String)

        Dim xdoc As New XmlDocument()

        Try
            xdoc.LoadXml(stResponse)
            Dim DataNode As XmlNodeList = xdoc.GetElementsByTagName("Data")
            If DataNode.Count > 0 Then
                stResponse = DataNode.Item(0).InnerText
                xdoc.LoadXml(stResponse)

                For Each XmlNode As XmlNode In xdoc.ChildNodes
                    If XmlNode.Name = "data" Then
                        For Each LineXmlNode As XmlNode In XmlNode.ChildNodes
                            If LineXmlNode.Name = "line" Then
                                Dim TableKey As String = ""
                                Dim ColumnsTable As New List(Of String)
                                For Each lkpXmlNode As XmlNode In LineXmlNode.ChildNodes
                                    If lkpXmlNode.Name = "key" Then
                                        TableKey = lkpXmlNode.InnerText
                                    End If
                                    If lkpXmlNode.Name = "columnsName" Then
                                        ' Every child of columnsName counts, whatever its name.
                                        ' When a line has several columnsName elements, their
                                        ' columns are appended to one list.
                                        For Each colXmlNode As XmlNode In lkpXmlNode.ChildNodes
                                            ColumnsTable.Add(colXmlNode.InnerText)
                                        Next
                                    End If
                                Next
                                If stKey = TableKey Then
                                    Return ColumnsTable
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            LogHelper.Log("Key: " & stKey & " Response: " & stResponse, "GetColumnsByKey Error", JobID, TraceEventType.Information)
            Throw
        End Try

        Return Nothing

    End Function

#End Region

#Region "Dispatch"

    ''' <summary>
    ''' Reads one status record from the children of the first Data element. StatusCode is split
    ''' into status and action status, the Status element becomes UpdatedBy, and UpdatedTime must
    ''' match "MM/dd/yyyy HH:mm:ss" in US culture. A row is added only when at least one of the
    ''' three values is present. Every exception, including any from AddDispatchRow, is logged and
    ''' swallowed.
    ''' </summary>
    Public Shared Sub LoadDispatchStatus(ByVal stResponse As String, ByRef Dispatch As DispatchDataSet, ByVal DispatchKey As String, ByVal JobID As Guid)
        Try
            If stResponse <> "" Then
                Dim xdoc As New XmlDocument()
                xdoc.LoadXml(stResponse)

                Dim Status As String = ""
                Dim UpdatedBy As String = ""
                Dim UpdatedTime As String = ""
                Dim ActionStatus As String = ""

                Dim XmlNodeList As XmlNodeList = xdoc.GetElementsByTagName("Data")
                If XmlNodeList.Count > 0 Then
                    For intLoop As Integer = 0 To XmlNodeList.Item(0).ChildNodes.Count - 1
                        Select Case XmlNodeList.Item(0).ChildNodes.Item(intLoop).Name
                            Case "StatusCode"
                                Status = XmlNodeList.Item(0).ChildNodes.Item(intLoop).InnerText
                                ' "3-2" gives status "3" and action "2". With two or more dashes,
                                ' neither Case matches, so Status keeps the whole text, such as
                                ' "3-2-1", and no action status is set.
                                Dim strSplit As String() = Status.Split("-"c)
                                Select Case strSplit.Count
                                    Case 1
                                        Status = strSplit(0)
                                    Case 2
                                        Status = strSplit(0)
                                        ActionStatus = strSplit(1)
                                End Select
                            Case "Status"
                                UpdatedBy = XmlNodeList.Item(0).ChildNodes.Item(intLoop).InnerText
                            Case "UpdatedTime"
                                UpdatedTime = XmlNodeList.Item(0).ChildNodes.Item(intLoop).InnerText
                        End Select
                    Next
                End If

                If Status <> "" Or UpdatedBy <> "" Or UpdatedTime <> "" Then
                    Dim UpdatedDate As DateTime
                    ' When the time is missing or formatted differently, TryParseExact leaves
                    ' UpdatedDate at DateTime.MinValue, and that value is stored in the row.
                    DateTime.TryParseExact(UpdatedTime, "MM/dd/yyyy HH:mm:ss", New CultureInfo("en-US"), DateTimeStyles.None, UpdatedDate)
                    Dispatch.Dispatch.AddDispatchRow(DispatchKey, Status, UpdatedBy, UpdatedDate, ActionStatus)
                End If
            End If

        Catch ex As Exception
            LogHelper.Log(ex.Message & " : " & stResponse, "GetDispatchStatus", JobID, TraceEventType.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Adds one row for each child of the first records element that has an id attribute. Every row
    ''' gets the given status and no updater, date or action. A row that breaks a dataset constraint
    ''' is logged with an IGNORE prefix and skipped, and the rest still load. Only XmlException is
    ''' caught; other failures reach the caller.
    ''' </summary>
    Public Shared Sub LoadDispatchStatus(ByVal stResponse As String, ByRef Dispatch As DispatchDataSet, ByVal Status As DispatchStatus, ByVal JobID As Guid)

        Try
            If stResponse <> "" Then
                Dim xd As New XmlDocument()
                xd.LoadXml(stResponse)

                Dim XmlNodeList As XmlNodeList = xd.GetElementsByTagName("Data")
                If XmlNodeList.Count > 0 Then


                    Dim xd2 As New XmlDocument()
                    Dim tmp As String = XmlNodeList.Item(0).InnerText
                    ' Every "&" becomes a space before the inner text is parsed, so bare
                    ' ampersands in values cannot break it. Entity references change too;
                    ' &amp; becomes " amp;".
                    tmp = tmp.Replace("&", " ")
                    xd2.LoadXml(tmp)

                    Dim RecordsNodeList As XmlNodeList = xd2.GetElementsByTagName("records")
                    If RecordsNodeList.Count > 0 Then
                        Dim XmlNodeList2 As XmlNodeList = RecordsNodeList.Item(0).ChildNodes
                        For intLoop As Integer = 0 To (XmlNodeList2.Count - 1)
                            ' Elements without an id attribute are skipped.
                            Dim XmlAttributeCollection As XmlAttribute = XmlNodeList2.Item(intLoop).Attributes("id")
                            If Not XmlAttributeCollection Is Nothing Then
                                Try
                                    Dispatch.Dispatch.AddDispatchRow(XmlAttributeCollection.Value, Status, "", Nothing, "")
                                Catch ex As ConstraintException
                                    LogHelper.Log("IGNORE " & ex.Message, "LoadDispatchStatus", JobID, TraceEventType.Information)
                                End Try
                            End If

                        Next intLoop
                    End If
                End If
            End If
        Catch ex As XmlException
            LogHelper.Log(ex.Message & ": " & stResponse, "LoadDispatchStatus", JobID, TraceEventType.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Builds a row in a new DispatchDataSet. The Data element's text becomes the key, and the
    ''' DispatchStatus code, when present, gets a display name: 1 to 5 map to Pending, Scheduled,
    ''' Sent, Received and Viewed, and any other code serves as its own name. The returned row
    ''' belongs to that fresh dataset, not to one the caller holds. Only XmlException is caught, and
    ''' it returns Nothing.
    ''' </summary>
    Public Shared Function GetDispatchRow(ByVal stResponse As String, ByVal JobID As Guid) As DispatchDataSet.DispatchRow

        Try
            If stResponse <> "" Then
                Dim xdoc As New XmlDocument()
                xdoc.LoadXml(stResponse)

                Dim DispatchKeyNode As XmlNodeList = xdoc.GetElementsByTagName("Data")
                If DispatchKeyNode.Count > 0 Then
                    Dim Dispatch As New DispatchDataSet()
                    Dim NewDispatchRow As DispatchDataSet.DispatchRow = Dispatch.Dispatch.NewDispatchRow()
                    NewDispatchRow.DispatchKey = DispatchKeyNode.Item(0).InnerText

                    Dim DispatchStatusNode As XmlNodeList = xdoc.GetElementsByTagName("DispatchStatus")
                    ' Without a DispatchStatus element, the status, name, date and action columns
                    ' stay unset, yet the row is still added and returned.
                    If DispatchStatusNode.Count > 0 Then
                        NewDispatchRow.DispatchStatus = DispatchStatusNode.Item(0).InnerText
                        Select Case NewDispatchRow.DispatchStatus
                            Case "1"
                                NewDispatchRow.DispatchStatusName = "Pending"
                            Case "2"
                                NewDispatchRow.DispatchStatusName = "Scheduled"
                            Case "3"
                                NewDispatchRow.DispatchStatusName = "Sent"
                            Case "4"
                                NewDispatchRow.DispatchStatusName = "Received"
                            Case "5"
                                NewDispatchRow.DispatchStatusName = "Viewed"
                            Case Else
                                NewDispatchRow.DispatchStatusName = NewDispatchRow.DispatchStatus
                        End Select
                        ' The status date is the UTC time of this parse, not a time taken from the
                        ' payload.
                        NewDispatchRow.DispatchStatusDate = DateTime.UtcNow
                        NewDispatchRow.DispatchActionStatus = ""
                    End If

                    Dispatch.Dispatch.AddDispatchRow(NewDispatchRow)
                    Return NewDispatchRow
                End If
            End If

        Catch ex As XmlException
            LogHelper.Log(ex.Message & ": " & stResponse, "GetDispatchRow", JobID, TraceEventType.Information)
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Checks the payload with CheckPayloadForError, where a 201 is not an error, and throws on any
    ''' message. For a Root element, the raw payload is saved through FileHelper.SaveGps before
    ''' ParseGpsResults runs. A valid payload without a Root element gives an empty list.
    ''' </summary>
    Public Shared Function ParseGpsTracks(ByVal stList As String, ByVal SaveToDisk As Boolean, ByVal JobID As Guid, ByVal DeviceKey As String, ByVal MobileNumber As String, ByVal NickName As String, ByVal Format As Integer, ByVal SavePreview As Boolean, ByVal GpsFormat As Integer) As List(Of DFObjects.Submission)
        Dim ListOfSubs As New List(Of DFObjects.Submission)
        Dim stError As String = CheckPayloadForError(stList, False)
        If stError = "" Then
            Dim xdoc As New XmlDocument()
            xdoc.LoadXml(stList)

            For Each XNode As XmlNode In xdoc.ChildNodes
                If XNode.Name = "Root" Then
                    FileHelper.SaveGps(JobID, DeviceKey, Format, stList, SaveToDisk, SavePreview)
                    Return ParseGpsResults(XNode, SaveToDisk, JobID, Format, DeviceKey, MobileNumber, NickName, GpsFormat)
                End If
            Next
            Return ListOfSubs
        Else
            If Vars.Inst.Debug Then LogHelper.Log(stList, "GpsTracks Payload", JobID, TraceEventType.Information)
            stError = "Parse GPS tracks error: " & stError
            Throw New ApplicationException(stError)
        End If
    End Function

    ''' <summary>
    ''' Takes the text of the first Data child. Only Format 1 (CSV) produces rows; every other
    ''' format returns an empty list. Each row becomes a template-less submission holding device
    ''' key, mobile number and nickname, then latitude, longitude, altitude, accuracy and track
    ''' date.
    ''' </summary>
    Private Shared Function ParseGpsResults(ByVal ResultNode As XmlNode, ByVal SaveToDisk As Boolean, ByVal JobID As Guid, ByVal Format As Integer, ByVal DeviceKey As String, ByVal MobileNumber As String, ByVal Nickname As String, ByVal GpsFormat As Integer) As List(Of DFObjects.Submission)
        Dim tgr As New List(Of DFObjects.Submission)

        Dim gpsData As String = ""
        Dim XChildNode As XmlNode
        For Each XChildNode In ResultNode.ChildNodes
            If XChildNode.Name = "Data" Then
                gpsData = XChildNode.InnerText
                ' Clearing the parameter only drops this method's own reference; the caller's node
                ' is unaffected.
                ResultNode = Nothing
                Exit For
            End If
        Next

        Select Case Format
            Case 1 'NOTE: CSV
                ' Lines are split on line feed only. The first line is skipped as a header, and
                ' any line that does not split into exactly five comma-separated fields, such as a
                ' blank trailing line, is dropped.
                Dim AllLines As String() = gpsData.Split(New Char() {Chr(10)})
                For intLoop As Integer = 1 To AllLines.Count - 1 'Start at the second because the first line is a header line
                    Dim OneLine As String() = AllLines(intLoop).Split(New Char() {","c})
                    If OneLine.Count = 5 Then
                        Dim tempSubmission As New DFObjects.Submission(Nothing, False, JobID)

                        ' Responses go straight into the list rather than through AddResponse.
                        ' Latitude and longitude pass through GpsPoint, so GpsFormat decides how
                        ' they are written; the other three columns stay as text.
                        tempSubmission.Responses.Add(New DFObjects.Response("Device Key", DeviceKey))
                        tempSubmission.Responses.Add(New DFObjects.Response("Mobile Number", MobileNumber))
                        tempSubmission.Responses.Add(New DFObjects.Response("Nickname", Nickname))

                        Dim GpsPoint As New GpsPoint(OneLine(0), OneLine(1))
                        tempSubmission.Responses.Add(New DFObjects.Response("Latitude", GpsPoint.Latitude(GpsFormat)))
                        tempSubmission.Responses.Add(New DFObjects.Response("Longitude", GpsPoint.Longitude(GpsFormat)))

                        tempSubmission.Responses.Add(New DFObjects.Response("Altitude", OneLine(2)))
                        tempSubmission.Responses.Add(New DFObjects.Response("Accuracy", OneLine(3)))
                        tempSubmission.Responses.Add(New DFObjects.Response("Track Date", OneLine(4)))

                        tgr.Add(tempSubmission)
                    End If
                Next intLoop
            Case 2 'NOTE: KML

            Case 3 'NOTE: Nmea0183

            Case 4 'NOTE: GpsXml

            Case 5 'NOTE: Unknown

            Case Else
        End Select

        Return tgr

    End Function

#End Region

#Region "From Grid"

    ''' <summary>
    ''' Adds a group for each free-form grid that needs more than one row. After the itext section
    ''' ends, a free-form grid bind opens a grid and records its key, depth and columns attribute.
    ''' Deeper binds count as its fields, except repeat_count and label binds. The first bind at the
    ''' same or a shallower depth closes the grid with rows = Ceiling(fields / columns); for
    ''' example, 7 fields in 3 columns give 3 rows.
    ''' </summary>
    Public Shared Sub AddGridsToGroupsFromFormTemplate(ByVal Payload As String, ByRef Groups As Dictionary(Of String, TemplateGroup))
        Dim XDoc As New XmlDocument()
        XDoc.LoadXml(Payload)
        Dim NodeList As XmlNodeList = XDoc.GetElementsByTagName("Data")
        If NodeList.Count > 0 Then
            Dim ReaderSettings As New XmlReaderSettings()
            ReaderSettings.ConformanceLevel = ConformanceLevel.Fragment
            Dim FormTemplate As String = NodeList.Item(0).InnerText

            Dim p As Integer = 0
            Dim CurrentGroup As String = ""
            Dim CurrentGroupLevel As Integer = 0
            Dim CurrentGroupCols As Integer = 0
            Dim FieldList As New List(Of String)
            Using Reader = Xml.XmlReader.Create(New StringReader(FormTemplate), ReaderSettings)
                While Reader.Read()
                    Select Case p
                        Case 0
                            If Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "itext" Then p = 1
                        Case 1
                            If Reader.NodeType = Xml.XmlNodeType.Element And Reader.Name = "bind" Then
                                'Get the group
                                If CurrentGroup = "" Then
                                    If GetGridTypeFromBind(Reader) = GridType.FreeForm Then
                                        'NOTE: The type in this specific bind type is loaded as a response so that it won't break going from cache to actually add the group to the template
                                        CurrentGroup = GetKeyFromNodeset(Reader.GetAttribute("nodeset"))
                                        CurrentGroupLevel = GetLevelFromNodeset(Reader.GetAttribute("nodeset"))
                                        CurrentGroupCols = Reader.GetAttribute("columns")
                                    End If
                                Else
                                    ' When a grid closes, that same bind is tested again and can
                                    ' open the next grid at once. Groups.Add throws if a group
                                    ' with that name already exists, for example one
                                    ' GetGroupsFromFormTemplate kept because ExpandSingleRepeats
                                    ' was off.
                                    If CurrentGroupLevel >= GetLevelFromNodeset(Reader.GetAttribute("nodeset")) Or (Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "model") Then
                                        ' / is floating-point division in VB, so Ceiling rounds a
                                        ' partial row up before the result is assigned to an
                                        ' Integer.
                                        Dim NewRows As Integer = Math.Ceiling(FieldList.Count / CurrentGroupCols)
                                        ' A one-row grid adds nothing. ConvertGridToTableFields
                                        ' converts fields only for grids whose key is present in
                                        ' Groups.
                                        If NewRows > 1 Then Groups.Add(CurrentGroup, New TemplateGroup(CurrentGroup, NewRows, True, False))
                                        CurrentGroup = ""
                                        CurrentGroupCols = 0
                                        FieldList.Clear()
                                        'NOTE: The following will only run when end of model tag
                                        If GetGridTypeFromBind(Reader) = GridType.FreeForm Then
                                            'NOTE: The type in this specific bind type is loaded as a response so that it won't break going from cache to actually add the group to the template
                                            CurrentGroup = GetKeyFromNodeset(Reader.GetAttribute("nodeset"))
                                            CurrentGroupLevel = GetLevelFromNodeset(Reader.GetAttribute("nodeset"))
                                            CurrentGroupCols = Reader.GetAttribute("columns")
                                        End If
                                    Else
                                        Dim FieldKey As String = GetKeyFromNodeset(Reader.GetAttribute("nodeset"))
                                        If FieldKey <> "repeat_count" AndAlso Reader.GetAttribute("type") <> "label" Then
                                            FieldList.Add(FieldKey)
                                        End If
                                    End If
                                End If
                            End If
                            ' Scanning stops at the end of the model element, so binds after it
                            ' are never read.
                            If Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "model" Then
                                Return
                            End If
                    End Select
                End While
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Runs the same grid walk as AddGridsToGroupsFromFormTemplate, but marks fields instead of
    ''' counting them, and only for grids already in Template.Groups; the groups and items must
    ''' exist first. The first columns-many fields of a grid are headers, and a TEXT header becomes
    ''' a column header. Every other field points at the header at its position modulo columns:
    ''' position 0 sets the start group and the last column sets the stop flag.
    ''' </summary>
    Public Shared Sub ConvertGridToTableFields(ByVal Payload As String, ByRef Template As DFTemplate)
        Dim XDoc As New XmlDocument()
        XDoc.LoadXml(Payload)
        Dim NodeList As XmlNodeList = XDoc.GetElementsByTagName("Data")
        If NodeList.Count > 0 Then
            Dim ReaderSettings As New XmlReaderSettings()
            ReaderSettings.ConformanceLevel = ConformanceLevel.Fragment
            Dim FormTemplate As String = NodeList.Item(0).InnerText

            Dim p As Integer = 0
            Dim Headers As New List(Of String)
            Dim CurrentHeaderPosition As Integer = 0
            Dim CurrentGroup As String = ""
            Dim CurrentGroupLevel As Integer = 0
            Dim CurrentGroupCols As Integer = 0
            Dim FieldList As New List(Of String)
            Using Reader = Xml.XmlReader.Create(New StringReader(FormTemplate), ReaderSettings)
                While Reader.Read()
                    Select Case p
                        Case 0
                            If Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "itext" Then p = 1
                        Case 1
                            If Reader.NodeType = Xml.XmlNodeType.Element And Reader.Name = "bind" Then
                                'Get the group
                                If CurrentGroup = "" Then
                                    If GetGridTypeFromBind(Reader) = GridType.FreeForm Then
                                        'NOTE: The type in this specific bind type is loaded as a response so that it won't break going from cache to actually add the group to the template
                                        CurrentGroup = GetKeyFromNodeset(Reader.GetAttribute("nodeset"))
                                        CurrentGroupLevel = GetLevelFromNodeset(Reader.GetAttribute("nodeset"))
                                        CurrentGroupCols = Reader.GetAttribute("columns")
                                    End If
                                Else
                                    ' Closing a grid clears the headers and the position, so the
                                    ' next grid counts from zero.
                                    If CurrentGroupLevel >= GetLevelFromNodeset(Reader.GetAttribute("nodeset")) Or (Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "model") Then
                                        CurrentGroup = ""
                                        CurrentGroupCols = 0
                                        FieldList.Clear()
                                        Headers.Clear()
                                        CurrentHeaderPosition = 0
                                        'NOTE: The following will only run when end of model tag
                                        If GetGridTypeFromBind(Reader) = GridType.FreeForm Then
                                            'NOTE: The type in this specific bind type is loaded as a response so that it won't break going from cache to actually add the group to the template
                                            CurrentGroup = GetKeyFromNodeset(Reader.GetAttribute("nodeset"))
                                            CurrentGroupLevel = GetLevelFromNodeset(Reader.GetAttribute("nodeset"))
                                            CurrentGroupCols = Reader.GetAttribute("columns")
                                        End If
                                    ElseIf Template.Groups.ContainsKey(CurrentGroup) Then
                                        Dim FieldKey As String = GetKeyFromNodeset(Reader.GetAttribute("nodeset"))
                                        If FieldKey <> "repeat_count" Then
                                            Dim fld As TemplateItem = Template.Items(FieldKey)
                                            If Not (fld Is Nothing) Then
                                                fld.ConvertGrid = True
                                                fld.ConvertGridIsColumnHeader = False
                                                fld.ConvertGridStopGroup = False
                                                fld.ConvertGridStartGroup = ""
                                                ' With 3 columns and fields h0, h1, h2 (TEXT)
                                                ' followed by a to f, positions 3 to 8 give pos 0,
                                                ' 1, 2, 0, 1, 2. So a and d map to h0 and start the
                                                ' group, and c and f map to h2 and stop it. A header
                                                ' that is not TEXT is placed as well and points at
                                                ' itself.
                                                If CurrentHeaderPosition < CurrentGroupCols Then
                                                    Headers.Add(FieldKey)
                                                    If fld.Type = TemplateItemType.TEXT Then fld.ConvertGridIsColumnHeader = True
                                                End If
                                                If Not fld.ConvertGridIsColumnHeader Then
                                                    Dim pos As Integer = CurrentHeaderPosition Mod CurrentGroupCols
                                                    fld.ConvertGridField = Headers(pos)
                                                    If pos = 0 Then
                                                        fld.ConvertGridStartGroup = CurrentGroup
                                                    ElseIf pos = (CurrentGroupCols - 1) Then
                                                        fld.ConvertGridStopGroup = True
                                                    End If
                                                End If
                                            End If
                                            ' A field missing from the template still advances the
                                            ' position, which keeps later fields aligned with
                                            ' their columns. repeat_count binds do not advance it.
                                            CurrentHeaderPosition += 1
                                        End If
                                    End If
                                End If
                            End If
                            If Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "model" Then
                                Return
                            End If
                    End Select
                End While
            End Using
        End If
    End Sub


#End Region

#Region "From Template"

    ''' <summary>
    ''' Extract the groups from the form template, including the repeats
    ''' </summary>
    ''' <param name="Payload"></param>
    ''' <param name="ExpandSingleRepeats"></param>
    ''' <param name="Grids"></param>
    ''' <returns></returns>
    Public Shared Function GetGroupsFromFormTemplate(ByVal Payload As String, ByVal ExpandSingleRepeats As Boolean, ByRef Grids As HashSet(Of String)) As Dictionary(Of String, TemplateGroup)
        ' Reads the template in two parts. In the data section, each repeat_count element adds a
        ' group named after the element before it, with the integer content as repeat count, if
        ' that count exceeds 1 or ExpandSingleRepeats is set. After itext, binds refine the
        ' result: grids are recorded in Grids and, with ExpandSingleRepeats, dropped from it,
        ' while table and repeats types are written onto existing groups.
        Dim tgr As New Dictionary(Of String, TemplateGroup)

        Dim XDoc As New XmlDocument()
        XDoc.LoadXml(Payload)
        Dim NodeList As XmlNodeList = XDoc.GetElementsByTagName("Data")
        If NodeList.Count > 0 Then
            Dim ReaderSettings As New XmlReaderSettings()
            ReaderSettings.ConformanceLevel = ConformanceLevel.Fragment
            Dim FormTemplate As String = NodeList.Item(0).InnerText

            Dim p As Integer = 0
            Using Reader = Xml.XmlReader.Create(New StringReader(FormTemplate), ReaderSettings)
                Dim g As String = ""
                While Reader.Read()
                    Select Case p
                        Case 0
                            'Start of data
                            If Reader.NodeType = Xml.XmlNodeType.Element And Reader.Name = "data" Then
                                p = 1
                            End If
                        Case 1
                            'Group levels coming from the data section
                            If Reader.NodeType = Xml.XmlNodeType.Element And Reader.Name = "repeat_count" Then
                                ' ReadElementContentAsInt consumes the whole element and leaves
                                ' the reader on the node after its end tag, so the tests below
                                ' look at that next node. Non-integer content throws, and a second
                                ' group with the same name makes Add throw on the duplicate key.
                                Dim Repeats As Integer = Reader.ReadElementContentAsInt()
                                If Repeats > 1 Or ExpandSingleRepeats = True Then tgr.Add(g, New TemplateGroup(g, Repeats, False, False))
                            End If
                            ' g tracks the most recent element start, which is the group element
                            ' when repeat_count is its first child.
                            If Reader.NodeType = Xml.XmlNodeType.Element Then g = Reader.Name
                            If Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "data" Then
                                p = 2
                            End If
                        Case 2
                            'Stop till start of itext
                            If Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "itext" Then p = 3
                        Case 3
                            'Grid bind
                            If Reader.NodeType = Xml.XmlNodeType.Element And Reader.Name = "bind" Then
                                Dim Type As TemplateGroupType = DFParser.GetGroupTypeFromBind(Reader)
                                If Type <> TemplateGroupType.REGULAR Then
                                    If Type = TemplateGroupType.GRID Then
                                        Dim f As String = GetKeyFromNodeset(Reader.GetAttribute("nodeset"))
                                        Grids.Add(f)
                                        If ExpandSingleRepeats = True Then
                                            Try
                                                ' Dictionary.Remove returns False for a missing key
                                                ' instead of throwing, so a grid that never became a
                                                ' group is just passed over.
                                                tgr.Remove(f)
                                            Catch ex As Exception
                                                LogHelper.Log(ex.Message & " key: " & f, "GetGroupsFromTemplate", Nothing, TraceEventType.Information)
                                            End Try
                                        End If
                                    Else
                                        Dim f As String = GetKeyFromNodeset(Reader.GetAttribute("nodeset"))
                                        Try
                                            ' A table or repeats bind for a group not added in the
                                            ' data pass, such as a single repeat while
                                            ' ExpandSingleRepeats is off, raises
                                            ' KeyNotFoundException, which is logged and skipped.
                                            tgr(f).GroupType = Type
                                        Catch ex As Exception
                                            LogHelper.Log(ex.Message & " key: " & f, "GetGroupsFromTemplate", Nothing, TraceEventType.Information)
                                        End Try
                                    End If
                                End If
                            End If
                            ' XmlReader produces no EndElement for a self-closing bind. The loop
                            ' therefore exits only at the first written-out closing bind tag;
                            ' otherwise it reads to the end of the template.
                            If Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "bind" Then
                                'Break out of loop
                                Exit While
                            End If
                    End Select
                End While
            End Using
        End If

        Return tgr
    End Function

    ''' <summary>
    ''' Parse the form template and extract the questions and all of the labels, options and values of the select and radios
    ''' </summary>
    ''' <param name="stResponse"></param>
    ''' <param name="JobID"></param>
    ''' <param name="ConvertGridToTable"></param>
    ''' <param name="ExpandSingleRepeats"></param>
    ''' <param name="NetworkFleet"></param>
    ''' <param name="NetworkfleetSettings"></param>
    ''' <param name="Fleetmatics"></param>
    ''' <param name="FleetmaticsSettings"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTemplateFromTemplate(ByVal stResponse As String, ByVal JobID As Guid, Optional ByVal ConvertGridToTable As Boolean = False, Optional ByVal ExpandSingleRepeats As Boolean = False, Optional ByVal NetworkFleet As Boolean = False, Optional ByVal NetworkfleetSettings As NetworkfleetDataSet = Nothing, Optional ByVal Fleetmatics As Boolean = False, Optional ByVal FleetmaticsSettings As FleetmaticsDataSet = Nothing) As DFTemplate

        'EXPLANATION: The json parser converts the repeated buckets to arrays, but does not preserve the order, so we change it to
        'the old xml look alike before parsing down the dataset in ParseGroupResponse() we use the Dataset to update the document structure

        Dim Template As New DFTemplate(JobID)

        ' Builds the template in a fixed order: groups from GetGroupsFromFormTemplate, grid groups
        ' when ConvertGridToTable is set, then one forward scan for default values, option texts,
        ' fields and select options. Labels are removed next, then grids are converted, and
        ' finally extra fields are added for each enabled integration whose settings table holds
        ' exactly one row. The Grids set filled by the group pass decides which items are marked
        ' as part of a grid.
        Dim Grids As New HashSet(Of String)

        'Get the groups and buckets from the template
        Dim Groups As Dictionary(Of String, TemplateGroup) = GetGroupsFromFormTemplate(stResponse, ExpandSingleRepeats, Grids)


        ' Grid groups must join the dictionary before it becomes Template.Groups, because
        ' ConvertGridToTableFields later acts only on grids it finds there.
        If ConvertGridToTable Then
            AddGridsToGroupsFromFormTemplate(stResponse, Groups)
        End If
        Template.Groups = Groups

        'Load xml date into xml document
        Dim xdoc As New XmlDocument()
        xdoc.LoadXml(stResponse)
        Dim XmlNodeList As XmlNodeList = xdoc.GetElementsByTagName("Data")
        If XmlNodeList.Count > 0 Then
            Dim ReaderSettings As New XmlReaderSettings()
            ReaderSettings.ConformanceLevel = ConformanceLevel.Fragment
            Dim FormTemplate As String = XmlNodeList.Item(0).InnerText

            '1 Extract the fields for the template
            'Define the field variables
            Dim x As Integer = 0 'Stages of XML Scan
            Dim CurrentField As String = ""
            Dim CurrentFieldOption As String = ""

            'Defining Default value variables
            Dim ColumnDefaultValues As New Dictionary(Of String, String)

            'Defining all of the options
            Dim AllOptions As New Dictionary(Of String, Dictionary(Of String, String)) 'Map between key+option (input fields only, not the labels) and output text
            Dim AllSelectFields As New Dictionary(Of String, Dictionary(Of String, String))

            Using Reader = Xml.XmlReader.Create(New StringReader(FormTemplate), ReaderSettings)
                While Reader.Read()
                    Select Case x
                        Case 0
                            If Reader.NodeType = Xml.XmlNodeType.Element And Reader.Name = "data" Then
                                x = 1
                            End If
                        Case 1 'Get Default Values
                            ' In the data section, each element start becomes the current field,
                            ' and a CDATA section under it becomes that field's default value. Add
                            ' throws if two CDATA sections end up under the same field name.
                            If Reader.NodeType = Xml.XmlNodeType.Element Then CurrentField = Reader.Name
                            If Reader.NodeType = Xml.XmlNodeType.CDATA Then
                                'Make a map between the key and the value from the default
                                ColumnDefaultValues.Add(CurrentField, Reader.ReadContentAsString())
                            End If
                            If Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "data" Then
                                CurrentField = ""
                                CurrentFieldOption = ""
                                x = 2
                            End If
                        Case 2 'Get all of the options
                            If Reader.NodeType = Xml.XmlNodeType.Element And Reader.Name = "text" Then
                                ' Itext ids look like "fld:option0"; GetKeyFromNodeset gives "fld"
                                ' and GetKeyOptionFromNodeset gives "option0". Only ids with an
                                ' option part are stored, first with empty text, which the next
                                ' CDATA fills in. A repeated option id under one field makes Add
                                ' throw.
                                Dim NodeId As String = Reader.GetAttribute("id")
                                CurrentField = GetKeyFromNodeset(NodeId)
                                CurrentFieldOption = GetKeyOptionFromNodeset(NodeId)
                                If CurrentField <> "" And CurrentFieldOption <> "" Then
                                    If Not AllOptions.ContainsKey(CurrentField) Then
                                        AllOptions.Add(CurrentField, New Dictionary(Of String, String))
                                    End If
                                    AllOptions(CurrentField).Add(CurrentFieldOption, "")
                                End If
                            End If
                            If Reader.NodeType = Xml.XmlNodeType.CDATA AndAlso (CurrentField <> "" And CurrentFieldOption <> "") Then
                                ' The field and option are reset after the text is stored, so only
                                ' the first CDATA after each option text element is used.
                                AllOptions(CurrentField)(CurrentFieldOption) = (Reader.ReadContentAsString)
                                CurrentField = ""
                                CurrentFieldOption = ""
                            End If
                            If Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "itext" Then
                                CurrentField = ""
                                CurrentFieldOption = ""
                                x = 3
                            End If
                        Case 3 'Get Field Names
                            ' Every bind in the model becomes a template item, with its default
                            ' value from the data section or "" when there is none.
                            If Reader.NodeType = Xml.XmlNodeType.Element And Reader.Name = "bind" Then
                                Dim NodeSet As String = Reader.GetAttribute("nodeset")
                                Dim FieldType As String = Reader.GetAttribute("type")
                                Dim FieldCurrency As String = Reader.GetAttribute("currency")
                                Dim FieldCategory As String = Reader.GetAttribute("category")
                                Dim FieldCalculate As String = Reader.GetAttribute("calculate")
                                Dim FieldCalcType As String = Reader.GetAttribute("calcType")
                                Dim FieldDecPlace As String = Reader.GetAttribute("decPlace")
                                Dim FieldShowAsHM As String = Reader.GetAttribute("showAsHM")
                                Dim FieldShowAsHMS As String = Reader.GetAttribute("showAsHMS")
                                Dim ItemAction As String = Reader.GetAttribute("action")

                                ' For "/data/grp/fld" the parent group is "grp" and the key is
                                ' "fld". A top-level field has "" as its parent group.
                                Dim CurrentGroup As String = GetParentGroupFromNodeset(NodeSet)
                                CurrentField = GetKeyFromNodeset(NodeSet)
                                'Write the default values here
                                Dim DefaultValue As String
                                If ColumnDefaultValues.ContainsKey(CurrentField) Then
                                    DefaultValue = ColumnDefaultValues(CurrentField)
                                Else
                                    DefaultValue = ""
                                End If
                                Dim PartOfGrid As Boolean = Grids.Contains(CurrentGroup)
                                ' += on strings concatenates, and VB treats a missing attribute
                                ' (Nothing) as "" here. The value is showAsHM followed by
                                ' showAsHMS; for example, absent plus "true()" gives "true()".
                                FieldShowAsHM += FieldShowAsHMS

                                Template.AddItem(CurrentField, FieldType, FieldCategory, FieldCurrency, DefaultValue, FieldCalculate, FieldCalcType, FieldDecPlace, FieldShowAsHM, CurrentGroup, ItemAction, PartOfGrid)
                            End If
                            If Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "model" Then
                                CurrentField = ""
                                x = 4
                            End If
                        Case 4 'Get the input options
                            If Reader.NodeType = Xml.XmlNodeType.Element And Reader.Name = "select" Then
                                ' In the body, select, select1 and upload open a field by their
                                ' ref attribute and update its item type; upload uses its
                                ' mediatype as the type. AllSelectFields.Add throws if the same
                                ' ref appears twice.
                                CurrentField = Reader.GetAttribute("ref")
                                AllSelectFields.Add(CurrentField, New Dictionary(Of String, String))
                                Template.UpdateItemType(CurrentField, "select")
                            ElseIf Reader.NodeType = Xml.XmlNodeType.Element And Reader.Name = "select1" Then
                                CurrentField = Reader.GetAttribute("ref")
                                AllSelectFields.Add(CurrentField, New Dictionary(Of String, String))
                                Template.UpdateItemType(CurrentField, "select1")
                            ElseIf Reader.NodeType = Xml.XmlNodeType.Element And Reader.Name = "upload" Then
                                CurrentField = Reader.GetAttribute("ref")
                                Dim fileType As String = Reader.GetAttribute("mediatype")
                                Template.UpdateItemType(CurrentField, fileType)
                            End If
                            If Reader.NodeType = Xml.XmlNodeType.Element And Reader.Name = "label" AndAlso CurrentField <> "" Then
                                ' A label ref such as "jr:itext('fld:option0')" is stripped to
                                ' "fld:option0" and its option part is kept, so the next value
                                ' element knows which itext text it belongs to.
                                CurrentFieldOption = GetKeyOptionFromNodeset(Reader.GetAttribute("ref").Replace("jr:itext('", "").Replace("')", ""))
                            End If
                            If Reader.NodeType = Xml.XmlNodeType.Element And Reader.Name = "value" AndAlso (CurrentField <> "" And CurrentFieldOption <> "") Then
                                ' Maps the stored value to the itext text: option0 with text "Yes"
                                ' and value "1" gives AllSelectFields(fld)("1") = "Yes". An option
                                ' is dropped unless AllOptions has an entry under the same key as
                                ' the ref. A repeated value under one field throws, and
                                ' ReadElementContentAsString moves the reader past the value
                                ' element.
                                If AllOptions.ContainsKey(CurrentField) AndAlso AllOptions(CurrentField).ContainsKey(CurrentFieldOption) AndAlso AllSelectFields.ContainsKey(CurrentField) Then AllSelectFields(CurrentField).Add(Reader.ReadElementContentAsString(), AllOptions(CurrentField)(CurrentFieldOption))
                                CurrentFieldOption = ""
                            End If
                            If Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "select" Then
                                CurrentField = ""
                            ElseIf Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "select1" Then
                                CurrentField = ""
                            ElseIf Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "upload" Then
                                CurrentField = ""
                            End If
                    End Select
                End While
            End Using


            ' SetOptions receives every select field opened in the body, including ones that
            ' collected no options.
            Template.SetOptions(AllSelectFields)
        End If

        'Remove all labels
        For Each Itm As KeyValuePair(Of String, TemplateItem) In Template.Items.Where(Function(kvp) kvp.Value.Type = TemplateItemType.LABEL).ToList()
            ' ToList copied the matching pairs before the loop, so removing from Items here does
            ' not alter the sequence being enumerated.
            Template.Items.Remove(Itm.Key)
        Next

        If ConvertGridToTable Then
            ' Grid conversion runs only after every item exists and the labels are gone.
            ConvertGridToTableFields(stResponse, Template)
        End If

        ' Integration fields are added only when the flag is on and its settings table has exactly
        ' one row. Each enabled setting adds the fields of one object type with the "Fm" prefix;
        ' the block below does the same with "Nf", and its Sensor setting adds two object types.
        If Fleetmatics AndAlso FleetmaticsSettings.Fleetmatics.Rows.Count = 1 Then
            With FleetmaticsSettings.Fleetmatics(0)
                If .GpsMessages Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New FleetmaticsObjects.VehicleStatusList(), Template, "Fm")
                If .Vehicle Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New FleetmaticsObjects.Vehicle(), Template, "Fm")
            End With
        End If

        If NetworkFleet AndAlso NetworkfleetSettings.Networkfleet.Rows.Count = 1 Then
            With NetworkfleetSettings.Networkfleet(0)
                If .AlertsDevice Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.DeviceAlerts(), Template, "Nf")
                If .Diagnostics Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.DiagnosticMessages(), Template, "Nf")
                If .Driver Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.Drivers(), Template, "Nf")
                If .DrivingStatistics Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.DrivingStatistics(), Template, "Nf")
                If .GpsMessages Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.GpsMessages(), Template, "Nf")
                If .GpsTrip Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.GpsTrips(), Template, "Nf")
                If .HealthBuffer Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.HealthBufferMessages(), Template, "Nf")
                If .Inspections Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.Inspections(), Template, "Nf")
                If .LastBuffer Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.LastBufferMessages(), Template, "Nf")
                If .AlertsMaintenance Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.MaintenanceAlerts(), Template, "Nf")
                If .Sensor Then
                    DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.Sensors(), Template, "Nf")
                    DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.VehicleIdcMessages(), Template, "Nf")
                End If
                If .ServiceRecords Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.ServiceRecords(), Template, "Nf")
                If .Vehicle Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.Vehicle(), Template, "Nf")
                If .VehicleAttributes Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.VehicleAttributes(), Template, "Nf")
                If .VehicleGroups Then DFObjectsCustom.AddUninitializedObjectFieldsToTemplate(New NetworkfleetObjects.Groups(), Template, "Nf")
            End With
        End If

        Return Template
    End Function

    ''' <summary>
    ''' Find out which type of grid is being passed based on the layout of the columns and rows 
    ''' Free Form, Row Header or Column Header
    ''' </summary>
    ''' <param name="xr"></param>
    ''' <returns></returns>
    Private Shared Function GetGridTypeFromBind(ByVal xr As XmlReader) As GridType
        ' Only the exact text "true()" marks a grid. GetAttribute returns Nothing for a missing
        ' attribute, and VB string comparison treats that as "". A grid whose gridType is neither
        ' "1" nor "2" falls through to NotGrid.
        Dim IsGrid As String = xr.GetAttribute("isGrid")
        If IsGrid <> "" AndAlso IsGrid = "true()" Then
            Dim GridTp As String = xr.GetAttribute("gridType")
            If GridTp <> "" Then
                Select Case GridTp
                    Case "1"
                        Return GridType.RowHeader
                    Case "2"
                        Return GridType.ColumnHeader
                End Select
            Else
                Return GridType.FreeForm
            End If
        End If
        Return GridType.NotGrid
    End Function

    ''' <summary>
    ''' Get the type of group from the bind node, pick it up from the attributes
    ''' </summary>
    ''' <param name="xr"></param>
    ''' <returns></returns>

    Private Shared Function GetGroupTypeFromBind(ByVal xr As XmlReader) As TemplateGroupType
        ' Only type="table" can give GRID or TABLE. Any isGrid or gridType value makes it a grid,
        ' an isScoreTable value makes it a regular group, and anything else is a table. Without a
        ' type attribute, any isVariableRepeats value gives REPEATS; every other case is REGULAR.
        Dim TypeAttrib As String = xr.GetAttribute("type")
        If TypeAttrib <> "" Then
            Select Case TypeAttrib
                Case "table"
                    Dim IsGrid As String = xr.GetAttribute("isGrid")
                    If IsGrid <> "" Then
                        Return TemplateGroupType.GRID
                    Else
                        Dim GridTp As String = xr.GetAttribute("gridType")
                        If GridTp <> "" Then
                            Return TemplateGroupType.GRID
                        Else
                            Dim IsScoreTable As String = xr.GetAttribute("isScoreTable")
                            If IsScoreTable <> "" Then
                                Return TemplateGroupType.REGULAR
                            Else
                                Return TemplateGroupType.TABLE
                            End If
                        End If
                    End If
                Case Else
                    Return TemplateGroupType.REGULAR
            End Select
        ElseIf xr.GetAttribute("isVariableRepeats") <> "" Then
            Return TemplateGroupType.REPEATS
        Else
            Return TemplateGroupType.REGULAR
        End If
    End Function

    ''' <summary>
    ''' Ignores text after the first ":", removes "/data/" and splits the rest on "/":
    ''' "/data/grp/fld" gives 2 and "/data/fld" gives 1. The grid walks compare this depth to tell a
    ''' grid's fields from the bind that ends it.
    ''' </summary>
    Private Shared Function GetLevelFromNodeset(ByVal Nodeset As String) As Integer
        Dim Parts As String() = Nodeset.Split(CChar(":"))
        If Parts.Count > 0 Then
            Dim BreadCrumb As String() = Parts(0).Replace("/data/", "").Split(CChar("/"))
            Return BreadCrumb.Count
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Returns the last path segment, for example "fld" from "/data/grp/fld:option0". A nodeset
    ''' without "/data/" is split as it stands, so "a/b" gives "b".
    ''' </summary>
    Private Shared Function GetKeyFromNodeset(ByVal Nodeset As String) As String
        Dim Parts As String() = Nodeset.Split(CChar(":"))
        If Parts.Count > 0 Then
            Dim BreadCrumb As String() = Parts(0).Replace("/data/", "").Split(CChar("/"))
            Return BreadCrumb(BreadCrumb.Count - 1)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns the second-to-last segment: "grp" for "/data/grp/fld", or "" for a top-level field.
    ''' </summary>
    Private Shared Function GetParentGroupFromNodeset(ByVal Nodeset As String) As String
        Dim Parts As String() = Nodeset.Split(CChar(":"))
        If Parts.Count > 0 Then
            Dim BreadCrumb As String() = Parts(0).Replace("/data/", "").Split(CChar("/"))
            If BreadCrumb.Count > 1 Then
                Return BreadCrumb(BreadCrumb.Count - 2)
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns the part after the colon only when there is exactly one colon and that part contains
    ''' "option". "fld:option0" gives "option0"; "fld" and "fld:hint" give "".
    ''' </summary>
    Private Shared Function GetKeyOptionFromNodeset(ByVal Nodeset As String) As String
        Dim Parts As String() = Nodeset.Split(CChar(":"))
        If Parts.Count = 2 AndAlso InStr(Parts(1), "option") > 0 Then
            Return Parts(1)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Generate a submission from the form template, this will generate all fields with blank values
    ''' EXPLANATION: This is used to create the SyncData document for the Template
    ''' </summary>
    ''' <param name="Payload"></param>
    ''' <param name="ExplodeGroups"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetSubmissionFromFormTemplate(ByVal Payload As String, ByVal ExplodeGroups As Boolean, ByVal MakeDataFlat As Boolean, ByVal ID As Guid, Template As DFTemplate, ByVal ConvertGridToTable As Boolean, ByVal ExpandSingleRepeats As Boolean, ByVal Networkfleet As Boolean, ByVal NetworkfleetSettings As NetworkfleetDataSet, ByVal Fleetmatics As Boolean, ByVal FleetmaticsSettings As FleetmaticsDataSet) As DFObjects.Submission

        'EXPLANATION: The json parser converts the repeated buckets to arrays, but does not preserve the order, so we change it to
        'the old xml look alike before parsing down the dataset in ParseGroupResponse() we use the Dataset to update the document structure

        'Load xml date into xml document
        Dim NewSub As New DFObjects.Submission(Template, True, ID)

        '2 Extract the fields for the template
        Dim XDoc As New XmlDocument()
        ' Builds an empty submission whose layout follows the bind order. Scanning starts at the
        ' itext start tag and stops at the end of model. Each nodeset is split on "/", so
        ' "/data/g/f" has 4 parts, and the change in part count between binds decides when groups
        ' close. A name the template knows as a group opens a group response unless the bind is a
        ' grid; other names become responses.
        XDoc.LoadXml(Payload)
        Dim NodeList As XmlNodeList = XDoc.GetElementsByTagName("Data")
        If NodeList.Count > 0 Then

            Dim ReaderSettings As New XmlReaderSettings()
            ReaderSettings.ConformanceLevel = ConformanceLevel.Fragment
            Dim FormTemplate As String = NodeList.Item(0).InnerText

            Dim p As Integer = 0
            Dim Categories As New List(Of String)
            Dim LastLevel As Integer = 0
            Using Reader = Xml.XmlReader.Create(New StringReader(FormTemplate), ReaderSettings)
                While Reader.Read()
                    Select Case p
                        Case 0
                            If Reader.NodeType = Xml.XmlNodeType.Element And Reader.Name = "itext" Then p = 1
                        Case 1
                            If Reader.NodeType = Xml.XmlNodeType.Element And Reader.Name = "bind" Then
                                Dim parts As String() = Reader.GetAttribute("nodeset").Split(CChar("/"))
                                Dim i As String = ""
                                Dim Grid As String = Reader.GetAttribute("isGrid")
                                Dim Category As String = Reader.GetAttribute("category")
                                If Not parts Is Nothing Then i = parts(parts.Count - 1)
                                ' Each distinct category attribute later adds _possible, _score
                                ' and _percent responses, and one set of Total responses is added
                                ' when any category exists.
                                If Not Category Is Nothing AndAlso Not Categories.Contains(Category) Then
                                    'Scores
                                    Categories.Add(Category)
                                End If
                                ' repeat_count binds add nothing, but their part count still
                                ' updates LastLevel.
                                If i = "repeat_count" Then i = ""
                                ' One group closes per level dropped: going from "/data/g/sub/f"
                                ' (5 parts) to "/data/x" (3 parts) calls EndCurrentGroupResponse
                                ' twice.
                                If LastLevel > parts.Count Then
                                    For k As Integer = parts.Count To (LastLevel - 1)
                                        NewSub.EndCurrentGroupResponse(False, ExplodeGroups)
                                    Next
                                End If
                                If i <> "" Then
                                    If Template.Groups.ContainsKey(i) Then
                                        If Grid = "" Then NewSub.AddGroupResponse(i, Template.Groups(i))
                                    Else
                                        NewSub.AddResponse(New DFObjects.Response(i), True)
                                        ' A recordid field is always followed by a Record_Name
                                        ' response, the title element ParseSubmission reads.
                                        If i = "recordid" Then NewSub.AddResponse(New DFObjects.Response("Record_Name"), False)
                                    End If
                                End If
                                LastLevel = parts.Count
                            End If
                            If Reader.NodeType = Xml.XmlNodeType.EndElement And Reader.Name = "model" Then
                                'Break out of loop
                                Exit While
                            End If
                    End Select
                End While
            End Using
            NewSub.EndCurrentGroupResponse(True, ExplodeGroups)
            NewSub.RecordID = "abc123"
            NewSub.RequestRecordId = "abc123"

            If Categories.Count > 0 Then
                For Each s As String In Categories
                    NewSub.AddResponse(New DFObjects.Response(s & "_possible"), False)
                    NewSub.AddResponse(New DFObjects.Response(s & "_score"), False)
                    NewSub.AddResponse(New DFObjects.Response(s & "_percent"), False)
                Next
                NewSub.AddResponse(New DFObjects.Response("Total_possible"), False)
                NewSub.AddResponse(New DFObjects.Response("Total_score"), False)
                NewSub.AddResponse(New DFObjects.Response("Total_percent"), False)
            End If

            ' These fixed fields come after the form fields and score totals, and before the
            ' report and integration fields.
            NewSub.AddResponse(New DFObjects.Response("edit_datestring"), False)
            NewSub.AddResponse(New DFObjects.Response("timezone"), False)
            NewSub.AddResponse(New DFObjects.Response("timezonename"), False)
            NewSub.AddResponse(New DFObjects.Response("Date_Created"), True)
            NewSub.AddResponse(New DFObjects.Response("statusName"), False)
            NewSub.AddResponse(New DFObjects.Response("statusCode"), False)
            NewSub.AddResponse(New DFObjects.Response("nickname"), False)
            NewSub.AddResponse(New DFObjects.Response("Date_Received"), True)
            NewSub.AddResponse(New DFObjects.Response("ScheduleStartTime"), True)
            NewSub.AddResponse(New DFObjects.Response("ScheduleDuration"), False)
            NewSub.AddResponse(New DFObjects.Response("ScheduleRepeatType"), False)
            NewSub.AddResponse(New DFObjects.Response("ScheduleTime"), False)

            ' Report columns use the same license test as ParseSubmission, so the template layout
            ' and downloaded submissions get the same report fields.
            If Vars.Inst.License.Features = 0 Or Vars.Inst.License.Features.HasFlag(Features.Report) Then
                NewSub.AddResponse(New DFObjects.Response("Pdf_Report"), True)
                NewSub.AddResponse(New DFObjects.Response("Excel_Report"), True)
            End If

            ' Each integration gets its own single-repeat group, opened and closed here, holding
            ' the fields of its enabled objects. It is added only when its settings table has
            ' exactly one row.
            If Fleetmatics AndAlso FleetmaticsSettings.Fleetmatics.Rows.Count = 1 Then
                With FleetmaticsSettings.Fleetmatics(0)
                    NewSub.AddGroupResponse("Fleetmatics", New TemplateGroup("Fleetmatics", 1, False, False))
                    If .GpsMessages Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New FleetmaticsObjects.VehicleStatusList(), NewSub, "Fm", True)
                    If .Vehicle Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New FleetmaticsObjects.Vehicle(), NewSub, "Fm", True)
                    NewSub.EndCurrentGroupResponse(False, False)
                End With
            End If

            If Networkfleet AndAlso NetworkfleetSettings.Networkfleet.Rows.Count = 1 Then
                With NetworkfleetSettings.Networkfleet(0)
                    NewSub.AddGroupResponse("Networkfleet", New TemplateGroup("Networkfleet", 1, False, False))
                    If .AlertsDevice Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.DeviceAlerts(), NewSub, "Nf", True)
                    If .Diagnostics Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.DiagnosticMessages(), NewSub, "Nf", True)
                    If .Driver Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.Drivers(), NewSub, "Nf", True)
                    If .DrivingStatistics Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.DrivingStatistics(), NewSub, "Nf", True)
                    If .GpsMessages Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.GpsMessages(), NewSub, "Nf", True)
                    If .GpsTrip Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.GpsTrips(), NewSub, "Nf", True)
                    If .HealthBuffer Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.HealthBufferMessages(), NewSub, "Nf", True)
                    If .Inspections Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.Inspections(), NewSub, "Nf", True)
                    If .LastBuffer Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.LastBufferMessages(), NewSub, "Nf", True)
                    If .AlertsMaintenance Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.MaintenanceAlerts(), NewSub, "Nf", True)
                    If .Sensor Then
                        DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.Sensors(), NewSub, "Nf", True)
                        DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.VehicleIdcMessages(), NewSub, "Nf", True)
                    End If
                    If .ServiceRecords Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.ServiceRecords(), NewSub, "Nf", True)
                    If .Vehicle Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.Vehicle(), NewSub, "Nf", True)
                    If .VehicleAttributes Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.VehicleAttributes(), NewSub, "Nf", True)
                    If .VehicleGroups Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(New NetworkfleetObjects.Groups(), NewSub, "Nf", True)
                    NewSub.EndCurrentGroupResponse(False, False)
                End With
            End If
        End If

        ' Flattening is applied even when the payload has no Data element.
        If MakeDataFlat Then NewSub.Flatten()
        Return NewSub
    End Function

    ''' <summary>
    ''' When no template is passed, one is built from the same template string with the same
    ''' options. Top-level responses become fields with repeat 0, and group responses are walked
    ''' recursively, passing their RepeatCount. The first response seen for a key wins, so a field
    ''' found in several groups keeps the settings of the first.
    ''' </summary>
    Public Shared Function GetFieldsFromFormTemplate(Template As DFTemplate, TemplateString As String, ExplodeGroups As Boolean, MakeDataFlat As Boolean, JobID As System.Guid, ConvertGridToTable As Boolean, ExpandSingleRepeats As Boolean, NetworkFleet As Boolean, NetworkfleetSettings As NetworkfleetDataSet, Fleetmatics As Boolean, FleetmaticsSettings As FleetmaticsDataSet) As Dictionary(Of String, CustomField)
        Dim Fields As New Dictionary(Of String, CustomField)
        If Template Is Nothing Then
            Template = GetTemplateFromTemplate(TemplateString, JobID, ConvertGridToTable, ExpandSingleRepeats, NetworkFleet, NetworkfleetSettings, Fleetmatics, FleetmaticsSettings)
        End If

        Dim Sub1 As DFObjects.Submission = GetSubmissionFromFormTemplate(TemplateString, ExplodeGroups, MakeDataFlat, JobID, Template, ConvertGridToTable, ExpandSingleRepeats, NetworkFleet, NetworkfleetSettings, Fleetmatics, FleetmaticsSettings)
        For Each r As DFObjects.Response In Sub1.Responses
            AddFieldsFromResponse(r, 0, Fields)
        Next

        For Each g As DFObjects.GroupResponse In Sub1.GroupResponses
            AddFieldsFromGroupResponse(g, Fields)
        Next
        Return Fields

    End Function

    Private Shared Sub AddFieldsFromGroupResponse(g As DFObjects.GroupResponse, ByRef Fields As Dictionary(Of String, CustomField))
        For Each r As DFObjects.Response In g.Responses
            AddFieldsFromResponse(r, g.RepeatCount, Fields)
        Next
        For Each g2 As DFObjects.GroupResponse In g.GroupResponses
            AddFieldsFromGroupResponse(g2, Fields)
        Next
    End Sub

    Private Shared Sub AddFieldsFromResponse(r As DFObjects.Response, repeat As Integer, ByRef Fields As Dictionary(Of String, CustomField))
        ' Keys already present are skipped, since Dictionary.Add would throw on a duplicate.
        If Not Fields.ContainsKey(r.Key) Then Fields.Add(r.Key, New CustomField(r.Key, r.SchemaDataType, repeat, r.Type, "", r.DefaultValue, r.Currency, "", "", False))
    End Sub

    ''' <summary>
    ''' Builds its own template and sample submission with single repeats expanded and no grid
    ''' conversion or integration fields. Only responses with CanDispatch become fields; top-level
    ''' ones keep their key, while group ones get a repeat suffix or a "*".
    ''' </summary>
    Public Shared Function GetDispatchFieldsFromFormTemplate(ByVal Payload As String, ByVal ExplodeGroups As Boolean, ByVal MakeDataFlat As Boolean, ByVal JobID As Guid) As List(Of CustomField)
        Dim FieldList As New List(Of CustomField)
        Dim NewTemplate As DFTemplate = GetTemplateFromTemplate(Payload, JobID, False, True, False, Nothing, False, Nothing)
        Dim NewSub As DFObjects.Submission = GetSubmissionFromFormTemplate(Payload, ExplodeGroups, MakeDataFlat, JobID, NewTemplate, False, True, False, Nothing, False, Nothing)
        For Each ssResp As DFObjects.Response In NewSub.Responses
            If ssResp.CanDispatch Then FieldList.Add(New CustomField(ssResp.Key, ssResp.SchemaDataTypeForDispatch, 0, ssResp.Type, "", "", "", "", "", False))
        Next
        Dim prevGroupName As String = ""
        Dim CurrentRepeat As Integer
        For Each gr As DFObjects.GroupResponse In NewSub.GroupResponses
            ' CurrentRepeat restarts at 1 when the group name changes and rises by one per group
            ' response. For group responses g, g, h holding f, f, k, ExplodeGroups gives "f(1)",
            ' "f(2)" and "k(1)"; without it, both g entries give "f*".
            If gr.Name <> prevGroupName Then
                CurrentRepeat = 1
            End If
            For Each r As DFObjects.Response In gr.Responses
                If r.CanDispatch Then

                    Dim FieldKey As String
                    Dim IsNotInTable As Boolean = False

                    If NewTemplate.Items.ContainsKey(r.Key) Then
                        ' The last CustomField argument takes the template item's InGrid value; a
                        ' key with no template item keeps False.
                        IsNotInTable = NewTemplate.Items(r.Key).InGrid
                    End If


                    If ExplodeGroups Then
                        FieldKey = r.Key & "(" & CurrentRepeat & ")"
                    Else
                        FieldKey = r.Key & "*"
                    End If

                    FieldList.Add(New CustomField(FieldKey, r.SchemaDataTypeForDispatch, gr.RepeatCount, r.Type, "", "", "", "", "", IsNotInTable))
                End If
            Next r
            CurrentRepeat += 1
            prevGroupName = gr.Name
        Next gr
        Return FieldList
    End Function

    Public Shared Function GetAccountFromRecordIdOrWebserviceId(ByVal RecordIdOrWebserviceId As String) As String
        ' Splits on "$" and needs at least three parts: "a$b$c" gives account "a", while "a$b"
        ' gives "".
        Dim VarList As String() = RecordIdOrWebserviceId.Split(CChar("$"))
        If VarList.Count > 2 Then
            Return VarList(0)
        Else
            Return ""
        End If
    End Function

    Public Shared Function GetFormFromRecordIdOrWebserviceId(ByVal RecordIdOrWebserviceId As String) As String
        ' Uses the same three-part rule and returns the third part, so "a$b$c" gives "c".
        Dim VarList As String() = RecordIdOrWebserviceId.Split(CChar("$"))
        If VarList.Count > 2 Then
            Return VarList(2)
        Else
            Return ""
        End If
    End Function

#End Region

End Class
