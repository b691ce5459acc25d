/*
 * Collects service records in the list named service, with DateTime bounds that default to
 * DateTime.MinValue.
 */
using System;
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class ServiceRecords {
        public List<ServiceRecord> service;
        public DateTime startDate;
        public DateTime stopDate;

        public ServiceRecords() {
            this.service = new List<ServiceRecord>();
        }
    }
}
