' Defines the value objects that the sync program passes between its parts. CheckResult turns a
' nine-field pipe-delimited string into a validity check, expiry, feature flags and account lists.
' JobContract and JobIDContract carry a job command together with either its datasets or only the
' job's Guid. Contract, the two email contracts and the submission contracts hold plain values for
' messages, mail settings and a nested tree of form responses. None of the types here call each
' other except through fields and constructors.
Imports System.Runtime.Serialization
Imports System.Globalization

Public Class CheckResult
    Private _Valid As Boolean = False
    Private _Name, _Email As String
    Private _Expires As Date
    Private _Match As Boolean
    ''' <summary>
    ''' Stamped when the object is built, so CheckAgain measures age from construction, not from the
    ''' expiry date.
    ''' </summary>
    Private _Created As Date = Now
    Private _Features As SharedConstants.Features
    Private _ErrorMessage As String
    Private _AccountCode As String
    Private _Accounts As AccountsDataSet
    Private _AccountList, _DateList, _FeatureList As String

    ''' <summary>
    ''' With the default empty string, Split returns one element, so the count test fails and the
    ''' object stays invalid with every field at its default.
    ''' </summary>
    Public Sub New(Optional ByVal st As String = "", Optional ByVal Accounts As AccountsDataSet = Nothing)
        Dim tt() As String = st.Split("|"c)
        ' Any count other than nine skips all parsing, and even a passed Accounts dataset is then
        ' not kept.
        If tt.Count = 9 Then
            _Name = tt(0)
            _Email = tt(1)
            ' Parsing uses the invariant culture, so the text does not depend on the machine's
            ' locale; an empty or unparseable field leaves Valid False.
            If tt(2) <> "" AndAlso Date.TryParse(tt(2), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, _Expires) Then
                ' Gives five days of grace: an expiry three days ago still counts as valid, but
                ' one six days ago does not.
                If _Expires > Now.AddDays(-5) Then
                    _Valid = True
                End If
            End If
            ' Convert.ToBoolean accepts only "True" or "False", ignoring case, and throws
            ' FormatException on any other text, so a malformed fourth field makes the constructor
            ' throw.
            _Match = Convert.ToBoolean(tt(3))
            ' A false match overrides a good expiry, so Valid needs both a recent enough expiry
            ' and Match True.
            If Not _Match Then
                _Valid = False
            End If
            Dim iFeatures As Integer = 0
            ' The parse result is ignored; non-numeric text leaves iFeatures at zero, and that
            ' zero is cast to the enum.
            Integer.TryParse(tt(4), iFeatures)
            _Features = CType(iFeatures, SharedConstants.Features)
            _AccountCode = tt(5)
            _AccountList = tt(6)
            _DateList = tt(7)
            _FeatureList = tt(8)
            _Accounts = Accounts
        End If
    End Sub
    Public Sub SetError(ByVal ErrorMessage As String)
        _ErrorMessage = ErrorMessage
    End Sub
    Public ReadOnly Property Valid As Boolean
        Get
            Return _Valid
        End Get
    End Property
    ''' <summary>
    ''' Turns True once seven days have passed since construction, whether or not the result was
    ''' valid.
    ''' </summary>
    Public ReadOnly Property CheckAgain As Boolean
        Get
            Return _Created.AddDays(7) < Now
        End Get
    End Property
    Public ReadOnly Property Name As String
        Get
            Return _Name
        End Get
    End Property
    Public ReadOnly Property Email As String
        Get
            Return _Email
        End Get
    End Property
    Public ReadOnly Property Expires As Date
        Get
            Return _Expires
        End Get
    End Property
    Public ReadOnly Property Match As Boolean
        Get
            Return _Match
        End Get
    End Property
    ''' <summary>
    ''' Feature flags are reported only while Valid is True; an expired or unmatched result yields
    ''' None even when the parsed flags were nonzero.
    ''' </summary>
    Public ReadOnly Property Features As SharedConstants.Features
        Get
            If Valid Then
                Return _Features
            Else
                Return dalreVex.Sync.Model.SharedConstants.Features.None
            End If
        End Get
    End Property
    Public ReadOnly Property AccountCode As String
        Get
            Return _AccountCode
        End Get
    End Property
    Public ReadOnly Property ErrorMessage As String
        Get
            Return _ErrorMessage
        End Get
    End Property
    Public ReadOnly Property Accounts As AccountsDataSet
        Get
            Return _Accounts
        End Get
    End Property
    Public ReadOnly Property AccountList As String
        Get
            Return _AccountList
        End Get
    End Property
    Public ReadOnly Property DateList As String
        Get
            Return _DateList
        End Get
    End Property
    Public ReadOnly Property FeatureList As String
        Get
            Return _FeatureList
        End Get
    End Property
    ''' <summary>
    ''' Equality uses only Name, Email, Expires and AccountCode; Match, Features, validity and the
    ''' three lists are ignored.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean
        If obj Is Nothing Then Return False

        'Attempt to cast the object to our type, and return false if we can't
        Dim p As CheckResult
        p = TryCast(obj, CheckResult)
        If p Is Nothing Then
            Return False
        End If

        'Check for equality of Name, Email, Expires and AccountCode values
        If p.Name <> _Name Then Return False
        If p.Email <> _Email Then Return False
        If p._Expires <> _Expires Then Return False
        If p._AccountCode <> _AccountCode Then Return False
        Return True
    End Function

End Class

<DataContract> _
Public Class JobContract
    <DataMember> Public Command As SharedConstants.JobCommandType
    <DataMember> Public Source As SharedConstants.JobSourceType
    ''' <summary>
    ''' Public, but meant to be read through the Job property; it holds a private single-row copy of
    ''' the job.
    ''' </summary>
    <DataMember> Public _Job As JobDataSet
    <DataMember> Public Schema As SchemaDataSet
    <DataMember> Public Image As ImageDataSet
    <DataMember> Public Errors As ErrorDataSet
    <DataMember> Public Snapshot As DataSet
    <DataMember>
    Public Form As FormDataSet
    <DataMember>
    Public Status As String
    <DataMember>
    Public Exception As Exception
    <DataMember>
    Public ResultTable As DataTable
    <DataMember>
    Public AttachmentTable As DataTable
    <DataMember> Public IsComplete As Boolean
    <DataMember>
    Public Dispatch As DispatchDataSet
    <DataMember> Public Device As DeviceDataSet
    <DataMember>
    Public SubmissionKeyValue As String
    <DataMember> Public Jobs As JobDataSet
    <DataMember> Public SubmissionList As SubmissionListDataSet
    <DataMember> Public Trees As List(Of SubmissionContract)
    <DataMember> Public Networkfleet As NetworkfleetDataSet
    <DataMember> Public Fleetmatics As FleetmaticsDataSet

    ''' <summary>
    ''' The job row is imported into a new JobDataSet, so the contract keeps its own copy of the
    ''' row's values. All the other datasets and tables are stored as the same references the caller
    ''' passed in.
    ''' </summary>
    Public Sub New(
                   ByVal Command As SharedConstants.JobCommandType, ByVal Source As SharedConstants.JobSourceType,
                   ByVal Job As JobDataSet.JobRow, ByVal Schema As SchemaDataSet, ByVal Image As ImageDataSet, ByVal Errors As ErrorDataSet, ByVal Snapshot As DataSet,
                   ByVal Form As FormDataSet, ByVal Trees As List(Of SubmissionContract), ByVal ResultTable As DataTable, ByVal Dispatch As DispatchDataSet, ByVal Device As DeviceDataSet, ByVal SubmissionKeyValue As String, ByVal Jobs As JobDataSet, ByVal SubmissionList As SubmissionListDataSet,
                   ByVal Networkfleet As NetworkfleetDataSet, ByVal Fleetmatics As FleetmaticsDataSet)
        Me.Command = Command
        Me.Source = Source
        Me._Job = New JobDataSet
        Me._Job.Job.ImportRow(Job)
        Me.Schema = Schema
        Me.Image = Image
        Me.Errors = Errors
        Me.Snapshot = Snapshot
        Me.Form = Form
        Me.ResultTable = ResultTable
        ' Every new contract starts incomplete, whatever the command.
        Me.IsComplete = False
        Me.Dispatch = Dispatch
        Me.Device = Device
        Me.SubmissionKeyValue = SubmissionKeyValue
        Me.Jobs = Jobs
        Me.SubmissionList = SubmissionList
        Me.Trees = Trees
        Me.Networkfleet = Networkfleet
        Me.Fleetmatics = Fleetmatics
    End Sub

    Public Overrides Function ToString() As String
        ' The job name is appended only when the copy holds exactly one row.
        If _Job.Job.Rows.Count = 1 Then
            Return "JobMessage " & _Job.Job(0).JobName
        Else
            Return "JobMessage"
        End If
    End Function

    ''' <summary>
    ''' Returns the imported copy, so edits to it do not reach the caller's original row; it returns
    ''' Nothing when the table holds zero or several rows.
    ''' </summary>
    Public ReadOnly Property Job As JobDataSet.JobRow
        Get
            If _Job.Job.Rows.Count = 1 Then
                Return _Job.Job(0)
            Else
                Return Nothing
            End If
        End Get
    End Property

