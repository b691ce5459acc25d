/*
 * Fetches vehicles, drivers, alerts, diagnostics, GPS tracks and other vehicle data from the
 * Networkfleet REST API and turns the JSON into model objects. Most public methods build a
 * relative query string and hand it to GetListOfPagedResults, which walks the pages and returns
 * one deserialized object per page; the caller then flattens those pages into a single container.
 * A few endpoints are fetched with one request and deserialized directly. Every request's response
 * passes through CheckResponse, which may refresh the connection's authorization and retry once,
 * so the connection is threaded by ref down to it. Date-ranged queries first pass through
 * CleanDates, and GetGpsTrips builds key-on/key-off trips on top of GetGpsMessages.
 */
using dalreVex.Sync.ModelCs.NetworkfleetObjects;
using Newtonsoft.Json;
using System;
using System.Diagnostics;
using System.Collections.Generic;
using System.Net.Http;
using dalreVex.Sync;
using System.Web;
using System.Globalization;

namespace dalreVex.Sync.Networkfleet
{
    public static class Requests
    {
        /// <summary>
        /// Read from application settings on every access; it appears only in log and exception
        /// text, while the requests themselves pass the relative path to cn.Client.
        /// </summary>
        private static string baseUrl => Properties.Settings.Default.BaseUrl;
        private const string contentType = "application/vnd.networkfleet.api-v1+json";
        /// <summary>
        /// Used both to format query dates and to parse messageTime strings in GetGpsTrips. T and Z
        /// are not format specifiers, so they are written literally; the Z is added whatever the
        /// DateTime's Kind, so the values formatted with it must already be UTC.
        /// </summary>
        private const string dateFormat = "yyyy-MM-ddTHH:mm:ssZ";
        /// <summary>
        /// Source name passed to every LogHelper.Log call from this class.
        /// </summary>
        private const string title = "Networkfleet";

