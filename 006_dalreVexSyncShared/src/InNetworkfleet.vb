' Pulls vehicle, driver and per-vehicle telemetry data from the Networkfleet service through
' Requests and a NetworkfleetConnection, either as flat DataTables whose columns come from a
' comma-separated field list on a job, or by adding a "Networkfleet" group of fields to form
' submissions. For submissions, PopulateSubmissions loads settings and resolves the configured
' field names. For each submission, and then each of its group responses, it finds a vehicle key
' and start/stop dates and resolves the vehicle. It then runs each populator whose settings flag
' is on. A caller-owned dictionary keyed by vehicle key caches the vehicle and its fetched data
' across submissions and groups, and the refreshed authentication is saved once at the end.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.ModelCs.NetworkfleetObjects
Imports dalreVex.Sync.Networkfleet
Imports dalreVex.Sync.Shared.LogHelper
Imports DFObjects = dalreVex.Sync.Shared.DFObjects
Imports DFTemplate = dalreVex.Sync.Shared.DFTemplate

''' <summary>
''' Holds only shared members and constants; all working state (settings, connection, vehicle cache,
''' submissions) is owned by the caller and passed in, mostly ByRef, so a caller can keep it between
''' calls.
''' </summary>
Public Class InNetworkfleet

#Region " Fields "

    Private Const authDoc As String = "Networkfleet_Auth"
    ''' <summary>
    ''' Used as the log source for every message here, and as the name of the group response that
    ''' PopulateValues adds to a submission.
    ''' </summary>
    Private Const title As String = "Networkfleet"
    ''' <summary>
    ''' Format arguments are the data kind, the vehicle key and the submission RecordID, e.g.
    ''' ("Drivers", "TRK12", "R1") gives "No Drivers with Vehicle='TRK12' found for submission
    ''' 'R1'".
    ''' </summary>
    Private Const ErrorMsg As String = "No {0} with Vehicle='{1}' found for submission '{2}'"
    ''' <summary>
    ''' Same as ErrorMsg but with the UTC start and stop of the requested range as arguments {2} and
    ''' {3}, so the record id moves to {4}.
    ''' </summary>
    Private Const ErrorMsgDate As String = "No {0} with Vehicle='{1}', Start='{2}', Stop='{3}' found for submission '{4}'."

#End Region

#Region " Properties "

    ''' <summary>
    ''' Whitelist of column names GetVehicleTable accepts from the job's field list; a new array is
    ''' built on each access and matched with Contains, so a field must be spelled exactly as listed
    ''' to become a column.
    ''' </summary>
    Public Shared ReadOnly Property VehicleFields As String()
        Get
            Return {"Id", "Vin", "Label", "Color", "Make", "Model", "Trim", "DeviceSerialNumber", "Year", _
                    "OdometerType", "LicensePlate", "LicensePlateState", "LicensePlateCountry", "AlertEmailAddress", _
                    "TrackableItemType", "FuelType", "ExternalId", "DriverId"}
        End Get
    End Property
    ''' <summary>
    ''' Comma-separated in the same format GetVehicleTable parses from Job.SQLStatement, and every
    ''' name in it appears in VehicleFields.
    ''' </summary>
    Public Shared ReadOnly Property DefaultVehicleFields As String
        Get
            Return "Id,Label,Color,Make,Model,Year,LicensePlate,LicensePlateState,DriverId"
        End Get
    End Property
    ''' <summary>
    ''' Whitelist of column names GetDriverTable accepts from the job's field list, matched exactly
    ''' as spelled here.
    ''' </summary>
    Public Shared ReadOnly Property DriverFields As String()
        Get
            Return {"Id", "FirstName", "LastName", "EmailAddress", "PhoneNumber1", "PhoneNumber2",
                    "TimeZone", "Locale", "ContactMethod", "Notes", "Active"}
        End Get
    End Property
    ''' <summary>
    ''' Comma-separated in the format GetDriverTable parses, and every name in it appears in
    ''' DriverFields.
    ''' </summary>
    Public Shared ReadOnly Property DefaultDriverFields As String
        Get
            Return "Id,FirstName,LastName,EmailAddress,PhoneNumber1,PhoneNumber2"
        End Get
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Builds an "Upload" table of all drivers returned by one remote call. Job.SQLStatement is
    ''' read as a comma-separated field list. A name found in DriverFields becomes a column of that
    ''' name. A name ending in "_Alias" becomes a column for driver alias entries, and any other
    ''' name is ignored. For example, "Id, Fleet Code_Alias, Foo" yields columns "Id" and
    ''' "fleetcode". Any failure, including in the connection or the request, is rethrown as an
    ''' ApplicationException with the original as InnerException.
    ''' </summary>
    Public Shared Function GetDriverTable(ByVal Job As JobDataSet.JobRow) As DataTable
        Dim dt As New DataTable
        dt.TableName = "Upload"
        ' Makes string comparisons on this table's data ignore case.
        dt.CaseSensitive = False

        Try
            ' The connection is created before the field list is parsed, so credential or
            ' stored-auth problems surface through the same wrapped exception as request failures.
            Dim cn As New NetworkfleetConnection(Vars.Inst.Vals.NetworkfleetUsername, Vars.Inst.NetworkfleetPassword_Clear, Db.GetNetworkfleetAuth, Vars.Inst.Debug)

            ' Empty entries are not removed here; an entry such as the one between ",," trims to
            ' "" and matches neither branch, so it is simply skipped.
            For Each s As String In Job.SQLStatement.Trim.Split(","c)
                If DriverFields.Contains(s.Trim) Then
                    Try
                        ' Adding a name a second time throws; the catch logs it and continues, so
                        ' a field listed twice yields a single column.
                        dt.Columns.Add(s.Trim)
                    Catch ex As Exception
                        'already there
                        LogHelper.Log("Could not add column " & s.Trim, "NetworkFleet Driver", Job.JobID, TraceEventType.Information)
                    End Try
                ElseIf Right(s.Trim, 6) = "_Alias" Then
                    Try
                        ' Drops the six-character "_Alias" suffix, removes spaces and lowercases,
                        ' e.g. "Fleet Code_Alias" becomes "fleetcode", the same normalisation
                        ' PopulateFields applies to the configured vehicle alias.
                        dt.Columns.Add(Replace(s.Trim.Substring(0, s.Trim.Length - 6), " ", "").ToLower)
                    Catch ex As Exception
                        'already there
                        LogHelper.Log("Could not add column for " & s.Trim, "NetworkFleet Driver", Job.JobID, TraceEventType.Information)
                    End Try
                End If
            Next

            ' EndJobs is checked before and after the remote call; on a stop the table is returned
            ' with its columns but no rows, instead of throwing.
            If Vars.Inst.EndJobs Then Return dt

            ' One request returns every driver; unlike PopulateDrivers, no vehicle id is passed
            ' here.
            Dim driverList As Drivers = Requests.GetDrivers(cn, Job.JobID, Vars.Inst.Debug)

            If Vars.Inst.EndJobs Then Return dt

            ' One row per driver; only requested columns are filled, and any column with no
            ' matching value stays DBNull.
            For Each drv As Driver In driverList.drivers
                Dim dr As DataRow = dt.NewRow
                If dt.Columns.Contains("Id") Then dr("Id") = drv.id
                If dt.Columns.Contains("FirstName") Then dr("FirstName") = drv.firstName
                If dt.Columns.Contains("LastName") Then dr("LastName") = drv.lastName
                ' Alias entries fill the column whose name equals the entry key; keys with no
                ' matching column are dropped. They are written after Id, FirstName and LastName,
                ' so the later standard fields win on a shared column.
                If Not drv.alias Is Nothing Then
                    For Each v As Entry In drv.alias.entry
                        If dt.Columns.Contains(v.key) Then dr(v.key) = v.value
                    Next
                End If
                If dt.Columns.Contains("EmailAddress") Then dr("EmailAddress") = drv.emailAddress
                ' The first two phone entries fill PhoneNumber1 and PhoneNumber2; a driver with
                ' one number leaves PhoneNumber2 DBNull, and a missing list leaves both DBNull.
                If dt.Columns.Contains("PhoneNumber1") AndAlso drv.phoneNumber IsNot Nothing AndAlso drv.phoneNumber.Count > 0 Then dr("PhoneNumber1") = drv.phoneNumber(0).value
                If dt.Columns.Contains("PhoneNumber2") AndAlso drv.phoneNumber IsNot Nothing AndAlso drv.phoneNumber.Count > 1 Then dr("PhoneNumber2") = drv.phoneNumber(1).value
                If dt.Columns.Contains("TimeZone") Then dr("TimeZone") = drv.timeZone
                If dt.Columns.Contains("Locale") Then dr("Locale") = drv.locale
                If dt.Columns.Contains("ContactMethod") Then dr("ContactMethod") = drv.contactMethod
                If dt.Columns.Contains("Notes") Then dr("Notes") = drv.notes
                If dt.Columns.Contains("Active") Then dr("Active") = drv.active
                dt.Rows.Add(dr)
            Next

        Catch ex As Exception
            ' Callers see only ApplicationException; the request or parsing error is kept as
            ' InnerException.
            Throw New ApplicationException("NetworkFleet Vehicles Import", ex)
        End Try

        Return dt
    End Function
    ''' <summary>
    ''' Same pattern as GetDriverTable but for vehicles: columns come from VehicleFields names and
    ''' "_Alias" entries in Job.SQLStatement, and one remote call returns all vehicles, one row
    ''' each. Failures are wrapped in an ApplicationException.
    ''' </summary>
    Public Shared Function GetVehicleTable(ByVal Job As JobDataSet.JobRow) As DataTable
        Dim dt As New DataTable
        dt.TableName = "Upload"
        dt.CaseSensitive = False

        Try
            Dim cn As New NetworkfleetConnection(Vars.Inst.Vals.NetworkfleetUsername, Vars.Inst.NetworkfleetPassword_Clear, Db.GetNetworkfleetAuth, Vars.Inst.Debug)

            ' Unlike the driver table, empty entries are dropped by the split itself, though an
            ' all-space entry still trims to "" and is skipped by both branches.
            For Each s As String In Job.SQLStatement.Trim.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)
                If VehicleFields.Contains(s.Trim) Then
                    Try
                        dt.Columns.Add(s.Trim)
                    Catch ex As Exception
                        'already there
                        LogHelper.Log("Could not add column " & s.Trim, "NetworkFleet Vehicle", Job.JobID, TraceEventType.Information)
                    End Try
                ElseIf Right(s.Trim, 6) = "_Alias" Then
                    Try
                        dt.Columns.Add(Replace(s.Trim.Substring(0, s.Trim.Length - 6), " ", "").ToLower)
                    Catch ex As Exception
                        'already there
                        LogHelper.Log("Could not add column for " & s.Trim, "NetworkFleet Vehicle", Job.JobID, TraceEventType.Information)
                    End Try
                End If
            Next

            ' Stop checks around the remote call return the table built so far, with columns and
            ' no rows.
            If Vars.Inst.EndJobs Then Return dt

            Dim vehicleList As Vehicles = Requests.GetVehicles(cn, Job.JobID, Vars.Inst.Debug)

            If Vars.Inst.EndJobs Then Return dt

            For Each veh As Vehicle In vehicleList.vehicles
                Dim dr As DataRow = dt.NewRow
                If dt.Columns.Contains("Id") Then dr("Id") = veh.id
                ' Fields held in nested objects (vin, device serial number, odometer type, licence
                ' plate, driver id) become "" when the object is missing, while plain fields are
                ' copied as they are.
                If dt.Columns.Contains("Vin") Then dr("Vin") = If(veh.vin Is Nothing, "", veh.vin.value)
                If dt.Columns.Contains("Label") Then dr("Label") = veh.label
                ' Alias entries are applied after Id, Vin and Label but before the remaining
                ' standard fields, which overwrite any alias value in a shared column.
                If Not veh.alias Is Nothing Then
                    For Each v As Entry In veh.alias.entry
                        If dt.Columns.Contains(v.key) Then dr(v.key) = v.value
                    Next
                End If
                If dt.Columns.Contains("Color") Then dr("Color") = veh.color
                If dt.Columns.Contains("Make") Then dr("Make") = veh.make
                If dt.Columns.Contains("Model") Then dr("Model") = veh.model
                If dt.Columns.Contains("Trim") Then dr("Trim") = veh.trim
                If dt.Columns.Contains("DeviceSerialNumber") Then dr("DeviceSerialNumber") = If(veh.deviceSerialNumber Is Nothing, "", veh.deviceSerialNumber.value)
                If dt.Columns.Contains("Year") Then dr("Year") = veh.year
                If dt.Columns.Contains("OdometerType") Then dr("OdometerType") = If(veh.odometerType Is Nothing, "", veh.odometerType.value)
                If dt.Columns.Contains("LicensePlate") Then dr("LicensePlate") = If(veh.licensePlate Is Nothing, "", veh.licensePlate.value)
                ' State and country are read from the same licensePlate object as LicensePlate, so
                ' all three become "" together when it is missing.
                If dt.Columns.Contains("LicensePlateState") Then dr("LicensePlateState") = If(veh.licensePlate Is Nothing, "", veh.licensePlate.state)
                If dt.Columns.Contains("LicensePlateCountry") Then dr("LicensePlateCountry") = If(veh.licensePlate Is Nothing, "", veh.licensePlate.country)
                If dt.Columns.Contains("AlertEmailAddress") Then dr("AlertEmailAddress") = veh.alertEmailAddress
                If dt.Columns.Contains("TrackableItemType") Then dr("TrackableItemType") = veh.trackableItemType
                If dt.Columns.Contains("FuelType") Then dr("FuelType") = veh.fuelType
                If dt.Columns.Contains("ExternalId") Then dr("ExternalId") = veh.externalID
                If dt.Columns.Contains("DriverId") Then dr("DriverId") = If(veh.driverId Is Nothing, "", veh.driverId.value)
                dt.Rows.Add(dr)
            Next

        Catch ex As Exception
            Throw New ApplicationException("NetworkFleet Vehicles Import", ex)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Single-submission entry point: wraps the submission in a one-item list, runs the full list
    ''' logic, then copies element 0 back into the ByRef argument so the caller sees whatever the
    ''' list holds afterwards.
    ''' </summary>
    Public Shared Sub PopulateSubmission(ByVal JobName As String, ByVal JobID As Guid, ByRef Template As DFTemplate, ByRef Submission As DFObjects.Submission, ByRef Settings As NetworkfleetDataSet, ByRef Connection As NetworkfleetConnection, _
                                          ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate), ByVal MessageSender As MessageSender)
        Dim List As New List(Of DFObjects.Submission)
        List.Add(Submission)
        PopulateSubmissions(JobName, JobID, Template, List, Settings, Connection, Vehicles, MessageSender)
        Submission = List(0)
    End Sub
    ''' <summary>
    ''' Fills submissions with Networkfleet data in a fixed order: settings are loaded, field names
    ''' are resolved and validated, the vehicle cache and connection are created if absent, and then
    ''' each submission is processed at submission level and once per group response. The ByRef
    ''' Settings, Connection and Vehicles let the caller reuse them on the next call. A null or
    ''' empty list returns before any settings load, so it never throws for missing settings.
    ''' </summary>
    Public Shared Sub PopulateSubmissions(ByVal JobName As String, ByVal JobID As Guid, ByRef Template As DFTemplate, ByRef Submissions As List(Of DFObjects.Submission), ByRef Settings As NetworkfleetDataSet, ByRef Connection As NetworkfleetConnection, _
                                          ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate), ByVal MsgSender As MessageSender)
        If Submissions Is Nothing OrElse Submissions.Count = 0 Then Exit Sub

        ' Loads settings from the database only when Settings is Nothing, and throws when no
        ' settings row is present.
        PopulateSettings(JobID, Settings)

        ' Only the first settings row is used, even if more are present.
        Dim SettingsRow As NetworkfleetDataSet.NetworkfleetRow = Settings.Networkfleet(0)

        Dim VehicleAlias, VehicleField, StartField, StopField As String
        ' Throws for missing required fields; StartField and StopField are left unset when no
        ' date-based feature is enabled.
        PopulateFields(SettingsRow, JobID, VehicleAlias, VehicleField, StartField, StopField)

        'Params should really exist at this point. If not, we may want to look into that.

        If Vehicles Is Nothing Then Vehicles = New Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate)

        ' Created only when the caller passed none, and handed back through ByRef so later calls
        ' reuse the same connection and its authentication.
        If Connection Is Nothing Then Connection = New NetworkfleetConnection(Vars.Inst.Vals.NetworkfleetUsername, Vars.Inst.NetworkfleetPassword_Clear, Db.GetNetworkfleetAuth, Vars.Inst.Debug)

        ' Count is 1-based and is passed with the list total to the status message, so the third
        ' of five submissions posts 3 and 5.
        Dim Count As Integer = 1, IsSingle As Boolean = SettingsRow.NetworkFleetVehicleQueryType = VehicleQueryType.VehicleSerialNumber
        For Each sub1 As DFObjects.Submission In Submissions
            ' A stop request ends the loop between submissions; submissions already filled keep
            ' their data and the authentication is still saved below.
            If Vars.Inst.EndJobs Then Exit For

            If MsgSender IsNot Nothing Then MsgSender.PostStatus(String.Format(My.Resources.General.StatusNetworkfleetRequesting, JobName, Count, Submissions.Count), JobID)

            ' Reset once per submission, not per group: FindValues never clears VehicleKey, so a
            ' group with no vehicle value of its own reuses the key found at submission level or
            ' in an earlier group.
            Dim VehicleKey As String = "",
                StartDateUtc As Date, StopDateUtc As Date
            'Responses at the Submission Level
            PopulateGroup(JobID, Template, sub1, Nothing, SettingsRow, Connection, Vehicles, VehicleAlias, VehicleField, StartField, StopField, VehicleKey, StartDateUtc, StopDateUtc)

            'Responses at the Group level
            For Each grp As DFObjects.GroupResponse In sub1.GroupResponses
                ' Each group is scanned separately; dates and found flags are reset inside
                ' FindValues, only the vehicle key carries over.
                PopulateGroup(JobID, Template, sub1, grp, SettingsRow, Connection, Vehicles, VehicleAlias, VehicleField, StartField, StopField, VehicleKey, StartDateUtc, StopDateUtc)
            Next
            Count += 1
        Next

        ' Saved once after the loop, and only when the connection reports a new authentication
        ' result.
        Dim Auth As AuthResult = Connection.GetNewAuthResult
        If Auth IsNot Nothing Then Db.SaveNetworkfleetAuth(Auth)
    End Sub
    ''' <summary>
    ''' Resolves the settings into plain field names by stripping braces, e.g. "{Truck No}" becomes
    ''' "Truck No". The vehicle alias is normalised like the table alias columns, so "Fleet Code"
    ''' becomes "fleetcode". A vehicle field is required unless all vehicles are queried, and an
    ''' alias only for alias queries. Start and stop fields are required whenever a date-based
    ''' feature is on.
    ''' </summary>
    Private Shared Sub PopulateFields(ByVal dr As NetworkfleetDataSet.NetworkfleetRow, ByVal JobID As Guid, _
                                      ByRef VehicleAlias As String, ByRef VehicleField As String, ByRef StartField As String, ByRef StopField As String)
        VehicleAlias = dr.VehicleFieldAlias.Replace(" ", "").ToLower
        VehicleField = dr.VehicleField.Replace("{", "").Replace("}", "")
        If dr.NetworkFleetVehicleQueryType <> VehicleQueryType.AllVehicles Then
            If VehicleField = "" Then
                Throw New Exception("No Vehicle Field configured in Networkfleet settings.")
            End If
            If dr.NetworkFleetVehicleQueryType = VehicleQueryType.VehicleAlias AndAlso
                VehicleAlias = "" Then
                Throw New Exception("No Vehicle Field Alias configured in Networkfleet settings.")
            End If
        End If
        ' Both date fields must be configured whenever any date-based feature is enabled, even GPS
        ' messages, which PopulateValues runs with just one date found.
        If RequiresStartStopDate(dr) Then
            StartField = dr.GpsTripStartField.Replace("{", "").Replace("}", "")
            StopField = dr.GpsTripStopField.Replace("{", "").Replace("}", "")
            If StartField = "" Then
                Throw New Exception("No Start Date Time Field configured in Networkfleet settings.")
            End If
            If StopField = "" Then
                Throw New Exception("No Stop Date Time Field configured in Networkfleet settings.")
            End If
        End If
    End Sub
    ''' <summary>
    ''' True when any of the seven features listed is enabled; these are the features that make
    ''' PopulateFields require both date fields.
    ''' </summary>
    Private Shared Function RequiresStartStopDate(ByVal dr As NetworkfleetDataSet.NetworkfleetRow) As Boolean
        If dr.GpsMessages Or dr.GpsTrip Or dr.Diagnostics Or dr.Sensor Or
            dr.DrivingStatistics Or dr.ServiceRecords Or dr.HealthBuffer Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' A caller-supplied dataset is used as it is, without reloading, but a dataset with zero
    ''' Networkfleet rows throws whatever its source.
    ''' </summary>
    Private Shared Sub PopulateSettings(ByVal JobID As Guid, ByRef Settings As NetworkfleetDataSet)
        If Settings Is Nothing Then
            Settings = New NetworkfleetDataSet
            Db.LoadNetworkfleet(Settings, JobID)
        End If

        If Settings.Networkfleet.Rows.Count = 0 Then Throw New Exception("No Networkfleet settings found.")

    End Sub
    ''' <summary>
    ''' Group Nothing means the submission's own responses; otherwise the group's responses are
    ''' scanned. Values are populated only when the query type is not AllVehicles and a vehicle key
    ''' is known. The vehicle must also resolve, and this response list must yield a vehicle value
    ''' or at least one date. A group that inherits the key but has only dates gets the date-based
    ''' data without the vehicle-only data, since VehicleFound becomes PopulateVehicle.
    ''' </summary>
    Private Shared Sub PopulateGroup(ByVal JobID As Guid, ByRef Template As DFTemplate, ByRef Submission As DFObjects.Submission, ByRef Group As DFObjects.GroupResponse, ByVal SettingsRow As NetworkfleetDataSet.NetworkfleetRow, _
                                     ByRef Connection As NetworkfleetConnection, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate), _
                                     ByVal VehicleAlias As String, ByVal VehicleField As String, ByVal StartField As String, ByVal StopField As String, _
                                     ByRef VehicleKey As String, ByRef StartDateUtc As Date, ByRef StopDateUtc As Date)

        Dim VehicleFound As Boolean = False,
            DateFound As Boolean = False,
            DatesFound As Boolean = False

        If Group Is Nothing Then 'Responses at the Submission Level
            ' Scans only the submission-level responses; dates and flags come back fresh, while
            ' VehicleKey keeps its earlier value when no vehicle value is found.
            FindValues(Submission.Responses, VehicleField, StartField, StopField, VehicleKey, StartDateUtc, StopDateUtc, VehicleFound, DateFound, DatesFound)

            If SettingsRow.NetworkFleetVehicleQueryType <> VehicleQueryType.AllVehicles AndAlso VehicleKey <> "" Then
                ' The returned vehicle is also cached in Vehicles under VehicleKey, which the
                ' populators below rely on when they index the dictionary.
                Dim v1 As Vehicle = GetVehicle(Connection, SettingsRow, VehicleAlias, VehicleKey, JobID, Submission, Vehicles)

                If v1 IsNot Nothing AndAlso (VehicleFound Or DateFound Or DatesFound) Then
                    PopulateValues(JobID, Template, Submission, SettingsRow, Connection, Vehicles, v1, VehicleKey, StartDateUtc, StopDateUtc, _
                                    VehicleFound, DateFound, DatesFound)
                End If
            End If

        Else 'Responses at the Group level
            ' Same scan over the group's own responses; a key found here replaces the inherited
            ' one for this and later groups of the submission.
            FindValues(Group.Responses, VehicleField, StartField, StopField, VehicleKey, StartDateUtc, StopDateUtc, VehicleFound, DateFound, DatesFound)

            If SettingsRow.NetworkFleetVehicleQueryType <> VehicleQueryType.AllVehicles AndAlso VehicleKey <> "" Then
                Dim v1 As Vehicle = GetVehicle(Connection, SettingsRow, VehicleAlias, VehicleKey, JobID, Submission, Vehicles)

                If v1 IsNot Nothing AndAlso (VehicleFound Or DateFound Or DatesFound) Then
                    ' Marks this group as current on the submission before values are added, the
                    ' only difference from the submission-level branch.
                    Submission.SetCurrentGroup(Group)
                    PopulateValues(JobID, Template, Submission, SettingsRow, Connection, Vehicles, v1, VehicleKey, StartDateUtc, StopDateUtc, _
                                    VehicleFound, DateFound, DatesFound)
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Takes the first non-empty value whose key equals each configured field. A date that fails to
    ''' parse is passed over, so a later response with the same key can still supply it. Dates are
    ''' parsed with the invariant culture and AssumeUniversal, then converted to UTC. A value
    ''' without an offset is kept as UTC, and one ending in "+02:00" comes out two hours earlier.
    ''' </summary>
    Private Shared Sub FindValues(ByVal Responses As List(Of DFObjects.Response), ByVal VehicleField As String, ByVal StartField As String, ByVal StopField As String, _
                                  ByRef VehicleKey As String, ByRef StartDateUtc As Date, ByRef StopDateUtc As Date, _
                                  ByRef VehicleFound As Boolean, ByRef DateFound As Boolean, ByRef DatesFound As Boolean)
        VehicleFound = False
        DateFound = False
        DatesFound = False
        Dim StartFound As Boolean = False, StopFound As Boolean = False

        ' Assigning Nothing gives the default Date value, so a date not found stays at that
        ' default for the callers' range checks and cache comparisons.
        StartDateUtc = Nothing
        StopDateUtc = Nothing

        For Each resp1 As DFObjects.Response In Responses
            ' VehicleKey is only ever overwritten here and never cleared, which is what lets group
            ' scans inherit a key.
            If Not VehicleFound AndAlso resp1.Key = VehicleField AndAlso resp1.Value <> "" Then
                VehicleKey = resp1.Value
                VehicleFound = True
            End If
            If Not StartFound AndAlso resp1.Key = StartField AndAlso resp1.Value <> "" AndAlso _
                    Date.TryParse(resp1.Value, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AssumeUniversal, StartDateUtc) Then
                StartDateUtc = StartDateUtc.ToUniversalTime
                StartFound = True
            End If
            If Not StopFound AndAlso resp1.Key = StopField AndAlso resp1.Value <> "" AndAlso _
                    Date.TryParse(resp1.Value, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AssumeUniversal, StopDateUtc) Then
                StopDateUtc = StopDateUtc.ToUniversalTime
                StopFound = True
            End If

            ' Stops scanning once all three values are found; later duplicates are never read.
            If VehicleFound And StartFound And StopFound Then Exit For
        Next

        ' DateFound needs either date, DatesFound needs both; range-based features require
        ' DatesFound.
        If StartFound Or StopFound Then DateFound = True
        If StartFound And StopFound Then DatesFound = True
    End Sub
    ''' <summary>
    ''' Opens one "Networkfleet" group on the submission, runs each populator whose settings flag is
    ''' on, then closes the group. Vehicle-only data runs when this response list named the vehicle
    ''' (PopulateVehicle), range data needs both dates, and GPS messages need just one date. The
    ''' order matters where one populator reads another's cached result.
    ''' </summary>
    Private Shared Sub PopulateValues(ByVal JobID As Guid, ByRef Template As DFTemplate, ByRef Submission As DFObjects.Submission, ByVal SettingsRow As NetworkfleetDataSet.NetworkfleetRow, _
                                     ByRef Connection As NetworkfleetConnection, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate), _
                                     ByVal Vehicle As Vehicle, ByVal VehicleKey As String, _
                                     ByVal StartDateUtc As Date, ByVal StopDateUtc As Date, _
                                     ByVal PopulateVehicle As Boolean, ByVal DateFound As Boolean, ByVal DatesFound As Boolean)

        Submission.AddGroupResponse(title, New TemplateGroup(title, 1, False, False))

        If SettingsRow.AlertsDevice And PopulateVehicle Then PopulateDeviceAlerts(Connection, VehicleKey, JobID, Submission, Vehicles)
        If SettingsRow.Diagnostics And DatesFound Then PopulateDiagnosticMessages(Connection, VehicleKey, StartDateUtc, StopDateUtc, JobID, Submission, Vehicles)
        If SettingsRow.Driver And PopulateVehicle Then PopulateDrivers(Connection, VehicleKey, JobID, Submission, Vehicles)
        If SettingsRow.DrivingStatistics And DatesFound Then PopulateDrivingStatistics(Connection, VehicleKey, StartDateUtc, StopDateUtc, JobID, Submission, Vehicles)
        ' Runs on DateFound, so one of the two dates may still be the default value when only one
        ' was found.
        If SettingsRow.GpsMessages And DateFound Then PopulateGpsMessagesSingle(Connection, VehicleKey, StartDateUtc, StopDateUtc, JobID, Submission, Vehicles)
        If SettingsRow.GpsTrip And DatesFound Then PopulateGpsTrips(Connection, VehicleKey, StartDateUtc, StopDateUtc, JobID, Submission, Vehicles)
        If SettingsRow.HealthBuffer And DatesFound Then PopulateHealthBuffers(Connection, VehicleKey, StartDateUtc, StopDateUtc, JobID, Submission, Vehicles)
        If SettingsRow.Inspections And PopulateVehicle Then PopulateInspections(Connection, VehicleKey, JobID, Submission, Vehicles)
        If SettingsRow.LastBuffer And PopulateVehicle Then PopulateLastBufferMessages(Connection, VehicleKey, JobID, Submission, Vehicles)
        If SettingsRow.AlertsMaintenance And PopulateVehicle Then PopulateMaintenanceAlerts(Connection, VehicleKey, JobID, Submission, Vehicles)
        ' Both Sensor lines must stay in this order: the sensor list fetched and cached first is
        ' read from the vehicle cache by the IDC message request next.
        If SettingsRow.Sensor And PopulateVehicle Then PopulateSensors(Connection, VehicleKey, JobID, Submission, Vehicles)
        ' Runs on DatesFound alone, so when PopulateVehicle is false the sensor list passed along
        ' is whatever an earlier submission cached, possibly Nothing.
        If SettingsRow.Sensor And DatesFound Then PopulateVehicleIdcMessages(Connection, VehicleKey, StartDateUtc, StopDateUtc, JobID, Submission, Vehicles)
        If SettingsRow.ServiceRecords And DatesFound Then PopulateServiceRecords(Connection, VehicleKey, StartDateUtc, StopDateUtc, JobID, Submission, Vehicles)
        ' The vehicle already fetched by GetVehicle is added directly with the "Nf" prefix,
        ' without another request.
        If SettingsRow.Vehicle And PopulateVehicle Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(Vehicle, Submission, "Nf")
        If SettingsRow.VehicleAttributes And PopulateVehicle Then PopulateVehicleAttributes(Connection, VehicleKey, JobID, Submission, Vehicles)
        If SettingsRow.VehicleGroups And PopulateVehicle Then PopulateVehicleGroups(Connection, VehicleKey, JobID, Submission, Vehicles)

        ' Closes the group opened at the top of this method, so each call adds exactly one group
        ' response.
        Submission.EndCurrentGroupResponse(False, False)
    End Sub

    ''' <summary>
    ''' Returns the cached vehicle for the key, or queries it once by key, alias field and query
    ''' type. The result is cached even when it is Nothing, so a missing vehicle is not queried
    ''' again while the same dictionary is kept. After this call Vehicles always contains
    ''' VehicleKey, which every populator indexes without checking.
    ''' </summary>
    Private Shared Function GetVehicle(ByRef cn As NetworkfleetConnection, ByVal dr As NetworkfleetDataSet.NetworkfleetRow, ByVal VehicleAlias As String, ByVal VehicleKey As String, ByVal JobID As Guid, _
                                       ByVal Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate)) As Vehicle
        Dim v As Vehicle

        If Vehicles.ContainsKey(VehicleKey) Then
            v = Vehicles(VehicleKey).vehicle
        Else
            ' Debug-only trace of the lookup parameters before the remote query.
            If Vars.Inst.Debug Then LogHelper.Log("Querying vehicle AliasField='" & VehicleAlias & "' Vehicle='" & VehicleKey & "' QueryType=" & dr.NetworkFleetVehicleQueryType.ToString, title, JobID, TraceEventType.Information)
            v = Requests.GetVehicle(cn, VehicleKey, VehicleAlias, dr.NetworkFleetVehicleQueryType, JobID, Vars.Inst.Debug)
            ' Add cannot collide, because the key was just checked as absent.
            Vehicles.Add(VehicleKey, New VehicleAggregate With {.vehicle = v})
        End If

        ' The not-found message is logged on each submission or group that hits the key, including
        ' cache hits; AllVehicles has no case because PopulateGroup never looks up a vehicle in
        ' that mode.
        If v Is Nothing Then
            Select Case dr.NetworkFleetVehicleQueryType
                Case VehicleQueryType.VehicleAlias
                    LogHelper.Log(String.Format("No Vehicle with alias '{0}'='{1}' found for submission '{2}'. No further searches will be performed.", VehicleAlias, VehicleKey, Submission.RecordID), title, JobID, TraceEventType.Information)
                Case VehicleQueryType.VehicleLabel
                    LogHelper.Log(String.Format("No Vehicle with Label '{0}' found for submission '{1}'. No further searches will be performed.", VehicleKey, Submission.RecordID), title, JobID, TraceEventType.Information)
                Case VehicleQueryType.VehicleSerialNumber
                    LogHelper.Log(String.Format("No Vehicle with Serial Number '{0}' found for submission '{1}'. No further searches will be performed.", VehicleKey, Submission.RecordID), title, JobID, TraceEventType.Information)
            End Select
        End If

        Return v
    End Function
    Private Shared Function GetVehicles(ByRef cn As NetworkfleetConnection, ByVal dr As NetworkfleetDataSet.NetworkfleetRow) As Dictionary(Of String, VehicleAggregate)

    End Function

    ''' <summary>
    ''' Shared pattern for data tied only to the vehicle: it reads the cached result for the key
    ''' and, when absent, requests it by the Networkfleet vehicle id. It adds the fields with the
    ''' "Nf" prefix when any items exist, otherwise it logs ErrorMsg. A failed request is logged and
    ''' replaced by an empty object that is cached, so the failure is not retried for that vehicle
    ''' while the cache is kept.
    ''' </summary>
    Private Shared Sub PopulateDeviceAlerts(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal JobID As Guid, _
                                            ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        ' Vehicles(VehicleKey) and its vehicle are present here because PopulateValues only runs
        ' after GetVehicle returned a vehicle for this key.
        Dim items As DeviceAlerts = Vehicles(VehicleKey).deviceAlerts

        If items Is Nothing Then
            Try
                items = Requests.GetDeviceAlerts(cn, Vehicles(VehicleKey).vehicle.id, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New DeviceAlerts
            End Try
            Vehicles(VehicleKey).deviceAlerts = items
        End If

        If items.alerts.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsg, "Device Alerts", VehicleKey, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub
    ''' <summary>
    ''' Same cached pattern as device alerts; drivers here are requested for one vehicle id, unlike
    ''' the all-drivers request in GetDriverTable.
    ''' </summary>
    Private Shared Sub PopulateDrivers(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal JobID As Guid, _
                                            ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        Dim items As Drivers = Vehicles(VehicleKey).drivers

        If items Is Nothing Then
            Try
                items = Requests.GetDrivers(cn, Vehicles(VehicleKey).vehicle.id, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New Drivers
            End Try
            Vehicles(VehicleKey).drivers = items
        End If

        If items.drivers.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsg, "Drivers", VehicleKey, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub
    ''' <summary>
    ''' Same cached, fetch-once-per-vehicle pattern as device alerts, for maintenance alerts.
    ''' </summary>
    Private Shared Sub PopulateMaintenanceAlerts(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal JobID As Guid, _
                                            ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        Dim items As MaintenanceAlerts = Vehicles(VehicleKey).maintenanceAlerts

        If items Is Nothing Then
            Try
                items = Requests.GetMaintenanceAlerts(cn, Vehicles(VehicleKey).vehicle.id, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New MaintenanceAlerts
            End Try
            Vehicles(VehicleKey).maintenanceAlerts = items
        End If

        If items.alerts.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsg, "Maintenance Alerts", VehicleKey, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub
    ''' <summary>
    ''' Same cached pattern; the emptiness test looks through the nested inspection list instead of
    ''' a top-level collection.
    ''' </summary>
    Private Shared Sub PopulateInspections(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal JobID As Guid, _
                                            ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        Dim items As Inspections = Vehicles(VehicleKey).inspections

        If items Is Nothing Then
            Try
                items = Requests.GetInspections(cn, Vehicles(VehicleKey).vehicle.id, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New Inspections
            End Try
            Vehicles(VehicleKey).inspections = items
        End If

        If items.inspectionList.inspection.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsg, "Inspections", VehicleKey, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub
    ''' <summary>
    ''' Same cached pattern, for the last buffer messages of the vehicle.
    ''' </summary>
    Private Shared Sub PopulateLastBufferMessages(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal JobID As Guid, _
                                            ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        Dim items As LastBufferMessages = Vehicles(VehicleKey).lastBufferMessages

        If items Is Nothing Then
            Try
                items = Requests.GetLastBufferMessages(cn, Vehicles(VehicleKey).vehicle.id, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New LastBufferMessages
            End Try
            Vehicles(VehicleKey).lastBufferMessages = items
        End If

        If items.messages.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsg, "Last Buffer Messages", VehicleKey, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub
    ''' <summary>
    ''' Same cached pattern, for the vehicle's attributes.
    ''' </summary>
    Private Shared Sub PopulateVehicleAttributes(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal JobID As Guid, _
                                            ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        Dim items As VehicleAttributes = Vehicles(VehicleKey).vehicleAttributes

        If items Is Nothing Then
            Try
                items = Requests.GetVehicleAttributes(cn, Vehicles(VehicleKey).vehicle.id, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New VehicleAttributes
            End Try
            Vehicles(VehicleKey).vehicleAttributes = items
        End If

        If items.attributes.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsg, "Vehicle Attributes", VehicleKey, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub
    ''' <summary>
    ''' Same cached pattern, for the groups the vehicle belongs to.
    ''' </summary>
    Private Shared Sub PopulateVehicleGroups(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal JobID As Guid, _
                                            ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        Dim items As Groups = Vehicles(VehicleKey).vehicleGroups

        If items Is Nothing Then
            Try
                items = Requests.GetVehicleGroups(cn, Vehicles(VehicleKey).vehicle.id, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New Groups
            End Try
            Vehicles(VehicleKey).vehicleGroups = items
        End If

        If items.groups.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsg, "Vehicle Groups", VehicleKey, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub
    ''' <summary>
    ''' Same cached pattern; the cached sensor list is also passed to the IDC message request in
    ''' PopulateVehicleIdcMessages.
    ''' </summary>
    Private Shared Sub PopulateSensors(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal JobID As Guid, _
                                            ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        Dim items As Sensors = Vehicles(VehicleKey).sensors

        If items Is Nothing Then
            Try
                items = Requests.GetSensors(cn, Vehicles(VehicleKey).vehicle.id, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New Sensors
            End Try
            Vehicles(VehicleKey).sensors = items
        End If

        If items.sensor.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsg, "Sensors", VehicleKey, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub

    ''' <summary>
    ''' Shared pattern for range data: the cached object is reused only when its startDate and
    ''' stopDate equal the requested UTC range, otherwise it is fetched again. For example, two
    ''' submissions with the same range share one request, and a third with another range triggers a
    ''' new one. A failed request is logged and an empty object is used, and fields are added when
    ''' messages exist, otherwise ErrorMsgDate is logged.
    ''' </summary>
    Private Shared Sub PopulateDiagnosticMessages(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal StartDateUtc As Date, ByVal StopDateUtc As Date, ByVal JobID As Guid, _
                                           ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        Dim items As DiagnosticMessages = Vehicles(VehicleKey).diagnosticMessages

        If items Is Nothing OrElse
            items.startDate <> StartDateUtc OrElse items.stopDate <> StopDateUtc Then
            Try
                items = Requests.GetDiagnosticMessages(cn, Vehicles(VehicleKey).vehicle.id, StartDateUtc, StopDateUtc, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New DiagnosticMessages
            End Try
            ' The new result replaces the cached one, so only the most recently requested range is
            ' kept per vehicle.
            Vehicles(VehicleKey).diagnosticMessages = items
        End If

        If items.messages.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsgDate, "Diagnostic Messages", VehicleKey, StartDateUtc, StopDateUtc, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub
    ''' <summary>
    ''' Range pattern as for diagnostics, with the vehicle's cached sensor list also passed to the
    ''' request.
    ''' </summary>
    Private Shared Sub PopulateVehicleIdcMessages(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal StartDateUtc As Date, ByVal StopDateUtc As Date, ByVal JobID As Guid, _
                                            ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        Dim items As VehicleIdcMessages = Vehicles(VehicleKey).vehicleIdcMessages

        If items Is Nothing OrElse
            items.startDate <> StartDateUtc OrElse items.stopDate <> StopDateUtc Then
            Try
                items = Requests.GetVehicleIdcMessages(cn, Vehicles(VehicleKey).vehicle.id, Vehicles(VehicleKey).sensors, StartDateUtc, StopDateUtc, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New VehicleIdcMessages
            End Try
        End If

        If items.messages.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsgDate, "Sensor Messages", VehicleKey, StartDateUtc, StopDateUtc, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub
    ''' <summary>
    ''' Range pattern as for diagnostics, for driving statistics; the emptiness test uses the stats
    ''' collection.
    ''' </summary>
    Private Shared Sub PopulateDrivingStatistics(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal StartDateUtc As Date, ByVal StopDateUtc As Date, ByVal JobID As Guid, _
                                           ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        Dim items As DrivingStatistics = Vehicles(VehicleKey).drivingStatistics

        If items Is Nothing OrElse
            items.startDate <> StartDateUtc OrElse items.stopDate <> StopDateUtc Then
            Try
                items = Requests.GetDrivingStatistics(cn, Vehicles(VehicleKey).vehicle.id, StartDateUtc, StopDateUtc, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New DrivingStatistics
            End Try
        End If

        If items.stats.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsgDate, "Driving Statistics", VehicleKey, StartDateUtc, StopDateUtc, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub
    ''' <summary>
    ''' Public, but with the same contract as the private populators: Vehicles must already hold
    ''' VehicleKey with a non-null vehicle, or the indexing below throws.
    ''' </summary>
    Public Shared Sub PopulateServiceRecords(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal StartDateUtc As Date, ByVal StopDateUtc As Date, ByVal JobID As Guid, _
                                           ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        Dim items As ServiceRecords = Vehicles(VehicleKey).serviceRecords

        If items Is Nothing OrElse
            items.startDate <> StartDateUtc OrElse items.stopDate <> StopDateUtc Then
            Try
                items = Requests.GetServiceRecords(cn, Vehicles(VehicleKey).vehicle.id, StartDateUtc, StopDateUtc, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New ServiceRecords
            End Try
        End If

        If items.service.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsgDate, "Service Records", VehicleKey, StartDateUtc, StopDateUtc, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub
    ''' <summary>
    ''' Public with the same precondition on Vehicles; range pattern for health buffer messages.
    ''' </summary>
    Public Shared Sub PopulateHealthBuffers(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal StartDateUtc As Date, ByVal StopDateUtc As Date, ByVal JobID As Guid, _
                                           ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        Dim items As HealthBufferMessages = Vehicles(VehicleKey).healthBufferMessages

        If items Is Nothing OrElse
            items.startDate <> StartDateUtc OrElse items.stopDate <> StopDateUtc Then
            Try
                items = Requests.GetHealthBufferMessages(cn, Vehicles(VehicleKey).vehicle.id, StartDateUtc, StopDateUtc, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New HealthBufferMessages
            End Try
        End If

        If items.messages.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsgDate, "Health Buffer Messages", VehicleKey, StartDateUtc, StopDateUtc, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub
    ''' <summary>
    ''' Range pattern for GPS messages with a span limit, sharing the gpsMessages cache slot with
    ''' PopulateGpsMessagesSingle.
    ''' </summary>
    Private Shared Sub PopulateGpsMessages(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal StartDateUtc As Date, ByVal StopDateUtc As Date, ByVal JobID As Guid, _
                                           ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        Dim items As GpsMessages = Vehicles(VehicleKey).gpsMessages

        If items Is Nothing OrElse
            items.startDate <> StartDateUtc OrElse items.stopDate <> StopDateUtc Then
            Try
                ' Span in ticks: 60 seconds times 1000 ms times 10000 ticks per ms gives
                ' 600,000,000 ticks, one minute, which fits in an Integer before widening to Long.
                Dim MaxSpan As Long = 60 * 1000 * 10000 '1 minute
                items = Requests.GetGpsMessages(cn, Vehicles(VehicleKey).vehicle.id, StartDateUtc, StopDateUtc, MaxSpan, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New GpsMessages
            End Try
        End If

        If items.messages.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsgDate, "Gps Messages", VehicleKey, StartDateUtc, StopDateUtc, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub
    ''' <summary>
    ''' Range pattern using the single-request variant; it shares the gpsMessages cache slot with
    ''' PopulateGpsMessages, and because it runs on DateFound, one bound may be the default Date
    ''' value in both the request and the cache comparison.
    ''' </summary>
    Private Shared Sub PopulateGpsMessagesSingle(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal StartDateUtc As Date, ByVal StopDateUtc As Date, ByVal JobID As Guid, _
                                           ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        Dim items As GpsMessages = Vehicles(VehicleKey).gpsMessages

        If items Is Nothing OrElse
            items.startDate <> StartDateUtc OrElse items.stopDate <> StopDateUtc Then
            Try
                items = Requests.GetGpsMessagesSingle(cn, Vehicles(VehicleKey).vehicle.id, StartDateUtc, StopDateUtc, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New GpsMessages
            End Try
        End If

        If items.messages.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsgDate, "Gps Messages Single", VehicleKey, StartDateUtc, StopDateUtc, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub
    ''' <summary>
    ''' Range pattern for GPS trips; the emptiness test uses the trips collection.
    ''' </summary>
    Private Shared Sub PopulateGpsTrips(ByRef cn As NetworkfleetConnection, ByVal VehicleKey As String, ByVal StartDateUtc As Date, ByVal StopDateUtc As Date, ByVal JobID As Guid, _
                                           ByRef Submission As DFObjects.Submission, ByRef Vehicles As Dictionary(Of String, ModelCs.NetworkfleetObjects.VehicleAggregate))
        Dim items As GpsTrips = Vehicles(VehicleKey).gpsTrips

        If items Is Nothing OrElse
            items.startDate <> StartDateUtc OrElse items.stopDate <> StopDateUtc Then
            Try
                items = Requests.GetGpsTrips(cn, Vehicles(VehicleKey).vehicle.id, StartDateUtc, StopDateUtc, 0, False, JobID, Vars.Inst.Debug)
            Catch ex As Exception
                LogHelper.Log(ex, title, JobID)
                items = New GpsTrips
            End Try
        End If

        If items.trips.Count > 0 Then DFObjectsCustom.AddInitializedObjectFieldsToSubmission(items, Submission, "Nf") _
        Else LogHelper.Log(String.Format(ErrorMsgDate, "Gps Trips", VehicleKey, StartDateUtc, StopDateUtc, Submission.RecordID), title, JobID, TraceEventType.Information)
    End Sub

#End Region

End Class
