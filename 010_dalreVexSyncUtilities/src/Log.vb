Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.FileIO
Imports dalreVex.Sync.Model

''' <summary>
''' The program's file log. Each instance (UI, service, tools) writes its own file per day,
''' "&lt;name&gt;_yyyyMMdd.log", in the Logs folder of the common application data folder, one entry a
''' line: date, severity, job ID, title and message, separated by tabs. ParseLog reads them back.
''' </summary>
Public Class Log
    Private Shared ReadOnly _Instance As New Log
    Private ReadOnly _Lock As New Object
    Private _Name As String
    Private _Debug As Boolean
    Private _Folder As String
    Private _FileName As String
    Private _Writer As StreamWriter

    Private Sub New()
    End Sub

    Public Shared ReadOnly Property Instance As Log
        Get
            Return _Instance
        End Get
    End Property

    ''' <summary>
    ''' Opens the log under Name. A log used before this is opened under the process name.
    ''' </summary>
    Public Sub InitializeLog(ByVal Name As String, ByVal Debug As Boolean)
        SyncLock _Lock
            _Name = Name
            _Debug = Debug
            OpenFile()
        End SyncLock
    End Sub

    Public ReadOnly Property IsInitialized As Boolean
        Get
            Return _Writer IsNot Nothing
        End Get
    End Property

    Public ReadOnly Property FullLogFileName As String
        Get
            SyncLock _Lock
                If _Writer Is Nothing Then OpenFile()
                Return _FileName
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' With Debug off, Verbose entries are left out and exceptions are written without stack
    ''' traces.
    ''' </summary>
    Public Sub SetDebug(ByVal Debug As Boolean)
        _Debug = Debug
    End Sub

    Public Sub Log(ByVal ex As Exception, ByVal Title As String, Optional ByVal JobID As Guid = Nothing)
        Write(TraceEventType.Error, GetErrorMessage(ex, _Debug), Title, JobID)
    End Sub

    ''' <summary>
    ''' Always writes a Verbose entry even when Debug is off.
    ''' </summary>
    Public Sub Log(ByVal Message As String, ByVal Title As String, ByVal JobID As Guid, ByVal Severity As TraceEventType, ByVal Always As Boolean)
        If Severity = TraceEventType.Verbose AndAlso Not _Debug AndAlso Not Always Then Exit Sub
        Write(Severity, Message, Title, JobID)
    End Sub

    Public Sub h(ByVal ex As Exception, ByVal Title As String, Optional ByVal JobID As Guid = Nothing)
        Log(ex, Title, JobID)
    End Sub

    Public Sub h(ByVal Message As String, ByVal Title As String, ByVal JobID As Guid, ByVal Severity As TraceEventType, ByVal Always As Boolean)
        Log(Message, Title, JobID, Severity, Always)
    End Sub

    Public Sub Flush()
        SyncLock _Lock
            If _Writer IsNot Nothing Then _Writer.Flush()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Deletes log files last written more than DaysToKeep days ago.
    ''' </summary>
    Public Sub CleanUpLogFiles(ByVal DaysToKeep As Integer)
        If DaysToKeep <= 0 Then Exit Sub
        For Each File In New DirectoryInfo(LogFolder).GetFiles("*.log")
            If File.LastWriteTime < Now.AddDays(-DaysToKeep) AndAlso File.FullName <> _FileName Then
                Try
                    File.Delete()
                Catch ex As IOException
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the entries of a job (all entries for an empty JobID) back from the newest
    ''' FileCount log files, or from every log file when AllFiles is set.
    ''' </summary>
    Public Function ParseLog(ByVal AllFiles As Boolean, ByVal JobID As Guid, ByVal FileCount As Integer) As LogDataSet
        Flush()
        Dim Result As New LogDataSet
        Dim Table As DataTable = Result.Tables("Log")
        Dim Files = New DirectoryInfo(LogFolder).GetFiles("*.log").OrderByDescending(Function(f) f.LastWriteTime).ToList
        If Not AllFiles Then Files = Files.Take(Math.Max(FileCount, 1)).ToList
        For Each File In Files
            Using Reader As New StreamReader(New FileStream(File.FullName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete))
                Do
                    Dim Line = Reader.ReadLine()
                    If Line Is Nothing Then Exit Do
                    Dim Fields = Line.Split(ControlChars.Tab)
                    Dim LogDate As Date
                    Dim EntryID As Guid
                    If Fields.Length <> 5 OrElse Not Date.TryParse(Fields(0), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, LogDate) Then Continue Do
                    If JobID <> Guid.Empty AndAlso (Not Guid.TryParse(Fields(2), EntryID) OrElse EntryID <> JobID) Then Continue Do
                    Dim Row = Table.NewRow
                    Row("LogDate") = LogDate
                    Row("LogTitle") = Unescape(Fields(3))
                    Row("LogMessage") = Unescape(Fields(4))
                    Table.Rows.Add(Row)
                Loop
            End Using
        Next
        Result.AcceptChanges()
        Return Result
    End Function

    ''' <summary>
    ''' The messages of the exception and its inner exceptions; Detailed gives the full text with
    ''' stack traces.
    ''' </summary>
    Public Shared Function GetErrorMessage(ByVal ex As Exception, ByVal Detailed As Boolean) As String
        If ex Is Nothing Then Return ""
        If Detailed Then Return ex.ToString
        Dim Message As New StringBuilder(ex.Message)
        Dim Inner = ex.InnerException
        Do While Inner IsNot Nothing
            Message.Append(" ").Append(Inner.Message)
            Inner = Inner.InnerException
        Loop
        Return Message.ToString
    End Function

    ''' <summary>
    ''' Name of this program instance: the given name, user, machine and process ID.
    ''' </summary>
    Public Shared Function GetInstanceName(ByVal Name As String) As String
        Return Name & " " & Environment.UserName & "@" & Environment.MachineName & " " & Process.GetCurrentProcess.Id.ToString
    End Function

    ''' <summary>
    ''' Last resort when the file log fails: the Windows application event log.
    ''' </summary>
    Public Shared Sub LogToApplicationLog(ByVal Message As String, ByVal Source As String)
        Try
            EventLog.WriteEntry(Source, Message, EventLogEntryType.Error)
        Catch
        End Try
    End Sub

    Private Sub Write(ByVal Severity As TraceEventType, ByVal Message As String, ByVal Title As String, ByVal JobID As Guid)
        SyncLock _Lock
            If _Writer Is Nothing OrElse Not _FileName.EndsWith(Today.ToString("yyyyMMdd") & ".log") Then OpenFile()
            _Writer.WriteLine(String.Join(ControlChars.Tab, Now.ToString("yyyy-MM-dd HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture), Severity.ToString, JobID.ToString, Escape(Title), Escape(Message)))
        End SyncLock
    End Sub

    Private Sub OpenFile()
        If _Writer IsNot Nothing Then _Writer.Dispose()
        If _Name Is Nothing Then _Name = Process.GetCurrentProcess.ProcessName
        _FileName = Path.Combine(LogFolder, String.Join("_", _Name.Split(Path.GetInvalidFileNameChars)) & "_" & Today.ToString("yyyyMMdd") & ".log")
        _Writer = New StreamWriter(New FileStream(_FileName, FileMode.Append, FileAccess.Write, FileShare.ReadWrite Or FileShare.Delete)) With {.AutoFlush = True}
    End Sub

    Private ReadOnly Property LogFolder As String
        Get
            If _Folder Is Nothing Then
                _Folder = Path.Combine(SpecialDirectories.AllUsersApplicationData, "Logs")
                Directory.CreateDirectory(_Folder)
            End If
            Return _Folder
        End Get
    End Property

    Private Shared Function Escape(ByVal Text As String) As String
        If Text Is Nothing Then Return ""
        Return Text.Replace("\", "\\").Replace(ControlChars.Tab, "\t").Replace(ControlChars.Cr, "\r").Replace(ControlChars.Lf, "\n")
    End Function

    Private Shared Function Unescape(ByVal Text As String) As String
        Dim Result As New StringBuilder
        Dim i As Integer = 0
        Do While i < Text.Length
            If Text(i) = "\"c AndAlso i + 1 < Text.Length Then
                i += 1
                Select Case Text(i)
                    Case "t"c : Result.Append(ControlChars.Tab)
                    Case "r"c : Result.Append(ControlChars.Cr)
                    Case "n"c : Result.Append(ControlChars.Lf)
                    Case Else : Result.Append(Text(i))
                End Select
            Else
                Result.Append(Text(i))
            End If
            i += 1
        Loop
        Return Result.ToString
    End Function
End Class
