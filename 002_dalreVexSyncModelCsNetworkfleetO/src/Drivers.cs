/*
 * Holds Driver items in a list the constructor creates empty.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Drivers {
        public List<Driver> drivers;
        public Drivers() {
            this.drivers = new List<Driver>();
        }
    }
}
