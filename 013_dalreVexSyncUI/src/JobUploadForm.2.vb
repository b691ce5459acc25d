' Part of a form built around one JobMessage: the constructor creates a receiver tagged with this
' form's role before building the designer controls, stores the message and its job ID, and sizes
' the window for the screen's DPI.
Imports System.ComponentModel
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.MessageBus

Partial Public Class JobUploadForm
    Inherits BaseForm

    Private WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer

    Public IsActive As Boolean = False
    Dim ChangedExportType As Boolean = False
    Dim ChangedStartAtIndex As Boolean = False
    Dim ChangedStartAtDate As Boolean = False
    Dim DataSaved As Boolean = False
    Private Role As String = "JobUploadForm"

    ''' <summary>
    ''' Tab positions are numbered 0 to 3, and CurrentSelectedTab starts at the settings tab's
    ''' value.
    ''' </summary>
    Dim inSettingsTab As Integer = 0
    Dim inScheduleTab As Integer = 1
    Dim inLogTab As Integer = 2
    Dim inAdvancedTab As Integer = 3

    Dim CurrentSelectedTab As Integer = 0


    Public Sub New(ByVal _Msg As JobMessage)


        MyBase.New()

        MsgReceiver = New cReceiver(Role)


        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Msg = _Msg

        JobID = _Msg.Job.JobID
        Dim g As Graphics = Me.CreateGraphics
        ' The base size is 800 by 550 at 96 DPI, so at 144 DPI the form becomes 1200 by 825.
        Dim newWidth As Integer = CInt(800.0F * g.DpiX / 96)
        Dim newHeight As Integer = CInt(550.0F * g.DpiY / 96)
        Me.Size = New Size(newWidth, newHeight)
    End Sub

    Dim WithEvents MsgSender As cSender = Nothing

    Private WithEvents MsgReceiver As cReceiver

    Private WithEvents UITimer As Timer


End Class
