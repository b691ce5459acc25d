/*
 * An engine run time reading with three attribute-style keys; every field, including value, is a
 * string.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class EngineRunTime {
        [Newtonsoft.Json.JsonProperty("@isTracked")]
        public string isTracked;
        [Newtonsoft.Json.JsonProperty("@timestamp")]
        public string timestamp;
        [Newtonsoft.Json.JsonProperty("@readOnly")]
        public string readOnly;
        public string value;
    }
}
