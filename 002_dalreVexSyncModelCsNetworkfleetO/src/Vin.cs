namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Vin {
        [Newtonsoft.Json.JsonProperty("@readOnly")]
        public bool readOnly;
        public string value;
    }
}