        /// <summary>
        /// Looks up one vehicle in one of three ways. Alias and label are filtered by the server;
        /// serial number fetches the whole fleet and scans it here. Returns null and logs at
        /// Information level when no single match is found. On a match it copies the lookup value
        /// into the vehicle's dalreVexVehicleId.
        /// </summary>
        public static Vehicle GetVehicle(ref NetworkfleetConnection cn, string dalreVexVehicleId, string AliasField, VehicleQueryType QueryType, Guid JobID, Boolean Debug)
        {
            // Each query string ends in "?" or "&" so GetListOfPagedResults can append its index
            // and limit parameters directly. An unhandled QueryType leaves this empty, and the
            // paging call then runs against the bare "index=..." path.
            var urlParam = "";
            switch(QueryType)
            {
                case VehicleQueryType.VehicleAlias:
                    urlParam = String.Format("vehicles?with-alias-{0}={1}&", AliasField, dalreVexVehicleId);
                    break;
                case VehicleQueryType.VehicleLabel:
                    // The label arrives URL-encoded and is decoded before it goes into the query.
                    // The decoded form is also what is later stored in vehicle.dalreVexVehicleId.
                    dalreVexVehicleId = HttpUtility.UrlDecode(dalreVexVehicleId);
                    urlParam = String.Format("vehicles?with-label={0}&", dalreVexVehicleId);
                    break;
                case VehicleQueryType.VehicleSerialNumber:
                    urlParam = "vehicles?";
                    break;
            }

            List<PagedVehicleResult> results = GetListOfPagedResults<PagedVehicleResult>(ref cn, urlParam, JobID, Debug);

            Vehicle vehicle = null;
            switch (QueryType)
            {
                case VehicleQueryType.VehicleAlias:
                case VehicleQueryType.VehicleLabel:
                    // A match needs exactly one page holding exactly one vehicle. Zero vehicles,
                    // several vehicles or several pages all count as not found.
                    if (results.Count == 1)
                    {
                        if (results[0].vehicle.Count == 1)
                        {
                            vehicle = results[0].vehicle[0];
                            vehicle.dalreVexVehicleId = dalreVexVehicleId;
                        }
                        else
                        {
                            LogHelper.Log("Expected 1 Vehicle. Received " + results[0].vehicle.Count.ToString(), title, JobID, TraceEventType.Information);
                        }
                    }
                    else
                    {
                        LogHelper.Log("Expected 1 PagedVehicleResult. Received " + results.Count.ToString(), title, JobID, TraceEventType.Information);
                    }
                    break;
                // The serial number is not a query parameter here, so every page of every vehicle
                // is scanned. The first vehicle whose deviceSerialNumber.value equals the id wins.
                // Vehicles with no deviceSerialNumber are skipped.
                case VehicleQueryType.VehicleSerialNumber:
                    {
                        Boolean found = false;
                        foreach (var p in results)
                        {
                            foreach (var v in p.vehicle)
                            {
                                if (v.deviceSerialNumber != null && v.deviceSerialNumber.value == dalreVexVehicleId)
                                {
                                    vehicle = v;
                                    vehicle.dalreVexVehicleId = dalreVexVehicleId;
                                    found = true;
                                    break;
                                }
                            }
                            // The inner break only leaves the vehicle loop; this flag stops the
                            // page loop as well, so later duplicates are ignored.
                            if (found)
                            {
                                break;
                            }
                        }
                    }
                    break;
            }
            return vehicle;
        }
        /// <summary>
        /// Returns every vehicle on the account by flattening all pages into one Vehicles
        /// container. If no pages carry vehicles, the container is simply empty.
        /// </summary>
        public static Vehicles GetVehicles(ref NetworkfleetConnection cn, Guid JobID, Boolean Debug)
        {
            Vehicles vehicles = new Vehicles();

            var urlParam = "vehicles?";
            List<PagedVehicleResult> results = GetListOfPagedResults<PagedVehicleResult>(ref cn, urlParam, JobID, Debug);

            foreach (var p in results)
            {
                vehicles.vehicles.AddRange(p.vehicle);
            }

            return vehicles;
        }
        /// <summary>
        /// Collects all device alerts for one vehicle across all pages.
        /// </summary>
        public static DeviceAlerts GetDeviceAlerts(ref NetworkfleetConnection cn, int VehicleId, Guid JobID, Boolean Debug)
        {
            var deviceAlerts = new DeviceAlerts();

            var urlParam = String.Format("alerts/vehicle/{0}?", VehicleId);
            List<PagedDeviceAlert> results = GetListOfPagedResults<PagedDeviceAlert>(ref cn, urlParam, JobID, Debug);

            foreach (var p in results)
            {
                deviceAlerts.alerts.AddRange(p.deviceAlert);
            }

            return deviceAlerts;
        }
        /// <summary>
        /// Lists every driver on the account. The overload below restricts the list to drivers
        /// linked to one vehicle.
        /// </summary>
        public static Drivers GetDrivers(ref NetworkfleetConnection cn, Guid JobID, Boolean Debug)
        {
            Drivers drivers = new Drivers();

            var urlParam = "drivers?";
            List<PagedDriverResult> results = GetListOfPagedResults<PagedDriverResult>(ref cn, urlParam, JobID, Debug);

            foreach (var p in results)
            {
                drivers.drivers.AddRange(p.driver);
            }

            return drivers;
        }
        /// <summary>
        /// Same flattening as the account-wide overload, with a for-vehicle filter added to the
        /// query.
        /// </summary>
        public static Drivers GetDrivers(ref NetworkfleetConnection cn, int VehicleId, Guid JobID, Boolean Debug)
        {
            Drivers drivers = new Drivers();

            var urlParam = String.Format("drivers?for-vehicle={0}&", VehicleId);
            List<PagedDriverResult> results = GetListOfPagedResults<PagedDriverResult>(ref cn, urlParam, JobID, Debug);

            foreach (var p in results)
            {
                drivers.drivers.AddRange(p.driver);
            }

            return drivers;
        }
        /// <summary>
        /// This endpoint is fetched with a single unpaged request. The object built on the first
        /// line is not what gets returned: the result is whatever the response body deserializes
        /// into.
        /// </summary>
        public static Inspections GetInspections(ref NetworkfleetConnection cn, int VehicleId, Guid JobID, Boolean Debug)
        {
            Inspections inspections = new Inspections();

            var urlParam = String.Format("inspections/{0}", VehicleId);
            if(Debug)
            {
                LogHelper.Log("Requesting " + baseUrl + urlParam, title, JobID, TraceEventType.Information);
            }
            // Blocks on the async call with .Result. CheckResponse may replace response with a
            // retried one, which is why it is passed by ref before the body is read.
            HttpResponseMessage response = cn.Client.GetAsync(urlParam).Result;
            CheckResponse(ref cn, ref response, urlParam, JobID, Debug);
            
            return JsonConvert.DeserializeObject<Inspections>(response.Content.ReadAsStringAsync().Result);
        }
        /// <summary>
        /// Collects the last buffer messages for one vehicle across all pages.
        /// </summary>
        public static LastBufferMessages GetLastBufferMessages(ref NetworkfleetConnection cn, int VehicleId, Guid JobID, Boolean Debug)
        {
            LastBufferMessages buffers = new LastBufferMessages();

            var urlParam = String.Format("lastBuffers/{0}?", VehicleId);
            List<PagedLastBufferMessageResult> results = GetListOfPagedResults<PagedLastBufferMessageResult>(ref cn, urlParam, JobID, Debug);

            foreach (var p in results)
            {
                buffers.messages.AddRange(p.lastBufferMessage);
            }

            return buffers;
        }
        /// <summary>
        /// Collects maintenance alerts for one vehicle; this uses the same alerts path as
        /// GetDeviceAlerts with a maintenance suffix.
        /// </summary>
        public static MaintenanceAlerts GetMaintenanceAlerts(ref NetworkfleetConnection cn, int VehicleId, Guid JobID, Boolean Debug)
        {
            MaintenanceAlerts alerts = new MaintenanceAlerts();

            var urlParam = String.Format("alerts/vehicle/{0}/maintenance?", VehicleId);
            List<PagedMaintenanceAlert> results = GetListOfPagedResults<PagedMaintenanceAlert>(ref cn, urlParam, JobID, Debug);

            foreach (var p in results)
            {
                alerts.alerts.AddRange(p.maintenanceAlert);
            }

            return alerts;
        }
        /// <summary>
        /// Fetched in one unpaged request. The returned Sensors is also what GetVehicleIdcMessages
        /// iterates to request each sensor's history.
        /// </summary>
        public static Sensors GetSensors(ref NetworkfleetConnection cn, int VehicleId, Guid JobID, Boolean Debug)
        {
            Sensors Sensors = new Sensors();

            var urlParam = String.Format("vehicles/{0}/sensors", VehicleId);
            if (Debug)
            {
                LogHelper.Log("Requesting " + baseUrl + urlParam, title, JobID, TraceEventType.Information);
            }
            HttpResponseMessage response = cn.Client.GetAsync(urlParam).Result;
            CheckResponse(ref cn, ref response, urlParam, JobID, Debug);

            return JsonConvert.DeserializeObject<Sensors>(response.Content.ReadAsStringAsync().Result);
        }
        /// <summary>
        /// Collects vehicle attributes for one vehicle across all pages.
        /// </summary>
        public static VehicleAttributes GetVehicleAttributes(ref NetworkfleetConnection cn, int VehicleId, Guid JobID, Boolean Debug)
        {
            VehicleAttributes vehicleAttributes = new VehicleAttributes();

            var urlParam = String.Format("vehicleAttributes?for-vehicle={0}&", VehicleId);
            List<PagedVehicleAttribute> results = GetListOfPagedResults<PagedVehicleAttribute>(ref cn, urlParam, JobID, Debug);

            foreach (var p in results)
            {
                vehicleAttributes.attributes.AddRange(p.vehicleAttribute);
            }

            return vehicleAttributes;
        }
        /// <summary>
        /// Collects the groups a vehicle belongs to across all pages.
        /// </summary>
        public static Groups GetVehicleGroups(ref NetworkfleetConnection cn, int VehicleId, Guid JobID, Boolean Debug)
        {
            Groups groups = new Groups();

            var urlParam = String.Format("groups?for-vehicle={0}&", VehicleId);
            List<PagedGroupResult> results = GetListOfPagedResults<PagedGroupResult>(ref cn, urlParam, JobID, Debug);

            foreach (var p in results)
            {
                groups.groups.AddRange(p.group);
            }

            return groups;
        }

