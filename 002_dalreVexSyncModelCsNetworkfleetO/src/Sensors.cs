/*
 * Holds Sensor items in the list named sensor, which the constructor creates empty.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Sensors {
        public List<Sensor> sensor;
        public Sensors() {
            this.sensor = new List<Sensor>();
        }
    }
}
