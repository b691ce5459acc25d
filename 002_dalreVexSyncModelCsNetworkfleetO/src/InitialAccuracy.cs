/*
 * Same shape as Accuracy and FinalAccuracy: units, a timestamp and a double value.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class InitialAccuracy {
        [Newtonsoft.Json.JsonProperty("@units")]
        public string units;
        public string timestamp;
        public double value;
    }
}
