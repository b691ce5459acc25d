' Test helpers for running jobs. Sender keeps each JobResult that a run posts and writes
' exceptions to the console; its other posts do nothing. StandIn copies the stub form service's
' sample data to a new temp folder, starts the stub under mono on a free loopback port and waits
' until that port accepts connections. It then points Vars.Inst's front-end and back-end URLs and
' the licence proxy setting at the stub. Create a StandIn before the code under test reads those
' URLs, and dispose it to kill the stub and delete its folder.
Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities

' Collects the results a job run posts (the UI and the service send them on to the user).
Friend Class Sender
    Inherits MessageSender
    ''' <summary>
    ''' Results are added in the order they are posted, so after two runs a test reads the second
    ''' run's result as Results(1).
    ''' </summary>
    Public Results As New List(Of JobResult)
    Public Overrides Sub PostStatus(Status As String, JobID As Guid)
    End Sub
    Public Overrides Sub PostStatus(Status As String, JobID As Guid, ShowMessageBox As Boolean, ShowInNewMessageBox As Boolean)
    End Sub
    ''' <summary>
    ''' Exceptions are only written to the console, so a run that throws into PostException leaves
    ''' no entry in Results.
    ''' </summary>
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

' Starts stubs/FormService on a free loopback port with a temporary copy of its sample data, and
' points the form service (Settings.xml values) and the licence proxy (006 setting) at it.
Friend Class StandIn
    Implements IDisposable
    ''' <summary>
    ''' The folder name is unique for each instance, so StandIns in successive tests never share
    ''' data files.
    ''' </summary>
    Public ReadOnly Data As String = IO.Path.Combine(IO.Path.GetTempPath, "standin-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Proc As Process
    Private ReadOnly Log As New Text.StringBuilder

    Public Sub New()
        Dim Root As String = AppDomain.CurrentDomain.BaseDirectory
        ' Climbs the parent folders from the test output folder to the one holding the solution
        ' file; the stub's sample data and executable paths are resolved from there.
        While Not IO.File.Exists(IO.Path.Combine(Root, "dalreVexSync.sln"))
            Root = IO.Path.GetDirectoryName(Root.TrimEnd(IO.Path.DirectorySeparatorChar))
        End While
        My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(Root, "stubs/FormService/sample"), Data)
        ' Binding to port 0 lets the OS choose a free port, and stopping the listener at once
        ' leaves that port for the stub to bind.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim Port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        ' The port and the data folder are the stub's two arguments, and stdout is redirected so
        ' Output can return what the stub printed.
        Proc = New Process With {.StartInfo = New ProcessStartInfo("mono", """" & IO.Path.Combine(Root, "bin/dalreVex.Stubs.FormService.exe") & """ " & Port & " """ & Data & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        AddHandler Proc.OutputDataReceived, Sub(s, e)
                                                   ' OutputDataReceived runs off the test thread, so
                                                   ' Log is locked here and again in Output.
                                                   SyncLock Log
                                                       Log.AppendLine(e.Data)
                                                   End SyncLock
                                               End Sub
        Proc.Start()
        Proc.BeginOutputReadLine()
        ' Polls up to 100 times, 100 ms apart (about ten seconds), until a connection succeeds, so
        ' the stub is listening before any request is sent.
        For i As Integer = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", Port)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        ' Both URLs go to the same stub under /wss.
        Vars.Inst.Vals.FrontEndUrl = "http://127.0.0.1:" & Port & "/wss"
        Vars.Inst.Vals.BackEndUrl = Vars.Inst.Vals.FrontEndUrl
        ' The proxy reads this application setting (My.MySettings is Friend in 006).
        Dim Settings As Object = GetType(ApplicationHelper).Assembly.GetType("dalreVex.Sync.Shared.My.MySettings").GetProperty("Default").GetValue(Nothing)
        ' The settings indexer is set through reflection because the settings class is not public;
        ' the key names the setting that the licence check proxy reads.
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
        ' The process is killed first, so the stub no longer holds files in the folder that is
        ' then deleted.
        Proc.Kill()
        IO.Directory.Delete(Data, True)
    End Sub
End Class
