// Stands in for the Networkfleet REST API: the token endpoint (auth/token: password and refresh_token grants) and the
// GET endpoints of the api (paged with index/limit, answered with index, count, total). Data folder, networkfleet/:
// one JSON array per kind in the API's shapes (002 NetworkfleetObjects); records that the API holds per vehicle carry
// "vehicleId" (groups and attributes "vehicleIds":{"id":[..]}, drivers "assignedVehicleIds":{"id":[..]}):
//   vehicles, drivers, groups, vehicleAttributes, gpsMessages, deviceAlerts, maintenanceAlerts, diagnosticMessages,
//   healthBufferMessages, lastBufferMessages, serviceRecords, inspections, sensors, drivingStatistics, idcMessages (.json)
// accounts.json "networkfleet": {username, password, tokenLifetimeSeconds, pageLimit}.
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Globalization;
using System.Linq;
using Newtonsoft.Json.Linq;

namespace dalreVex.Stubs.GpsServices
{
    static class Networkfleet
    {
        static readonly HashSet<string> RefreshTokens = new HashSet<string>();

        public static (int, JToken) Answer(string method, string path, NameValueCollection q, string body, string bearer)
        {
            var account = Program.Account("networkfleet");
            if (path == "auth/token" && method == "POST") return Token(account, Form(body));
            if (!path.StartsWith("api/") || method != "GET") return Error(404, "not_found", "No such endpoint: " + path);
            if (!Program.Valid("nf", bearer)) return Error(401, "invalid_token", "The access token is missing, unknown or expired");

            string[] p = path.Substring(4).TrimEnd('/').Split('/');
            int? forVehicle = null;
            if (q["for-vehicle"] != null) forVehicle = int.Parse(q["for-vehicle"]);
            DateTime? from = Date(q["with-start-date"]), to = Date(q["with-end-date"]);
            int id = p.Select(x => int.TryParse(x, out int n) ? n : (int?)null).FirstOrDefault(x => x != null) ?? -1;
            string route = string.Join("/", p.Select(x => int.TryParse(x, out _) ? "{id}" : x));
            switch (route)
            {
                case "vehicles":
                    var vehicles = Records("vehicles").Where(v => q["with-label"] == null || (string)v["label"] == q["with-label"]);
                    foreach (string key in q.AllKeys.Where(k => k != null && k.StartsWith("with-alias-")))
                        vehicles = vehicles.Where(v => (v["alias"]?["entry"] as JArray ?? new JArray())
                            .Any(e => (string)e["@key"] == key.Substring(11) && (string)e["value"] == q[key]));
                    return Page("vehicle", vehicles, q, account);
                case "drivers": return Page("driver", Of("drivers", forVehicle), q, account);
                case "groups": return Page("group", Of("groups", forVehicle), q, account);
                case "vehicleAttributes": return Page("vehicleAttribute", Of("vehicleAttributes", forVehicle), q, account);
                case "alerts/vehicle/{id}": return Page("deviceAlert", Of("deviceAlerts", id), q, account);
                case "alerts/vehicle/{id}/maintenance": return Page("maintenanceAlert", Of("maintenanceAlerts", id), q, account);
                case "lastBuffers/{id}": return Page("lastBufferMessage", Of("lastBufferMessages", id), q, account);
                case "locations/vehicle/{id}/track": return Page("gpsMessage", Of("gpsMessages", id, from, to, "messageTime"), q, account);
                case "diagnostics/vehicle/{id}": return Page("diagnosticMessage", Of("diagnosticMessages", id, from, to, "messageTime"), q, account);
                case "healthBuffers/{id}": return Page("healthBufferMessage", Of("healthBufferMessages", id, from, to, "messageTime"), q, account);
                case "serviceRecords": return Page("serviceRecord", Of("serviceRecords", forVehicle, from, to, "serviceDate"), q, account);
                case "inspections/{id}":
                    var inspection = Of("inspections", id).FirstOrDefault();
                    return inspection == null ? Error(404, "not_found", "No inspections for vehicle " + id) : (200, inspection);
                case "vehicles/{id}/sensors": return (200, new JObject { ["sensor"] = new JArray(Of("sensors", id)) });
                case "sensors/vehicle/{id}/history":
                    var idc = Of("idcMessages", id, from, to, "idcMessage.messageTime").Where(m => (string)m.SelectToken("idcMessage.sensorId") == q["for-sensor"]);
                    return (200, new JObject { ["messages"] = new JArray(idc) });
                case "drivingStatistics":
                    var stats = (JObject)Of("drivingStatistics", forVehicle).FirstOrDefault()?.DeepClone() ?? new JObject { ["stats"] = new JArray() };
                    stats["start-date"] = q["with-start-date"];
                    stats["end-date"] = q["with-end-date"];
                    return (200, stats);
            }
            return Error(404, "not_found", "No such endpoint: " + path);
        }

