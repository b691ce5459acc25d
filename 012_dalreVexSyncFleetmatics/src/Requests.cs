/*
 * Fetches vehicle records, current vehicle status and GPS history through a
 * FleetmaticsConnection's service client, and converts the service types into model types.
 * GetVehicle and GetVehicles build each Vehicle with MergeVehicle; GetVehicles pairs
 * GetAllVehicles records with GetFleetVehicles records by ClientVehicleId. When status is
 * requested, it is fetched per vehicle through GetVehicleStatus. GetVehicleStatusList first
 * corrects the requested range with CleanDates, then widens it by a leeway and fetches history in
 * one-hour chunks. The connection must not be disposed, because Dispose sets its client to null.
 */
using dalreVex.Sync.Fleetmatics.VehicleService;
using dalreVex.Sync.ModelCs.FleetmaticsObjects;
using System;

namespace dalreVex.Sync.Fleetmatics
{
    ///
    /// Provides methods that interact with the Fleetmatics (https://www.fleetmatics.com)
    /// API.
    ///
    public class Requests
    {
        /// <summary>
        /// Log title for the date-correction messages written by CleanDates.
        /// </summary>
        private const string title = "Fleetmatics";

        #region Conversions
        /// <summary>
        /// Copies every status field one by one into a new model object, so the result holds no
        /// reference to the service record.
        /// </summary>
        static VehicleStatus ConvertVehicleStatus(SageVehicleStatus s)
        {
            VehicleStatus v = new VehicleStatus
            {
                AddressCity = s.AddressCity,
                AddressLine1 = s.AddressLine1,
                AddressLine2 = s.AddressLine2,
                AddressState = s.AddressState,
                AddressZip = s.AddressZip,
                AnalogReading = s.AnalogReading,
                AnalogReadingValue1 = s.AnalogReadingValue1,
                AnalogReadongValue2 = s.AnalogReadingValue2,
                Degress = s.Degrees,
                DeltaDistance = s.DeltaDistance,
                DeltaTime = s.DeltaTime,
                DeviceId = s.DeviceId,
                DeviceTimeZone = s.DeviceTimeZone,
                DeviceTimeZoneOffset = s.DeviceTimeZoneOffset,
                Direction = s.Direction,
                DirectionName = s.DirectionName,
                DisplayState = s.DisplayState,
                DriverId = s.DriverId,
                EngineMinutes = s.EngineMinutes,
                GeoFenceName = s.GeoFenceName,
                IdleTime = s.IdleTime,
                IdleTimeStartUTC = s.IdleTimeStartUTC,
                IgnitionOnUTC = s.IgnitionOnUTC,
                IgnitionText = s.IgnitionText,
                LastLocalUpdate = s.LastLocalUpdate,
                LastUpdate = s.LastUpdate,
                Latitude = s.Latitude,
                Longitude = s.Longitude,
                MovementUTC = s.MovementUTC,
                SensorBits = s.SensorBits,
                State = s.State,
                TotalDistance = s.TotalDistance,
                UpdateUTC = s.UpdateUTC
            };

            // Each sensor entry becomes a new Sensor appended to v.SensorValues, which must
            // already be a non-null collection; a null SensorValues array on the service record
            // makes this loop throw.
            foreach (var i in s.SensorValues)
                v.SensorValues.Add(new Sensor
                {
                    SensorName = i.SensorName,
                    SensorValue = i.SensorValue
                });

            return v;
        }

        /// <summary>
        /// The Sage record takes precedence: when sv is present all of its fields are used, and fv
        /// supplies only what SageVehicle lacks. When both are null, the result is a Vehicle with
        /// default values.
        /// </summary>
        static Vehicle MergeVehicle(SageVehicle sv, FMVehicle fv)
        {
            var v = new Vehicle();

            if (sv != null)
            {
                v.ClientVehicleId = sv.ClientVehicleId;
                v.Cost = sv.Cost;
                v.CreatedDate = sv.CreatedDate;
                v.DeviceCode = sv.DeviceCode;
                v.DeviceId = sv.DeviceId;
                v.DriverId = sv.DriverId;
                v.HasNavigationDevice = sv.HasNavigationDevice;
                v.InitialMileage = sv.InitialMileage;
                v.Notes = sv.Notes;
                v.Odometer = sv.Odometer;
                v.VehicleId = sv.VehicleId;
                v.VehicleMake = sv.VehicleMake;
                v.VehicleModel = sv.VehicleModel;
                v.VehicleName = sv.VehicleName;
                v.VehicleYear = sv.VehicleYear;
                v.VIN = sv.VIN;

                if (fv != null)
                {
                    // ClientDriverId and RegistrationNumber exist only on the fleet record, so
                    // these two fields are all that fv adds here.
                    v.ClientDriverId = fv.ClientDriverId;
                    v.RegistrationNumber = fv.RegistrationNumber;
                }
            }
            else if (fv != null)
            {
                // Without a Sage record, CreatedDate, DriverId and VehicleId are not copied and
                // keep their defaults.
                v.ClientDriverId = fv.ClientDriverId;
                v.ClientVehicleId = fv.ClientVehicleId;
                v.Cost = fv.Cost;
                v.DeviceCode = fv.DeviceCode;
                v.DeviceId = fv.DeviceId;
                v.HasNavigationDevice = fv.HasNavigationDevice;
                v.InitialMileage = fv.InitialMileage;
                v.Notes = fv.Notes;
                v.Odometer = fv.Odometer;
                v.RegistrationNumber = fv.RegistrationNumber;
                v.VehicleMake = fv.VehicleMake;
                v.VehicleModel = fv.VehicleModel;
                v.VehicleName = fv.VehicleName;
                v.VehicleYear = fv.VehicleYear;
                v.VIN = fv.VIN;
            }

            return v;
        }
        #endregion

