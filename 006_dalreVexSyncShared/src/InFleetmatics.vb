' Builds Fleetmatics vehicle data for two uses. GetVehicleTable turns the job's comma-separated
' field list into an "Upload" DataTable with one row per vehicle. PopulateSubmissions adds
' vehicle, vehicle status and GPS status-list fields to form submissions. For submissions,
' settings are loaded once and the vehicle, start and stop field names are resolved. Each
' submission's base responses, then each of its group responses, are then scanned for a vehicle
' key and a date range. A Dictionary of VehicleAggregate keyed by vehicle key is shared across all
' submissions and groups, so vehicles and statuses looked up once are reused; Settings, Connection
' and Vehicles are ByRef and created lazily so callers can keep them across calls.
Imports dalreVex.Sync.Fleetmatics
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.ModelCs.FleetmaticsObjects

Public Class InFleetmatics
    ''' <summary>
    ''' Name of the group each populated submission receives, and the source name passed to every
    ''' log entry below.
    ''' </summary>
    Const title As String = "Fleetmatics"
    ''' <summary>
    ''' Format for "not found" log messages: {0} is the kind of data, {1} the vehicle key and {2}
    ''' the submission RecordID; the Date variant puts start and stop in {2} and {3} and moves the
    ''' RecordID to {4}.
    ''' </summary>
    Const ErrorMsg As String = "No {0} with Vehicle='{1}' found for submission '{2}'"
    Const ErrorMsgDate As String = "No {0} with Vehicle='{1}', Start='{2}', Stop='{3}' found for submission '{4}'."

    ''' <summary>
    ''' Whitelist of column names GetVehicleTable accepts; each name has a matching assignment in
    ''' the row-filling loop, so adding a name here needs a line there too. A new array is built on
    ''' each read.
    ''' </summary>
    Public Shared ReadOnly Property VehicleFields As String()
        Get
            Return New String() {"ClientDriverId",
                                 "ClientVehicleId",
                                 "Cost",
                                 "CreatedDate",
                                 "DeviceCode",
                                 "DeviceId",
                                 "DriverId",
                                 "HasNavigationDevice",
                                 "InitialMileage",
                                 "Notes",
                                 "Odometer",
                                 "RegistrationNumber",
                                 "VehicleId",
                                 "VehicleMake",
                                 "VehicleModel",
                                 "VehicleName",
                                 "VehicleYear",
                                 "VIN",
                                 "AddressCity",
                                 "AddressLine1",
                                 "AddressLine2",
                                 "AddressState",
                                 "AddressZip",
                                 "EngineMinutes",
                                 "GeoFenceName",
                                 "LastLocalUpdate",
                                 "Latitude",
                                 "Longitude"} ' No Region, RegionID
        End Get
    End Property

    ''' <summary>
    ''' Subset of VehicleFields whose values come from a vehicle's VehicleStatus; choosing any of
    ''' them turns on the status flag passed to GetVehicles.
    ''' </summary>
    Private Shared ReadOnly Property VehicleStatusFields As String()
        Get
            Return {"AddressCity",
                    "AddressLine1",
                    "AddressLine2",
                    "AddressState",
                    "AddressZip",
                    "EngineMinutes",
                    "GeoFenceName",
                    "LastLocalUpdate",
                    "Latitude",
                    "Longitude"}
        End Get
    End Property

    ''' <summary>
    ''' Default selection in the same comma-separated format GetVehicleTable parses from
    ''' Job.SQLStatement; every name is in VehicleFields, so it yields nine columns and no rejection
    ''' logs.
    ''' </summary>
    Public Shared ReadOnly Property DefaultVehicleFields As String
        Get
            Return "ClientDriverId,ClientVehicleId,VehicleId,Notes,Odometer,VehicleMake,VehicleModel,VehicleName,VehicleYear"
        End Get
    End Property

#Region "Vehicle Export"
    ''' <summary>
    ''' Get a datatable of fleetmatics vehicles for a job
    ''' </summary>
    ''' <param name="Job"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetVehicleTable(ByVal Job As JobDataSet.JobRow) As DataTable
        ' This table is returned even on an EndJobs exit, so callers may get columns with no rows.
        Dim dt As New DataTable
        dt.TableName = "Upload"
        dt.CaseSensitive = False

        Try
            ' Create connection to Fleetmatics
            Dim fmConnection As New FleetmaticsConnection(Vars.Inst.Vals.FleetmaticsUsername, Vars.Inst.FleetmaticsPassword_Clear, Vars.Inst.Debug)

            'parse Job.SQLStatement to validate the fields
            Dim Fields As String() = Job.SQLStatement.Trim().Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)

            ' Stays False unless a chosen field is a status field, and is passed to GetVehicles as
            ' its status flag.
            Dim includeStatusFields As Boolean = False
            For Each s As String In Fields
                Dim field As String = s.Trim
                ' Uses default string equality, so the check is case-sensitive: "VehicleId" is
                ' accepted while "vehicleid" is logged as invalid and skipped. For "VehicleId,
                ' Notes,Foo" the table gets VehicleId and Notes, and Foo only produces a log
                ' entry.
                If VehicleFields.Contains(field) Then
                    Try
                        ' Listing a field twice makes Columns.Add throw on the second copy; the
                        ' catch logs it and keeps the first column, so duplicates do not stop the
                        ' export.
                        dt.Columns.Add(field)
                        If Not includeStatusFields Then
                            includeStatusFields = VehicleStatusFields.Contains(field)
                        End If
                    Catch ex As Exception
                        LogHelper.Log("Could not add column " & s.Trim, "Fleetmatics SageVehicle", Job.JobID, TraceEventType.Information)
                    End Try
                Else
                    LogHelper.Log(s.Trim & " is not a valid vehicle field.", "Fleetmatics SageVehicle", Job.JobID, TraceEventType.Information)
                End If
            Next

            ' Exit if we've been asked to exit
            If Vars.Inst.EndJobs Then Return dt

            ' Get all Fleetmatics Vehicles
            Dim Vehicles As Vehicles = Requests.GetVehicles(fmConnection, Job.JobID, Vars.Inst.Debug, includeStatusFields)

            ' Exit if we've been asked to exit
            If Vars.Inst.EndJobs Then Return dt

            ' Each vehicle becomes one row, and only columns that passed validation are written,
            ' so unrequested properties are ignored.
            For Each v As Vehicle In Vehicles.vehicles
                Dim row As DataRow = dt.NewRow()

                If dt.Columns.Contains("ClientDriverId") Then row("ClientDriverId") = v.ClientDriverId
                If dt.Columns.Contains("ClientVehicleId") Then row("ClientVehicleId") = v.ClientVehicleId
                If dt.Columns.Contains("Cost") Then row("Cost") = v.Cost
                ' CreatedDate is stored as a short date string in the current culture, not as a
                ' Date value.
                If dt.Columns.Contains("CreatedDate") Then row("CreatedDate") = v.CreatedDate.ToShortDateString
                If dt.Columns.Contains("DeviceCode") Then row("DeviceCode") = v.DeviceCode
                If dt.Columns.Contains("DeviceId") Then row("DeviceId") = v.DeviceId
                If dt.Columns.Contains("DriverId") Then row("DriverId") = v.DriverId
                If dt.Columns.Contains("HasNavigationDevice") Then row("HasNavigationDevice") = v.HasNavigationDevice
                If dt.Columns.Contains("InitialMileage") Then row("InitialMileage") = v.InitialMileage
                If dt.Columns.Contains("Notes") Then row("Notes") = v.Notes
                If dt.Columns.Contains("Odometer") Then row("Odometer") = v.Odometer
                If dt.Columns.Contains("RegistrationNumber") Then row("RegistrationNumber") = v.RegistrationNumber
                If dt.Columns.Contains("VehicleId") Then row("VehicleId") = v.VehicleId
                If dt.Columns.Contains("VehicleMake") Then row("VehicleMake") = v.VehicleMake
                If dt.Columns.Contains("VehicleModel") Then row("VehicleModel") = v.VehicleModel
                If dt.Columns.Contains("VehicleName") Then row("VehicleName") = v.VehicleName
                If dt.Columns.Contains("VehicleYear") Then row("VehicleYear") = v.VehicleYear
                If dt.Columns.Contains("VIN") Then row("VIN") = v.VIN
                ' When the service returned no status for a vehicle, every status column gets an
                ' empty string instead of dereferencing Nothing.
                If dt.Columns.Contains("AddressCity") Then row("AddressCity") = If(v.VehicleStatus Is Nothing, "", v.VehicleStatus.AddressCity)
                If dt.Columns.Contains("AddressLine1") Then row("AddressLine1") = If(v.VehicleStatus Is Nothing, "", v.VehicleStatus.AddressLine1)
                If dt.Columns.Contains("AddressLine2") Then row("AddressLine2") = If(v.VehicleStatus Is Nothing, "", v.VehicleStatus.AddressLine2)
                If dt.Columns.Contains("AddressState") Then row("AddressState") = If(v.VehicleStatus Is Nothing, "", v.VehicleStatus.AddressState)
                If dt.Columns.Contains("AddressZip") Then row("AddressZip") = If(v.VehicleStatus Is Nothing, "", v.VehicleStatus.AddressZip)
                ' CObj gives the numeric or date value and the empty string a common Object type
                ' so the If operator can choose between them.
                If dt.Columns.Contains("EngineMinutes") Then row("EngineMinutes") = If(v.VehicleStatus Is Nothing, "", CObj(v.VehicleStatus.EngineMinutes))
                If dt.Columns.Contains("GeoFenceName") Then row("GeoFenceName") = If(v.VehicleStatus Is Nothing, "", v.VehicleStatus.GeoFenceName)
                If dt.Columns.Contains("LastLocalUpdate") Then row("LastLocalUpdate") = If(v.VehicleStatus Is Nothing, "", CObj(v.VehicleStatus.LastLocalUpdate))
                If dt.Columns.Contains("Latitude") Then row("Latitude") = If(v.VehicleStatus Is Nothing, "", CObj(v.VehicleStatus.Latitude))
                If dt.Columns.Contains("Longitude") Then row("Longitude") = If(v.VehicleStatus Is Nothing, "", CObj(v.VehicleStatus.Longitude))
                dt.Rows.Add(row)
            Next

        Catch ex As Exception
            ' Any failure, from the connection, the request or row building, reaches the caller
            ' wrapped in an ApplicationException with the original as InnerException.
            Throw New ApplicationException("Fleetmatic Vehicles Import", ex)
        End Try

        Return dt
    End Function
#End Region
#Region "Sync Submissions"
    ''' <summary>
    ''' Single-submission entry point: wraps the submission in a one-item list, runs
    ''' PopulateSubmissions, then writes the element back through the ByRef parameter. The given
    ''' Vehicles cache is passed through and reused.
    ''' </summary>
    Public Shared Sub PopulateSubmission(ByVal JobID As Guid, ByRef Template As DFTemplate, ByRef Submission As DFObjects.Submission, ByRef Settings As FleetmaticsDataSet, ByRef Connection As FleetmaticsConnection, ByRef Vehicles As Dictionary(Of String, VehicleAggregate))
        Dim Submissions As New List(Of DFObjects.Submission)
        Submissions.Add(Submission)

        PopulateSubmissions(JobID, Template, Submissions, Settings, Connection, Vehicles)
        ' Reads element 0 back so the caller's reference matches the list entry after population.
        Submission = Submissions(0)
    End Sub

    ''' <summary>
    ''' Processes submissions in order; when EndJobs is set mid-run, the remaining submissions are
    ''' left untouched.
    ''' </summary>
    Public Shared Sub PopulateSubmissions(ByVal JobID As Guid, ByRef Template As DFTemplate, ByRef Submissions As List(Of DFObjects.Submission), ByRef Settings As FleetmaticsDataSet, ByRef Connection As FleetmaticsConnection, Optional ByRef Vehicles As Dictionary(Of String, VehicleAggregate) = Nothing)
        ' For an empty list nothing is loaded or connected, so Settings, Connection and Vehicles
        ' stay as passed.
        If Submissions Is Nothing OrElse Submissions.Count <= 0 Then Return ' Nothing to populate

        PopulateSettings(JobID, Settings)
        ' Only the first settings row is used; PopulateSettings guarantees at least one exists.
        Dim dr As FleetmaticsDataSet.FleetmaticsRow = Settings.Fleetmatics(0)

        Dim VehicleField As String = Nothing
        Dim StartField As String = Nothing
        Dim StopField As String = Nothing
        PopulateFields(dr, JobID, VehicleField, StartField, StopField)

        ' The dictionary is shared by every submission and group below, so a vehicle key seen
        ' twice is served from the cache the second time.
        If Vehicles Is Nothing Then Vehicles = New Dictionary(Of String, VehicleAggregate) ' init the vehicles collection if it does not exist
        If Connection Is Nothing Then Connection = New FleetmaticsConnection(Vars.Inst.Vals.FleetmaticsUsername, Vars.Inst.FleetmaticsPassword_Clear, Vars.Inst.Debug) ' init the connection if it does not exist

        For Each s As DFObjects.Submission In Submissions
            ' check for endjobs
            If Vars.Inst.EndJobs Then Return

            ' Filled by the base-group pass and passed ByRef into each group pass, so a group
            ' without its own vehicle or date responses inherits the submission-level values.
            Dim VehicleKey As String
            Dim StartDate As Date
            Dim StopDate As Date

            'populate the base group fields
            PopulateGroup(JobID, Template, s, Nothing, dr, Connection, Vehicles, VehicleField, StartField, StopField, VehicleKey, StartDate, StopDate)

            'Now, do this for each group
            For Each g As DFObjects.GroupResponse In s.GroupResponses
                ' Each repeating group can get its own Fleetmatics group, but only when its
                ' vehicle is found and the group itself holds a vehicle key or a complete date
                ' pair.
                PopulateGroup(JobID, Template, s, g, dr, Connection, Vehicles, VehicleField, StartField, StopField, VehicleKey, StartDate, StopDate)
            Next
        Next
    End Sub

