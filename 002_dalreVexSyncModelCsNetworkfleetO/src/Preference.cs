/*
 * A preference pair of type and value, both held as text.
 */
namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class Preference {
        public string type;
        public string value;
    }
}
