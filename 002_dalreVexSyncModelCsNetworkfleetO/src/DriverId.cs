/*
 * An int driver id with a "@readOnly" marker kept as a string.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class DriverId {
        [Newtonsoft.Json.JsonProperty("@readOnly")]
        public string readOnly;
        public int value;
    }
}