        /// <summary>
        /// Normalizes a date range in place before any request is sent. An end in the future is
        /// clamped to the current UTC time. A start after the (possibly clamped) end logs an error
        /// and returns false, and callers then skip the request. For example, a start of tomorrow
        /// 09:00 with an end of tomorrow 10:00 first has its end clamped to now, then fails because
        /// the start is later than now.
        /// </summary>
        private static Boolean CleanDates(ref DateTime StartUtc, ref DateTime EndUtc, Guid JobID)
        {
            if( EndUtc > DateTime.UtcNow)
            {
                DateTime now = DateTime.UtcNow;
                // DateTime.UtcNow is read again here, so the clamped value can be slightly later
                // than the one used in the comparison above.
                LogHelper.Log("Adjusting future end date '" + EndUtc.ToString() + "' to '" + now.ToString(), title, JobID, TraceEventType.Information);
                EndUtc = now;
            }
            if(StartUtc > EndUtc)
            {
                LogHelper.Log("End date '" + EndUtc.ToString() + "' is before begin date '" + StartUtc.ToString() + "'. Requests will not be made.", title, JobID, TraceEventType.Error);
                return false;
            }

            return true;
        }
        /// <summary>
        /// Returns the diagnostic messages for a date range. startDate and stopDate record the
        /// range as requested, before CleanDates adjusts the local copies. If the range is
        /// rejected, the container comes back with no messages.
        /// </summary>
        public static DiagnosticMessages GetDiagnosticMessages(ref NetworkfleetConnection cn, int VehicleId, DateTime StartUtc, DateTime EndUtc, Guid JobID, Boolean Debug)
        {
            DiagnosticMessages diagnostics = new DiagnosticMessages();
            diagnostics.startDate = StartUtc;
            diagnostics.stopDate = EndUtc;

            if(CleanDates(ref StartUtc, ref EndUtc, JobID))
            { 
                string start = StartUtc.ToString(dateFormat);
                string end = EndUtc.ToString(dateFormat);

                // Both dates are sent as yyyy-MM-ddTHH:mm:ssZ strings, so any fraction of a second
                // is dropped from each bound.
                var urlParam = String.Format("diagnostics/vehicle/{0}?with-start-date={1}&with-end-date={2}&", VehicleId, start, end);
                List<PagedDiagnosticMessage> results = GetListOfPagedResults<PagedDiagnosticMessage>(ref cn, urlParam, JobID, Debug);

                foreach (var p in results)
                {
                    diagnostics.messages.AddRange(p.diagnosticMessage);
                }
            }

            return diagnostics;
        }
        /// <summary>
        /// Fetches driving statistics in one unpaged request for all types. On success the
        /// deserialized response replaces the object built here, so the startDate and stopDate set
        /// below only survive when the range is rejected.
        /// </summary>
        public static DrivingStatistics GetDrivingStatistics(ref NetworkfleetConnection cn, int VehicleId, DateTime StartUtc, DateTime EndUtc, Guid JobID, Boolean Debug)
        {
            DrivingStatistics driving = new DrivingStatistics();
            driving.startDate = StartUtc;
            driving.stopDate = EndUtc;

            if(CleanDates(ref StartUtc, ref EndUtc, JobID))
            {
                string start = StartUtc.ToString(dateFormat);
                string end = EndUtc.ToString(dateFormat);

                // This query string does not end in "&" because it is not passed through the
                // paging helper.
                var urlParam = String.Format("drivingStatistics?for-vehicle={0}&for-type={1}&with-start-date={2}&with-end-date={3}", VehicleId, "ALL", start, end);
                if (Debug)
                {
                    LogHelper.Log("Requesting " + baseUrl + urlParam, title, JobID, TraceEventType.Information);
                }
                HttpResponseMessage response = cn.Client.GetAsync(urlParam).Result;
                CheckResponse(ref cn, ref response, urlParam, JobID, Debug);

                driving = JsonConvert.DeserializeObject<DrivingStatistics>(response.Content.ReadAsStringAsync().Result);
            }

            return driving;
        }

