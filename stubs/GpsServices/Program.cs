// Stands in for the GPS services the program talks to: Networkfleet (REST, /networkfleet/auth/ and /networkfleet/api/),
// LanraZo (REST, /lanrazo/) and the Fleetmatics VehicleService (WCF, /fleetmatics/VehicleService.svc), all on
// 127.0.0.1:<port>, answering from the data folder (read at each request). accounts.json there holds the accounts.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using System.Threading;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace dalreVex.Stubs.GpsServices
{
    static class Program
    {
        public static string Data;

        static int Main(string[] args)
        {
            if (args.Length < 2 || !int.TryParse(args[0], out int port))
            {
                Console.Error.WriteLine("usage: mono dalreVex.Stubs.GpsServices.exe <port> <datafolder>");
                return 2;
            }
            Data = Path.GetFullPath(args[1]);
            string root = "http://127.0.0.1:" + port + "/";
            var listener = new HttpListener();
            listener.Prefixes.Add(root + "networkfleet/");
            listener.Prefixes.Add(root + "lanrazo/");
            listener.Start();
            var host = Fleetmatics.Start(root + "fleetmatics/VehicleService.svc");
            Console.WriteLine("GPS stand-ins, data " + Data + ":\n  Networkfleet AuthBaseUrl " + root + "networkfleet/auth/  BaseUrl " + root +
                "networkfleet/api/\n  LanraZo site " + root + "lanrazo/\n  Fleetmatics VehicleServiceUrl " + root + "fleetmatics/VehicleService.svc");
            while (true)
            {
                var c = listener.GetContext();
                ThreadPool.QueueUserWorkItem(_ => Handle(c));
            }
        }

        static void Handle(HttpListenerContext c)
        {
            try
            {
                string path = c.Request.Url.AbsolutePath;
                string body;
                using (var r = new StreamReader(c.Request.InputStream, Encoding.UTF8)) body = r.ReadToEnd();
                var auth = c.Request.Headers["Authorization"] ?? "";
                string bearer = auth.StartsWith("Bearer ") ? auth.Substring(7).Trim() : null;
                var (status, reply) = path.StartsWith("/networkfleet/")
                    ? Networkfleet.Answer(c.Request.HttpMethod, path.Substring(14), c.Request.QueryString, body, bearer)
                    : LanraZo.Answer(c.Request.HttpMethod, path.Substring(9), body, bearer);
                Send(c, status, reply);
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine(ex);
                try { Send(c, 500, new JObject { ["status"] = "500", ["message"] = ex.Message }); } catch { }
            }
        }

        static void Send(HttpListenerContext c, int status, JToken reply)
        {
            byte[] data = Encoding.UTF8.GetBytes(reply.ToString(Formatting.None));
            c.Response.StatusCode = status;
            c.Response.ContentType = "application/json; charset=utf-8";
            c.Response.ContentLength64 = data.Length;
            c.Response.OutputStream.Write(data, 0, data.Length);
            c.Response.Close();
        }

        /// <summary>A file of the data folder as JSON, or null when it is missing.</summary>
        public static JToken Load(params string[] parts)
        {
            string f = Path.Combine(Data, Path.Combine(parts));
            return File.Exists(f) ? Parse(File.ReadAllText(f)) : null;
        }

        /// <summary>JSON as written: date-like strings stay strings.</summary>
        public static JToken Parse(string json) =>
            JsonConvert.DeserializeObject<JToken>(json, new JsonSerializerSettings { DateParseHandling = DateParseHandling.None });

        public static JObject Account(string service) => (JObject)Load("accounts.json")?[service] ?? new JObject();

        /// <summary>Bearer tokens handed out, with their expiry (UTC), per service.</summary>
        public static readonly Dictionary<string, DateTime> Tokens = new Dictionary<string, DateTime>();

        public static string Issue(string service, int seconds)
        {
            string t = service + "-" + Guid.NewGuid().ToString("N");
            lock (Tokens) Tokens[t] = DateTime.UtcNow.AddSeconds(seconds);
            return t;
        }

        public static bool Valid(string service, string token)
        {
            lock (Tokens) return token != null && token.StartsWith(service + "-") && Tokens.TryGetValue(token, out var until) && until > DateTime.UtcNow;
        }
    }
}
