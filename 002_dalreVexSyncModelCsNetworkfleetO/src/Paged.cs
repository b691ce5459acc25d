/*
 * Paging counters with a plain type key, not the "@type" key the paged results use.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Paged {
        public string type;
        public int index;
        public int limit;
        public int count;
        public int total;
    }
}
