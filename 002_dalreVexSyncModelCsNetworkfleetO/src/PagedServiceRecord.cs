/*
 * One page of service records with "@type" and paging counters; the constructor creates the record
 * list empty.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class PagedServiceRecord {
        [Newtonsoft.Json.JsonProperty("@type")]
        public string type;
        public int index;
        public int limit;
        public int count;
        public int total;
        public List<ServiceRecord> serviceRecord;

        public PagedServiceRecord() {
            this.serviceRecord = new List<ServiceRecord>();
        }
    }
}
