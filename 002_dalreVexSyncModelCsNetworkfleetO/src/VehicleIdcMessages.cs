/*
 * Collects VehicleIdcMessage items with DateTime bounds that default to DateTime.MinValue; the
 * list starts empty.
 */
using System;
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class VehicleIdcMessages {
        public List<VehicleIdcMessage> messages;
        public DateTime startDate;
        public DateTime stopDate;

        public VehicleIdcMessages() {
            this.messages = new List<VehicleIdcMessage>();
        }
    }
}