        #region Requests
        /// <summary>
        /// QueryType decides how VehicleKey is read. The result is null when the key does not parse
        /// under VehicleId or when QueryType matches neither case.
        /// </summary>
        public static Vehicle GetVehicle(FleetmaticsConnection cn, string VehicleKey, VehicleQueryType QueryType, Guid JobID, bool Debug, bool IncludeStatus)
        {
            Vehicle vehicle = null;

            switch (QueryType)
            {
                case VehicleQueryType.VehicleId:
                    int VehicleId;
                    // For example, "42" fetches vehicle 42, while "abc" fails to parse, so no
                    // service call is made and null is returned.
                    if (Int32.TryParse(VehicleKey, out VehicleId))
                    {
                        var sv = cn.Client.GetVehicle(VehicleId);
                        // Only the Sage record is merged, so ClientDriverId and RegistrationNumber
                        // stay unset on this path.
                        vehicle = MergeVehicle(sv, null);

                        // could add FMVehicle, but no identifier to cross reference

                        if (IncludeStatus)
                        {
                            // Status is looked up by the returned record's ClientVehicleId, even
                            // though the key was a numeric VehicleId, so sv must be non-null here.
                            var vs = GetVehicleStatus(cn, sv.ClientVehicleId, JobID, Debug);
                            vehicle.VehicleStatus = vs;
                        }
                    }
                    break;
                case VehicleQueryType.ClientVehicleId:
                    // The key is passed unchanged as the client vehicle ID.
                    var sv2 = cn.Client.GetVehicleByClientId(VehicleKey);
                    vehicle = MergeVehicle(sv2, null);

                    // could add FMVehicle, but no identifier to cross reference

                    if (IncludeStatus)
                    {
                        var vs = GetVehicleStatus(cn, sv2.ClientVehicleId, JobID, Debug);
                        vehicle.VehicleStatus = vs;
                    }

                    break;
            }

            return vehicle;
        }

        /// <summary>
        /// Only vehicles from GetAllVehicles appear in the result; a fleet vehicle without a
        /// matching ClientVehicleId is dropped.
        /// </summary>
        public static Vehicles GetVehicles(FleetmaticsConnection cn, Guid JobID, bool Debug, bool IncludeStatus)
        {
            var v = new Vehicles();

            var Vehicles = cn.Client.GetAllVehicles();
            // Both lists are fetched once, before matching, so matching itself makes no service
            // calls.
            var FMVehicles = cn.Client.GetFleetVehicles();

            foreach (var i in Vehicles)
            {
                bool found = false;
                Vehicle vehicle = null;

                foreach (var j in FMVehicles)
                {
                    // String equality is ordinal and case-sensitive, and the first match wins. For
                    // example, "T-01" does not match "t-01", which leaves that vehicle Sage-only.
                    if (i.ClientVehicleId == j.ClientVehicleId)
                    {
                        vehicle = MergeVehicle(i, j);
                        found = true;
                        break;
                    }
                }

                if (!found)
                {
                    vehicle = MergeVehicle(i, null);
                }

                if (IncludeStatus)
                {
                    // Adds one service call per vehicle, so with IncludeStatus, n vehicles cost n
                    // + 2 calls in all.
                    var vs = GetVehicleStatus(cn, i.ClientVehicleId, JobID, Debug);
                    vehicle.VehicleStatus = vs;
                }

                v.vehicles.Add(vehicle);
            }

            return v;
        }

