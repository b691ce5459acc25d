/*
 * One named reading whose value, units and description are all text.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class DiagnosticUnit {
        public string name;
        public string value;
        public string units;
        public string description;
    }
}
