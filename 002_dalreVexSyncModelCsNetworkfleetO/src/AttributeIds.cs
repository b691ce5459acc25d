/*
 * Wraps attribute ids in a list created empty, so a missing key yields no null.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class AttributeIds {
        public List<int> id;

        public AttributeIds() {
            this.id = new List<int>();
        }
    }
}
