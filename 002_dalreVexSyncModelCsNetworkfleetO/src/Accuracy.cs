/*
 * Holds one accuracy reading: units from the "@units" key, a timestamp and a value.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Accuracy {
        [Newtonsoft.Json.JsonProperty("@units")]
        public string units;
        public string timestamp;
        public double value;
    }
}