        /// <summary>
        /// Splits a vehicle's GPS track into trips that start on key-on and end at the first
        /// key-off after it. LeewayTicks widens the fetch window on both sides. A zero leeway takes
        /// every message as it comes. A non-zero leeway requires a proper trip start and keeps only
        /// trips whose midpoint falls inside the requested range. IncludeMessages controls whether
        /// each trip keeps its raw messages.
        /// </summary>
        public static GpsTrips GetGpsTrips(ref NetworkfleetConnection cn, int VehicleId, DateTime TripStartUtc, DateTime TripEndUtc, long? LeewayTicks, Boolean IncludeMessages, Guid JobID, Boolean Debug)
        {
            long Leeway = 0;
            
            // With no leeway given, it defaults to the trip's own length, with a floor of five
            // minutes. For example, a 10:00–11:00 request gets a 60-minute leeway and fetches
            // 09:00–12:00, while a 10:00–10:03 request is widened by five minutes on each side,
            // fetching 09:55–10:08.
            if(LeewayTicks == null)
            {
                Leeway = (TripEndUtc.Ticks - TripStartUtc.Ticks);
                if (Leeway < TimeSpan.FromMinutes(5.0).Ticks)
                {
                    Leeway = TimeSpan.FromMinutes(5.0).Ticks;
                }
            }
            else
            {
                Leeway = LeewayTicks.Value;
            }

            int tripIndex = 0;
            // Starts as true, so with non-zero leeway the first message can only open a trip if it
            // is key-on and fully stationary. A key-on message that is already moving at the start
            // of the window is not taken as a trip start.
            bool wasLastKeyOn = true;
            GpsTrip currentTrip = null;
            // These messages arrive sorted by messageTime, and the state machine below depends on
            // that order.
            var gpsMessages = GetGpsMessages(ref cn, VehicleId, TripStartUtc, TripEndUtc, Leeway, JobID, Debug);
            GpsTrips trips = new GpsTrips();
            trips.startDate = TripStartUtc;
            trips.stopDate = TripEndUtc;

            foreach(var m in gpsMessages.messages)
            {
                // With zero leeway the condition short-circuits to true, so any message opens a
                // trip whenever none is open, including the key-off message straight after a trip
                // was closed.
                if(currentTrip == null)
                {
                    //non-zero leeway indicates RMI-issued trips, which sometimes begin stationary
                    if (Leeway == 0 || (m.keyOn && (!wasLastKeyOn || (m.avgSpeed == 0 && m.lastSpeed == 0 && m.maxSpeed == 0))))
                    {
                        if (Debug)
                            LogHelper.Log("Found trip start: messageId=" + m.id.ToString() + " messageTime=" + m.messageTime, title, JobID, TraceEventType.Information);

                        // The opening message's odometer and accuracy are read without null
                        // checks, so every message that can open a trip must carry both.
                        currentTrip = new GpsTrip
                        {
                            index = tripIndex,
                            startMessageTime = m.messageTime,
                            initialGpsMessage = new InitialGpsMessage
                            {
                                id = m.id,
                                messageTime = m.messageTime,
                                gatewayTime = m.gatewayTime,
                                satellite = m.satellite,
                                latitude = m.latitude,
                                longitude = m.longitude,
                                keyOn = m.keyOn,
                                parked = m.parked,
                                lastSpeed = m.lastSpeed,
                                avgSpeed = m.avgSpeed,
                                maxSpeed = m.maxSpeed,
                                heading = m.heading
                            },
                            initialOdometer = new InitialOdometer
                            {
                                readOnly = m.odometer.readOnly,
                                timestamp = m.odometer.timestamp,
                                units = m.odometer.units,
                                value = m.odometer.value
                            },
                            initialAccuracy = new InitialAccuracy
                            {
                                units = m.accuracy.units,
                                timestamp = m.accuracy.timestamp,
                                value = m.accuracy.value
                            },
                            gpsMessage = new List<GpsMessage>()
                        };
                    }
                }

                // Every message while a trip is open overwrites the final message, odometer and
                // accuracy, so after a close they describe the key-off message that ended the
                // trip.
                if (currentTrip != null)
                {
                    currentTrip.stopMessageTime = m.messageTime;
                    currentTrip.finalGpsMessage = new FinalGpsMessage
                    {
                        id = m.id,
                        messageTime = m.messageTime,
                        gatewayTime = m.gatewayTime,
                        satellite = m.satellite,
                        latitude = m.latitude,
                        longitude = m.longitude,
                        keyOn = m.keyOn,
                        parked = m.parked,
                        lastSpeed = m.lastSpeed,
                        avgSpeed = m.avgSpeed,
                        maxSpeed = m.maxSpeed,
                        heading = m.heading
                    };
                    currentTrip.finalOdometer = new FinalOdometer
                    {
                        readOnly = m.odometer.readOnly,
                        timestamp = m.odometer.timestamp,
                        units = m.odometer.units,
                        value = m.odometer.value
                    };
                    currentTrip.finalAccuracy = new FinalAccuracy
                    {
                        units = m.accuracy.units,
                        timestamp = m.accuracy.timestamp,
                        value = m.accuracy.value
                    };

                    if (IncludeMessages)
                    {
                        currentTrip.gpsMessage.Add(m);
                    }

                    // A trip ends on the transition from key-on to key-off, and that key-off
                    // message is the last one in the trip.
                    if (!m.keyOn && wasLastKeyOn)
                    {
                        //RMI doesn't provide enough leeway. Discard any trips that lie outside the requested range.
                        if (Leeway != 0)
                        {
                            // ParseExact throws if a messageTime does not match dateFormat
                            // exactly, which would abort the whole call.
                            DateTime cs = DateTime.ParseExact(currentTrip.startMessageTime, dateFormat, System.Globalization.CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind);
                            DateTime cs2 = DateTime.ParseExact(currentTrip.stopMessageTime, dateFormat, System.Globalization.CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind);
                            // The midpoint decides whether a trip belongs to the requested range.
                            // For example, a 09:50–10:10 trip has a midpoint of 10:00 and is kept
                            // for a 10:00–11:00 request, while a 09:30–10:10 trip has a midpoint
                            // of 09:50 and is discarded.
                            long tripMid = (cs.Ticks + cs2.Ticks) / 2;
                            if (tripMid >= TripStartUtc.Ticks && tripMid <= TripEndUtc.Ticks)
                            {
                                if (Debug)
                                    LogHelper.Log("Found trip stop: messageId=" + m.id.ToString() + " messageTime=" + m.messageTime, title, JobID, TraceEventType.Information);
                                trips.trips.Add(currentTrip);
                                // tripIndex only advances for kept trips, so the indexes of kept
                                // trips stay consecutive even when some are discarded.
                                tripIndex++;
                            }
                            else
                            {
                                if (Debug)
                                    LogHelper.Log("Discarding trip. Midpoint=" + new DateTime(tripMid).ToString() + " RequestStart=" + TripStartUtc.ToString() + " RequestStop=" + TripEndUtc.ToString(), title, JobID, TraceEventType.Information);
                            }
                        }
                        else
                        {
                            if (Debug)
                                LogHelper.Log("Found trip stop: messageId=" + m.id.ToString() + " messageTime=" + m.messageTime, title, JobID, TraceEventType.Information);

                            trips.trips.Add(currentTrip);
                            tripIndex++;
                        }

                        // Cleared whether the trip was kept or discarded, so the next message can
                        // open a new one.
                        currentTrip = null;
                    }
                }

                // Updated after the start and stop checks, so those checks compare each message
                // against the one before it.
                wasLastKeyOn = m.keyOn;
            }

            // A trip still open when the messages run out is kept only with zero leeway. With
            // non-zero leeway an unfinished trip is dropped.
            if (Leeway == 0 && currentTrip != null)
            {
                trips.trips.Add(currentTrip);
            }
            
            return trips;
        }
        /// <summary>
        /// Fetches every GPS message from StartUtc minus the leeway to EndUtc plus the leeway.
        /// startDate and stopDate keep the unwidened range. When messages are found, it records the
        /// first and last odometer readings and message times after sorting. If CleanDates rejects
        /// the widened range, the result has no messages and no summary fields.
        /// </summary>
        public static GpsMessages GetGpsMessages(ref NetworkfleetConnection cn, int VehicleId, DateTime StartUtc, DateTime EndUtc, long LeewayTicks, Guid JobID, Boolean Debug)
        {
            GpsMessages gps = new GpsMessages();
            gps.startDate = StartUtc;
            gps.stopDate = EndUtc;

            // The widened end often lies in the future for recent ranges, in which case CleanDates
            // pulls it back to the current time.
            DateTime FetchStartUtc = StartUtc.AddTicks(-LeewayTicks);
            DateTime FetchEndUtc = EndUtc.AddTicks(LeewayTicks);

            if(CleanDates(ref FetchStartUtc, ref FetchEndUtc, JobID))
            { 
                 string start = FetchStartUtc.ToString(dateFormat);
                 string end = FetchEndUtc.ToString(dateFormat);

                var urlParam = String.Format("locations/vehicle/{0}/track?with-start-date={1}&with-end-date={2}&", VehicleId, start, end);
                List<PagedGpsMessageResult> results = GetListOfPagedResults<PagedGpsMessageResult>(ref cn, urlParam, JobID, Debug);

                foreach (var p in results)
                {
                    gps.messages.AddRange(p.gpsMessage);
                }

                //just to be safe
                gps.messages.Sort(new Comparison<GpsMessage>(delegate (GpsMessage x, GpsMessage y)
                {
                    return x.messageTime.CompareTo(y.messageTime);
                }));

                if (gps.messages.Count > 0)
                {
                    gps.initialOdometer = new InitialOdometer
                    {
                        units = gps.messages[0].odometer.units,
                        readOnly = gps.messages[0].odometer.readOnly,
                        timestamp = gps.messages[0].odometer.timestamp,
                        value = gps.messages[0].odometer.value
                    };
                    gps.startMessageTime = gps.messages[0].messageTime;

                    // Index of the last message, whose odometer and time become the final values
                    // of the range.
                    int count = gps.messages.Count - 1;
                    gps.finalOdometer = new FinalOdometer
                    {
                        units = gps.messages[count].odometer.units,
                        readOnly = gps.messages[count].odometer.readOnly,
                        timestamp = gps.messages[count].odometer.timestamp,
                        value = gps.messages[count].odometer.value
                    };
                    gps.stopMessageTime = gps.messages[count].messageTime;
                }
            }

            return gps;
        }
       
