' Logs into the Salesforce SOAP API as soon as it is constructed and keeps the session-bound
' binding for later calls. Login goes to the endpoint in the settings, with its host rewritten for
' a sandbox. After login, the binding is pointed at the server URL that Salesforce returned and
' carries the session ID header. SetBaseTableId records the ID of the job's base record.
' ExportAttachment then uses that ID with CustomSqlCommandSF to find existing files: a file whose
' title matches gets a new ContentVersion, and any other file is posted as a new ContentPost
' FeedItem. Outcomes are counted in JobResult instead of being thrown to the caller.
Imports System.Xml
Imports System.Web.Services.Protocols
Imports System.IO

Public Class ConnectionSF
    Implements IDisposable

    Private _SFBinding As SFService.SforceService
    Private _LoggedIn As Boolean = False
    Private _UserName As String
    Private _Password As String
    Private IsSf As Boolean = True

    ''' <summary>
    ''' Empty until SetBaseTableId matches the base table. It is both the LinkedEntityId filter and
    ''' the FeedItem ParentId, so attachments need it set first.
    ''' </summary>
    Private _BaseTableId As String
    Private _BaseTableFieldName As String
    Private UseSandbox As Boolean

    ''' <summary>
    ''' Login happens here, so bad credentials or a SOAP fault surface as an ApplicationException
    ''' from the constructor.
    ''' </summary>
    Public Sub New(ByVal UserName As String, ByVal Password As String, ByVal UseSandbox As Boolean)
        If UserName = "" Or Password = "" Then
            Throw New ApplicationException("You must enter a username and password to connect to Salesforce.")
        Else
            _UserName = UserName
            _Password = Password
            Me.UseSandbox = UseSandbox
            _BaseTableId = ""
            _BaseTableFieldName = ""
            LogIn()
        End If
    End Sub

    Private Function LogIn() As Boolean
        'Now use the enterprise web service to login and get a session token 
        Try
            _SFBinding = New SFService.SforceService
            ' The timeout is in milliseconds: 60000 is 60 seconds per call.
            _SFBinding.Timeout = 60000
            If UseSandbox Then
                ' The sandbox login host differs only by the "login." prefix. If the configured
                ' URL lacks "//login.", the replace leaves it unchanged.
                _SFBinding.Url = My.Settings.dalreVex_Sync_Shared_SFService_SforceService.Replace("//login.", "//test.")
            Else
                _SFBinding.Url = My.Settings.dalreVex_Sync_Shared_SFService_SforceService
            End If

            Dim lr As SFService.LoginResult = _SFBinding.login(_UserName, _Password)
            Dim sessionId As String = lr.sessionId
            Dim url As String = lr.serverUrl
            ' The login endpoint only authenticates. Later calls must go to the returned server
            ' URL with the session ID header, or they are rejected.
            _SFBinding.Url = url
            _SFBinding.SessionHeaderValue = New SFService.SessionHeader
            _SFBinding.SessionHeaderValue.sessionId = sessionId

            _LoggedIn = True
        Catch soapEx As SoapException
            _SFBinding = Nothing
            _LoggedIn = False
            Throw New ApplicationException("Salesforce login error.", soapEx)
        End Try
        Return _LoggedIn
    End Function

    Public ReadOnly Property SFBinding() As SFService.SforceService
        Get
            If Not IsSf Then
                Return Nothing
            Else
                ' Logs in again on demand when no session exists. LogIn returns True or throws.
                If Not _LoggedIn Then
                    If Not LogIn() Then
                        Return Nothing
                    End If
                End If
                Return _SFBinding
            End If
        End Get
    End Property

    Public ReadOnly Property LoggedIn() As Boolean
        Get
            If Not IsSf Then Return False
            ' Reading this property can perform a network login as a side effect.
            If Not _LoggedIn Then
                Return LogIn()
            Else
                Return True
            End If
        End Get
    End Property

    Public Sub SetBaseTableId(ByVal JobTableName As String, ByVal TableName As String, ByVal Id As String)
        ' Records the ID only for rows of the job's own table. For a table named Account, the
        ' field name becomes "AccountId".
        If JobTableName = TableName Then
            _BaseTableId = Id
            _BaseTableFieldName = TableName + "Id"
        End If
    End Sub

    Public ReadOnly Property BaseTableId() As String
        Get
            Return _BaseTableId
        End Get
    End Property

    Public ReadOnly Property BaseTableFieldName() As String
        Get
            Return _BaseTableFieldName
        End Get
    End Property

    Public Sub ExportAttachment(ByVal SystemFileName As String, ByVal ExportPath As String, ByVal oStream As MemoryStream, ByRef Result As Utilities.JobResult, IsEdit As Boolean)
        Try
            Dim InsertNew As Boolean = True
            If IsEdit Then
                ' Backslashes are escaped before quotes so that the backslash added for a quote is
                ' not doubled. For example, O'Brien becomes O\'Brien, not O\\'Brien.
                Dim existingStatement As String = "SELECT ContentDocumentId, ContentDocument.Title FROM ContentDocumentLink WHERE LinkedEntityId = '" & _BaseTableId.Replace("\", "\\").Replace("'", "\'") & "'"
                Using checkCommand As New CustomSqlCommandSF(existingStatement, Me)
                    Dim existingDt As DataTable = checkCommand.ExecuteQuery
                    If existingDt IsNot Nothing Then
                        For Each existingDr As DataRow In existingDt.Rows
                            ' Existing files are matched by exact title against ExportPath. Only
                            ' the first match is updated.
                            If existingDr(1) = ExportPath Then
                                'Update Existing Attachment
                                UpdateAttachment(SystemFileName, ExportPath, oStream, existingDr(0))
                                InsertNew = False
                                Exit For
                            End If
                        Next
                    End If
                End Using
            End If
            If InsertNew Then
                'Insert New Attachment
                InsertAttachment(SystemFileName, ExportPath, oStream)
            End If
            ' Counted as one export whether the file was updated or inserted.
            Result.IncrementAttachmentExport()
        Catch ex As Exception
            Result.IncrementAttachmentError()
            Result.AddSubmissionError(New ApplicationException(ex.Message & ": " & ExportPath, ex), 1) 'correct submission id not needed for bg attachments
        End Try
    End Sub

    ''' <summary>
    ''' Creating a ContentVersion that carries an existing ContentDocumentId adds a new version to
    ''' that document, rather than a separate file.
    ''' </summary>
    Private Sub UpdateAttachment(ByVal SystemFileName As String, ByVal ExportPath As String, ByVal oStream As MemoryStream, ByVal ContentDocumentId As String)
        Dim domDoc As New XmlDocument
        Dim contentVersionObj(0) As SFService.sObject
        'insert file into version object
        Dim versionObj As New SFService.sObject
        versionObj.type = "ContentVersion"
        Dim objFields(3) As XmlElement
        objFields(0) = domDoc.CreateElement("ContentDocumentId")
        objFields(0).InnerText = ContentDocumentId
        objFields(1) = domDoc.CreateElement("Title")
        objFields(1).InnerText = ExportPath
        objFields(2) = domDoc.CreateElement("VersionData")
        ' ToArray copies the whole stream regardless of its current position, and the bytes are
        ' sent base64-encoded.
        objFields(2).InnerText = Convert.ToBase64String(oStream.ToArray())
        objFields(3) = domDoc.CreateElement("PathOnClient")
        objFields(3).InnerText = SystemFileName
        versionObj.Any = objFields
        contentVersionObj(0) = versionObj
        'create a contentVersion for uploaded attachment
        Dim results1 As SFService.SaveResult() = _SFBinding.create(contentVersionObj)
        Dim retErrMessageContentVersionInsert As String = ""
        ' All failures are gathered into one message and thrown, so ExportAttachment's handler
        ' counts them as a single attachment error.
        For Each sr As SFService.SaveResult In results1
            If Not sr.success Then
                retErrMessageContentVersionInsert &= "Update " & ExportPath & " Id: " & sr.id & " "
                For Each er As SFService.[Error] In sr.errors
                    retErrMessageContentVersionInsert &= "Error " & er.statusCode & ": " & er.message
                Next
                retErrMessageContentVersionInsert &= "  "
            End If
        Next
        If retErrMessageContentVersionInsert <> "" Then
            Throw New ApplicationException(retErrMessageContentVersionInsert)
        End If
    End Sub

    ''' <summary>
    ''' Posts the file on the base record's feed as a ContentPost FeedItem, with ExportPath as both
    ''' body and title.
    ''' </summary>
    Private Sub InsertAttachment(ByVal SystemFileName As String, ByVal ExportPath As String, ByVal oStream As MemoryStream)
        Dim domDoc As New XmlDocument
        Dim contentVersionObj(0) As SFService.sObject
        'insert file into version object
        Dim versionObj As New SFService.sObject
        versionObj.type = "FeedItem"
        Dim objFields(5) As XmlElement
        objFields(0) = domDoc.CreateElement("Type")
        objFields(0).InnerText = "ContentPost"
        objFields(1) = domDoc.CreateElement("Body")
        objFields(1).InnerText = ExportPath
        objFields(2) = domDoc.CreateElement("ParentId")
        objFields(2).InnerText = _BaseTableId
        objFields(3) = domDoc.CreateElement("Title")
        objFields(3).InnerText = ExportPath
        objFields(4) = domDoc.CreateElement("ContentData")
        objFields(4).InnerText = Convert.ToBase64String(oStream.ToArray())
        objFields(5) = domDoc.CreateElement("ContentFileName")
        objFields(5).InnerText = SystemFileName
        versionObj.Any = objFields
        contentVersionObj(0) = versionObj
        'create a contentVersion for uploaded attachment
        Dim results1 As SFService.SaveResult() = _SFBinding.create(contentVersionObj)
        Dim retErrMessageContentVersionInsert As String = ""
        For Each sr As SFService.SaveResult In results1
            If Not sr.success Then
                retErrMessageContentVersionInsert &= ExportPath & " Id: " & sr.id & " "
                For Each er As SFService.[Error] In sr.errors
                    retErrMessageContentVersionInsert &= "Error " & er.statusCode & ": " & er.message
                Next
                retErrMessageContentVersionInsert &= "  "
            End If
        Next
        If retErrMessageContentVersionInsert <> "" Then
            Throw New ApplicationException(retErrMessageContentVersionInsert)
        End If
    End Sub


#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If _SFBinding IsNot Nothing Then
                    ' Disposing the SOAP binding releases its underlying web client resources.
                    _SFBinding.Dispose()
                End If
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