#Region "Populate Helper Methods"
    ''' <summary>
    ''' Populates the settings dataset from the db.
    ''' </summary>
    ''' <param name="JobID"></param>
    ''' <param name="Settings"></param>
    ''' <remarks></remarks>
    Private Shared Sub PopulateSettings(ByVal JobID As Guid, ByRef Settings As FleetmaticsDataSet)
        ' Loads from the database only when no dataset is supplied; a supplied dataset is used as
        ' is.
        If Settings Is Nothing Then
            Settings = New FleetmaticsDataSet
            Db.LoadFleetmatics(Settings, JobID)
        End If

        ' An empty Fleetmatics table, loaded or supplied, stops the whole run with an exception
        ' before any submission is touched.
        If Settings.Fleetmatics.Rows.Count = 0 Then
            Throw New Exception("No Fleetmatics settings found.")
        End If
    End Sub

    ''' <summary>
    ''' Sets up the field names.
    ''' </summary>
    ''' <param name="dr"></param>
    ''' <param name="JobID"></param>
    ''' <param name="VehicleField"></param>
    ''' <param name="StartField"></param>
    ''' <param name="StopField"></param>
    ''' <remarks></remarks>
    Private Shared Sub PopulateFields(ByVal dr As FleetmaticsDataSet.FleetmaticsRow, ByVal JobID As Guid, ByRef VehicleField As String, ByRef StartField As String, ByRef StopField As String)
        ' Strips braces from the configured field reference, so "{Truck Number}" becomes "Truck
        ' Number", the value compared with each response's Key.
        VehicleField = dr.VehicleField.Replace("{", "").Replace("}", "")
        If VehicleField = "" Then
            Throw New Exception("No Vehicle Field configured in Fleetmatics settings.")
        End If

        ' Start and stop field names are required only when GPS messages or trips are enabled;
        ' otherwise they stay Nothing.
        If RequiresStartStopDate(dr) Then
            StartField = dr.GpsTripStartField.Replace("{", "").Replace("}", "")
            StopField = dr.GpsTripStopField.Replace("{", "").Replace("}", "")
            If StartField = "" Then
                Throw New Exception("No Start Date Time Field configured in Fleetmatics settings.")
            End If
            If StopField = "" Then
                Throw New Exception("No Stop Date Time Field configured in Fleetmatics settings.")
            End If
        End If
    End Sub

    Private Shared Function RequiresStartStopDate(ByVal dr As FleetmaticsDataSet.FleetmaticsRow) As Boolean
        ' The Boolean Or evaluates both flags and is True when either GPS messages or GPS trips is
        ' enabled.
        Return CBool(dr.GpsMessages Or dr.GpsTrip)
    End Function

    ''' <summary>
    ''' Populate one group (base group + one extra instance if needed)
    ''' </summary>
    ''' <param name="JobID"></param>
    ''' <param name="Template"></param>
    ''' <param name="Submission"></param>
    ''' <param name="Group"></param>
    ''' <param name="SettingsRow"></param>
    ''' <param name="Connection"></param>
    ''' <param name="Vehicles"></param>
    ''' <param name="VehicleField"></param>
    ''' <param name="StartField"></param>
    ''' <param name="StopField"></param>
    ''' <param name="VehicleKey"></param>
    ''' <param name="StartDate"></param>
    ''' <param name="StopDate"></param>
    ''' <remarks></remarks>
    Private Shared Sub PopulateGroup(ByVal JobID As Guid, ByRef Template As DFTemplate, ByRef Submission As DFObjects.Submission, ByRef Group As DFObjects.GroupResponse, _
                                     ByVal SettingsRow As FleetmaticsDataSet.FleetmaticsRow, ByRef Connection As FleetmaticsConnection, ByRef Vehicles As Dictionary(Of String, VehicleAggregate), _
                                     ByVal VehicleField As String, ByVal StartField As String, ByVal StopField As String, ByRef VehicleKey As String, ByRef StartDate As Date, _
                                     ByRef StopDate As Date)
        Dim VehicleFound As Boolean = False
        Dim DatesFound As Boolean = False

        ' A Nothing Group means the submission's base responses; this pass populates whenever the
        ' vehicle exists, passing on the vehicle and date flags found there.
        If Group Is Nothing Then
            FindValues(Submission.Responses, VehicleField, StartField, StopField, VehicleKey, StartDate, StopDate, VehicleFound, DatesFound)

            'if we have a vehicle key, get the vehicle and populate the fields using the group fields
            If VehicleKey <> String.Empty Then
                Dim FoundVehicle As Vehicle = GetVehicle(Connection, SettingsRow, VehicleKey, JobID, Submission, Vehicles)

                If Not FoundVehicle Is Nothing Then
                    PopulateValues(JobID, Template, Submission, SettingsRow, Connection, Vehicles, FoundVehicle, VehicleKey, StartDate, StopDate, VehicleFound, DatesFound)
                End If
            End If
        Else
            ' Group responses are scanned with the same ByRef key and dates, so values missing
            ' from the group keep what the base pass found.
            FindValues(Group.Responses, VehicleField, StartField, StopField, VehicleKey, StartDate, StopDate, VehicleFound, DatesFound)

            'if we have a vehicle key, get the vehicle and populate the group extra if the data is there.
            If VehicleKey <> String.Empty Then
                Dim FoundVehicle As Vehicle = GetVehicle(Connection, SettingsRow, VehicleKey, JobID, Submission, Vehicles)

                ' Example: a group with only start and stop responses has DatesFound True and
                ' VehicleFound False, so only GPS status-list data is added for the inherited
                ' vehicle. A group with only a vehicle response goes to the branch below to decide
                ' on GPS data.
                If Not FoundVehicle Is Nothing AndAlso (VehicleFound Or DatesFound) Then
                    Dim Populate As Boolean = False
                    ' When only the vehicle is in the group, the inherited date pair decides
                    ' whether GPS data is fetched; otherwise the group's own complete date pair
                    ' decides.
                    If VehicleFound And Not DatesFound Then
                        If Not IsDBNull(StartDate) And Not IsDBNull(StopDate) Then
                            Populate = True
                        Else
                            Populate = False
                        End If
                    Else
                        Populate = DatesFound
                    End If

                    ' Makes this repeating group the submission's current group before
                    ' PopulateValues adds the Fleetmatics group and its fields.
                    Submission.SetCurrentGroup(Group)
                    ' VehicleFound is the vehicle flag here, so vehicle and status fields are
                    ' repeated in a group only when the group names its own vehicle.
                    PopulateValues(JobID, Template, Submission, SettingsRow, Connection, Vehicles, FoundVehicle, VehicleKey, StartDate, StopDate, VehicleFound, Populate)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Parse the responses into the keyValues we need.
    ''' </summary>
    ''' <param name="Responses"></param>
    ''' <param name="VehicleField"></param>
    ''' <param name="StartField"></param>
    ''' <param name="StopField"></param>
    ''' <param name="VehicleKey"></param>
    ''' <param name="StartDate"></param>
    ''' <param name="StopDate"></param>
    ''' <param name="VehicleFound"></param>
    ''' <param name="DatesFound"></param>
    ''' <remarks></remarks>
    Private Shared Sub FindValues(ByVal Responses As List(Of DFObjects.Response), ByVal VehicleField As String, ByVal StartField As String, ByVal StopField As String, ByRef VehicleKey As String, ByRef StartDate As Date, ByRef StopDate As Date, ByRef VehicleFound As Boolean, ByRef DatesFound As Boolean)
        ' The flags are reset on each call, while VehicleKey, StartDate and StopDate keep their
        ' incoming values unless a response with that key is found.
        VehicleFound = False
        DatesFound = False

        Dim foundStartDate As Boolean = False
        Dim foundStopDate As Boolean = False

        For Each r As DFObjects.Response In Responses
            ' Only the first non-empty vehicle response counts; an empty value is skipped, so a
            ' later response with the same key can still supply it.
            If Not VehicleFound AndAlso r.Key = VehicleField AndAlso r.Value <> "" Then
                VehicleKey = r.Value
                VehicleFound = True
            End If
            ' The first start response whose value parses as a date wins; later ones are ignored
            ' once foundStartDate is set.
            If Not foundStartDate AndAlso r.Key = StartField AndAlso DateTime.TryParse(r.Value, StartDate) Then
                foundStartDate = True
            End If
            If Not foundStopDate AndAlso r.Key = StopField AndAlso DateTime.TryParse(r.Value, StopDate) Then
                foundStopDate = True
            End If

            ' Stops scanning as soon as the vehicle and both dates are found.
            If VehicleFound And foundStartDate And foundStopDate Then Exit For
        Next

        ' Dates count only as a pair; a start without a stop leaves DatesFound False.
        If foundStartDate And foundStopDate Then DatesFound = True
    End Sub

    ''' <summary>
    ''' Populate the submission from the parts
    ''' </summary>
    ''' <param name="JobID"></param>
    ''' <param name="Template"></param>
    ''' <param name="Submission"></param>
    ''' <param name="SettingsRow"></param>
    ''' <param name="Connection"></param>
    ''' <param name="Vehicles"></param>
    ''' <param name="Vehicle"></param>
    ''' <param name="VehicleKey"></param>
    ''' <param name="StartDate"></param>
    ''' <param name="StopDate"></param>
    ''' <param name="PopulateVehicle"></param>
    ''' <param name="PopulateDates"></param>
    ''' <remarks></remarks>
    Private Shared Sub PopulateValues(ByVal JobID As Guid, ByRef Template As DFTemplate, ByRef Submission As DFObjects.Submission, ByVal SettingsRow As FleetmaticsDataSet.FleetmaticsRow, ByRef Connection As FleetmaticsConnection, _
                                      ByRef Vehicles As Dictionary(Of String, VehicleAggregate), ByVal Vehicle As Vehicle, _
                                      ByVal VehicleKey As String, ByVal StartDate As Date, ByVal StopDate As Date, ByVal PopulateVehicle As Boolean, ByVal PopulateDates As Boolean)
        ' Opens a single-instance group named "Fleetmatics"; every field added below goes into it
        ' until EndCurrentGroupResponse closes it, so the two calls must stay paired.
        Submission.AddGroupResponse(title, New TemplateGroup(title, 1, False, False))

        ' If we want GPS Data and valid dates to get it, then get it.
        If SettingsRow.GpsMessages And PopulateDates Then
            ' GPS status-list data needs both the GpsMessages setting and a date range the caller
            ' accepted.
            PopulateVehicleStatusList(Connection, SettingsRow, VehicleKey, StartDate, StopDate, JobID, Submission, Vehicles)
        End If

        If SettingsRow.Vehicle And PopulateVehicle Then
            ' Copies the vehicle's initialized properties into the submission with the "Fm"
            ' prefix.
            DFObjectsCustom.AddInitializedObjectFieldsToSubmission(Vehicle, Submission, "Fm", False)
        End If

        ' Vehicle status follows the same vehicle flag as the vehicle fields, not the dates.
        If SettingsRow.VehicleStatus And PopulateVehicle Then
            PopulateVehicleStatus(Connection, SettingsRow, VehicleKey, JobID, Submission, Vehicles)
        End If

        Submission.EndCurrentGroupResponse(False, False)
    End Sub
#End Region
#Region "Service Calls"
    ''' <summary>
    ''' Returns the vehicle for a key from the cache or, on a miss, from the service using the query
    ''' type in settings. The result is cached even when it is Nothing.
    ''' </summary>
    Private Shared Function GetVehicle(ByRef cn As FleetmaticsConnection, ByVal dr As FleetmaticsDataSet.FleetmaticsRow, ByVal VehicleKey As String, ByVal JobID As Guid, ByVal Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, VehicleAggregate)) As Vehicle
        Dim v As Vehicle

        If Vehicles.ContainsKey(VehicleKey) Then
            v = Vehicles(VehicleKey).vehicle
        Else
            If Vars.Inst.Debug Then LogHelper.Log("Querying Vehicle Vehicle='" & VehicleKey & "' QueryType=" & dr.FleetmaticsVehicleQueryType.ToString(), title, JobID, TraceEventType.Information)
            v = Requests.GetVehicle(cn, VehicleKey, CType(dr.FleetmaticsVehicleQueryType, VehicleQueryType), JobID, Vars.Inst.Debug, True) ' for now, always include status
            ' Caching a Nothing result prevents repeat service queries for an unknown key, as the
            ' "No further searches" log says. It also ensures Vehicles(VehicleKey) exists for the
            ' status methods, which index it directly.
            Vehicles.Add(VehicleKey, New VehicleAggregate With {.vehicle = v})
        End If

        ' Logged each time an unfound key is used, including cache hits, so once per submission or
        ' group that refers to it.
        If v Is Nothing Then
            ' vehicle not found in fleetmatics by the specified key as of yet
            Select Case dr.FleetmaticsVehicleQueryType
                Case VehicleQueryType.ClientVehicleId
                    LogHelper.Log(String.Format("No Vehicle with ClientVehicleId '{0}' found for submission '{1}'. No further searches will be performed.", VehicleKey, Submission.RecordID), title, JobID, TraceEventType.Information)
                Case VehicleQueryType.VehicleId
                    LogHelper.Log(String.Format("No Vehicle with VehicleId '{0}' found for submission '{1}'. No further searches will be performed.", VehicleKey, Submission.RecordID), title, JobID, TraceEventType.Information)
            End Select
        End If

        Return v
    End Function

    ''' <summary>
    ''' Adds GPS status-list data for the vehicle over the given range. Requires Vehicles to hold
    ''' VehicleKey with a non-Nothing vehicle, which GetVehicle and the Nothing check before
    ''' PopulateValues ensure.
    ''' </summary>
    Private Shared Sub PopulateVehicleStatusList(ByRef cn As FleetmaticsConnection, ByVal dr As FleetmaticsDataSet.FleetmaticsRow, ByVal VehicleKey As String, ByVal StartDate As Date, ByVal StopDate As Date, ByVal JobID As Guid, ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, VehicleAggregate))
        ' Get VehicleStatusList from cache if there, else pull data
        Dim vsl As VehicleStatusList = Vehicles(VehicleKey).vehicleStatusList

        ' A cached list is reused only when its start and stop equal the requested range exactly;
        ' any difference triggers a new request.
        If vsl Is Nothing OrElse vsl.startDate <> StartDate OrElse vsl.stopDate <> StopDate Then
            Try
                ' The request uses the vehicle's ClientVehicleId, whichever query type located the
                ' vehicle.
                vsl = Requests.GetVehicleStatusList(cn, Vehicles(VehicleKey).vehicle.ClientVehicleId, StartDate, StopDate, 0L, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                ' On failure the error is logged and an empty list is used, so the submission gets
                ' the "not found" log instead of failing.
                vsl = New VehicleStatusList()
            End Try
        End If

        ' Only a non-empty list is added to the submission.
        If vsl.vehicleStatusList.Count > 0 Then
            DFObjectsCustom.AddInitializedObjectFieldsToSubmission(vsl, Submission, "Fm", False)
        Else
            LogHelper.Log(String.Format(ErrorMsgDate, "Vehicle Status List", VehicleKey, StartDate, StopDate, Submission.RecordID), title, JobID, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' Adds the vehicle's current status, fetched once per key and kept in the aggregate for later
    ''' submissions and groups.
    ''' </summary>
    Private Shared Sub PopulateVehicleStatus(ByRef cn As FleetmaticsConnection, ByVal dr As FleetmaticsDataSet.FleetmaticsRow, ByVal VehicleKey As String, ByVal JobID As Guid, ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, VehicleAggregate))
        ' Get VehicleStatus from cache if there, else pull data
        Dim vs As VehicleStatus = Vehicles(VehicleKey).vehicleStatus
        If vs Is Nothing Then
            Try
                vs = Requests.GetVehicleStatus(cn, Vehicles(VehicleKey).vehicle.ClientVehicleId, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                ' An empty status replaces a failed request and is stored in the aggregate, so the
                ' service is not asked again for that key while this cache is used.
                vs = New VehicleStatus()
            End Try
            Vehicles(VehicleKey).vehicleStatus = vs
        End If

        If vs IsNot Nothing Then
            DFObjectsCustom.AddInitializedObjectFieldsToSubmission(vs, Submission, "Fm", False)
        Else
            LogHelper.Log(String.Format(ErrorMsg, "Vehicle Status", VehicleKey, Submission.RecordID), title, JobID, TraceEventType.Information)
        End If
    End Sub
#End Region
#End Region
End Class
