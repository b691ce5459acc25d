/*
 * Holds MaintenanceAlert items in a list the constructor creates empty, with no date bounds.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class MaintenanceAlerts {
        public List<MaintenanceAlert> alerts;

        public MaintenanceAlerts() {
            this.alerts = new List<MaintenanceAlert>();
        }
    }
}
