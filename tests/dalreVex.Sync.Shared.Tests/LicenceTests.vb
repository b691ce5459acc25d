Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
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

    Private Class Sender
        Inherits MessageSender
        Public Results As New List(Of JobResult)
        Public Overrides Sub PostStatus(Status As String, JobID As Guid)
        End Sub
        Public Overrides Sub PostStatus(Status As String, JobID As Guid, ShowMessageBox As Boolean, ShowInNewMessageBox As Boolean)
        End Sub
        Public Overrides Sub PostException(ex As Exception, Title As String, JobID As Guid)
            Console.WriteLine(Title & ": " & ex.ToString)
        End Sub
        Public Overrides Sub PostResult(Result As String, Title As String, JobID As Guid)
        End Sub
        Public Overrides Sub PostResult(Result As JobResult)
            Results.Add(Result)
        End Sub
        Public Overrides Sub PostJobID(Msg As JobIDMessage)
        End Sub
        Public Overrides Sub PostJob(Msg As JobMessage)
        End Sub
        Public Overrides Sub SendMessage(Msg As MessageBus.cMessage)
        End Sub
    End Class
End Class

' Starts stubs/FormService on a free loopback port with a temporary copy of its sample data, and
' points the form service (Settings.xml values) and the licence proxy (006 setting) at it.
Friend Class StandIn
    Implements IDisposable
    Public ReadOnly Data As String = IO.Path.Combine(IO.Path.GetTempPath, "standin-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Proc As Process
    Private ReadOnly Log As New Text.StringBuilder

    Public Sub New()
        Dim Root As String = AppDomain.CurrentDomain.BaseDirectory
        While Not IO.File.Exists(IO.Path.Combine(Root, "dalreVexSync.sln"))
            Root = IO.Path.GetDirectoryName(Root.TrimEnd(IO.Path.DirectorySeparatorChar))
        End While
        My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(Root, "stubs/FormService/sample"), Data)
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim Port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Proc = New Process With {.StartInfo = New ProcessStartInfo("mono", """" & IO.Path.Combine(Root, "bin/dalreVex.Stubs.FormService.exe") & """ " & Port & " """ & Data & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        AddHandler Proc.OutputDataReceived, Sub(s, e)
                                                   SyncLock Log
                                                       Log.AppendLine(e.Data)
                                                   End SyncLock
                                               End Sub
        Proc.Start()
        Proc.BeginOutputReadLine()
        For i As Integer = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", Port)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Vars.Inst.Vals.FrontEndUrl = "http://127.0.0.1:" & Port & "/wss"
        Vars.Inst.Vals.BackEndUrl = Vars.Inst.Vals.FrontEndUrl
        ' The proxy reads this application setting (My.MySettings is Friend in 006).
        Dim Settings As Object = GetType(ApplicationHelper).Assembly.GetType("dalreVex.Sync.Shared.My.MySettings").GetProperty("Default").GetValue(Nothing)
        Settings.GetType.GetProperty("Item", {GetType(String)}).SetValue(Settings, "http://127.0.0.1:" & Port & "/CheckService/Check.asmx", {"dalreVex_Sync_Shared_CheckService_Check"})
    End Sub

    Public ReadOnly Property Output As String
        Get
            SyncLock Log
                Return Log.ToString
            End SyncLock
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Proc.Kill()
        IO.Directory.Delete(Data, True)
    End Sub
End Class
