/*
 * Binds an alert recipient: its "@id" key, an email address and an SMS flag.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class ActivityAlertEmail {
        [Newtonsoft.Json.JsonProperty("@id")]
        public int id;
        public string emailAddress;
        public bool sms;
    }
}
