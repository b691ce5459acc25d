/*
 * One page of maintenance alerts with "@type", index, limit, count and total; the alert list
 * starts empty, not null.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class PagedMaintenanceAlert {
        [Newtonsoft.Json.JsonProperty("@type")]
        public string type;
        public int index;
        public int limit;
        public int count;
        public int total;
        public List<MaintenanceAlert> maintenanceAlert;

        public PagedMaintenanceAlert() {
            this.maintenanceAlert = new List<MaintenanceAlert>();
        }
    }
}
