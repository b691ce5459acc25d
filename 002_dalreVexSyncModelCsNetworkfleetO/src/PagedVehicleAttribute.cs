/*
 * One page of vehicle attributes with "@type", index, limit, count and total; the attribute list
 * starts empty, not null.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class PagedVehicleAttribute {
        [Newtonsoft.Json.JsonProperty("@type")]
        public string type;
        public int index;
        public int limit;
        public int count;
        public int total;
        public List<VehicleAttribute> vehicleAttribute;

        public PagedVehicleAttribute() {
            this.vehicleAttribute = new List<VehicleAttribute>();
        }
    }
}