        /// <summary>
        /// Finds one GPS message near StartUtc and one near EndUtc, skipping either side that is
        /// left as default(DateTime). Each side tries up to nine windows that widen quadratically
        /// before the point and linearly after it, stopping at the first window that returns any
        /// messages. The result holds zero, one or two messages, with the start message first when
        /// both are found.
        /// </summary>
        public static GpsMessages GetGpsMessagesSingle(ref NetworkfleetConnection cn, int VehicleId, DateTime StartUtc, DateTime EndUtc, Guid JobID, Boolean Debug)
        {
            GpsMessages GPSin_start = new GpsMessages();
            GpsMessages GPSin_end = new GpsMessages();
            GpsMessages gpsResult = new GpsMessages();

            if (StartUtc != new DateTime())
            {
                gpsResult.startDate = StartUtc;
                //widen the window around start until we find a message
                for (int i = 1; i < 10; i++)
                {
                    // For i = 1, 2, 3 … 9 the window runs from i² minutes before to i minutes
                    // after, so 1 before and 1 after, then 4 before and 2 after, and finally 81
                    // before and 9 after. Unlike the ranged methods, these dates do not pass
                    // through CleanDates.
                    DateTime startFetch = StartUtc.AddTicks(-TimeSpan.TicksPerMinute * i * i); //1,4,9,... minutes before
                    DateTime endFetch = StartUtc.AddTicks(TimeSpan.TicksPerMinute * i);

                    string start = startFetch.ToString(dateFormat);
                    string end = (endFetch).ToString(dateFormat);

                    var urlParam = String.Format("locations/vehicle/{0}/track?with-start-date={1}&with-end-date={2}&", VehicleId, start, end);
                    List<PagedGpsMessageResult> results = GetListOfPagedResults<PagedGpsMessageResult>(ref cn, urlParam, JobID, Debug);

                    foreach (var p in results)
                    {
                        GPSin_start.messages.AddRange(p.gpsMessage);
                    }

                    if (GPSin_start.messages.Count > 0)
                    {
                        // The pick is the message closest to startFetch, the early edge of the
                        // current window, not to StartUtc itself.
                        GpsMessage result = ClosestTo(GPSin_start.messages, startFetch);
                        gpsResult.messages.Add(result);
                        gpsResult.initialOdometer = new InitialOdometer
                        {
                            units = result.odometer.units,
                            readOnly = result.odometer.readOnly,
                            timestamp = result.odometer.timestamp,
                            value = result.odometer.value
                        };
                        // At this point the list holds only this start message, so index 0 is the
                        // result just added.
                        gpsResult.startMessageTime = gpsResult.messages[0].messageTime;
                        break;
                    }
                }
            }

            if (EndUtc != new DateTime())
            {
                gpsResult.stopDate = EndUtc;
                // Repeats the widening search around EndUtc and sets the final odometer and stop
                // time from its pick.
                for (int i = 1; i < 10; i++)
                {
                    DateTime startFetch = EndUtc.AddTicks(-TimeSpan.TicksPerMinute * i * i); //1,4,9,... minutes before
                    DateTime endFetch = EndUtc.AddTicks(TimeSpan.TicksPerMinute * i);
                    string start = startFetch.ToString(dateFormat);
                    string end = endFetch.ToString(dateFormat);

                    var urlParam = String.Format("locations/vehicle/{0}/track?with-start-date={1}&with-end-date={2}&", VehicleId, start, end);
                    List<PagedGpsMessageResult> results = GetListOfPagedResults<PagedGpsMessageResult>(ref cn, urlParam, JobID, Debug);

                    foreach (var p in results)
                    {
                        GPSin_end.messages.AddRange(p.gpsMessage);
                    }

                    if (GPSin_end.messages.Count > 0)
                    {
                        // As on the start side, the distance is measured from this window's early
                        // edge.
                        GpsMessage result = ClosestTo(GPSin_end.messages, startFetch);
                        gpsResult.messages.Add(result);
                        gpsResult.finalOdometer = new FinalOdometer
                        {
                            units = result.odometer.units,
                            readOnly = result.odometer.readOnly,
                            timestamp = result.odometer.timestamp,
                            value = result.odometer.value
                        };

                        gpsResult.stopMessageTime = result.messageTime;
                        break;
                    }
                }
            }
            return gpsResult;
        }
        /// <summary>
        /// Returns the message whose parsed time has the smallest absolute distance from target, or
        /// null for an empty list. The strict comparison keeps the earliest entry in list order
        /// when two distances tie.
        /// </summary>
        private static GpsMessage ClosestTo(List<GpsMessage> collection, DateTime target)
        {
            GpsMessage result = null;
            DateTime thisMessageTime;
            long closest = long.MaxValue;
            long difference;
            foreach (var g in collection)
            {
                // The TryParse result is ignored. A message whose time fails to parse is measured
                // as DateTime.MinValue, which puts it far from any realistic target.
                DateTime.TryParse(g.messageTime, CultureInfo.InvariantCulture, DateTimeStyles.AssumeUniversal, out thisMessageTime);
                difference = (target - thisMessageTime).Duration().Ticks;
                if (closest > difference)
                {
                    closest = difference;
                    result = g;
                }
            }
            return result;
        }

