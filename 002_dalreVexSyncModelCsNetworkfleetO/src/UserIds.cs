/*
 * User ids held in a list the constructor creates empty.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class UserIds {
        public List<int> id;

        public UserIds() {
            this.id = new List<int>();
        }
    }
}
