/*
 * A group with a parent id, a name, a description and lists of user and vehicle ids.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Group {
        [Newtonsoft.Json.JsonProperty("@id")]
        public int id;
        public int parentId;
        public string name;
        public string description;
        public UserIds userIds;
        public VehicleIds vehicleIds;
        public CreatedTimestamp createdTimestamp;
        public ModifiedTimestamp modifiedTimestamp;

        /// <summary>
        /// The id wrappers are created ahead of time so their lists are usable at once; the
        /// timestamps stay null.
        /// </summary>
        public Group() {
            this.userIds = new UserIds();
            this.vehicleIds = new VehicleIds();
        }
    }
}
