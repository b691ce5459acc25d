/*
 * A text odometer type with a "@readOnly" marker also kept as text.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class OdometerType {
        [Newtonsoft.Json.JsonProperty("@readOnly")]
        public string readOnly;
        public string value;
    }
}
