/*
 * An odometer reading whose units, timestamp and readOnly come from "@" keys as strings; value is
 * a double and reads 0 when absent.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class FinalOdometer {
        [Newtonsoft.Json.JsonProperty("@units")]
        public string units;
        [Newtonsoft.Json.JsonProperty("@timestamp")]
        public string timestamp;
        [Newtonsoft.Json.JsonProperty("@readOnly")]
        public string readOnly;
        public double value;
    }
}
