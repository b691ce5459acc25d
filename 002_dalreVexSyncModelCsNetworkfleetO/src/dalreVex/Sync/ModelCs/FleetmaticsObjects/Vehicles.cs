/*
 * Holds items of this namespace's Vehicle type in a list created empty.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.FleetmaticsObjects {
    public class Vehicles {
        public List<Vehicle> vehicles;

        public Vehicles() {
            this.vehicles = new List<Vehicle>();
        }
    }
}
