/*
 * Plain data holders for vehicle readings: VehicleStatus holds one reading with its place, timing
 * and named Sensor values, and VehicleStatusList groups readings with a date range and first and
 * last positions. Both constructors create their lists, so callers can add items at once.
 */
using System;
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.FleetmaticsObjects
{
    public class VehicleStatus
    {
        public string AddressCity;
        public string AddressLine1;
        public string AddressLine2;
        public string AddressState;
        public string AddressZip;
        public int AnalogReading;
        public string AnalogReadingValue1;
        public string AnalogReadongValue2;
        public short Degress;
        public double DeltaDistance;
        public int DeltaTime;
        public int DeviceId;
        public string DeviceTimeZone;
        public int DeviceTimeZoneOffset;
        public short Direction;
        public string DirectionName;
        public int DisplayState;
        public int DriverId;
        public int EngineMinutes;
        public string GeoFenceName;
        public int IdleTime;
        /// <summary>
        /// These are null when no idle or ignition start time is known; the non-nullable timestamps
        /// below instead default to DateTime.MinValue when unset.
        /// </summary>
        public DateTime? IdleTimeStartUTC;
        public DateTime? IgnitionOnUTC;
        public string IgnitionText;
        public DateTime LastLocalUpdate;
        public string LastUpdate;
        public double Latitude;
        public double Longitude;
        public DateTime MovementUTC;
        public byte SensorBits;
        public List<Sensor> SensorValues;
        public string State;
        public double TotalDistance;
        public DateTime UpdateUTC;

        public VehicleStatus()
        {
            SensorValues = new List<Sensor>();
        }
        
    }

    public class VehicleStatusList
    {
        /// <summary>
        /// These fields are not worked out from vehicleStatusList here, so whoever fills the list
        /// must also set them.
        /// </summary>
        public DateTime startDate;
        public DateTime stopDate;
        public DateTime firstStatusDate;
        public DateTime lastStatusDate;
        public double firstLatitude;
        public double firstLongitude;
        public double lastLatitude;
        public double lastLongitude;
        public List<VehicleStatus> vehicleStatusList;

        public VehicleStatusList()
        {
            vehicleStatusList = new List<VehicleStatus>();
        }
    }

    public class Sensor
    {
        public string SensorName;
        public string SensorValue;
    }
    
    /// <summary>
    /// This is a separate type from the NetworkfleetObjects enum of the same name; VehicleId is 0
    /// and ClientVehicleId is 1.
    /// </summary>
    public enum VehicleQueryType
    {
        VehicleId,
        ClientVehicleId
    }
}
