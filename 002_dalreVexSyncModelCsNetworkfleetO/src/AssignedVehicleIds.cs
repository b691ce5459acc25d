/*
 * Lists vehicle ids with a "@readOnly" marker kept as a string; the id list starts empty rather
 * than null.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class AssignedVehicleIds {
        [Newtonsoft.Json.JsonProperty("@readOnly")]
        public string readOnly;

        public List<int> id;

        public AssignedVehicleIds() {
            this.id = new List<int>();
        }
    }
}
