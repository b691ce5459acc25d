/*
 * Collects diagnostic messages alongside startDate and stopDate; unset dates keep
 * DateTime.MinValue, and the list starts empty.
 */
using System;
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class DiagnosticMessages {
        public List<DiagnosticMessage> messages;
        public DateTime startDate;
        public DateTime stopDate;

        public DiagnosticMessages() {
            this.messages = new List<DiagnosticMessage>();
        }
    }
}
