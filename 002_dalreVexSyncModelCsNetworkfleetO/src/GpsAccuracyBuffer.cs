/*
 * An accuracy value with its units taken from the "@units" key.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class GpsAccuracyBuffer {
        [Newtonsoft.Json.JsonProperty("@units")]
        public string units;
        public double value;
    }
}
