/*
 * Checks that GetVehicle builds the right vehicles query for each query type and sends the bearer
 * token. It does this by pointing the connection's BaseUrl setting at a local HttpListener. A
 * server thread answers exactly one request with a one-vehicle JSON page and records the URL and
 * Authorization header it received.
 */
using System;
using System.Configuration;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using dalreVex.Sync.ModelCs.NetworkfleetObjects;
using Xunit;

namespace dalreVex.Sync.Networkfleet.Tests
{
    public class RequestTests
    {
        [Theory]
        [InlineData(VehicleQueryType.VehicleAlias, "U-7", "/vehicles?with-alias-Unit=U-7&index=0&limit=100")]
        [InlineData(VehicleQueryType.VehicleLabel, "Truck%207", "/vehicles?with-label=Truck 7&index=0&limit=100")]
        [InlineData(VehicleQueryType.VehicleSerialNumber, "SN42", "/vehicles?index=0&limit=100")]
        public void GetVehicleAsksForTheGivenQueryType(VehicleQueryType queryType, string key, string expectedRequest)
        {
            // Binding to port 0 lets the system pick a free port, which is read and then released
            // for the HTTP listener.
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            string baseUrl = "http://127.0.0.1:" + port + "/";
            // The connection's base address is the BaseUrl setting: point it at this test's listener.
            var settings = (SettingsBase)typeof(NetworkfleetConnection).Assembly.GetType("dalreVex.Sync.Networkfleet.Properties.Settings").GetProperty("Default").GetValue(null);
            settings["BaseUrl"] = baseUrl;

            using (var listener = new HttpListener())
            {
                listener.Prefixes.Add(baseUrl);
                listener.Start();
                string asked = null, auth = null;
                var server = new Thread(() =>
                {
                    var ctx = listener.GetContext();
                    // RawUrl is unescaped, so the label case compares against "Truck 7" with a
                    // space even though the key was passed as Truck%207.
                    asked = Uri.UnescapeDataString(ctx.Request.RawUrl);
                    auth = ctx.Request.Headers["Authorization"];
                    var body = Encoding.UTF8.GetBytes(@"{""index"":0,""count"":1,""total"":1,""vehicle"":[{""@id"":42,""label"":""Truck 7"",""deviceSerialNumber"":{""value"":""SN42""}}]}");
                    ctx.Response.ContentType = "application/json";
                    ctx.Response.OutputStream.Write(body, 0, body.Length);
                    ctx.Response.Close();
                });
                server.Start();

                // The token expires an hour from now, and the single request the thread answers
                // must be the vehicles query itself.
                var cn = new NetworkfleetConnection("u", "p", new AuthResult { access_token = "tok", expires_utc = DateTime.UtcNow.AddHours(1) }, false);
                var vehicle = Requests.GetVehicle(ref cn, key, "Unit", queryType, Guid.Empty, false);
                // If no request arrives within 5 seconds, asked stays null and the first assert
                // fails.
                server.Join(5000);

                Assert.Equal(expectedRequest, asked);
                Assert.Equal("Bearer tok", auth);
                Assert.Equal(42, vehicle.id);
                // The vehicle's dalreVexVehicleId must equal the unescaped key for every query
                // type, such as "Truck 7" for the label row.
                Assert.Equal(Uri.UnescapeDataString(key), vehicle.dalreVexVehicleId);
            }
        }
    }
}