        /// <summary>
        /// Collects health buffer messages for a vehicle over a cleaned date range. startDate and
        /// stopDate record the range as requested.
        /// </summary>
        public static HealthBufferMessages GetHealthBufferMessages(ref NetworkfleetConnection cn, int VehicleId, DateTime StartUtc, DateTime EndUtc, Guid JobID, Boolean Debug)
        {
            HealthBufferMessages buffers = new HealthBufferMessages();
            buffers.startDate = StartUtc;
            buffers.stopDate = EndUtc;

            if(CleanDates(ref StartUtc, ref EndUtc, JobID))
            { 
                string start = StartUtc.ToString(dateFormat);
                string end = EndUtc.ToString(dateFormat);

                var urlParam = String.Format("healthBuffers/{0}?with-start-date={1}&with-end-date={2}&", VehicleId, start, end);
                List<PagedHealthBufferMessage> results = GetListOfPagedResults<PagedHealthBufferMessage>(ref cn, urlParam, JobID, Debug);

                foreach (var p in results)
                {
                    buffers.messages.AddRange(p.healthBufferMessage);
                }
            }

            return buffers;
        }
        /// <summary>
        /// Collects service records for a vehicle over a cleaned date range. An invalid range
        /// yields an empty container.
        /// </summary>
        public static ServiceRecords GetServiceRecords(ref NetworkfleetConnection cn, int VehicleId, DateTime StartUtc, DateTime EndUtc, Guid JobID, Boolean Debug)
        {
            ServiceRecords service = new ServiceRecords();
            service.startDate = StartUtc;
            service.stopDate = EndUtc;

            if(CleanDates(ref StartUtc, ref EndUtc, JobID))
            {
                string start = StartUtc.ToString(dateFormat);
                string end = EndUtc.ToString(dateFormat);

                var urlParam = String.Format("serviceRecords?for-vehicle={0}&with-start-date={1}&with-end-date={2}&", VehicleId, start, end);
                List<PagedServiceRecord> results = GetListOfPagedResults<PagedServiceRecord>(ref cn, urlParam, JobID, Debug);

                foreach (var p in results)
                {
                    service.service.AddRange(p.serviceRecord);
                }
            }
            return service;
        }
        /// <summary>
        /// Requests the history of each sensor in turn with one unpaged call per sensor, using the
        /// same cleaned range for all of them, and concatenates the messages. Sensors must not be
        /// null; an empty sensor list produces no requests.
        /// </summary>
        public static VehicleIdcMessages GetVehicleIdcMessages(ref NetworkfleetConnection cn, int VehicleId, Sensors Sensors, DateTime StartUtc, DateTime EndUtc, Guid JobID, Boolean Debug)
        {
            VehicleIdcMessages messages = new VehicleIdcMessages();
            messages.startDate = StartUtc;
            messages.stopDate = EndUtc;

            if (CleanDates(ref StartUtc, ref EndUtc, JobID))
            {
                string start = StartUtc.ToString(dateFormat);
                string end = EndUtc.ToString(dateFormat);

                foreach (var s in Sensors.sensor)
                {
                    var urlParam = String.Format("sensors/vehicle/{0}/history?for-sensor={1}&with-start-date={2}&with-end-date={3}", VehicleId, s.id, start, end);
                    if (Debug)
                    {
                        LogHelper.Log("Requesting " + baseUrl + urlParam, title, JobID, TraceEventType.Information);
                    }
                    HttpResponseMessage response = cn.Client.GetAsync(urlParam).Result;
                    CheckResponse(ref cn, ref response, urlParam, JobID, Debug);

                    // Each response is deserialized into its own container, and only its messages
                    // are copied over, so the range fields of the result come from the arguments.
                    var data = JsonConvert.DeserializeObject<VehicleIdcMessages>(response.Content.ReadAsStringAsync().Result);
                    foreach (var m in data.messages)
                    {
                        messages.messages.Add(m);
                    }
                }
            }

            return messages;
        }

