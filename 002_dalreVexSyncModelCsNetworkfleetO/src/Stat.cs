/*
 * A typed statistic that holds its Bin buckets in a list created empty.
 */
using System.Collections.Generic;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Stat {
        public string type;
        public List<Bin> bin;

        public Stat() {
            this.bin = new List<Bin>();
        }
   }
}
