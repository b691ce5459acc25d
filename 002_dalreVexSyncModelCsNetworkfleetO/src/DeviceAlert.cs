/*
 * Binds one device alert. "@id" and "@status" come from attribute-style keys, and every other
 * field matches by name. No constructor creates the nested timestamp and odometer objects, so each
 * stays null when its key is absent.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class DeviceAlert {
        [Newtonsoft.Json.JsonProperty("@id")]
        public int id;
        [Newtonsoft.Json.JsonProperty("@status")]
        public string status;

        public string name;
        public int vehicleId;
        public CreatedTimestamp createdTimestamp;
        public ModifiedTimestamp modifiedTimestamp;
        public InitialOdometer initialOdometer;
        public FinalOdometer lastOdometer;
        public double lastEngineHours;
        public string technicalDescription;
        public string nwfDescription;
        public string type;
        public int severity;
        public string licensePlate;
        public string alertStatus;
        public string alertValue;
        public bool allowDelete;
    }
}
