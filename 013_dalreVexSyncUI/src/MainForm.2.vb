' Runs the main window of the sync client. On load it wires two message-bus receivers, restores
' saved column widths and settings, and sends the LoadJob and then the Start command. A UI timer
' then updates the clock, hands queued bus messages to the receivers, and resets old status text
' to Ready. ProcessMessage and ProcessJobMessage dispatch those messages by type. On close the
' form either saves its layout and sends Shutdown, or, for a service instance with the run timer
' on, cancels the close and hides to the tray. Option Compare Text makes string comparisons here
' case-insensitive, including the Ready check.
Option Compare Text

Imports System.Net.Mail
Imports System.Security
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.NetworkFleet.Utilities
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.EmailValidation
Imports dalreVex.Sync.Utilities.MessageBus

Partial Public Class MainForm
  Inherits BaseForm

#Region "Events"

#Region "Form Events"

  ''' <summary>
  ''' The order matters: MsgSender is created before any SendMessage call, both receivers connect
  ''' before the LoadJob and Start commands go out, and LoadJob is sent before Start. UITimer is
  ''' assigned last.
  ''' </summary>
  Private Sub MainForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    ConfigureWindowLocation()

    SetStatus([Shared].My.Resources.Main.StatusLoading)

    MsgSender = New cSender(Role)

    With MsgReceiver
      Dim pTypeJob As New cTypeEquals(MessageType.Job)
      Dim pTypeNewVersion As New cTypeEquals(MessageType.NewVersion)
      Dim pTypeStatus As New cTypeEquals(MessageType.Status)
      Dim pTypeLogList As New cTypeEquals(MessageType.LogList)
      Dim pTypeJobList As New cTypeEquals(MessageType.JobList)
      Dim pTypeCommand As New cTypeEquals(MessageType.Command)
      Dim pTypeSendMAPIEmail As New cTypeEquals(MessageType.SendMAPIEmail)
      Dim pTypeService As New cTypeEquals(MessageType.Service)
      Dim pRoleMainThread As New cRoleEquals("MainThread")

      ' Job, NewVersion, Status, LogList and JobList messages pass only when their role is
      ' "MainThread". Command, SendMAPIEmail and Service messages pass from any role.
      ' ProcessMessage handles exactly these eight types.
      .Filter = pTypeJob.And_(pRoleMainThread).Or_(
        pTypeNewVersion.And_(pRoleMainThread)).Or_(
        pTypeStatus.And_(pRoleMainThread)).Or_(
        pTypeLogList.And_(pRoleMainThread)).Or_(
        pTypeJobList.And_(pRoleMainThread)).Or_(
        pTypeCommand).Or_(
        pTypeSendMAPIEmail).Or_(
        pTypeService)
      .Filter.FilterName = "Main Main "
      .Connect()
    End With

    With JobMsgReceiver
      Dim pTypeJob As New cTypeEquals(MessageType.Job)
      Dim pRoleWelcomeForm As New cRoleEquals("WelcomeForm")
      Dim pRoleWelcomeUploadForm As New cRoleEquals("WelcomeUploadForm")
      Dim pRoleWelcomeDispatchForm As New cRoleEquals("WelcomeDispatchForm")
      Dim pRoleWelcomeGpsForm As New cRoleEquals("WelcomeGpsForm")

      ' This second receiver takes only Job messages whose role is one of the four welcome forms,
      ' so those forms can open job forms through ProcessJobMessage.
      .Filter = pRoleWelcomeForm.And_(pTypeJob).Or_(
        pRoleWelcomeUploadForm.And_(pTypeJob)).Or_(
        pRoleWelcomeDispatchForm.And_(pTypeJob)).Or_(
        pRoleWelcomeGpsForm.And_(pTypeJob))
      .Filter.FilterName = "Main Welco"
      .Connect()
    End With

    ' Registers this form as the application's main screen and starts the UI in the Normal state;
    ' MainForm_Resize and ShowMe switch this state between Normal and TrayIcon.
    My.Application.MainScreen = Me
    Vars.Inst.UserInterfaceState = SharedConstants.UIState.Normal
    ServiceType = My.Application.ServiceType

    Text = "dalreVex " + My.Application.Info.Title

    CurrentVersionToolStripLabel.Text = String.Format([Shared].My.Resources.Main.Version, My.Application.Info.Version.ToString)

    SchedulerToolStripLabel.Text = ""
    JobCountToolStripLabel.Text = ""
    NotifyIcon1.Text = My.Application.Info.Title

    DebugToolStripMenuItem.Checked = Vars.Inst.Debug

    ' These widths are the same settings that MainForm_FormClosing writes back, so each column
    ' keeps its size between runs.
    JobDataGridView.Columns(JobNameColumnNumber).Width = My.Settings.JobNameColumnWidth
    JobDataGridView.Columns(AccountColumnNumber).Width = My.Settings.AccountColumnWidth
    JobDataGridView.Columns(CreateDateColumnNumber).Width = My.Settings.CreateDateColumnWidth
    JobDataGridView.Columns(LastRunColumnNumber).Width = My.Settings.LastRunColumnWidth
    JobDataGridView.Columns(NextRunColumnNumber).Width = My.Settings.NextRunColumnWidth
    JobDataGridView.Columns(RunCountColumnNumber).Width = My.Settings.RunCountColumnWidth
    JobDataGridView.Columns(ErrorsColumnNumber).Width = My.Settings.ErrorCountColumnWidth
    JobDataGridView.Columns(RecordsColumnNumber).Width = My.Settings.RecordsColumnWidth
    LogDataGridView.Columns(LogDateColumnNumber).Width = My.Settings.LogDateColumnWidth
    LogDataGridView.Columns(LogStatusColumnNumber).Width = My.Settings.LogStatusColumnWidth
    LogDataGridView.Columns(LogMessageColumnNumber).Width = My.Settings.LogMessageColumnWidth

    JobDataGridView.UseWaitCursor = True
    LogDataGridView.UseWaitCursor = True

    SetLanguageMenu(Vars.Inst.Vals.Language)
    SetFeatures()

    MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.LoadJob))

    SetTimerControls()
    LogHelper.Log("Job timer is " & Vars.Inst.Vals.RunTimer, "Job Timer", Nothing, TraceEventType.Information)

    MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.Start))

    UITimer = My.Application.UITimer

  End Sub

  ''' <summary>
  ''' MainFormLoadingComplete is set here rather than in Load, so it turns true only once the window
  ''' has actually been shown.
  ''' </summary>
  Private Sub MainForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

    Vars.Inst.MainFormLoadingComplete = True

    ' The account wizard opens only for instances that are neither Design nor Configuration, and
    ' only until the AccountsDialogCompleted setting is true.
    If (Not ((Vars.Inst.InstanceType = SharedConstants.InstanceType.Design) Or (Vars.Inst.InstanceType = SharedConstants.InstanceType.Configuration))) Then
      If (Not My.Settings.AccountsDialogCompleted) Then
        Dim pAccountWizardForm As New LicenseWizardForm
        pAccountWizardForm.Show()
        pAccountWizardForm.Activate()
      End If
    End If

  End Sub

  ''' <summary>
  ''' Each tick does three things: it shows the clock, it delivers queued bus messages, and it
  ''' expires the status text. Each block catches its own errors, so a failing clock format does not
  ''' stop message delivery.
  ''' </summary>
  Private Sub UITimer_Tick(sender As Object, e As System.EventArgs) Handles UITimer.Tick

    Try
      ' The local time is shifted by OffsetSeconds before display, and the UTC time shown is
      ' converted from that shifted value.
      Dim pLocalNowTime As Date = Now.AddSeconds(Vars.Inst.Vals.OffsetSeconds)
      TimeToolStripTextBox.Text = String.Format([Shared].My.Resources.Main.Time, pLocalNowTime.ToLongTimeString, pLocalNowTime.ToUniversalTime.ToShortTimeString)
    Catch ex As OutOfMemoryException
      LogHelper.Log("OutOfMemoryException", "UITimer", Nothing, TraceEventType.Information)
    Catch ex As Exception
      LogHelper.Log(ex, "UITimer", Nothing)
    End Try

    ' Deliver messages
    MsgReceiver.DeliverWaitingMessages()
    ' Message delivery is driven from this tick. Stopping UITimer, as MainForm_FormClosing does,
    ' stops delivery to both receivers.
    JobMsgReceiver.DeliverWaitingMessages()

    Try
      If (StatusToolStripLabel.Text <> [Shared].My.Resources.General.Ready) Then
        ' An unset StatusToExpireSet equals the default Date, so no expiry applies. If the status
        ' was set at 12:00:00, a tick at 12:00:11 finds it older than ten seconds and resets it to
        ' Ready.
        If (StatusToExpireSet <> Nothing) Then
          If (StatusToExpireSet < Now.AddSeconds(-10)) Then
            SetStatus([Shared].My.Resources.General.Ready)
          End If
        End If
      End If
    Catch ex As Exception
      LogHelper.Log(ex, "UITimer", Nothing)
    End Try

  End Sub

  ''' <summary>
  ''' Dispatches each message that passed the main receiver's filter. A Job message from MainThread
  ''' and one from a welcome form both end in OpenJobForm.
  ''' </summary>
  Private Sub ProcessMessage(Message As cMessage) Handles MsgReceiver.MessageReceived

    Select Case Message.Type
      Case MessageType.Job
        OpenJobForm(Message)

      Case MessageType.NewVersion
        SetNewVersion(Message)

      Case MessageType.Status
        SetStatus(Message)

      Case MessageType.LogList
        ReceiveLogListMessage(Message)

      Case MessageType.JobList
        ReceiveJobListMessage(Message)

      Case MessageType.Command
        ProcessCommandMessage(Message)

      Case MessageType.SendMAPIEmail
        SendEmail(Message)

      Case MessageType.Service
        ProcessServiceStatusMessage(Message)

    End Select

  End Sub

  Private Sub ProcessJobMessage(Message As cMessage) Handles JobMsgReceiver.MessageReceived

    Select Case Message.Type
      Case MessageType.Job
        OpenJobForm(Message)
    End Select

  End Sub

  ''' <summary>
  ''' On a Windows shutdown, WndProc has already set systemShutdown. That forces CloseForm, so the
  ''' service instance does not cancel the close, and it logs the session end directly.
  ''' </summary>
  Private Sub MainForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    If systemShutdown Then
      SystemEvents_SessionEnded(Me, New Microsoft.Win32.SessionEndedEventArgs(Microsoft.Win32.SessionEndReasons.SystemShutdown))
      CloseForm = True
    End If

    Dim pCloseForm As Boolean = True
    ' The form stays open only for a service instance whose run timer is on, and only when
    ' CloseForm was not set. Every other case falls through to a real close.
    If ((Vars.Inst.InstanceType = SharedConstants.InstanceType.Service) And Vars.Inst.Vals.RunTimer) And Not CloseForm Then
      pCloseForm = False
    End If

    If (pCloseForm) Then

      Vars.Inst.EndJobs = True

      ' Clearing this flag keeps MainForm_Resize from hiding the window to the tray while it is
      ' closing.
      MinimizeToNotifyIcon = False

      SaveWindowLocation()

      My.Settings.JobNameColumnWidth = JobDataGridView.Columns(JobNameColumnNumber).Width
      My.Settings.AccountColumnWidth = JobDataGridView.Columns(AccountColumnNumber).Width
      My.Settings.CreateDateColumnWidth = JobDataGridView.Columns(CreateDateColumnNumber).Width
      My.Settings.LastRunColumnWidth = JobDataGridView.Columns(LastRunColumnNumber).Width
      My.Settings.NextRunColumnWidth = JobDataGridView.Columns(NextRunColumnNumber).Width
      My.Settings.RunCountColumnWidth = JobDataGridView.Columns(RunCountColumnNumber).Width
      My.Settings.ErrorCountColumnWidth = JobDataGridView.Columns(ErrorsColumnNumber).Width
      My.Settings.RecordsColumnWidth = JobDataGridView.Columns(RecordsColumnNumber).Width
      My.Settings.LogDateColumnWidth = LogDataGridView.Columns(LogDateColumnNumber).Width
      My.Settings.LogStatusColumnWidth = LogDataGridView.Columns(LogStatusColumnNumber).Width
      My.Settings.LogMessageColumnWidth = LogDataGridView.Columns(LogMessageColumnNumber).Width
      My.Settings.Save()

      ' Counts down because each matched job form is disposed at End Using, which can take it out
      ' of OpenForms. Going from the top keeps the lower indexes valid. Only the exact types
      ' listed are matched.
      For pCount As Integer = Application.OpenForms.Count - 1 To 0 Step -1
        Select Case Application.OpenForms.Item(pCount).GetType
          Case GetType(JobForm)
            Using pJobForm As JobForm = Application.OpenForms.Item(pCount)
              pJobForm.IsActive = False
            End Using
          Case GetType(JobGpsForm)
            Using pJobGpsForm As JobGpsForm = Application.OpenForms.Item(pCount)
              pJobGpsForm.IsActive = False
            End Using
          Case GetType(JobUploadForm)
            Using pJobUploadForm As JobUploadForm = Application.OpenForms.Item(pCount)
              pJobUploadForm.IsActive = False
            End Using
          Case GetType(JobDispatchForm)
            Using pJobDispatchForm As JobDispatchForm = Application.OpenForms.Item(pCount)
              pJobDispatchForm.IsActive = False
            End Using
        End Select
      Next

      ' Stopping the timer ends message delivery before the Shutdown command is sent.
      UITimer.Stop()

      ' RemoveHandler matches these new delegates by target and method, so they detach the
      ' handlers attached for these system events.
      RemoveHandler Microsoft.Win32.SystemEvents.SessionEnding, New Microsoft.Win32.SessionEndingEventHandler(AddressOf SystemEvents_SessionEnding)
      RemoveHandler Microsoft.Win32.SystemEvents.SessionEnded, New Microsoft.Win32.SessionEndedEventHandler(AddressOf SystemEvents_SessionEnded)

      MsgSender.SendMessage(New CommandMessage(SharedConstants.CommandMessageType.Shutdown))

    Else

      ' Cancels the close and minimises the window. MinimizeToNotifyIcon is set first so that the
      ' Resize event caused by minimising hides the window to the tray. The balloon tip is shown
      ' for 10000 ms.
      e.Cancel = True
      MinimizeToNotifyIcon = True
      Me.WindowState = FormWindowState.Minimized
      NotifyIcon1.Visible = True
      NotifyIcon1.ShowBalloonTip(10000, My.Application.Info.Title, String.Format([Shared].My.Resources.Main.Notify, My.Application.Info.Title), ToolTipIcon.None)

    End If

  End Sub

  ''' <summary>
  ''' WM_QUERYENDSESSION only records that Windows is shutting down; MainForm_FormClosing acts on it
  ''' later. The custom show message restores the window. MyBase.WndProc always runs, even after a
  ''' logged exception.
  ''' </summary>
  Protected Overrides Sub WndProc(ByRef m As Message)
    Try
      If (m.Msg = WM_QUERYENDSESSION) Then
        systemShutdown = True
      End If
      If (m.Msg = NativeMethods.WM_SHOWSYNCANDSAVE) Then
        ' Show me
        ShowMe()
      End If
    Catch ex As Exception
      LogHelper.Log(ex, "Main", Nothing)
    End Try
    MyBase.WndProc(m)
  End Sub

  ''' <summary>
  ''' From the tray, MinimizeToNotifyIcon is armed before Show and the state change to Normal. The
  ''' Resize handler then hides the tray icon, sets the Normal state and clears the flag again.
  ''' </summary>
  Private Sub ShowMe() Handles OpenToolStripMenuItem.Click, NotifyIcon1.DoubleClick
    If (Vars.Inst.UserInterfaceState = SharedConstants.UIState.TrayIcon) Then
      MinimizeToNotifyIcon = True
      NotifyIcon1.Visible = False
      Show()
      Me.WindowState = FormWindowState.Normal
    Else
      If (WindowState = FormWindowState.Minimized) Then
        WindowState = FormWindowState.Normal
      End If
    End If
    ' get our current "TopMost" value
    Dim pTopMost As Boolean = Me.TopMost
    ' make our form jump to the top of everything
    Me.TopMost = True
    ' set it back to whatever it was
    Me.TopMost = pTopMost
  End Sub

  ''' <summary>
  ''' These two handlers only log. SessionEnded is also called directly from MainForm_FormClosing on
  ''' a system shutdown.
  ''' </summary>
  Private Sub SystemEvents_SessionEnding(sender As Object, e As Microsoft.Win32.SessionEndingEventArgs)
    LogHelper.Log("Session ending", "System", Nothing, TraceEventType.Information)
  End Sub

  Private Sub SystemEvents_SessionEnded(sender As Object, e As Microsoft.Win32.SessionEndedEventArgs)
    LogHelper.Log("Session ended", "System", Nothing, TraceEventType.Information)
  End Sub

  ''' <summary>
  ''' The tray logic runs only while MinimizeToNotifyIcon is armed, and the flag is cleared after
  ''' one resize. A plain user minimise with the flag off does not hide the window. Window tracking
  ''' happens on every resize.
  ''' </summary>
  Private Sub MainForm_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize

    If MinimizeToNotifyIcon Then
      If (Me.WindowState = FormWindowState.Minimized) Then
        NotifyIcon1.Visible = True
        Vars.Inst.UserInterfaceState = SharedConstants.UIState.TrayIcon
        Me.Hide()
      ElseIf (Me.WindowState = FormWindowState.Normal) Then
        NotifyIcon1.Visible = False
        Vars.Inst.UserInterfaceState = SharedConstants.UIState.Normal
      ElseIf (Me.WindowState = FormWindowState.Maximized) Then
        NotifyIcon1.Visible = False
        Vars.Inst.UserInterfaceState = SharedConstants.UIState.Normal
      End If
      MinimizeToNotifyIcon = False
    End If

    TrackWindowLocation()

  End Sub

  Private Sub MainForm_Move(sender As Object, e As System.EventArgs) Handles Me.Move

    TrackWindowLocation()

  End Sub

