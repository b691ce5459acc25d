/*
 * The odometer shape also used by InitialOdometer and FinalOdometer: string units, timestamp and
 * readOnly, and a double value.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Odometer {
        [Newtonsoft.Json.JsonProperty("@units")]
        public string units;
        [Newtonsoft.Json.JsonProperty("@timestamp")]
        public string timestamp;
        [Newtonsoft.Json.JsonProperty("@readOnly")]
        public string readOnly;
        public double value;
    }
}