        static (int, JToken) Token(JObject account, Dictionary<string, string> f)
        {
            f.TryGetValue("grant_type", out string grant);
            bool ok;
            if (grant == "password")
                ok = f.TryGetValue("username", out string u) && f.TryGetValue("password", out string pw) &&
                     u == (string)account["username"] && pw == (string)account["password"];
            else if (grant == "refresh_token")
                lock (RefreshTokens) ok = f.TryGetValue("refresh_token", out string r) && RefreshTokens.Remove(r);
            else return Error(400, "unsupported_grant_type", "grant_type must be password or refresh_token");
            if (!ok) return Error(400, "invalid_grant", grant == "password" ? "Bad user name or password" : "Unknown refresh token");

            int life = (int?)account["tokenLifetimeSeconds"] ?? 3600;
            string refresh = Guid.NewGuid().ToString("N");
            lock (RefreshTokens) RefreshTokens.Add(refresh);
            return (200, new JObject { ["access_token"] = Program.Issue("nf", life), ["token_type"] = "bearer", ["refresh_token"] = refresh, ["expires_in"] = life });
        }

        /// <summary>The records of one kind that belong to a vehicle (all when vehicle is null), in a date range.</summary>
        static IEnumerable<JObject> Of(string kind, int? vehicle, DateTime? from = null, DateTime? to = null, string timeField = null) =>
            Records(kind).Where(r => vehicle == null || (int?)r["vehicleId"] == vehicle ||
                    (r.SelectToken("vehicleIds.id") ?? r.SelectToken("assignedVehicleIds.id") ?? new JArray()).Any(i => (int)i == vehicle))
                .Where(r => timeField == null || InRange(Date((string)r.SelectToken(timeField)), from, to));

        static bool InRange(DateTime? t, DateTime? from, DateTime? to) =>
            t != null && (from == null || t >= from) && (to == null || t <= to);

        static IEnumerable<JObject> Records(string kind) => (Program.Load("networkfleet", kind + ".json") as JArray ?? new JArray()).OfType<JObject>();

        static (int, JToken) Page(string key, IEnumerable<JObject> all, NameValueCollection q, JObject account)
        {
            var list = all.ToList();
            int index = Math.Max(0, int.Parse(q["index"] ?? "0"));
            int limit = Math.Max(1, Math.Min(int.Parse(q["limit"] ?? "100"), (int?)account["pageLimit"] ?? 100));
            var page = list.Skip(index).Take(limit).ToList();
            return (200, new JObject { ["@type"] = key, ["index"] = index, ["limit"] = limit, ["count"] = page.Count, ["total"] = list.Count, [key] = new JArray(page) });
        }

        static DateTime? Date(string s) => string.IsNullOrEmpty(s) ? (DateTime?)null :
            DateTime.Parse(s, CultureInfo.InvariantCulture, DateTimeStyles.AdjustToUniversal | DateTimeStyles.AssumeUniversal);

        static Dictionary<string, string> Form(string body) =>
            body.Split(new[] { '&' }, StringSplitOptions.RemoveEmptyEntries).Select(kv => kv.Split(new[] { '=' }, 2))
                .ToDictionary(kv => Uri.UnescapeDataString(kv[0].Replace('+', ' ')), kv => kv.Length > 1 ? Uri.UnescapeDataString(kv[1].Replace('+', ' ')) : "");

        static (int, JToken) Error(int status, string error, string text) =>
            (status, new JObject { ["error"] = error, ["error_description"] = text });
    }
}
