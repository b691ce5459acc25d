/*
 * A service record with id and status from "@" keys, service date and final status as text, a
 * Mileage reading, a vehicle id and a vin; the nested objects stay null when absent.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class ServiceRecord {
        [Newtonsoft.Json.JsonProperty("@id")]
        public int id;
        [Newtonsoft.Json.JsonProperty("@status")]
        public string status;
        public string serviceDate;
        public Mileage mileage;
        public string finalStatus;
        public string serviceDescription;
        public int vehicleId;
        public string vin;
        public CreatedTimestamp createdTimestamp;
        public ModifiedTimestamp modifiedTimestamp;
    }
}
