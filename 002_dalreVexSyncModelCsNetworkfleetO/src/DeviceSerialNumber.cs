/*
 * A serial number kept as text, with a boolean "@readOnly" flag.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class DeviceSerialNumber {
        [Newtonsoft.Json.JsonProperty("@readOnly")]
        public bool readOnly;
        public string value;
    }
}
