/*
 * A named vehicle attribute with a VehicleIds list; vehicleIds is created ahead of time, and the
 * timestamps are not.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class VehicleAttribute {
        [Newtonsoft.Json.JsonProperty("@id")]
        public int id;
        public string name;
        public string description;
        public CreatedTimestamp createdTimestamp;
        public ModifiedTimestamp modifiedTimestamp;
        public VehicleIds vehicleIds;

        public VehicleAttribute() {
            this.vehicleIds = new VehicleIds();
        }
    }
}
