/*
 * Holds VehicleAttribute items in the list named attributes, which the constructor creates empty.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class VehicleAttributes {
        public List<VehicleAttribute> attributes;

        public VehicleAttributes() {
            this.attributes = new List<VehicleAttribute>();
        }
    }
}
