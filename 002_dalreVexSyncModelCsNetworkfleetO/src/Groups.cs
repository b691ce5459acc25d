/*
 * Holds Group items in a list the constructor creates empty.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Groups {
        public List<Group> groups;
        public Groups() {
            this.groups = new List<Group>();
        }
    }
}
