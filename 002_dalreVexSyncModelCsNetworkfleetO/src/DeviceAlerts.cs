/*
 * Collects DeviceAlert items in a list created empty, so a missing key leaves an empty list, not
 * null.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class DeviceAlerts {
        public List<DeviceAlert> alerts;

        public DeviceAlerts() {
            this.alerts = new List<DeviceAlert>();
        }
    }
}
