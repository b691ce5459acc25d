/*
 * Token response whose field names match OAuth 2.0 members, so Json.NET binds them without
 * attributes.
 */
using System;

namespace dalreVex.Sync.ModelCs.NetworkfleetObjects {
    public class AuthResult {
        public string access_token;
        public string token_type;
        public string refresh_token;
        public Int64 expires_in;
        public DateTime expires_utc;
    }
}