        /// <summary>
        /// Requests pages of 100 items until the server-reported index plus count reaches its
        /// total. Each page is deserialized twice: once as T for the caller, and once as Paged to
        /// read the paging fields. BaseUri must end in "?" or "&amp;". The do-while always sends at
        /// least one request, even when the total is zero.
        /// </summary>
        private static List<T> GetListOfPagedResults<T>(ref NetworkfleetConnection cn, string BaseUri, Guid JobID, Boolean Debug) where T : class, new()
        { 

            List<T> results = new List<T>();

            const int numPerPage = 100;
            int pagedIndex = 0;
            int total = 0;
            do
            {
                // For example, with a total of 250 the loop sends index=0, index=100 and
                // index=200; the last page reports count 50, the next index is 250, and the loop
                // stops after three requests.
                string upperBoundary = BaseUri + String.Format("index={0}&limit={1}", pagedIndex, numPerPage);
                if(Debug)
                {
                    LogHelper.Log("Requesting " + baseUrl + upperBoundary, title, JobID, TraceEventType.Information);
                }
                HttpResponseMessage response = cn.Client.GetAsync(upperBoundary).Result;
                CheckResponse(ref cn, ref response, upperBoundary, JobID, Debug);

                string responseBody = response.Content.ReadAsStringAsync().Result;
                T pagedResult = JsonConvert.DeserializeObject<T>(responseBody);
                results.Add(pagedResult);

                var paged = JsonConvert.DeserializeObject<Paged>(responseBody);
                total = paged.total;
                // The next index comes from what the server says it returned, not from numPerPage,
                // so pages shorter than the limit do not cause items to be skipped.
                pagedIndex = paged.index + paged.count;
            }
            while (pagedIndex < total);

            if(Debug)
            {
                LogHelper.Log("Received " + results.Count.ToString() + " PagedResults", title, JobID, TraceEventType.Information);
            }
               
            return results;
        }

