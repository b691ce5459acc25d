/*
 * Keeps an authenticated HTTP connection to the Networkfleet API using password and refresh-token
 * grants. The constructor uses a saved token if one is given; otherwise it authenticates with the
 * user name and password. It then builds the API client with that token as the bearer. The Client
 * property refreshes the token once its computed expiry has passed, falls back to full
 * authentication when the refresh is rejected, and rewrites the client headers. Each newly
 * obtained token is flagged so a caller can collect it once through GetNewAuthResult and store it.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Text;
using dalreVex.Sync.ModelCs.NetworkfleetObjects;
using Newtonsoft.Json;

namespace dalreVex.Sync.Networkfleet
{
    public class NetworkfleetConnection : IDisposable
    {
        /// <summary>
        /// Expression-bodied, so the setting is read again on every access rather than cached.
        /// </summary>
        static string authBaseUrl => Properties.Settings.Default.AuthBaseUrl;
        static string baseUrl => Properties.Settings.Default.BaseUrl;
        const string authContentType = "application/json";
        /// <summary>
        /// Vendor media type sent in the Accept header of API requests; token requests use plain
        /// JSON instead.
        /// </summary>
        const string contentType = "application/vnd.networkfleet.api-v1+json";
        const string title = "Networkfleet";

        string userName = "";
        string password = "";

        /// <summary>
        /// Set whenever this class obtains a token and cleared by GetNewAuthResult, so each new
        /// token is handed out once.
        /// </summary>
        bool hasNewAuthResult = false;
        ModelCs.NetworkfleetObjects.AuthResult authResult = null;

        HttpClient authClient = null;
        HttpClient client = null;

        bool debug = false;

        public NetworkfleetConnection(string UserName, string Password, ModelCs.NetworkfleetObjects.AuthResult AuthResult, bool Debug)
        {
            userName = UserName;
            password = Password;
            authResult = AuthResult;
            // A token supplied by the caller is already known to it, so it is not reported as new.
            hasNewAuthResult = false;

            debug = Debug;

            if (debug)
            {
                LogHelper.Log($"Initializing Networkfleet connection: User='{userName}'", title, Guid.Empty, TraceEventType.Information);
            }

            // Authentication happens here only when no saved token was passed in; a supplied token
            // is used as is until Client checks its expiry.
            if (authResult == null)
            {
                Authenticate();
            }

            // init the general client object
            client = new HttpClient();
            client.BaseAddress = new Uri(baseUrl);
            client.DefaultRequestHeaders.Accept.Clear();
            client.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue(contentType));
            // Reads authResult.access_token, so authResult must be set by now, either from the
            // argument or by Authenticate.
            client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", authResult.access_token);
        }

        void Authenticate()
        {
            LogHelper.Log($"Authenticating user '{userName}'...", title, Guid.Empty, TraceEventType.Information);

            // create the body paramters to grab an auth token
            var paramsList = new List<KeyValuePair<string, string>>();
            paramsList.Add(new KeyValuePair<string, string>("grant_type", "password"));
            paramsList.Add(new KeyValuePair<string, string>("username", userName));
            paramsList.Add(new KeyValuePair<string, string>("password", password));

            // Errors in the request, the status check or parsing are logged, and authResult and
            // hasNewAuthResult keep their previous values.
            try
            {
                var response = GetAuthClient().PostAsync("token", new FormUrlEncodedContent(paramsList)).Result;
                response.EnsureSuccessStatusCode();

                var result = JsonConvert.DeserializeObject<ModelCs.NetworkfleetObjects.AuthResult>(response.Content.ReadAsStringAsync().Result);
                // Turns the relative lifetime into an absolute UTC time. For example, an
                // expires_in of 3600 at 10:00 UTC gives 11:00 UTC, which Client later compares
                // against.
                result.expires_utc = DateTime.UtcNow.AddSeconds(result.expires_in);
                authResult = result;

                hasNewAuthResult = true;
            }
            catch (Exception ex)
            {
                LogHelper.Log(ex, title, Guid.Empty);
            }
        }

        public void RefreshAuth()
        {
            LogHelper.Log($"Refreshing authorization token...", title, Guid.Empty, TraceEventType.Information);

            // create the body paramters to grab an auth token
            var paramsList = new List<KeyValuePair<string, string>>();
            paramsList.Add(new KeyValuePair<string, string>("grant_type", "refresh_token"));
            // Needs an existing authResult, whose refresh token is exchanged for a new token.
            paramsList.Add(new KeyValuePair<string, string>("refresh_token", authResult.refresh_token));

            var response = GetAuthClient().PostAsync("token", new FormUrlEncodedContent(paramsList)).Result;
            // A non-success status is not thrown; it falls through to a full password
            // authentication instead.
            if (response.IsSuccessStatusCode)
            {
                var result = JsonConvert.DeserializeObject<ModelCs.NetworkfleetObjects.AuthResult>(response.Content.ReadAsStringAsync().Result);
                result.expires_utc = DateTime.UtcNow.AddSeconds(result.expires_in);
                authResult = result;

                hasNewAuthResult = true;
            }
            else
            {
                //authentication token has likely expired and unable to be refreshed, re-authenticate
                Authenticate();
            }

            // restart the client object with new bearer
            client.DefaultRequestHeaders.Accept.Clear();
            client.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue(contentType));
            client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", authResult.access_token);
        }

        HttpClient GetAuthClient()
        {
            // Created on first use and reused for both grant types. Every token request sends the
            // user name and password as Basic credentials.
            if (authClient == null)
            {
                authClient = new HttpClient();
                authClient.BaseAddress = new Uri(authBaseUrl);
                authClient.DefaultRequestHeaders.Accept.Clear();
                authClient.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue(authContentType));
                // For user "a" and password "b", the header value is the Base64 encoding of the
                // ASCII bytes of "a:b".
                authClient.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Basic",
                    Convert.ToBase64String(Encoding.ASCII.GetBytes(string.Format("{0}:{1}", userName, password))));
            }

            return authClient;
        }

        /// <summary>
        /// True only when the auth client exists and a token is held. A connection built from a
        /// saved token reports false until it first refreshes.
        /// </summary>
        public bool IsConnected()
        {
            if (authClient == null)
            {
                return false;
            }

            if (authResult == null)
            {
                return false;
            }

            return true;
        }

        public HttpClient Client
        {
            get
            {
                // before returning the client, check to see if the token needs to be refreshed
                if (authResult.expires_utc <= DateTime.UtcNow)
                {
                    RefreshAuth();
                }

                return client;
            }
        }

        public ModelCs.NetworkfleetObjects.AuthResult AuthResult
        {
            get { return authResult; }
        }

        /// <summary>
        /// Returns the token only on the first read after it changes, then null until the next
        /// authenticate or refresh.
        /// </summary>
        public ModelCs.NetworkfleetObjects.AuthResult GetNewAuthResult
        {
            get
            {
                if (hasNewAuthResult)
                {
                    hasNewAuthResult = false;
                    return AuthResult;
                }
                else
                {
                    return null;
                }
            }
        }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Only the two HttpClient objects are released, and only when called with disposing true.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (authClient != null)
                {
                    authClient.Dispose();
                }
                if (client != null)
                {
                    client.Dispose();
                }
            }
        }
    }
}
