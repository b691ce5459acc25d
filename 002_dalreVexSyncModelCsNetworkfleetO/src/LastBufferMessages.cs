/*
 * Holds LastBufferMessage items in a list created empty; unlike the other collections, it has no
 * date bounds.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class LastBufferMessages {
        public List<LastBufferMessage> messages;
        public LastBufferMessages() {
            this.messages = new List<LastBufferMessage>();
        }
    }
}
