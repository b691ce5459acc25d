// Stands in for the LanraZo REST API: oauth/accesstoken (client_credentials; a wrong client id or secret is refused),
// then performance and tracking posts with the bearer token, each kept as a file under
// <data>/received/lanrazo/<performance|tracking>/. accounts.json "lanrazo": {client_id, client_secret, tokenLifetimeSeconds}.
using System;
using System.Globalization;
using System.IO;
using System.Threading;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace dalreVex.Stubs.GpsServices
{
    static class LanraZo
    {
        static int count;

        public static (int, JToken) Answer(string method, string path, string body, string bearer)
        {
            path = path.TrimEnd('/');
            if (method != "POST" || (path != "oauth/accesstoken" && path != "performance" && path != "tracking"))
                return Error(404, "No such endpoint: " + path);
            JObject req;
            try { req = Program.Parse(body) as JObject; } catch (JsonException) { req = null; }
            if (req == null) return Error(400, "The body is not a JSON object");

            if (path == "oauth/accesstoken")
            {
                var account = Program.Account("lanrazo");
                if ((string)req["grant_type"] != "client_credentials") return Error(400, "grant_type must be client_credentials");
                if ((string)req["client_id"] != (string)account["client_id"] || (string)req["client_secret"] != (string)account["client_secret"])
                    return Error(401, "Invalid client credentials");
                int life = (int?)account["tokenLifetimeSeconds"] ?? 3600;
                return (200, new JObject { ["access_token"] = Program.Issue("lz", life), ["expires_in"] = life.ToString(),
                    ["token_type"] = "Bearer", ["grant_type"] = "client_credentials" });
            }

            if (!Program.Valid("lz", bearer)) return Error(401, "Invalid or expired access token");
            if (string.IsNullOrEmpty((string)req["DriverID"])) return Error(400, "DriverID is required");
            if (!DateTime.TryParseExact((string)req["TravelDate"], "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, out _))
                return Error(400, "TravelDate must be yyyy-MM-dd");

            string dir = Path.Combine(Program.Data, "received", "lanrazo", path);
            Directory.CreateDirectory(dir);
            string name = DateTime.UtcNow.ToString("yyyyMMddHHmmssfff") + "-" + Interlocked.Increment(ref count) + ".json";
            File.WriteAllText(Path.Combine(dir, name), body);
            Console.WriteLine("LanraZo " + path + " kept: " + name);
            return (200, new JObject { ["status"] = "200", ["message"] = "Record accepted" });
        }

        static (int, JToken) Error(int status, string message) =>
            (status, new JObject { ["status"] = status.ToString(), ["message"] = message });
    }
}
