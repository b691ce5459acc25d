/*
 * A phone number with id, type and extension read from "@"-prefixed keys; the number itself is the
 * value text.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class PhoneNumber {
        [Newtonsoft.Json.JsonProperty("@id")]
        public int id;
        [Newtonsoft.Json.JsonProperty("@type")]
        public string type;
        [Newtonsoft.Json.JsonProperty("@extension")]
        public string extension;
        public string value;
    }
}
