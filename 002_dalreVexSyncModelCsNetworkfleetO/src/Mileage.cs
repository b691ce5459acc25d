/*
 * A mileage value with units and timestamp read from the "@units" and "@timestamp" keys.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Mileage {
        [Newtonsoft.Json.JsonProperty("@units")]
        public string units;
        [Newtonsoft.Json.JsonProperty("@timestamp")]
        public string timestamp;
        public double value;
    }
}
