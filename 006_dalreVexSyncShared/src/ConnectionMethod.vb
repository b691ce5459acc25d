' Wraps a Method CRM SOAP client with the company, credentials and job ID that every call needs,
' plus the first record ID the API returns. Callers pass each API response through CheckForErrors,
' which throws on non-success results and remembers the first RecordID and its table. When
' NeedsFinalize has been set, FinalizeTransaction then sends that remembered record to the
' desktop. Construction does not contact the service: IsConnected becomes True as soon as the
' credentials pass the empty check.
Imports dalreVex.Sync.Utilities

Public Class ConnectionMethod
    Implements IDisposable

    Private _Company As String
    Private _Username As String
    Private _Password As String
    Private JobID As Guid
    Private _IsConnected As Boolean = False
    Private _Service As MethodService.Service
    Private _RecordID As String
    Private _TableName As String
    ''' <summary>
    ''' Set by callers through NeedsFinalize; FinalizeTransaction does nothing while it is False.
    ''' </summary>
    Private _NeedsFinalize As Boolean


    Public Sub New(ByVal Company As String, ByVal Username As String, ByVal Password As String, JobID As Guid)
        ' A Nothing username or password also equals "" here, so missing values are rejected as
        ' well.
        If Username = "" Or Password = "" Then
            Throw New ApplicationException("You must enter a username and password to connect to Method CRM.")
        Else
            _Company = Company
            _Username = Username
            _Password = Password
            Me.JobID = JobID

            _Service = New MethodService.Service
            ' The proxy is looked up for the service's own URL, so traffic follows the configured
            ' proxy rules.
            _Service.Proxy = Proxy.GetProxy(_Service.Url, JobID, Vars.Inst.Vals, True)

            _NeedsFinalize = False

            _IsConnected = True
        End If
    End Sub

    Public Sub FinalizeTransaction()
        If IsConnected Then
            ' Both a record ID and its table must have been captured by CheckForErrors; otherwise
            ' there is nothing to finalize.
            If _NeedsFinalize AndAlso (_RecordID <> "" And _TableName <> "") Then
                Dim resp As String = _Service.MethodAPIActionSendToDesktopV2(_Company, _Username, _Password, "", _TableName, _RecordID)
                ' An empty table name is passed, but RecordRecordID keeps only the first ID, so a
                ' RecordID in this reply does not replace the one captured earlier.
                CheckForErrors(resp, "")
            End If
        End If
    End Sub

    Public Sub CheckForErrors(ByVal Payload As String, TableName As String)
        Dim doc As New Xml.XmlDocument()
        Dim response As String = ""
        Try
            ' Any parsing failure is logged with the raw payload and rethrown, including malformed
            ' XML or a reply with no MethodAPI element.
            doc.LoadXml(Payload)
            Dim nodes As Xml.XmlNodeList = doc.GetElementsByTagName("MethodAPI")
            For Each a As Xml.XmlAttribute In nodes(0).Attributes
                Select Case a.Name
                    Case "response"
                        response = a.Value
                    Case "RecordID"
                        RecordRecordID(a.Value, TableName)
                End Select
            Next

        Catch ex As Exception
            LogHelper.Log(Payload, "Method Response", JobID, TraceEventType.Error)
            Throw
        End Try

        ' A missing response attribute counts as success. Any other value than the two success
        ' strings becomes the exception message.
        If response <> "" AndAlso response <> "Success" AndAlso response <> "SuccessSentToDesktop" Then
            Throw New Exception(response)
        End If

    End Sub

    Private Sub RecordRecordID(ByVal RecordID As String, ByVal TableName As String)
        ' First one wins: later replies in the same transaction cannot overwrite the record that
        ' FinalizeTransaction will act on.
        If _RecordID = "" Then
            _RecordID = RecordID
            _TableName = TableName
        End If
    End Sub

    Public ReadOnly Property IsConnected() As Boolean
        Get
            Return _IsConnected
        End Get
    End Property

    Public ReadOnly Property Service() As MethodService.Service
        Get
            Return _Service
        End Get
    End Property

    Public ReadOnly Property Company() As String
        Get
            Return _Company
        End Get
    End Property

    Public ReadOnly Property Username() As String
        Get
            Return _Username
        End Get
    End Property

    Public ReadOnly Property Password() As String
        Get
            Return _Password
        End Get
    End Property

    Public ReadOnly Property RecordID() As String
        Get
            Return _RecordID
        End Get
    End Property

    Public Property NeedsFinalize() As Boolean
        Get
            Return _NeedsFinalize
        End Get
        Set(ByVal value As Boolean)
            _NeedsFinalize = value
        End Set
    End Property

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Only the reference is dropped; the service client is not disposed here.
                _Service = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