End Class

<DataContract> _
Public Class JobIDContract
    <DataMember> Public JobID As System.Guid
    <DataMember> Public Command As SharedConstants.JobIDCommandType
    <DataMember> Public FileName As String
    <DataMember> Public Source As SharedConstants.JobSourceType

    ''' <summary>
    ''' FileName stays Nothing on this path.
    ''' </summary>
    Public Sub New(ByVal Command As SharedConstants.JobIDCommandType, ByVal JobID As System.Guid, ByVal Source As SharedConstants.JobSourceType)
        Me.JobID = JobID
        Me.Command = Command
        Me.Source = Source
    End Sub
    ''' <summary>
    ''' Always sets Export; Source is left at the enum's default value of zero.
    ''' </summary>
    Public Sub New(ByVal JobID As Guid, ByVal FileName As String)
        Me.Command = SharedConstants.JobIDCommandType.Export
        Me.JobID = JobID
        Me.FileName = FileName
    End Sub

    Public Overrides Function ToString() As String
        Return "JobIDMessage " & Me.JobID.ToString
    End Function

End Class

<DataContract> _
Public Class Contract
    ''' <summary>
    ''' Each field starts as "", so the getters return "" rather than Nothing unless a caller passes
    ''' Nothing in.
    ''' </summary>
    Protected _SenderRole As String = ""
    Protected _SenderRef As String = ""
    Protected _Subject As String = ""
    Protected _Type As String = ""
    Protected _Content As String = ""

    ''' <summary>
    ''' Lets derived types be built without arguments, leaving every field as "".
    ''' </summary>
    Protected Sub New()

    End Sub

    ''' <summary>
    ''' Argument order is role, type, subject, which differs from the field order; SenderRef and
    ''' Content default to "".
    ''' </summary>
    Public Sub New(ByVal SenderRole As String, ByVal Type As String, ByVal Subject As String, Optional ByVal SenderRef As String = "", Optional ByVal Content As String = "")
        Me._SenderRole = SenderRole
        Me._Subject = Subject
        Me._Type = Type
        Me._Content = Content
        Me._SenderRef = SenderRef
    End Sub

    ''' <summary>
    ''' SenderRole is the only member that can change after construction; the others are fixed by
    ''' the constructor.
    ''' </summary>
    Public Property SenderRole As String
        Get
            Return _SenderRole
        End Get
        Set(value As String)
            _SenderRole = value
        End Set
    End Property

    Public ReadOnly Property SenderRef As String
        Get
            Return _SenderRef
        End Get
    End Property

    Public ReadOnly Property Subject As String
        Get
            Return _Subject
        End Get
    End Property

    Public ReadOnly Property Type As String
        Get
            Return _Type
        End Get
    End Property

    Public ReadOnly Property Content As String
        Get
            Return _Content
        End Get
    End Property

End Class

<DataContract()>
Public Class SendMAPIEmailContract
    <DataMember> Public Title As String
    <DataMember> Public Message As String
    ''' <summary>
    ''' Both values are stored exactly as given, with no checks.
    ''' </summary>
    Public Sub New(Title As String, Message As String)
        Me.Title = Title
        Me.Message = Message
    End Sub
