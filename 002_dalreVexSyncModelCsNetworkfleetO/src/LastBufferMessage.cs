/*
 * A subset of HealthBufferMessage: the same fields up to gpsAccuracyBuffer, without temperatures,
 * revisions or key times. With no constructor, odometer and gpsAccuracyBuffer stay null when
 * absent.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class LastBufferMessage {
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
        public Odometer odometer;
        public double latitude;
        public double longitude;
        public GpsAccuracyBuffer gpsAccuracyBuffer;
    }
}
