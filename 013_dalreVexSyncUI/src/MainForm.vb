' MainForm is the main window. Its fields hold job scheduling state, message bus endpoints, grid
' column indexes and session-end flags. The constructor builds the designer layout, hides the stop
' and new-version controls, sets the log grid to wrap and size its rows, and subscribes to the
' system session ending and ended events. SetVisibleCore makes sure a window handle exists before
' visibility changes. OnLoad runs the base load, but ignores any exception whose stack trace
' mentions HideSplashScreen.
Imports dalreVex.Sync.Utilities.MessageBus
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model
Imports Microsoft.Win32


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits BaseForm

    ''' <summary>
    ''' A System.Timers timer raises Elapsed on a thread-pool thread, not the UI thread, so handlers
    ''' must marshal back to the form before touching controls, unlike UITimer.
    ''' </summary>
    Private aTimer As System.Timers.Timer

    ''' <summary>
    ''' ConcurrentBag is thread-safe but unordered, so the order in which tasks are read back is not
    ''' guaranteed.
    ''' </summary>
    Private Tasks As System.Collections.Concurrent.ConcurrentBag(Of TimerTask)
    ''' <summary>
    ''' BlockingCollection lets threads add job rows while a consumer takes them, and Take blocks
    ''' while the collection is empty.
    ''' </summary>
    Private Jobs As System.Collections.Concurrent.BlockingCollection(Of JobDataSet.JobRow)

    Private ServiceType As Integer

    Private CloseForm As Boolean = False

    Private MinimizeToNotifyIcon As Boolean = False

    ''' <summary>
    ''' Declared as Object, so it holds a boxed True, not a typed Boolean.
    ''' </summary>
    Private TimerFirstRun As Object = True 'i.e. first shown

    ''' <summary>
    ''' Role must stay declared above the receivers, because VB runs field initializers in
    ''' declaration order and both receivers read it.
    ''' </summary>
    Private Role As String = "MainForm"
    Private WithEvents MsgReceiver As MessageBus.cReceiver = New MessageBus.cReceiver(Role)
    ''' <summary>
    ''' The " Job" suffix gives this receiver a name distinct from MsgReceiver, so the two are
    ''' separate endpoints on the bus.
    ''' </summary>
    Private WithEvents JobMsgReceiver As MessageBus.cReceiver = New MessageBus.cReceiver(Role & " Job")

    ''' <summary>
    ''' It starts as Nothing, and its WithEvents handlers attach only once an instance is assigned.
    ''' </summary>
    Private WithEvents MsgSender As MessageBus.cSender = Nothing

    Private WithEvents UITimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' These indexes, 0 through 15, must match the column order of the job grid; if a column is
    ''' reordered or added, every following index has to change with it.
    ''' </summary>
    Private TypeColumnNumber As Integer = 0
    Private ChainColumnNumber As Integer = 1
    Private SelectColumnNumber As Integer = 2
    Private JobNameColumnNumber As Integer = 3
    Private AccountColumnNumber As Integer = 4
    Private CreateDateColumnNumber As Integer = 5
    Private LastRunColumnNumber As Integer = 6
    Private NextRunColumnNumber As Integer = 7
    Private RunCountColumnNumber As Integer = 8
    Private RecordsColumnNumber As Integer = 9
    Private ErrorsColumnNumber As Integer = 10
    Private JobTypeColumnNumber As Integer = 11
    Private JobStatusColumnNumber As Integer = 12
    Private StatusColumnNumber As Integer = 13
    Private JobStatusMessageColumnNumber As Integer = 14
    Private ChainValueColumnNumber As Integer = 15

    ''' <summary>
    ''' The same rule applies to the log grid: date is column 0, status 1 and message 2.
    ''' </summary>
    Private LogDateColumnNumber As Integer = 0
    Private LogStatusColumnNumber As Integer = 1
    Private LogMessageColumnNumber As Integer = 2

    ''' <summary>
    ''' These fields have no declared type, so they are Object, and -1 marks that no row is
    ''' selected.
    ''' </summary>
    Private CurrentJobRow = -1 'i.e. none selected
    Private CurrentLogRow = -1 'i.e. none selected

    Private NewVersionUrl As String = ""

    Private StatusToExpireSet As Date
    Private StartServiceSet As Date

    Private RequestMasterLock As SystemLock

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LogTitleDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents LogMessageDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ReleaseNotesToolStripMenuItem As ToolStripMenuItemCustom
    Friend WithEvents ToolStrip2 As ToolStripCustomNoBorder
    Friend WithEvents StopToolStripButton As ToolStripButtonCustom
    Friend WithEvents StatusToolStripLabel As ToolStripLabelCustom
    Friend WithEvents CurrentVersionToolStripLabel As ToolStripLabelCustom
    Friend WithEvents NewVersionToolStripButton As ToolStripButtonCustom
    Friend WithEvents NewVersionToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewGPSTrackJobToolStripMenuItem As ToolStripMenuItemCustom
    Friend WithEvents NewGpsToolStripButton As ToolStripButtonCustom
    Friend WithEvents DalreVexToolStripButton As ToolStripButtonCustom
    Friend WithEvents ConnectToQuickBooksOnlineToolStripMenuItem As ToolStripMenuItemCustom
    Friend WithEvents SendLogsToSupportToolStripMenuItem As ToolStripMenuItemCustom
    Friend WithEvents ConnectToDropboxToolStripMenuItem As ToolStripMenuItemCustom
    Friend WithEvents ConnectToBoxToolStripMenuItem As ToolStripMenuItemCustom
    Friend WithEvents ConnectToGoogleDriveToolStripMenuItem As ToolStripMenuItemCustom
    Friend WithEvents LicenseStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents LicenseToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ConnectToEvernoteToolStripMenuItem As ToolStripMenuItemCustom
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OptionsToolStripMenuItem As ToolStripMenuItemCustom
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LicenseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServiceToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StartServiceToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents JobStatusToolStripLabel As ToolStripLabelCustom
    Friend WithEvents JobStatusToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Column1 As DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    Friend WithEvents SelectColumn As DataGridViewCheckBoxColumn
    Friend WithEvents JobType As DataGridViewTextBoxColumn
    Friend WithEvents AccountName As DataGridViewTextBoxColumn
    Friend WithEvents CreateDate As DataGridViewTextBoxColumn
    Friend WithEvents LastRunDate As DataGridViewTextBoxColumn
    Friend WithEvents NextRunDate As DataGridViewTextBoxColumn
    Friend WithEvents RunCount As DataGridViewTextBoxColumn
    Friend WithEvents SubmissionCount As DataGridViewTextBoxColumn
    Friend WithEvents ErrorCount As DataGridViewTextBoxColumn
    Friend WithEvents JobTypeDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents JobStatus As DataGridViewTextBoxColumn
    Friend WithEvents StatusColumn As DataGridViewImageColumn
    Friend WithEvents JobStatusMessage As DataGridViewTextBoxColumn
    Friend WithEvents ChainGroup As DataGridViewTextBoxColumn
    Friend WithEvents SchedulerToolStripLabel As ToolStripLabel
    Friend WithEvents SchedulerToolStripSeparator As ToolStripSeparator
    Friend WithEvents JobCountToolStripSeparator As ToolStripSeparator
    Friend WithEvents JobCountToolStripLabel As ToolStripLabel

    ''' <summary>
    ''' &amp;H11 is the Windows message number for WM_QUERYENDSESSION. Both of these fields are
    ''' Shared, so all instances of the form see one systemShutdown flag.
    ''' </summary>
    Private Shared WM_QUERYENDSESSION As Integer = &H11
    Private Shared systemShutdown As Boolean = False

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' These controls start hidden and must be shown explicitly when a job runs or a new
        ' version is found.
        StopToolStripButton.Visible = False
        NewVersionToolStripButton.Visible = False
        NewVersionToolStripSeparator.Visible = False

        ' Wrapping together with AllCells sizing lets multi-line log messages show in full, but
        ' every cell is measured, which costs more as the log grows.
        LogDataGridView.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        LogDataGridView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

        'shutdown  detection
        AddHandler SystemEvents.SessionEnding, New SessionEndingEventHandler(AddressOf SystemEvents_SessionEnding)
        AddHandler SystemEvents.SessionEnded, New SessionEndedEventHandler(AddressOf SystemEvents_SessionEnded)

    End Sub

    ' Not allowed to make the first column of the datagridview auto generated. http://www.codeproject.com/Tips/275663/Hidding-First-Column-in-Datagrid
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        ' Creating the handle here means it exists even while the form stays hidden. If creation
        ' fails with a Win32Exception, the failure is only logged and the base call still runs.
        If Not IsHandleCreated Then
            Try
                CreateHandle()
            Catch ex As System.ComponentModel.Win32Exception
                LogHelper.Log("No form created.", "Main", Nothing, TraceEventType.Information)
            End Try
        End If
        MyBase.SetVisibleCore(value)
    End Sub

    'Shut down detection, https://code.msdn.microsoft.com/Detecting-Windows-7-1849d426
    Protected Overrides Sub OnLoad(e As EventArgs)
        ' A bare Throw rethrows without resetting the stack trace, so only the splash-screen case
        ' is swallowed and every other load failure still surfaces.
        Try
            MyBase.OnLoad(e)
        Catch ex As Exception
            ' Only the splash screen's closing race is ignored here.
            If Not ex.StackTrace.Contains("HideSplashScreen") Then Throw
        End Try
    End Sub

End Class
