/*
 * Token reply fields, all strings, including expires_in, which AuthResult holds as Int64.
 */
namespace dalreVex.Sync.ModelCs.LanraZoObjects {
    public class tokenResponse {
        public string access_token;
        public string expires_in;
        public string token_type;
        public string grant_type;
    }
}
