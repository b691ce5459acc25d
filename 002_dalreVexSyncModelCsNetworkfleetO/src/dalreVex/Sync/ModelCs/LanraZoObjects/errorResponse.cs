/*
 * An error reply carrying a status text and a message.
 */
namespace dalreVex.Sync.ModelCs.LanraZoObjects {
    public class errorResponse {
        public string status;
        public string message;
    }
}
