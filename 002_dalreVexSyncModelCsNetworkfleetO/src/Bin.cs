/*
 * One bucket of a Stat: range text, a count and a percent share.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Bin {
        public string range;
        public int count;
        public double percent;
    }
}
