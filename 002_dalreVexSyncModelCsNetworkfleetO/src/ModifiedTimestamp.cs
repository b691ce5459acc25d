/*
 * Same shape as CreatedTimestamp: a text value and a boolean "@readOnly" flag.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class ModifiedTimestamp {
        [Newtonsoft.Json.JsonProperty("@readOnly")]
        public bool readOnly;
        public string value;
    }
}
