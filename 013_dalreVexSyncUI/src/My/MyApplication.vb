' Runs the UI process's application events: startup prepares shared state in a fixed order, stops
' early if another UI instance already holds the session lock, and starts the message bus, a
' polling timer, a worker thread and a message sender. Bus messages are pulled on the UI thread by
' the timer and routed through ProcessMessage, either to error windows or, once the worker thread
' reports it is ready, to RunJobs for the collected command-line jobs. State is shared through
' Vars.Inst and this class's start flags, so StartUp_CommandLine must run before the lock check
' and before StartUp_InstanceType. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text

Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities.MessageBus
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model.SharedConstants
Imports System.Globalization

Namespace My
Partial Friend Class MyApplication
    ''' <summary>
    ''' Role name given to the receiver and used by the bus filter to reject messages from this same
    ''' role; the sender is built with the same literal.
    ''' </summary>
    Dim Role As String = "ApplicationEvents"
    ''' <summary>
    ''' Holds only arguments without an '='. It is created here, so it is never Nothing, and an
    ''' empty list makes RunJobs send nothing.
    ''' </summary>
    Dim CmdLine As New List(Of String)
    Private UiLock As SystemLock
    ''' <summary>
    ''' True when another UI instance holds the session lock; Shutdown then skips saving Vars.
    ''' </summary>
    Private focusExisting As Boolean = False
    ''' <summary>
    ''' Set by any positional argument. A command-line start skips the single-instance check, so it
    ''' can run beside an open UI.
    ''' </summary>
    Private commandLineStart As Boolean = False
    ''' <summary>
    ''' Set only by the "_RunTimer_" argument, and it takes precedence when the instance type is
    ''' chosen.
    ''' </summary>
    Private taskCommandStart As Boolean = False
    Public MainScreen As MainForm

#Region " Properties "

    Private WithEvents MsgSender As cSender
    Private WithEvents MsgReceiver As cReceiver
    Public WithEvents UITimer As System.Windows.Forms.Timer
    Public ReadOnly Property ServiceType As Integer
        Get
            Return 1
        End Get
    End Property

#End Region

#Region " Overrides "

    ''' <summary>
    ''' MinimumSplashScreenDisplayTime is in milliseconds, so the splash screen stays up for at
    ''' least one second.
    ''' </summary>
    Protected Overrides Function OnInitialize(ByVal commandLineArgs _
       As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) _
       As Boolean

        Me.MinimumSplashScreenDisplayTime = 1000
        Return MyBase.OnInitialize(commandLineArgs)
    End Function

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Each step is wrapped so that a failure names the stage that broke. Steps before the log is
    ''' initialised rethrow without logging; later ones are logged once by the outer catch and then
    ''' rethrown to UnhandledException.
    ''' </summary>
    Private Sub MyApplication_Startup(ByVal sender As Object, _
     ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) _
     Handles Me.Startup
        Try
            StartUp_Settings()
        Catch ex As Exception
            Throw New Exception("Could not read or upgrade My.Settings: " & ex.Message, ex)
        End Try
        Try
            StartUp_Vars()
        Catch ex As Exception
            Throw New Exception("Could not initialize vars: " & ex.Message, ex)
        End Try
        Try
            StartUp_CommandLine(e)
        Catch ex As Exception
            Dim args As String = ""
            For Each s As String In e.CommandLine
                args &= s & " "
            Next
            Throw New Exception("Could not process command line arguments: " & args & " Error: " & ex.Message, ex)
        End Try

        ' Bring other instances to the foreground
        If commandLineStart = False Then StartUp_FocusExisting()

        ' Initialize logging
        Try
            Utilities.Log.Instance.InitializeLog("UI", True)
        Catch ex As Exception
            Throw New Exception("Could not initialize log: " & ex.Message, ex)
        End Try
        Try
            Try
                StartUp_InstanceType()
            Catch ex As Exception
                Throw New Exception("Could not initialize instance type: " & ex.Message, ex)
            End Try
            Try
                Me.MsgReceiver = New cReceiver(Role)
            Catch ex As Exception
                Throw New Exception("Could not initialize message receiver: " & ex.Message, ex)
            End Try
            Try

                Vars.Inst.Settings = FileHelper.GetSettingsDataSet()
            Catch ex As Exception
                Throw New Exception("Could not get settings dataset: " & ex.Message, ex)
            End Try
            ' A failure to set debug logging is ignored, so startup continues with the log's
            ' default level.
            Try
                Utilities.Log.Instance.SetDebug(Vars.Inst.Debug)
            Catch ex As Exception
            End Try

            Try
                Vars.Inst.License = ApplicationHelper.Check(True)
            Catch ex As Exception
                Throw New Exception("Could not load license: " & ex.Message, ex)
            End Try

            Try
                ' Must follow the settings and license loads, because the language comes from
                ' Vars.Inst.Vals.
                System.Threading.Thread.CurrentThread.CurrentUICulture =
                    New CultureInfo(Vars.Inst.Vals.Language)
            Catch ex As Exception
                Throw New Exception("Could not set thread language: " & ex.Message, ex)
            End Try

            ' Needs MsgReceiver from the step above, since it sets the receiver's filter and
            ' connects it.
            Try
                StartUp_MessageBus()
            Catch ex As Exception
                Throw New Exception("Could not initialize message receiver: " & ex.Message, ex)
            End Try
            Try
                StartUp_UITimer()
            Catch ex As Exception
                Throw New Exception("Could not start UI timer: " & ex.Message, ex)
            End Try
            Try
                StartUp_MainThread()
            Catch ex As Exception
                Throw New Exception("Could not start up main thread: " & ex.Message, ex)
            End Try
            Try

                ' Created after the timer has started. WinForms timer ticks run on the UI thread
                ' only after this handler returns, so RunJobs never sees MsgSender unset.
                Me.MsgSender = New cSender("ApplicationEvents")
            Catch ex As Exception
                Throw New Exception("Could not start up message sender: " & ex.Message, ex)
            End Try
        Catch ex As Exception
            LogHelper.Log(ex, "ApplicationStartup")

            Throw
        End Try

    End Sub

    ''' <summary>
    ''' A later launch routed to this instance is only logged; its arguments are not processed.
    ''' </summary>
    Private Sub MyApplication_StartupNextInstance(ByVal sender As Object,
     ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) _
     Handles Me.StartupNextInstance

        Try
            LogHelper.Log("StartupNextInstance", "ApplicationEvents", ,
                        TraceEventType.Information)
        Catch ex As Exception
            LogHelper.Log(ex, "ApplicationStartupNext")
        End Try
    End Sub


    ''' <summary>
    ''' Before the main form has finished loading, an exception raised inside HideSplashScreen is
    ''' swallowed and the application keeps running. Any other exception is shown with its inner
    ''' exception and stack, and the lock is released; ExitApplication keeps its default, so the
    ''' application then exits.
    ''' </summary>
    Private Sub MyApplication_UnhandledException(ByVal sender As Object,
     ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) _
     Handles Me.UnhandledException

        If Vars.Inst.MainFormLoadingComplete = False And IsCausedByHideSplashScreen(e.Exception) Then
            e.ExitApplication = False
            Return
        End If

        Dim strMsg As String = e.Exception.Message
        If e.Exception.InnerException IsNot Nothing Then strMsg &= vbCrLf & e.Exception.InnerException.ToString
        If e.Exception.StackTrace IsNot Nothing Then strMsg &= vbCrLf & e.Exception.StackTrace.ToString
        MessageBox.Show(strMsg & vbCrLf & vbCrLf & Global.dalreVex.Sync.UI.My.Resources.General.UnhandledException1, Global.dalreVex.Sync.UI.My.Resources.General.UnhandledException2)

        If UiLock IsNot Nothing Then UiLock.Dispose()
    End Sub

    ''' <summary>
    ''' Every step is guarded by one catch that swallows errors, so shutdown never throws. A failure
    ''' in an early step skips the ones after it.
    ''' </summary>
    Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles Me.Shutdown
        Try
            LogHelper.Log("Shut down.", "Application", , TraceEventType.Information)
            If focusExisting = False Then Vars.Inst.Save()
            cBus.StopBusNow()
            If UiLock IsNot Nothing Then UiLock.Dispose()
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Polling every 100 ms delivers queued bus messages on the UI thread, so ProcessMessage can
    ''' touch forms directly.
    ''' </summary>
    Private Sub UITimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles UITimer.Tick
        Try
            MsgReceiver.DeliverWaitingMessages()
        Catch ex As Exception
            LogHelper.Log(ex.Message, "UITimerTick", ,
                TraceEventType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Message.Type holds the message-type enum converted to a string, and the cases compare
    ''' against that text. Only the MainThreadReady command is acted on; other commands are ignored.
    ''' </summary>
    Private Sub ProcessMessage(ByVal Message As cMessage) _
     Handles MsgReceiver.MessageReceived
        Dim imsg As InformationMessage
        Dim emsg As ErrorMessage
        Dim cmd As CommandMessage

        Try
            Select Case Message.Type
                Case CType(MessageType.Err, String)
                    emsg = CType(Message, ErrorMessage)
                    LogToUi(emsg, False)
                Case CType(MessageType.Inf, String)
                    imsg = CType(Message, InformationMessage)
                    LogToUi(imsg, False)
                Case CType(MessageType.Cmd, String)
                    cmd = CType(Message, CommandMessage)
                    Select Case cmd.Command
                        Case CommandMessageType.MainThreadReady
                            Vars.Inst.MainThreadReady = True
                            If CmdLine IsNot Nothing Then
                                ' Blocks the UI thread for half a second before the jobs are sent.
                                System.Threading.Thread.Sleep(500)
                                RunJobs(CmdLine)
                            End If
                    End Select
            End Select
        Catch ex As Exception
            LogHelper.Log(ex, "ApplicationProcessMessage")
        End Try
    End Sub

#End Region

#Region " Start Up "

    ''' <summary>
    ''' Carries user settings forward from an earlier settings store once. Clearing the flag and
    ''' saving stops the upgrade from repeating on the next launch.
    ''' </summary>
    Private Sub StartUp_Settings()
        If My.Settings.UpgradeRequired Then
            My.Settings.Upgrade()
            My.Settings.UpgradeRequired = False
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Must run before StartUp_CommandLine, which may overwrite this default ServiceName with a
    ''' "Service=" argument.
    ''' </summary>
    Private Sub StartUp_Vars()
        Vars.Inst.ServiceName = "Sync And Save Service"
        Vars.Inst.UserInterfaceState = UIState.Starting
        ' The engine asks the UI's sign-in flow for a cloud token it doesn't have yet.
        FileSystemHelper.OAuthHandler = AddressOf OAuth.CheckOAuth
    End Sub

    ''' <summary>
    ''' Each argument is split on '='. Example: "Service=Main /Backup" sets ServiceName to "Main"
    ''' and adds "/Backup" to CmdLine with commandLineStart True. "a=b=c" uses only "b", and keys
    ''' other than Service are ignored. "Service=" has an empty value, splits into one part and is
    ''' treated as a job command.
    ''' </summary>
    Private Sub StartUp_CommandLine(ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs)
        If e.CommandLine.Count > 0 Then
            For Each cmd As String In e.CommandLine
                Dim x() As String = cmd.Split({"="}, StringSplitOptions.RemoveEmptyEntries)
                If x.Count > 1 Then
                    If x(0).Trim = "Service" Then Vars.Inst.ServiceName = x(1).Trim
                Else
                    commandLineStart = True
                    If cmd = "_RunTimer_" Then taskCommandStart = True
                    CmdLine.Add(cmd)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The "Local\" prefix scopes the lock to the current session. A TimeoutException means another
    ''' UI instance holds it; any other error leaves UiLock as Nothing and startup continues.
    ''' </summary>
    Private Sub StartUp_FocusExisting()
        Try

            UiLock = New SystemLock("Local\SyncAndSave_UI",
                                              1)
        Catch ex As TimeoutException

            focusExisting = True
        Catch ex As Exception
        End Try

        If focusExisting = True Then
            Try
                ' 0xFFFF is HWND_BROADCAST, so every top-level window receives the custom show
                ' message. The End that follows terminates this process at once, so no later
                ' startup step runs.
                NativeMethods.PostMessage(
                    CType(&HFFFF, System.IntPtr),
                    NativeMethods.WM_SHOWSYNCANDSAVE, System.IntPtr.Zero,
                    System.IntPtr.Zero)
                cBus.StopBusNow()
            Catch ex As Exception
            End Try
            End
        End If
    End Sub

    ''' <summary>
    ''' Example: arguments "_RunTimer_ /Job" give BackgroundProcess; "/Job" alone gives CommandLine;
    ''' no positional arguments gives Interactive.
    ''' </summary>
    Private Sub StartUp_InstanceType()
        If taskCommandStart Then
            Vars.Inst.InstanceType = InstanceType.BackgroundProcess
        ElseIf commandLineStart Then
            Vars.Inst.InstanceType = InstanceType.CommandLine
        Else
            Vars.Inst.InstanceType = InstanceType.Interactive
        End If
    End Sub

    ''' <summary>
    ''' The filter accepts error, information and command messages from any role except this one, so
    ''' the UI never processes what it sent itself.
    ''' </summary>
    Private Sub StartUp_MessageBus()
        Dim tErr As New cTypeEquals(CType(MessageType.Err, String))
        Dim tInf As New cTypeEquals(CType(MessageType.Inf, String))
        Dim tCmd As New cTypeEquals(CType(MessageType.Cmd, String))
        Dim rThis As New cRoleEquals(MyClass.Role)

        ' MessageBus
        Me.MsgReceiver.Filter = (tErr.And_Not(rThis).Or_(tInf.And_Not(rThis)).Or_(tCmd.And_Not(rThis)))
        MsgReceiver.Filter.FilterName = "Applicatio"
        Me.MsgReceiver.Connect()
    End Sub

    Private Sub StartUp_UITimer()
        Me.UITimer = New System.Windows.Forms.Timer
        UITimer.Interval = 100
        UITimer.Enabled = True
        UITimer.Start()
    End Sub

    ''' <summary>
    ''' The worker thread gets the same UI culture so that its resource lookups match the interface
    ''' language. It is not marked as a background thread, so by default it keeps the process alive
    ''' until Start returns.
    ''' </summary>
    Private Sub StartUp_MainThread()
        Dim runner As MainThread = New MainThread()
        Dim mainThread As System.Threading.Thread = New System.Threading.Thread(
            AddressOf runner.Start)
        mainThread.CurrentUICulture = New CultureInfo(Vars.Inst.Vals.Language)
        mainThread.Start()
    End Sub

