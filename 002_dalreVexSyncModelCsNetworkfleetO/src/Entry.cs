/*
 * A key/value pair whose key comes from the "@key" JSON name.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Entry {
        [Newtonsoft.Json.JsonProperty("@key")]
        public string key;
        public string value;
    }
}
