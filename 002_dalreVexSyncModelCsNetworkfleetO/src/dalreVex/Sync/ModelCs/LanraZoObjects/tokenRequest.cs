/*
 * Token request fields client_id, client_secret and grant_type, named as OAuth 2.0 names them.
 */
namespace dalreVex.Sync.ModelCs.LanraZoObjects {
    public class tokenRequest {
        public string client_id;
        public string client_secret;
        public string grant_type;
    }
}
