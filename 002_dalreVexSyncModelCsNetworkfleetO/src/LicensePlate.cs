/*
 * A plate value with state and country read from the "@state" and "@country" keys.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class LicensePlate {
        [Newtonsoft.Json.JsonProperty("@state")]
        public string state;
        [Newtonsoft.Json.JsonProperty("@country")]
        public string country;
        public string value;
    }
}
