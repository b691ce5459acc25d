/*
 * Holds only a list of VehicleIdcMessage items, created empty, with no paging counters.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class PagedVehicleIdcMessage {
        public List<VehicleIdcMessage> vehicleIdcMessage;

        public PagedVehicleIdcMessage() {
            this.vehicleIdcMessage = new List<VehicleIdcMessage>();
        }
    }
}
