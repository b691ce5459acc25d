' Uses one fixed form template and one fixed reply to check submission parsing, key lists, error
' codes and the conversion of a repeat group into output rows, then walks a whole download pass,
' from sign-in to marking submissions read, against a StandIn. The constructor fills Vars.Inst
' settings and an empty licence only when they are missing, since other tests in the process may
' have set them. One JobID ties the template, the parsed submissions and the transformed job
' together.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports Xunit

' Form-service replies through DFParser, DFTransform/SharedTransformer, and the download calls of
' DFRequest against the stubs/FormService stand-in.
Public Class DFTests
    ' A getFormTemplate2 reply: the XForms text travels escaped inside Data.
    Private Shared ReadOnly TemplateXml As String = "<Root><StatusCode>200</StatusCode><Data>" & System.Security.SecurityElement.Escape(
        "<h:html xmlns=""http://www.w3.org/2002/xforms"" xmlns:h=""http://www.w3.org/1999/xhtml""><h:head><model><instance>" &
        "<data id=""inspection""><inspector/><visit_date/><items><repeat_count>3</repeat_count><item/><qty/></items></data></instance><itext></itext>" &
        "<bind nodeset=""/data/inspector"" type=""string""/><bind nodeset=""/data/visit_date"" type=""date""/>" &
        "<bind nodeset=""/data/items"" isVariableRepeats=""true()""/><bind nodeset=""/data/items/item"" type=""string""/>" &
        "<bind nodeset=""/data/items/qty"" type=""int""/></model></h:head><h:body/></h:html>") & "</Data></Root>"
    ''' <summary>
    ''' Holds one record with two items entries, each repeating repeat_count 2; Record_Name becomes
    ''' the submission's Title.
    ''' </summary>
    Private Const Reply As String = "<Root><StatusCode>200</StatusCode><data recordKey=""r1001"" recordId=""1001$$2001$$77&amp;&amp;1"">" &
        "<recordid>1001$$2001$$77&amp;&amp;1</recordid><Date_Created>2024-05-01 09:00:00</Date_Created><Record_Name>North yard</Record_Name>" &
        "<inspector>Ann Lee</inspector><visit_date>2024-05-01</visit_date>" &
        "<items><repeat_count>2</repeat_count><item>Bolt</item><qty>4</qty></items>" &
        "<items><repeat_count>2</repeat_count><item>Nut</item><qty>8</qty></items></data></Root>"

    ''' <summary>
    ''' Shared by every parse and by the transform, so they all refer to one job.
    ''' </summary>
    Private Shared ReadOnly JobID As Guid = Guid.NewGuid

    Public Sub New()
        If Not Vars.Inst.HasVals Then Vars.Inst.Settings = FileHelper.GetSettingsDataSet()
        If Vars.Inst.License Is Nothing Then Vars.Inst.License = New CheckResult()
    End Sub

    ''' <summary>
    ''' Builds the template from TemplateXml on each call and passes the same positional flags and
    ''' web service ID string every time; DownloadJobPathAgainstStandIn repeats this call shape.
    ''' </summary>
    Private Shared Function Parse(Payload As String) As List(Of DFObjects.Submission)
        Dim Template As DFTemplate = DFParser.GetTemplateFromTemplate(TemplateXml, JobID)
        Return DFParser.ParseAPIResponse(Payload, False, JobID, True, False, False, False, False, False, False, Template, "1001$10$2001$1$77$0$0", False)
    End Function

    <Fact>
    Public Sub ParserReadsSubmissionKeysAndErrors()
        ' Single requires exactly one submission from the reply.
        Dim s As DFObjects.Submission = Parse(Reply).Single
        Assert.Equal("r1001", s.RecordKey)
        Assert.Equal("North yard", s.Title)
        Assert.Equal(1, s.RecordNumber)
        Assert.Equal("Ann Lee", s.Responses.First(Function(r) r.Key = "inspector").Value)
        ' Group responses keep the order of the items elements.
        Assert.Equal({"Bolt", "Nut"}, s.GroupResponses.Select(Function(g) g.Responses.First(Function(r) r.Key = "item").Value))

        Assert.Equal({"k1", "k2"}, DFParser.ParseAPIResponseKeys("<data><row>k1</row><row>k2</row></data>", False))
        ' With True, only the first key is returned.
        Assert.Equal({"k1"}, DFParser.ParseAPIResponseKeys("<data><row>k1</row><row>k2</row></data>", True))

        Assert.Equal("", DFParser.CheckPayloadForError("<Root><StatusCode>200</StatusCode></Root>", True))
        ' 501 maps to Bad credentials whatever ErrorMessage holds, and 504 maps to the over-quota
        ' resource text.
        Assert.Equal("Bad credentials", DFParser.CheckPayloadForError("<Root><StatusCode>501</StatusCode><ErrorMessage>x</ErrorMessage></Root>", True))
        Assert.Equal(dalreVex.Sync.Shared.My.Resources.General.WebServiceErrorOverQuota, DFParser.CheckPayloadForError("<Root><StatusCode>504</StatusCode></Root>", True))
        ' Given to ParseAPIResponse, a 501 reply throws ApplicationException instead of returning
        ' submissions.
        Assert.Throws(Of ApplicationException)(Function() Parse("<Root><StatusCode>501</StatusCode><ErrorMessage>Bad credentials</ErrorMessage></Root>"))
    End Sub

    <Fact>
    Public Sub TransformTurnsRepeatGroupIntoRows()
        Dim Jobs As New JobDataSet
        Dim Job As JobDataSet.JobRow = Jobs.Job.NewJobRow
        Job.JobID = JobID
        Job.JobName = "t"
        Job.UserName = ""
        Job.JobType = SharedConstants.JobType.Submission
        ' Detail_MultipliedInOutput repeats the top-level answers on every repeat-group row, as
        ' the final assertion shows.
        Job.DetailProcessType = SharedConstants.DetailProcessType.Detail_MultipliedInOutput
        JobHelper.InitializeJob(Job)
        Jobs.Job.AddJobRow(Job)
        Dim Schema As New SchemaDataSet
        ' The fourth argument is the output column index; the assertion reads the same columns 9,
        ' 10 and 11.
        Schema.Schema.AddSchemaRow("{inspector}", 0, False, 9, False, "Inspector", SchemaHelper.DataTypes.text)
        Schema.Schema.AddSchemaRow("{item}", 0, False, 10, False, "Item", SchemaHelper.DataTypes.text)
        Schema.Schema.AddSchemaRow("{qty}", 0, False, 11, False, "Qty", SchemaHelper.DataTypes.text)
        Dim Template As DFTemplate = DFParser.GetTemplateFromTemplate(TemplateXml, JobID)
        Dim Fields = DFParser.GetFieldsFromFormTemplate(Template, TemplateXml, False, False, JobID, False, False, False, Nothing, False, Nothing)

        Dim t As DataTable = DFTransform.GetResultTable(Job, Schema, Parse(Reply).Single, Nothing, "", "", "", "", False, Fields, False, False)

        ' Two items give two rows, each with the inspector value copied in front.
        Assert.Equal({"Ann Lee|Bolt|4", "Ann Lee|Nut|8"}, t.Rows.Cast(Of DataRow).Select(Function(r) r(9) & "|" & r(10) & "|" & r(11)))
    End Sub

    <Fact>
    Public Sub DownloadJobPathAgainstStandIn()
        ' Server.Data is the folder whose JSON files record each submission's state.
        Using Server As New StandIn
            Dim Bytes As Double = 0
            Const WsID As String = "1001$10$2001$1$77$0$0", WsPW As String = "ws-secret"

            ' A good sign-in reply passes the error check and names the account's company.
            Dim Auth As String = DFRequest.Authenticate("ann@example.com", "secret")
            Assert.Equal("", DFParser.CheckPayloadForError(Auth, True))
            Assert.Contains("Demo Co", Auth)

            Dim Template As DFTemplate = DFParser.GetTemplateFromTemplate(DFRequest.GetFormTemplateResponse(WsID, WsPW, JobID, "t", Nothing), JobID)
            ' Bytes is passed by reference and grows with each downloaded payload.
            Dim Keys As List(Of String) = DFParser.ParseAPIResponseKeys(DFRequest.GetSubmissionListResponse(WsID, WsPW, #5/1/2024#, #5/3/2024#, JobID, "t", Nothing, Bytes), False)
            Assert.Equal({"r1001", "r1002"}, Keys)

            For Each Key As String In Keys
                Dim s As DFObjects.Submission = DFParser.ParseAPIResponse(DFRequest.GetSubmissionResponse(WsID, WsPW, Key, JobID, "t", Nothing, False, Bytes), False, JobID, True, False, False, False, False, False, False, Template, WsID, False).Single
                Assert.Equal(Key, s.RecordKey)
                ' Deleting leaves the submission's JSON file in place with read set true, as the
                ' next assertion checks.
                Assert.True(DFRequest.DeleteSubmission(s, New JobResult(JobID, SharedConstants.JobType.Submission, False), JobID, "t", Nothing))
                Assert.Contains("""read"": true", IO.File.ReadAllText(IO.Path.Combine(Server.Data, "demo/forms/inspection/submissions", Key & ".json")))
            Next
            Assert.True(Bytes > 0)
            ' Once both submissions are marked read, listing the same range returns no keys.
            Assert.Empty(DFParser.ParseAPIResponseKeys(DFRequest.GetSubmissionListResponse(WsID, WsPW, #5/1/2024#, #5/3/2024#, JobID, "t", Nothing, Bytes), False))
        End Using
    End Sub
End Class
