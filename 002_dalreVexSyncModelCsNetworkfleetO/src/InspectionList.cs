/*
 * Holds Inspection items in a list the constructor creates empty, not null.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class InspectionList {
        public List<Inspection> inspection;

        public InspectionList() {
            this.inspection = new List<Inspection>();
        }
    }
}
