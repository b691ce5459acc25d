/*
 * Vehicle ids held in a list the constructor creates empty, not null.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class VehicleIds {
        public List<int> id;

        public VehicleIds() {
            this.id = new List<int>();
        }
    }
}
