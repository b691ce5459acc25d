/*
 * One device health report: voltages, signal strength, reset and trip counts, firmware and base
 * revisions, temperatures, run and key times, position and odometer. Numeric fields default to 0
 * when absent, so a real 0 cannot be told from a missing value.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class HealthBufferMessage {
        [Newtonsoft.Json.JsonProperty("@id")]
        public int id;
        public string messageTime;
        public string gatewayTime;
        public bool satellite;
        public double batteryVoltage;
        public int modemSignalStrength;
        public int numberOfResets;
        public int firmwareId;
        public int schemaId;
        public int runTime;
        public int upTime;
        public int numberOfTrips;
        /// <summary>
        /// The class has no constructor, so odometer and gpsAccuracyBuffer stay null when their
        /// keys are missing.
        /// </summary>
        public Odometer odometer;
        public double latitude;
        public double longitude;
        public GpsAccuracyBuffer gpsAccuracyBuffer;
        public double batteryVoltageEngineOff;
        public string gpsAntennaStatus;
        public int currentTemperature;
        public int minimumTemperature;
        public int maximumTemperature;
        public double baseRevision;
        public double firmwareRevision;
        public int baseId;
        public int patch;
        public int keyOnTime;
        public int keyOffTime;
    }
}
