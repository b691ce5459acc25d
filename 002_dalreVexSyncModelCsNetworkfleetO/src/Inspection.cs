/*
 * One inspection item whose name, supported and status fields are all held as text.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Inspection {
        public string name;
        public string supported;
        public string status;
    }
}
