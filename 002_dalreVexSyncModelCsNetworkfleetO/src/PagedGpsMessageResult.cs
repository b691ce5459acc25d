/*
 * One page of GPS messages with "@type" and paging counters; the constructor creates the message
 * list empty.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class PagedGpsMessageResult {
        [Newtonsoft.Json.JsonProperty("@type")]
        public string type;
        public int index;
        public int limit;
        public int count;
        public int total;
        public List<GpsMessage> gpsMessage;

        public PagedGpsMessageResult() {
            this.gpsMessage = new List<GpsMessage>();
        }
    }
}