        /// <summary>
        /// Returns silently on any success status. On the first 401 it calls cn.RefreshAuth,
        /// resends the same GET and checks the new response with RequestCount 2, so there is at
        /// most one retry. Any other failure, including a second 401, throws an Exception carrying
        /// the full URI, numeric status and response body.
        /// </summary>
        private static void CheckResponse(ref NetworkfleetConnection cn, ref HttpResponseMessage Response, string uri, Guid JobID, Boolean Debug, int RequestCount=1)
        {
            //all's well
            if (Response.IsSuccessStatusCode)
            {
                return;
            }
            else if (RequestCount == 1 && Response.StatusCode == System.Net.HttpStatusCode.Unauthorized)
            {
                cn.RefreshAuth();
                if (Debug)
                {
                    LogHelper.Log("Requesting " + baseUrl + uri, title, JobID, TraceEventType.Information);
                }
                // Response is a ref parameter, so the caller goes on to read the body of this
                // retried response rather than the original 401.
                Response = cn.Client.GetAsync(uri).Result;
                CheckResponse(ref cn, ref Response, uri, JobID, Debug, RequestCount + 1);
                return;
            }

            string msg = Response.Content.ReadAsStringAsync().Result;
            if(Response.Content != null)
            {
                Response.Content.Dispose();
            }
            // The message combines baseUrl with the relative URI, so it shows the full address
            // that was requested.
            throw new Exception(String.Format("Error in Networkfleet request: Uri: {0} Status Code: {1} Message: {2}", baseUrl + uri, (int)Response.StatusCode, msg));
        }
    }
}
