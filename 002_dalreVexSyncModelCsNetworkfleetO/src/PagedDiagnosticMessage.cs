/*
 * One page of diagnostic messages with "@type" and paging counters. The short JsonProperty form
 * relies on the Newtonsoft.Json using, and the list starts empty.
 */
using System.Collections.Generic;
using Newtonsoft.Json;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class PagedDiagnosticMessage {
        [JsonProperty("@type")]
        public string type;
        public int index;
        public int limit;
        public int count;
        public int total;
        public List <DiagnosticMessage> diagnosticMessage;

        public PagedDiagnosticMessage() {
            this.diagnosticMessage = new List<DiagnosticMessage>();
        }
    }
}
