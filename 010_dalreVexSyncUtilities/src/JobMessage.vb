' Carries a job and the data sets that belong to it across the message bus, tagged with type "4".
' Senders build it with one of two constructors. The short one fills only command, source, job row
' and image. The long one also fills schema, errors, snapshot, form, trees, result table,
' dispatch, device, submission key, job list, submission list and both fleet data sets. Later
' stages attach results through the Set methods and the writable properties, and the receiver
' reads everything back through the properties. Cancellation is opt-in: a token counts only after
' CancelToken has been assigned.
Imports System.Data
Imports System.Threading
Imports dalreVex.Sync.Model
Imports System.Windows.Forms
Imports dalreVex.Sync.Model.SharedConstants

Public Class JobMessage
    Inherits MessageBus.cMessage
    Private _Command As JobCommandType
    Private _Source As JobSourceType
    Private _Job As JobDataSet.JobRow
    Private _Schema As SchemaDataSet
    Private _Image As ImageDataSet
    Private _Errors As ErrorDataSet
    Private _Snapshot As DataSet
    Private _Form As FormDataSet
    Private _Status As String
    Private _Exception As Exception
    Private _Trees As List(Of TreeNode)
    Private _ResultTable As DataTable
    Private _AttachmentTable As DataTable
    Private _IsComplete As Boolean
    Private _Dispatch As DispatchDataSet
    Private _Device As DeviceDataSet
    Private _ReportTemplate As ReportTemplateDataSet
    Private _SubmissionKeyValue As String
    Private _Jobs As JobDataSet
    Private _SubmissionList As SubmissionListDataSet
    Private _Networkfleet As NetworkfleetDataSet
    Private _Fleetmatics As FleetmaticsDataSet
    ''' <summary>
    ''' True once a token has been assigned through CancelToken; CancellationRequested checks it
    ''' before reading _CancelToken.
    ''' </summary>
    Private _HasCancelToken As Boolean
    Private _CancelToken As CancellationToken
    ''' <summary>
    ''' Leaves every payload other than Image as Nothing, so a receiver of a message built this way
    ''' cannot rely on Schema, Form, Trees or the other data sets.
    ''' </summary>
    Public Sub New(ByVal Command As JobCommandType, ByVal Source As JobSourceType, ByVal Job As JobDataSet.JobRow, ByVal Image As ImageDataSet)
        ' The base class keeps the message kind as a string, and each message class here uses its
        ' own value, so a receiver can tell them apart.
        _Type = CStr(4)
        _Command = Command
        _Source = Source
        _Job = Job
        _Image = Image
        _HasCancelToken = False
        _IsComplete = False
    End Sub
    ''' <summary>
    ''' Sets every payload except ReportTemplate and AttachmentTable, which only SetReportTemplate
    ''' and SetAttachmentTable fill; each argument is stored as passed, Nothing included.
    ''' </summary>
    Public Sub New(ByVal Command As JobCommandType, ByVal Source As JobSourceType, ByVal Job As JobDataSet.JobRow, ByVal Schema As SchemaDataSet, ByVal Image As ImageDataSet, Errors As ErrorDataSet, Snapshot As System.Data.DataSet, Form As FormDataSet, Trees As List(Of TreeNode), ResultTable As DataTable, Dispatch As DispatchDataSet, Device As DeviceDataSet, SubmissionKeyValue As String, Jobs As JobDataSet, SubmissionList As SubmissionListDataSet, Networkfleet As NetworkfleetDataSet, Fleetmatics As FleetmaticsDataSet)
        _Type = CStr(4)
        _Command = Command
        _Source = Source
        _Job = Job
        _Schema = Schema
        _Image = Image
        _Errors = Errors
        _Snapshot = Snapshot
        _Form = Form
        _Trees = Trees
        _ResultTable = ResultTable
        _IsComplete = False
        _Dispatch = Dispatch
        _Device = Device
        _SubmissionKeyValue = SubmissionKeyValue
        _Jobs = Jobs
        _SubmissionList = SubmissionList
        _Networkfleet = Networkfleet
        _Fleetmatics = Fleetmatics
        _HasCancelToken = False
    End Sub
    ''' <summary>
    ''' Needs a job row, because Job.JobName is read without a check for Nothing.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "JobMessage " & _Job.JobName
    End Function
    ''' <summary>
    ''' The Set methods replace a payload after construction, so a stage that computes trees,
    ''' devices, results or attachments can hand them on in the same message; each call overwrites
    ''' the earlier value.
    ''' </summary>
    Public Sub SetTrees(ByVal Trees As List(Of TreeNode))
        _Trees = Trees
    End Sub
    Public Sub SetDevices(ByVal Device As DeviceDataSet)
        _Device = Device
    End Sub
    Public Sub SetReportTemplate(ByVal ReportTemplate As ReportTemplateDataSet)
        _ReportTemplate = ReportTemplate
    End Sub
    Public Sub SetResultTable(ByVal ResultTable As DataTable)
        _ResultTable = ResultTable
    End Sub
    Public Sub SetAttachmentTable(ByVal AttachmentTable As DataTable)
        _AttachmentTable = AttachmentTable
    End Sub
    Public Sub SetSubmissionList(SubmissionListDataSet As SubmissionListDataSet)
        _SubmissionList = SubmissionListDataSet
    End Sub
    ''' <summary>
    ''' Completion only moves from False to True; no member clears it again.
    ''' </summary>
    Public Sub SetComplete()
        _IsComplete = True
    End Sub
    Public ReadOnly Property IsComplete As Boolean
        Get
            Return _IsComplete
        End Get
    End Property
    ''' <summary>
    ''' Status and Exception have no constructor argument; they start as Nothing and are filled only
    ''' through their setters.
    ''' </summary>
    Public Property Status As String
        Get
            Return _Status
        End Get
        Set(ByVal Value As String)
            _Status = Value
        End Set
    End Property
    Public Property Exception As Exception
        Get
            Return _Exception
        End Get
        Set(ByVal Value As Exception)
            _Exception = Value
        End Set
    End Property
    Public ReadOnly Property Command As SharedConstants.CommandType
        Get
            Return _Command
        End Get
    End Property
    Public ReadOnly Property Source As JobSourceType
        Get
            Return _Source
        End Get
    End Property
    Public ReadOnly Property Job As JobDataSet.JobRow
        Get
            Return _Job
        End Get
    End Property
    Public ReadOnly Property Jobs As JobDataSet
        Get
            Return _Jobs
        End Get
    End Property
    Public ReadOnly Property Schema As SchemaDataSet
        Get
            Return _Schema
        End Get
    End Property
    Public ReadOnly Property Image As ImageDataSet
        Get
            Return _Image
        End Get
    End Property
    Public ReadOnly Property Errors As ErrorDataSet
        Get
            Return _Errors
        End Get
    End Property
    Public Property Snapshot As System.Data.DataSet
        Get
            Return _Snapshot
        End Get
        Set(ByVal Value As System.Data.DataSet)
            _Snapshot = Value
        End Set
    End Property
    Public ReadOnly Property Form As FormDataSet
        Get
            Return _Form
        End Get
    End Property
    Public ReadOnly Property Trees As List(Of TreeNode)
        Get
            Return _Trees
        End Get
    End Property
    Public ReadOnly Property ResultTable As DataTable
        Get
            Return _ResultTable
        End Get
    End Property
    Public ReadOnly Property AttachmentTable As DataTable
        Get
            Return _AttachmentTable
        End Get
    End Property
    Public ReadOnly Property Dispatch As DispatchDataSet
        Get
            Return _Dispatch
        End Get
    End Property
    Public ReadOnly Property Device As DeviceDataSet
        Get
            Return _Device
        End Get
    End Property
    Public ReadOnly Property SubmissionList As SubmissionListDataSet
        Get
            Return _SubmissionList
        End Get
    End Property
    Public ReadOnly Property SubmissionKeyValue As String
        Get
            Return _SubmissionKeyValue
        End Get
    End Property
    Public Property Networkfleet As NetworkfleetDataSet
        Get
            Return _Networkfleet
        End Get
        Set(value As NetworkfleetDataSet)
            _Networkfleet = value
        End Set
    End Property
    Public Property Fleetmatics As FleetmaticsDataSet
        Get
            Return _Fleetmatics
        End Get
        Set(value As FleetmaticsDataSet)
            _Fleetmatics = value
        End Set
    End Property
    ''' <summary>
    ''' Returns False until CancelToken has been assigned; after that it reflects the token's
    ''' IsCancellationRequested, so a cancellation made at the token's source shows up on the next
    ''' read.
    ''' </summary>
    Public ReadOnly Property CancellationRequested As Boolean
        Get
            If Not _HasCancelToken Then Return False
            Return _CancelToken.IsCancellationRequested
        End Get
    End Property
    ''' <summary>
    ''' Assigning any token, even CancellationToken.None, switches CancellationRequested over to
    ''' reading it, and the flag is never cleared.
    ''' </summary>
    Public Property CancelToken As CancellationToken
        Get
            Return _CancelToken
        End Get
        Set(value As CancellationToken)
            _CancelToken = value
            _HasCancelToken = True
        End Set
    End Property
    Public ReadOnly Property ReportTemplate As ReportTemplateDataSet
        Get
            Return _ReportTemplate
        End Get
    End Property
End Class
