/*
 * Collects health messages with DateTime startDate and stopDate, which default to
 * DateTime.MinValue; the list starts empty.
 */
using System;
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class HealthBufferMessages {
        public List<HealthBufferMessage> messages;
        public DateTime startDate;
        public DateTime stopDate;

        public HealthBufferMessages() {
            this.messages = new List<HealthBufferMessage>();
        }
    }
}
