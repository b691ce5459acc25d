/*
 * Group ids held in a list the constructor creates empty.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class GroupIds {
        public List<int> id;

        public GroupIds() {
            this.id = new List<int>();
        }
    }
}
