/*
 * One page of health buffer messages: "@type", index, limit, count and total, with the messages in
 * a list created empty.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class PagedHealthBufferMessage {
        [Newtonsoft.Json.JsonProperty("@type")]
        public string type;
        public int index;
        public int limit;
        public int count;
        public int total;
        public List<HealthBufferMessage> healthBufferMessage;

        public PagedHealthBufferMessage() {
            this.healthBufferMessage = new List<HealthBufferMessage>();
        }
    }
}
