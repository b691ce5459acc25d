/*
 * One page of device alerts: "@type", the index, limit, count and total counters, and the alerts
 * in a list that starts empty.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class PagedDeviceAlert {
        [Newtonsoft.Json.JsonProperty("@type")]
        public string type;
        public int index;
        public int limit;
        public int count;
        public int total;
        public List<DeviceAlert> deviceAlert;

        public PagedDeviceAlert() {
            this.deviceAlert = new List<DeviceAlert>();
        }
    }
}
