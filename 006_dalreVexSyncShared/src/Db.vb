' Stores and retrieves per-job configuration datasets and objects through Couchbase.Db.Instance,
' bound to the database named by Vars.Inst.ConfigDatabase. Dataset document ids join the job Guid
' with a suffix, for example "<guid>_Networkfleet", so each job keeps its own copy. Loads and
' saves wrapped in Try catch exceptions and log them at Information level instead of rethrowing.
' After a load, an empty table gets one default row, so later code can read row 0. Networkfleet
' settings are also upgraded using the document version that Load returns.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.ModelCs.NetworkfleetObjects

Public Class Db
#Region " Public Methods "

#Region " Load "
    Public Shared Sub LoadSettings(ByRef Settings As SettingsDataSet)
    End Sub

    Public Shared Sub LoadFleetmatics(ByRef Fleetmatics As FleetmaticsDataSet, JobID As Guid)
        Dim documentId = JobID.ToString + "_Fleetmatics"
        ' Load needs this ByRef argument for its signature, but the value is not read afterwards.
        Dim version As Integer
        Try
            Load(Fleetmatics, documentId, JobID, version)
        Catch ex As Exception
            ' The failure is logged and swallowed, so execution always reaches the default-row
            ' check below.
            LogHelper.Log(ex.Message, "LoadFleetmatics", JobID, TraceEventType.Information)
        End Try

        ' An empty table covers both a missing document and a failed load. It receives a row of
        ' blank strings, zero and False flags.
        If Fleetmatics.Fleetmatics.Rows.Count = 0 Then
            Fleetmatics.Fleetmatics.AddFleetmaticsRow("", "", "", 0, False, False, False, False, False)
        End If
    End Sub

    Public Shared Sub SaveFleetmatic(Fleetmatics As FleetmaticsDataSet, JobID As Guid)
        Dim documentId = JobID.ToString + "_Fleetmatics"
        Try
            Save(Fleetmatics, documentId, JobID)
        Catch ex As Exception
            LogHelper.Log(ex.Message, "SaveFleetmatic", JobID, TraceEventType.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Uses a fixed id that is shared across jobs. The version returned by the store is discarded.
    ''' </summary>
    Public Shared Function GetNetworkfleetAuth() As AuthResult
        Dim version As Integer
        Return GetExistingObject(Of AuthResult)("Networkfleet_Auth", version)
    End Function

    ''' <summary>
    ''' Writes under the same fixed id that GetNetworkfleetAuth reads, and passes that id as the
    ''' type argument too. There is no Try block here, so exceptions reach the caller.
    ''' </summary>
    Public Shared Sub SaveNetworkfleetAuth(Auth As AuthResult)
        Dim docid As String = "Networkfleet_Auth"
        SaveObject(Auth, docid, docid)
    End Sub

    Public Shared Sub LoadNetworkfleet(ByRef Networkfleet As NetworkfleetDataSet, JobID As Guid)
        Dim documentId = JobID.ToString + "_Networkfleet"
        Dim version As Integer
        Try
            Load(Networkfleet, documentId, JobID, version)
        Catch ex As Exception
            LogHelper.Log(ex.Message, "LoadNetworkfleet", JobID, TraceEventType.Information)
        End Try

        If Networkfleet.Networkfleet.Rows.Count = 0 Then
            ' The final 0 is the default NetworkFleetVehicleQueryType, which matches the value the
            ' version 6 check sets.
            Networkfleet.Networkfleet.AddNetworkfleetRow("", "", "", "", False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, 0) 'NetworkFleetVehicleQueryType
        Else
            ' These checks upgrade older stored documents. Each one runs only when the stored
            ' version is below its threshold and resets the listed fields on row 0 only. For
            ' example, a version 3 document skips the first three blocks, then resets Diagnostics
            ' through LastBuffer, GpsMessages and VehicleGroups, and sets the query type to 0. A
            ' version 0 document has every block applied.
            If version < 1 Then
                Networkfleet.Networkfleet(0).Driver = False
            End If
            If version < 2 Then
                Networkfleet.Networkfleet(0).AlertsDevice = False
            End If
            If version < 3 Then
                Networkfleet.Networkfleet(0).AlertsMaintenance = False
                Networkfleet.Networkfleet(0).Vehicle = False
            End If
            If version < 4 Then
                Networkfleet.Networkfleet(0).Diagnostics = False
                Networkfleet.Networkfleet(0).Sensor = False
                Networkfleet.Networkfleet(0).DrivingStatistics = False
                Networkfleet.Networkfleet(0).ServiceRecords = False
                Networkfleet.Networkfleet(0).HealthBuffer = False
                Networkfleet.Networkfleet(0).Inspections = False
                Networkfleet.Networkfleet(0).VehicleAttributes = False
                Networkfleet.Networkfleet(0).LastBuffer = False
            End If
            If version < 5 Then
                Networkfleet.Networkfleet(0).GpsMessages = False
                Networkfleet.Networkfleet(0).VehicleGroups = False
            End If
            If version < 6 Then
                Networkfleet.Networkfleet(0).NetworkFleetVehicleQueryType = 0
            End If
        End If
    End Sub

    Public Shared Sub SaveNetworkfleet(Networkfleet As NetworkfleetDataSet, JobID As Guid)
        Dim documentId = JobID.ToString + "_Networkfleet"
        Try
            Save(Networkfleet, documentId, JobID)
        Catch ex As Exception
            LogHelper.Log(ex.Message, "SaveNetworkfleet", JobID, TraceEventType.Information)
        End Try
    End Sub

    Public Shared Sub LoadSchema(ByRef Schema As SchemaDataSet, JobID As Guid)
        Dim documentId = JobID.ToString + "_Schema"
    End Sub
#End Region

#Region " Save "
    Public Shared Sub SaveAccounts(Accounts As AccountsDataSet)
    End Sub

    Public Shared Sub SaveAuthenticate(Authenticate As AuthenticateDataSet)
    End Sub

    Public Shared Sub SaveDevice(Device As DeviceDataSet, JobID As Guid)
        Dim documentId = JobID.ToString + "_Device"
    End Sub

    Public Shared Sub SaveDispatch(Dispatch As DispatchDataSet, JobID As Guid)
        Dim documentId = JobID.ToString + "_Dispatch"
    End Sub

    Public Shared Sub SaveDownloadList(DownloadList As DownloadListDataSet, JobID As Guid)
        Dim documentId = JobID.ToString + "_DownloadList"
    End Sub

    Public Shared Sub SaveError(Err As ErrorDataSet, JobID As Guid)
        Dim documentId = JobID.ToString + "_Error"
    End Sub

    Public Shared Sub SaveImage(Image As ImageDataSet, JobID As Guid)
        Dim documentId = JobID.ToString + "_Image"
    End Sub

    Public Shared Sub SaveLog(Log As LogDataSet)
    End Sub

    Public Shared Sub SaveSchema(Schema As SchemaDataSet, JobID As Guid)
        Dim documentId = JobID.ToString + "_Schema"
    End Sub

    Public Shared Sub SaveSettings(Settings As SettingsDataSet)
    End Sub

    Public Shared Sub SaveSubmissionKey(SubmissionKey As SubmissionKeyDataSet, JobID As Guid)
        Dim documentId = JobID.ToString + "_SubmissionKey"
    End Sub

    Public Shared Sub SaveSubmissionList(SubmissionList As SubmissionListDataSet, JobID As Guid, WebserviceID As String, Date_Created As DateTime)
        Dim documentId = GetSubmissionListDocumentId(WebserviceID, Date_Created)
    End Sub

    Public Shared Sub SaveSubmissionRec(SubmissionRec As SubmissionRecDataSet, JobID As Guid, RecordID As String)
        Dim documentId = RecordID + "_SubmissionRec"
    End Sub
#End Region

#End Region

#Region " Private Methods "
    ''' <summary>
    ''' Each private helper forwards to the same Couchbase.Db.Instance for the configured database,
    ''' so the public methods hold no connection state of their own.
    ''' </summary>
    Private Shared Sub Save(ByVal DataSet As DataSet, ByVal DocumentId As String, ByVal JobID As Guid)
        Couchbase.Db.Instance(Vars.Inst.ConfigDatabase).Save(DataSet, DocumentId, JobID)
    End Sub
    ''' <summary>
    ''' DataSet and Version are ByRef, so the store fills the caller's dataset and reports the
    ''' stored document version back to the caller.
    ''' </summary>
    Private Shared Sub Load(ByRef DataSet As DataSet, ByVal DocumentId As String, ByVal JobID As Guid, ByRef Version As Integer)
        Couchbase.Db.Instance(Vars.Inst.ConfigDatabase).Load(DataSet, DocumentId, JobID, Version)
    End Sub
    Private Shared Function GetExistingObject(Of T As {New, Class})(ByVal DocumentId As String, ByRef Version As Integer) As T
        Return Couchbase.Db.Instance(Vars.Inst.ConfigDatabase).GetExistingObject(Of T)(DocumentId, Version)
    End Function
    Private Shared Sub SaveObject(o As Object, DocumentId As String, [Type] As String)
        ' The binding flags select public instance members declared directly on the object's type
        ' and leave out inherited members.
        Couchbase.Db.Instance(Vars.Inst.ConfigDatabase).SaveObject(DocumentId, [Type], o, System.Reflection.BindingFlags.DeclaredOnly Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public)
    End Sub

    ''' <summary>
    ''' The id is built from the first and third '$'-separated parts of WebserviceID, plus the year
    ''' and a two-digit month. For example, "A$B$C" with a date in March of year Y gives "A_C_Y_03",
    ''' because Right("00" + "3", 2) yields "03". With fewer than three parts the result is an empty
    ''' string.
    ''' </summary>
    Private Shared Function GetSubmissionListDocumentId(WebserviceID As String, Date_Received As DateTime) As String
        Dim parts As String() = WebserviceID.Split("$"c)
        If parts.Count > 2 Then
            Return parts(0) + "_" + parts(2) + "_" + Date_Received.Year.ToString() + "_" + Right("00" + Date_Received.Month.ToString(), 2)
        End If
        Return ""
    End Function

#End Region

End Class
