/*
 * Wraps group ids in a list the constructor creates empty, so a missing key leaves an empty list
 * rather than null.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class ActivityAlertGroups {
        public List<int> id;

        public ActivityAlertGroups() {
            this.id = new List<int>();
        }
    }
}
