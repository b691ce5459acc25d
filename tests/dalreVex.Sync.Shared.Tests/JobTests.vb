Imports System.Xml.Linq
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports Xunit

' Upload, dispatch and GPS jobs through JobRun, as the UI and the service run them, against the form
' service stand-in. The licence stand-in refuses, so each runs without a licence: no feature flags
' and the demo limits.
Public Class JobTests
    Private Const WsID As String = "1001$10$2001$1$77$0$0"

    Public Sub New()
        If Not Vars.Inst.HasVals Then Vars.Inst.Settings = FileHelper.GetSettingsDataSet()
    End Sub

    Private Shared Function NewJob(Jobs As JobDataSet, Type As JobType, Export As Integer, User As String, Password As String) As JobDataSet.JobRow
        Vars.Inst.License = ApplicationHelper.Register("", New AccountsDataSet)
        Dim Job As JobDataSet.JobRow = Jobs.Job.NewJobRow
        Job.JobID = Guid.NewGuid
        Job.JobName = Type.ToString & " job"
        Job.JobType = Type
        Job.ExportType = Export
        Job.UserName = User
        Job.Password = New Encryption().Encrypt(Password)
        Job.FileSystemType = FileSystemType.Local
        JobHelper.InitializeJob(Job)
        Jobs.Job.AddJobRow(Job)
        Return Job
    End Function

    ' The full JobMessage constructor, as JobHelper.LoadJob calls it (late bound: Trees is a WinForms type).
    Private Shared Function Run(Job As JobDataSet.JobRow, Jobs As JobDataSet, Optional Device As DeviceDataSet = Nothing) As JobMessage
        Dim Schema As New SchemaDataSet
        SchemaHelper.ConfigureSystemColumns(Schema.Schema, Job)
        Return CType(Activator.CreateInstance(GetType(JobMessage), JobCommandType.Run, JobSourceType.UI, Job, Schema, New ImageDataSet, New ErrorDataSet, Nothing, New FormDataSet, Nothing, Nothing, New DispatchDataSet, Device, Nothing, Jobs, Nothing, Nothing, Nothing), JobMessage)
    End Function

    Private Shared Function Refused(Feature As String) As String
        Dim R As New Resources.ResourceManager("dalreVex.Sync.Shared.General", GetType(JobRun).Assembly)
        Return String.Format(R.GetString("ErrorLicenseFeature"), R.GetString(Feature))
    End Function

    Private Shared Function SourceFolder(S As StandIn) As String
        Dim Dir As String = IO.Path.Combine(S.Data, "in")
        IO.Directory.CreateDirectory(Dir)
        IO.File.WriteAllText(IO.Path.Combine(Dir, "parts.csv"), "Code,Name" & vbCrLf & "B1,Bolt" & vbCrLf & "N1,Nut" & vbCrLf & "W1,Washer" & vbCrLf)
        Return Dir
    End Function

    ' The lookup list as the upload reads it (getLookupTableList): table name -> row count.
    Private Shared Function Lookups(Sender As Sender) As Dictionary(Of String, Integer)
        Dim Reply As String = DFRequest.GetLookupTablesResponse("ann@example.com", "secret", "1001", Guid.Empty, "", Sender, 0)
        Return XElement.Parse(XElement.Parse(Reply).Element("Data").Value).Elements("line").ToDictionary(Function(l) l.Element("tableName").Value, Function(l) CInt(l.Element("rowCount").Value))
    End Function

    <Fact>
    Public Sub UploadJob()
        Using S As New StandIn()
            Dim Jobs As New JobDataSet
            Dim Job As JobDataSet.JobRow = NewJob(Jobs, JobType.Lookup, ExportType.UCsv, "ann@example.com", "secret")
            Job.AccountName = "1001"
            Job.UploadTarget = "Parts"
            Job.ExportPath = SourceFolder(S)
            Job.IncludeColumnHeaders = True
            Dim Sender As New Sender

            ' A CSV source needs the text-file feature, which no licence here carries: nothing is uploaded.
            Call New JobRun(Sender, Jobs).RunJobUpload(Run(Job, Jobs))
            Assert.Contains(Refused("FeatureText"), CStr(Sender.Results.Single.Message))
            Assert.False(Lookups(Sender).ContainsKey("Parts"))

            ' The job's own result folder (the chained-input source) checks no feature: without a licence
            ' the lookup gets the first two of the three rows, while the result counts all three.
            Job.ExportType = ExportType.USubmissionJob
            Dim Input As String = FileHelper.GetJobResultDirectory(Job.JobID)
            IO.Directory.CreateDirectory(Input)
            Try
                IO.File.WriteAllText(IO.Path.Combine(Input, "r1.xml"), "<Results><Part><Code>B1</Code><Name>Bolt</Name></Part><Part><Code>N1</Code><Name>Nut</Name></Part><Part><Code>W1</Code><Name>Washer</Name></Part></Results>")
                Call New JobRun(Sender, Jobs).RunJobUpload(Run(Job, Jobs))
            Finally
                IO.Directory.Delete(IO.Path.GetDirectoryName(Input), True)
            End Try
            Assert.True(Sender.Results(1).Success, CStr(Sender.Results(1).Message))
            Assert.Equal(3, Sender.Results(1).RecordExportCount)
            Assert.Equal(2, Lookups(Sender)("Parts"))
        End Using
    End Sub

    <Fact>
    Public Sub DispatchJob()
        Using S As New StandIn()
            Dim Jobs As New JobDataSet
            Dim Job As JobDataSet.JobRow = NewJob(Jobs, JobType.Dispatch, ExportType.UCsv, WsID, "ws-secret")
            Job.ExportPath = SourceFolder(S)
            Dim Sender As New Sender

            ' Dispatch needs the Dispatch feature: the run throws before it reads or sends anything.
            Dim ex As Exception = Assert.Throws(Of Exception)(Sub() Call New JobRun(Sender, Jobs).RunJobDispatch(Run(Job, Jobs)))
            Assert.Equal(Refused("FeatureDispatch"), ex.Message)
            Assert.Empty(Sender.Results)
            Dim Pending As String = DFRequest.GetDispatchListResponse(DispatchStatus.Pending, WsID, "ws-secret", Job.JobID, Job.JobName, Sender, 0)
            Assert.Empty(XElement.Parse(XElement.Parse(Pending).Element("Data").Value).Elements("record"))
        End Using
    End Sub

    <Fact>
    Public Sub GpsJob()
        Using S As New StandIn()
            Dim Jobs As New JobDataSet
            Dim Job As JobDataSet.JobRow = NewJob(Jobs, JobType.Gps, ExportType.Csv, "ann@example.com", "secret")
            Job.AccountName = "1001"
            Job.ExportPath = IO.Path.Combine(S.Data, "out")
            Job.ExportFile = "tracks.csv"
            Job.BeginDate = #4/30/2024#
            Dim Sender As New Sender
            ' The mobile units, as the GPS wizard lists them; the job fetches the selected ones.
            Dim Device As DeviceDataSet = Nothing
            DFImport.GetDevices(Job, Device, Sender)
            Device.Devices.Single.Selected = True

            Call New JobRun(Sender, Jobs).RunJobGps(Run(Job, Jobs, Device))

            ' Both points of the van come down as tracks; writing them to the CSV file needs the CSV
            ' feature, so each track is refused and nothing is written.
            Dim Result As JobResult = Sender.Results.Single
            Assert.Equal(2, Result.GpsDownloadCount)
            Assert.Equal(2, Result.RecordExportErrorCount)
            Assert.False(IO.File.Exists(IO.Path.Combine(Job.ExportPath, Job.ExportFile)))
        End Using
    End Sub
End Class
