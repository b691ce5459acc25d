/*
 * Same shape as Accuracy and InitialAccuracy: units, a timestamp and a double value.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class FinalAccuracy {
        [Newtonsoft.Json.JsonProperty("@units")]
        public string units;
        public string timestamp;
        public double value;
    }
}
