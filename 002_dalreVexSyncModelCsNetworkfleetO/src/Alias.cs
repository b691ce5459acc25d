/*
 * Holds key/value Entry items in a list the constructor creates empty, ready for Json.NET to fill.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Alias {
        public List<Entry> entry;

        public Alias() {
            this.entry = new List<Entry>();
        }
    }
}