#End Region

#Region "Control Events"

  ''' <summary>
  ''' Each icon column gets its image from a separate value column in the same row. A DBNull value
  ''' leaves e.Value as it is. After the switch, every cell's tooltip is set from the row's status
  ''' message.
  ''' </summary>
  Private Sub JobDataGridView_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles JobDataGridView.CellFormatting

    Select Case e.ColumnIndex
      Case TypeColumnNumber
        Dim pCell As DataGridViewCell = JobDataGridView.Rows(e.RowIndex).Cells(JobTypeColumnNumber)
        If pCell IsNot Nothing Then
          If (Not IsDBNull(pCell.Value)) Then
            Select Case pCell.Value
              Case SharedConstants.JobType.Download
                e.Value = My.Resources.Download_16x16
              Case SharedConstants.JobType.Upload
                e.Value = My.Resources.Upload_16x16
              Case SharedConstants.JobType.Dispatch
                e.Value = My.Resources.Dispatch_16x16
              Case SharedConstants.JobType.GPS
                e.Value = My.Resources.GPS_16x16
            End Select
          End If
        End If
      Case StatusColumnNumber
        Dim pCell As DataGridViewCell = JobDataGridView.Rows(e.RowIndex).Cells(JobStatusColumnNumber)
        If pCell IsNot Nothing Then
          If (Not IsDBNull(pCell.Value)) Then
            Select Case pCell.Value
              ' Success and Errors both show a blank icon; only Failed shows the alert icon.
              Case SharedConstants.JobStatus.Success
                e.Value = My.Resources.Blank_16x16
              Case SharedConstants.JobStatus.Errors
                e.Value = My.Resources.Blank_16x16
              Case SharedConstants.JobStatus.Failed
                e.Value = My.Resources.Alert_16x16
            End Select
          End If
        End If
      Case ChainColumnNumber
        Dim pCell As DataGridViewCell = JobDataGridView.Rows(e.RowIndex).Cells(ChainValueColumnNumber)
        If pCell IsNot Nothing Then
          If (Not IsDBNull(pCell.Value)) Then
            ' The last digit of the chain value picks an icon one lower, with 0 wrapping to
            ' Chain9. For example, 12 gives "2" and Chain1, and 10 gives "0" and Chain9. A value
            ' of zero or less shows a blank icon.
            If pCell.Value > 0 Then
              Dim pLastCharacter As String = Strings.Right(pCell.Value, 1)
              Select Case pLastCharacter
                Case 0
                  e.Value = My.Resources.Chain9
                Case 1
                  e.Value = My.Resources.Chain0
                Case 2
                  e.Value = My.Resources.Chain1
                Case 3
                  e.Value = My.Resources.Chain2
                Case 4
                  e.Value = My.Resources.Chain3
                Case 5
                  e.Value = My.Resources.Chain4
                Case 6
                  e.Value = My.Resources.Chain5
                Case 7
                  e.Value = My.Resources.Chain6
                Case 8
                  e.Value = My.Resources.Chain7
                Case 9
                  e.Value = My.Resources.Chain8
              End Select
            Else
              e.Value = My.Resources.Blank_16x16
            End If
          End If
        End If
      Case ErrorsColumnNumber
        Dim pCell As DataGridViewCell = JobDataGridView.Rows(e.RowIndex).Cells(ErrorsColumnNumber)
        ' A zero error count is shown as an empty cell rather than "0".
        If (pCell.Value > 0) Then
          e.Value = pCell.Value
        Else
          e.Value = ""
        End If
    End Select

    Dim pMessageCell As DataGridViewCell = JobDataGridView.Rows(e.RowIndex).Cells(JobStatusMessageColumnNumber)
    If pMessageCell IsNot Nothing Then
      If (Not IsDBNull(pMessageCell.Value)) Then
        JobDataGridView(e.ColumnIndex, e.RowIndex).ToolTipText = pMessageCell.Value
      End If
    End If

  End Sub

  Private Sub NewVersionLinkLabel_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    ' The link data is passed to the shell, so a URL opens in the default handler.
    System.Diagnostics.Process.Start(e.Link.LinkData.ToString())

  End Sub

  Private Sub MainForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    If (e.KeyCode = Keys.F1) Then
      HelpHelper.ViewHelp(HelpHelper.HelpScreen.Main)
    End If
  End Sub

  ''' <summary>
  ''' The message column takes the width left after the date and status columns and a 70-pixel
  ''' margin. For example, a grid 800 wide with columns of 150 and 100 gives 480. A grid 300 wide
  ''' would give -20, which fails the 100 minimum, so the width stays unchanged.
  ''' </summary>
  Private Sub LogDataGridView_Resize(sender As Object, e As System.EventArgs) Handles LogDataGridView.Resize

    Dim pTotalWidth As Integer = LogDataGridView.Columns(LogDateColumnNumber).Width
    pTotalWidth += LogDataGridView.Columns(LogStatusColumnNumber).Width

    Dim pMessageColumnWidth As Integer = LogDataGridView.Width - pTotalWidth - 70

    If (pMessageColumnWidth > 100) Then
      LogDataGridView.Columns(LogMessageColumnNumber).Width = pMessageColumnWidth
    End If

  End Sub

  ''' <summary>
  ''' Same sizing as the log grid: the job name column takes the width left after all other visible
  ''' columns and a 70-pixel margin. It changes only when more than 100 pixels would remain; hidden
  ''' columns are not counted.
  ''' </summary>
  Private Sub JobDataGridView_Resize(sender As Object, e As System.EventArgs) Handles JobDataGridView.Resize

    Dim pTotalWidth As Integer = 0
    For Each pColumn As DataGridViewColumn In JobDataGridView.Columns
      If (pColumn.Index <> JobNameColumnNumber) AndAlso (pColumn.Visible) Then
        pTotalWidth += pColumn.Width
      End If
    Next

    Dim pJobNameColumnWidth As Integer = JobDataGridView.Width - pTotalWidth - 70

    If (pJobNameColumnWidth > 100) Then
      JobDataGridView.Columns(JobNameColumnNumber).Width = pJobNameColumnWidth
    End If

  End Sub

  Private Sub JobDataGridView_CellMouseEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles JobDataGridView.CellMouseEnter

    ' Header cells report -1 as their index, so they are ignored.
    If (e.RowIndex < 0 Or e.ColumnIndex < 0) Then Return

    JobDataGridView.Rows(e.RowIndex).Selected = True

  End Sub

  Private Sub JobDataGridView_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles JobDataGridView.CellMouseLeave

    If (e.RowIndex < 0 Or e.ColumnIndex < 0) Then Return

    ' Only the first and last rows are deselected on leave, since the pointer can leave the rows
    ' from those. Leaving an interior row keeps it selected.
    If (e.RowIndex = JobDataGridView.Rows.Count - 1) Or (e.RowIndex = 0) Then
      JobDataGridView.Rows(e.RowIndex).Selected = False
      JobDataGridView.Cursor = Cursors.Default
    End If

  End Sub

#End Region

#End Region

End Class
