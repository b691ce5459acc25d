/*
 * One page of last buffer messages: "@type", index, limit, count and total, with the messages in a
 * list created empty.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class PagedLastBufferMessageResult {
        [Newtonsoft.Json.JsonProperty("@type")]
        public string type;
        public int index;
        public int limit;
        public int count;
        public int total;
        public List<LastBufferMessage> lastBufferMessage;

        public PagedLastBufferMessageResult() {
            this.lastBufferMessage = new List<LastBufferMessage>();
        }
    }
}