#End Region

#Region " User Interface Logging "

    ''' <summary>
    ''' Logs every argument quoted, then sends one RunJob message per accepted argument. In
    ''' TaskScheduler mode only "_RunTimer_" is accepted; in any other mode everything except
    ''' "_RunTimer_" is accepted.
    ''' </summary>
    Private Sub RunJobs(ByVal CommandLine As List(Of String))
        Dim cmdstring As String = ""
        For Each c As String In CommandLine
            cmdstring &= "'" & c & "' "
        Next
        LogHelper.Log(cmdstring, "Command Line", ,
                        TraceEventType.Information)

        For Each c As String In CommandLine
            If Vars.Inst.Vals.BackgroundProcessType = BackgroundProcessMode.TaskScheduler Then
                ' This is for backwards compatibility...only need to keep this
                'related to apps which are using task scheduler instead of SyncAndSaveService.
                If c = "_RunTimer_" Then
                    Dim msg As New JobNameMessage(JobNameMessage.CommandType.RunJob,
                                      c)
                    MsgSender.SendMessage(msg)
                Else
                    LogHelper.Log("Ignoring '" & c & "' because background process type = TaskScheduler", "Command Line", ,
                        TraceEventType.Information)
                End If
            Else
                If c = "_RunTimer_" Then
                    LogHelper.Log("Ignoring '" & c & "' because background process type <> TaskScheduler", "Command Line", ,
                        TraceEventType.Information)
                Else
                    ' Removes every slash, not only a leading one: "/Backup" becomes "Backup" and
                    ' "/a/b" becomes "ab".
                    c = c.Replace("/", "")
                    Dim msg2 As New JobNameMessage(JobNameMessage.CommandType.RunJob,
                                            c)
                    MsgSender.SendMessage(msg2)
                End If
            End If
        Next
        ' A command-line or background instance asks the GUI to close once its jobs are sent; an
        ' interactive instance stays open.
        If Vars.Inst.InstanceType = InstanceType.CommandLine Or
            Vars.Inst.InstanceType = InstanceType.BackgroundProcess Then
            Me.MsgSender.SendMessage(New CommandMessage(CommandMessageType.CloseGui))
        End If
    End Sub

    ''' <summary>
    ''' Logs the message as information, then passes it to DisplayMessage.
    ''' </summary>
    Public Overloads Sub LogToUi(ByVal Msg As InformationMessage,
        ByVal ShowInNewWindow As Boolean)

        LogHelper.Log(Msg.Message, Msg.Title, Msg.JobID, TraceEventType.Information)
        DisplayMessage(Msg.Message, Msg.Title, ShowInNewWindow)
    End Sub

    ''' <summary>
    ''' A JobID left as Nothing is the empty Guid.
    ''' </summary>
    Public Overloads Sub LogToUi(ByVal ex As Exception, ByVal Title As String,
        Optional ByVal ShowInNewWindow As Boolean = False, Optional ByVal JobID As Guid = Nothing)

        LogHelper.Log(ex, Title, JobID)
        DisplayMessage(ex, Title, ShowInNewWindow)
    End Sub

    ''' <summary>
    ''' AddToLog False only displays the message, for text that has already been logged.
    ''' </summary>
    Public Overloads Sub LogToUi(ByVal Message As String, ByVal Title As String,
        Optional ByVal ShowInNewWindow As Boolean = False, Optional ByVal JobID As Guid = Nothing,
        Optional ByVal AddToLog As Boolean = True)

        If AddToLog Then LogHelper.Log(Message, Title, JobID, TraceEventType.Information)
        DisplayMessage(Message, Title, ShowInNewWindow)
    End Sub

    ''' <summary>
    ''' Unlike the other overloads, this one does not write to the log; it only displays.
    ''' </summary>
    Public Overloads Sub LogToUi(ByVal Msg As ErrorMessage, ByVal ShowInNewWindow As Boolean)
        DisplayMessage(Msg.Ex, Msg.Title, ShowInNewWindow)
    End Sub

    ''' <summary>
    ''' Debug mode shows full ToString output plus the inner exception and both stack traces.
    ''' Otherwise only messages appear. Example: an IOException "x" with inner message "y" shows as
    ''' "System.IO.IOException: x" followed by "y" on the next line.
    ''' </summary>
    Private Overloads Sub DisplayMessage(ByVal Ex As Exception, ByVal Title As String, ByVal ShowInNewWindow As Boolean)
        Dim msg As String = ""
        If Vars.Inst.Debug Then
            msg = Ex.GetType.ToString & ": " & Ex.ToString
            If Ex.InnerException IsNot Nothing Then
                msg &= vbNewLine & Ex.InnerException.ToString
                If Ex.InnerException.StackTrace IsNot Nothing Then msg &= vbNewLine & Ex.InnerException.StackTrace.ToString
            End If
            If Ex.StackTrace IsNot Nothing Then msg &= vbNewLine & Ex.StackTrace.ToString
        Else
            msg = Ex.GetType.ToString & ": " & Ex.Message
            If Ex.InnerException IsNot Nothing Then msg &= vbNewLine & Ex.InnerException.Message
        End If
        DisplayMessage(msg, Title, ShowInNewWindow)
    End Sub

    ''' <summary>
    ''' Messages are dropped unless the UI is in the Desktop state.
    ''' </summary>
    Public Overloads Sub DisplayMessage(ByVal Message As String, ByVal Title As String, ByVal ShowInNewWindow As Boolean)
        ' Add this to the most recent error window if a window is visible.
        ' If we can't find an open window then create a new one.
        If Vars.Inst.UserInterfaceState = UIState.Desktop Then
            Dim DoNewMsg As Boolean = False
            If Not ShowInNewWindow Then
                ' Just in case a window dies without correctly deregistering, make
                ' at least one attempt to add to a window.
                For i As Integer = My.Application.OpenForms.Count - 1 To 0 Step -1
                    If TypeOf My.Application.OpenForms(i) Is ErrorForm Then
                        CType(My.Application.OpenForms(i), ErrorForm).ReceiveMessage(Message, Title)
                        ' True here means the message was delivered, which stops a new window from
                        ' being created below.
                        DoNewMsg = True
                        Exit For
                    End If
                Next
            End If
            If Not DoNewMsg Then
                Dim f As New ErrorForm(Message, Title)
                f.Show()
            End If
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Iterates backward because Close removes a form from OpenForms, which would shift the indexes
    ''' of the forms still to be visited. Only the four job-editing form types are checked, matched
    ''' by JobID.
    ''' </summary>
    Public Sub CloseJobForms(ByVal JobID As Guid)
        For i As Integer = My.Application.OpenForms.Count - 1 To 0 Step -1
            If TypeOf My.Application.OpenForms(i) Is EmailSettingsForm Then
                Dim f As EmailSettingsForm = CType(My.Application.OpenForms(i), EmailSettingsForm)
                If f.JobID = JobID Then f.Close()
            ElseIf TypeOf My.Application.OpenForms(i) Is JobDatabaseSettingsForm Then
                Dim f As JobDatabaseSettingsForm = CType(My.Application.OpenForms(i), JobDatabaseSettingsForm)
                If f.JobID = JobID Then f.Close()
            ElseIf TypeOf My.Application.OpenForms(i) Is JobSettingsForm Then
                Dim f As JobSettingsForm = CType(My.Application.OpenForms(i), JobSettingsForm)
                If f.JobID = JobID Then f.Close()
            ElseIf TypeOf My.Application.OpenForms(i) Is JobUploadPreviewForm Then
                Dim f As JobUploadPreviewForm = CType(My.Application.OpenForms(i), JobUploadPreviewForm)
                If f.JobID = JobID Then f.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Matches only the exact InvalidOperationException or ObjectDisposedException types, not
    ''' subclasses, whose stack contains a frame from a method named HideSplashScreen.
    ''' </summary>
    Private Function IsCausedByHideSplashScreen(ByVal ex As Exception) As Boolean
        If ex.GetType Is GetType(InvalidOperationException) Or ex.GetType Is GetType(ObjectDisposedException) Then
            Return New System.Diagnostics.StackTrace(ex).GetFrames().Count(Function(x) x.GetMethod.Name = "HideSplashScreen") > 0
        End If
        Return False
    End Function

End Class


End Namespace
