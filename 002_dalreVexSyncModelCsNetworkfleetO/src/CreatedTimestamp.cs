/*
 * A timestamp kept as text, with a boolean "@readOnly" flag from JSON.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class CreatedTimestamp {
        [Newtonsoft.Json.JsonProperty("@readOnly")]
        public bool readOnly;
        public string value;
    }
}