End Class

<DataContract()>
Public Class SendSMTPEmailContract
    Private _JobID As Guid
    Private _Server As String
    ''' <summary>
    ''' The port is kept as text and is not checked or converted here.
    ''' </summary>
    Private _Port As String
    Private _Username As String
    Private _Password As String
    Private _Sender As String
    Private _Recipient As String
    Private _Title As String
    Private _Message As String
    Private _SSL As Boolean
    Private _AttachFiles As Boolean
    Public Property JobID As Guid
        Get
            Return _JobID
        End Get
        Set(value As Guid)
            _JobID = value
        End Set
    End Property
    Public Property Server As String
        Get
            Return _Server
        End Get
        Set(value As String)
            _Server = value
        End Set
    End Property
    Public Property Port As String
        Get
            Return _Port
        End Get
        Set(value As String)
            _Port = value
        End Set
    End Property
    Public Property Username As String
        Get
            Return _Username
        End Get
        Set(value As String)
            _Username = value
        End Set
    End Property
    Public Property Password As String
        Get
            Return _Password
        End Get
        Set(value As String)
            _Password = value
        End Set
    End Property
    Public Property Sender As String
        Get
            Return _Sender
        End Get
        Set(value As String)
            _Sender = value
        End Set
    End Property
    Public Property Recipient As String
        Get
            Return _Recipient
        End Get
        Set(value As String)
            _Recipient = value
        End Set
    End Property
    Public Property Title As String
        Get
            Return _Title
        End Get
        Set(value As String)
            _Title = value
        End Set
    End Property
    Public Property Message As String
        Get
            Return _Message
        End Get
        Set(value As String)
            _Message = value
        End Set
    End Property
    Public Property SSL As Boolean
        Get
            Return _SSL
        End Get
        Set(value As Boolean)
            _SSL = value
        End Set
    End Property
    Public Property AttachFiles As Boolean
        Get
            Return _AttachFiles
        End Get
        Set(value As Boolean)
            _AttachFiles = value
        End Set
    End Property
    ''' <summary>
    ''' Every value is assigned through its property setter, so any logic added to a setter also
    ''' runs during construction.
    ''' </summary>
    Public Sub New(JobID As Guid, Server As String, Port As String, Username As String, Password As String, Sender As String, Recipient As String, Title As String, Message As String, SSL As Boolean, AttachFiles As Boolean)
        Me.JobID = JobID
        Me.Server = Server
        Me.Port = Port
        Me.Username = Username
        Me.Password = Password
        Me.Sender = Sender
        Me.Recipient = Recipient
        Me.Title = Title
        Me.Message = Message
        Me.SSL = SSL
        Me.AttachFiles = AttachFiles
    End Sub
End Class

''' <summary>
''' Root of a response tree: Responses holds the key/value leaves and GroupResponses holds named
''' groups, which can nest further.
''' </summary>
<DataContract()>
Public Class SubmissionContract
    Public RecordID As String
    Public RequestRecordId As String
    Public Responses As List(Of SubmissionResponseContract)
    Public GroupResponses As List(Of SubmissionGroupContract)
    ''' <summary>
    ''' Both lists stay Nothing until a caller assigns them, so code walking the tree must test for
    ''' Nothing.
    ''' </summary>
    Public Sub New()

    End Sub
End Class

<DataContract()>
Public Class SubmissionGroupContract
    Public Name As String
    Public Responses As List(Of SubmissionResponseContract)
    ''' <summary>
    ''' Groups can contain further groups, so the nesting can go to any depth.
    ''' </summary>
    Public GroupResponses As List(Of SubmissionGroupContract)

    Public Sub New()

    End Sub
End Class

<DataContract()>
Public Class SubmissionResponseContract
    Public Key As String
    Public Value As String
    ''' <summary>
    ''' Holds the item type, so a consumer can read Value according to its kind.
    ''' </summary>
    Public Type As SharedConstants.TemplateItemType
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Formats as key, space-colon-space, value; for example Key "Qty" with Value "4" gives "Qty :
    ''' 4".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Key & " : " & Value
    End Function
End Class