        /// <summary>
        /// Fetches the current status for one client vehicle ID and converts it into the model
        /// type.
        /// </summary>
        public static VehicleStatus GetVehicleStatus(FleetmaticsConnection cn, string ClientVehicleId, Guid JobID, bool Debug)
        {
            var s = cn.Client.GetStatusByClientId(ClientVehicleId);
            return ConvertVehicleStatus(s);
        }

        /// <summary>
        /// If CleanDates rejects the range, an empty list is returned with none of its date fields
        /// set.
        /// </summary>
        public static VehicleStatusList GetVehicleStatusList(FleetmaticsConnection cn, string ClientVehicleId, DateTime StartUtc, DateTime EndUtc, long LeewayTicks, Guid JobID, bool Debug)
        {
            var v = new VehicleStatusList();

            // make rational dates
            if (CleanDates(ref StartUtc, ref EndUtc, JobID))
            {
                // set these 'clean' dates. this allows the return to AngularJS apps to know the dates
                v.startDate = StartUtc;
                // startDate and stopDate report the cleaned range, not the range widened by the
                // leeway.
                v.stopDate = EndUtc;

                // need to possibly expand the period for which we ask fleetmatics for data, as
                // it's possible that there's data that is slightly later or earlier than the
                // advertised period... this can cause bad values for first and last, in
                // derived functions, such as trip distance on the front end

                // expand the period
                var startEx = StartUtc.AddTicks(-LeewayTicks);
                // For example, 10:00–12:30 with a leeway of TimeSpan.FromMinutes(5).Ticks becomes
                // 09:55–12:35.
                var endEx = EndUtc.AddTicks(LeewayTicks);

                // one hour is the maximum time between requests. Though there is no documented 
                // time limit, sometimes the request can error out with a complex, undefined
                // "can't deserialize the body" error

                var begin = startEx;
                DateTime end;
                // The do-while makes at least one request, even for a zero-length range. For
                // 09:55–12:35 the chunks are 09:55–10:55, 10:55–11:55 and 11:55–12:35, which is
                // three calls.
                do
                {
                    // get the next max period boundry
                    end = begin.AddHours(1);

                    // we've ended?
                    if (end > endEx)
                        // yes, truncate boundry
                        end = endEx;

                    // Each chunk is one service call, and its results are appended in the order
                    // they arrive.
                    var SageVehicleStatus = cn.Client.GetGPSHistoryByClientId(ClientVehicleId, begin, end);

                    foreach (var i in SageVehicleStatus)
                    {
                        v.vehicleStatusList.Add(ConvertVehicleStatus(i));
                    }

                    // next period begins where this one ended
                    begin = end;

                } while (end < endEx);

                // sometimes getting hour blocks returns in not ascending date order
                v.vehicleStatusList.Sort((x, y) => x.UpdateUTC.CompareTo(y.UpdateUTC));

                // update first and last
                if (v.vehicleStatusList.Count > 0)
                {
                    // After the sort, index 0 is the earliest point and the last index is the
                    // latest. An empty list leaves the first and last fields at their defaults.
                    v.firstStatusDate = v.vehicleStatusList[0].UpdateUTC;
                    v.firstLatitude = v.vehicleStatusList[0].Latitude;
                    v.firstLongitude = v.vehicleStatusList[0].Longitude;
                    int lastItemIndex = v.vehicleStatusList.Count - 1;
                    v.lastStatusDate = v.vehicleStatusList[lastItemIndex].UpdateUTC;
                    v.lastLatitude = v.vehicleStatusList[lastItemIndex].Latitude;
                    v.lastLongitude = v.vehicleStatusList[lastItemIndex].Longitude;
                }
            }

            return v;
        }

        /// 
        /// Detects a request for dates beyond current UTC time and corrects them.
        /// 
        /// 
        /// If any corrections were not possible, returns false.
        /// 
        private static bool CleanDates(ref DateTime StartUtc, ref DateTime EndUtc, Guid JobID)
        {
            // is end date ahead of current time?
            if (EndUtc > DateTime.UtcNow)
            {
                // set end date to current time
                var now = DateTime.UtcNow;
                // DateTime.UtcNow is read a second time here, so the assigned end can be slightly
                // later than the time used in the comparison.
                LogHelper.Log("Adjusting future end date '" + EndUtc.ToString() + "' to '" + now.ToString(), title, JobID);
                EndUtc = now;
            }

            // is begin date after end date?
            if (StartUtc > EndUtc)
            {
                // issue error
                LogHelper.Log("End date '" + EndUtc.ToString() + "' is before begin date '" + StartUtc.ToString() + "'. Requests will not be made.", title, JobID, System.Diagnostics.TraceEventType.Error);
                // Returns false, for example, when the start is tomorrow: the end is clamped to
                // now and falls before the start. An equal start and end still passes.
                return false;
            }

            return true;
        }
        #endregion
    }
}
