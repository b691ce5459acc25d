/*
 * One page of vehicles with "@type", index, count and total but no limit field; the vehicle list
 * starts empty.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class PagedVehicleResult {
        [Newtonsoft.Json.JsonProperty("@type")]
        public string type;
        public int index;
        public int count;
        public int total;
        public List<Vehicle> vehicle;

        public PagedVehicleResult() {
            this.vehicle = new List<Vehicle>();
        }
    }
}
