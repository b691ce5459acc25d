/*
 * An interval value whose field named unit binds to the "@units" key.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class NotificationInterval {
        [Newtonsoft.Json.JsonProperty("@units")]
        public string unit;
        public int value;
    }
}
