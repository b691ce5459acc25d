Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports Xunit

' The stand-in tests share Vars.Inst (service URLs, licence), so the test classes run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The licence server stand-in always refuses: registration gives no licence, and a download job
' then runs under the demo limits of JobRun.
Public Class LicenceTests
    Private Const WsID As String = "1001$10$2001$1$77$0$0"

    Public Sub New()
        If Not Vars.Inst.HasVals Then Vars.Inst.Settings = FileHelper.GetSettingsDataSet()
    End Sub

    <Fact>
    Public Sub RegisterIsRefusedAndWritesNoId()
        Using S As New StandIn()
            Dim Result As CheckResult = ApplicationHelper.Register("LIC-TEST", New AccountsDataSet)
            Assert.False(Result.Valid)
            Assert.Equal(0, FileHelper.GetId().GetElementsByTagName("Id").Count)
            Assert.False(ApplicationHelper.Check(False).Valid)
            Assert.False(ApplicationHelper.RequestDemoLicense("1001", "Ann Lee", "ann@example.com").Valid)
            Assert.Equal("", ApplicationHelper.CheckVersion().Message)
            Assert.Equal("Failed", ApplicationHelper.RemoveId())
            For Each Op As String In {"CheckId7", "RequestDemo", "CheckVersion", "RemoveId7"}
                Assert.Contains("licence stand-in: " & Op & " refused", S.Output)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DownloadWithoutLicenceStopsAfterTwo()
        Using S As New StandIn()
            Vars.Inst.License = ApplicationHelper.Register("", New AccountsDataSet)
            Assert.False(Vars.Inst.License.Valid)
            Dim Out As String = IO.Path.Combine(S.Data, "out")
            IO.Directory.CreateDirectory(Out)
            Dim Jobs As New JobDataSet
            Dim Job As JobDataSet.JobRow = Jobs.Job.NewJobRow
            Job.JobID = Guid.NewGuid
            Job.JobName = "Licence demo"
            Job.JobType = JobType.Submission
            Job.UserName = WsID
            Job.Password = New Encryption().Encrypt("ws-secret")
            Job.ExportType = ExportType.Csv
            Job.ExportPath = Out
            Job.ExportFile = "inspections.csv"
            Job.BeginDate = #4/30/2024#
            JobHelper.InitializeJob(Job)
            Jobs.Job.AddJobRow(Job)
            Dim Schema As New SchemaDataSet
            SchemaHelper.ConfigureSystemColumns(Schema.Schema, Job)
            Schema.Schema.AddSchemaRow("{inspector}", 0, False, 9, False, "Inspector", SchemaHelper.DataTypes.text)
            Schema.Schema.AddSchemaRow("{Record_Name}", 0, False, 10, False, "Name", SchemaHelper.DataTypes.text)
            Dim Sender As New Sender
            ' The full JobMessage constructor, as JobHelper.LoadJob calls it (late bound: its Trees argument is a WinForms type).
            ' A plain Run, as the UI and the service send it.
            Dim Msg As JobMessage = CType(Activator.CreateInstance(GetType(JobMessage), JobCommandType.Run, JobSourceType.UI, Job, Schema, New ImageDataSet, New ErrorDataSet, Nothing, New FormDataSet, Nothing, Nothing, Nothing, Nothing, Nothing, Jobs, Nothing, Nothing, Nothing), JobMessage)

            Call New JobRun(Sender, Jobs).RunJobDownload(Msg)

            ' Three received; the run stops after the second (each refused by the CSV feature gate, as no
            ' licence carries features) and says why.
            Dim Result As JobResult = Sender.Results.Single
            Assert.Equal(3, Result.SubmissionCount)
            Assert.Equal(2, Result.RecordExportErrorCount)
            Assert.False(IO.File.Exists(IO.Path.Combine(Out, "inspections.csv")))
            Assert.EndsWith(New Resources.ResourceManager("dalreVex.Sync.Utilities.Resources", GetType(JobResult).Assembly).GetString("LicenseError"), CStr(Result.Message))
        End Using
    End Sub

End Class
