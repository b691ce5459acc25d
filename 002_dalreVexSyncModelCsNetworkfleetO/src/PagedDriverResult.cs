/*
 * One page of drivers: "@type", paging counters, and a driver list created empty, ready to receive
 * deserialized items.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class PagedDriverResult {
        [Newtonsoft.Json.JsonProperty("@type")]
        public string type;
        public int index;
        public int limit;
        public int count;
        public int total;
        public List<Driver> driver;

        public PagedDriverResult() {
            this.driver = new List<Driver>();
        }
    }
}
