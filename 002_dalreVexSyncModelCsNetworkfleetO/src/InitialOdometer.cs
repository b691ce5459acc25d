/*
 * An odometer reading shaped like FinalOdometer and Odometer: string units, timestamp and
 * readOnly, and a double value.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class InitialOdometer {
        [Newtonsoft.Json.JsonProperty("@units")]
        public string units;
        [Newtonsoft.Json.JsonProperty("@timestamp")]
        public string timestamp;
        [Newtonsoft.Json.JsonProperty("@readOnly")]
        public string readOnly;
        public double value;
    }
}
