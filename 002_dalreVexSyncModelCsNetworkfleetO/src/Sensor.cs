/*
 * A sensor definition with number, name, description, on and off names and status; its timestamps
 * stay null when absent.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Sensor {
        [Newtonsoft.Json.JsonProperty("@id")]
        public int id;
        public int sensorNumber;
        public string name;
        public string description;
        public string onName;
        public string offName;
        public string status;
        public CreatedTimestamp createdTimestamp;
        public ModifiedTimestamp modifiedTimestamp;
    }
}
