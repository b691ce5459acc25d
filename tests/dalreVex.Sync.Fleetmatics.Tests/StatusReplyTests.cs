/*
 * Calls GetVehicleStatus against a local HttpListener that answers one request with a fixed SOAP
 * reply. It then checks the SOAPAction header and body the client sent, and the fields read from
 * that reply. A TcpListener opened briefly on port 0 picks the port. Reflection sets the
 * Fleetmatics assembly's VehicleServiceUrl setting to that address. A background thread serves the
 * single request, and the test joins it after the call returns.
 */
using System;
using System.Configuration;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using Xunit;

namespace dalreVex.Sync.Fleetmatics.Tests
{
    public class StatusReplyTests
    {
        /// <summary>
        /// The reply has one vehicleStatus in the "a" namespace, with IdleTimeStartUTC marked i:nil
        /// and one SageSensorValue; the assertions expect nil to become null and the Degrees
        /// element to land in the property named Degress.
        /// </summary>
        const string Reply = @"<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body>
<GetStatusResponse xmlns=""http://wcf.sage-quest.com/v1.0/Services/VehicleService"">
<vehicleStatus xmlns:a=""http://wcf.sage-quest.com/v1.0/Services/VehicleService"" xmlns:i=""http://www.w3.org/2001/XMLSchema-instance"">
<a:AddressCity>Leeds</a:AddressCity><a:Degrees>90</a:Degrees><a:DeviceId>77</a:DeviceId><a:IdleTimeStartUTC i:nil=""true""/>
<a:Latitude>53.8</a:Latitude><a:SensorValues><a:SageSensorValue><a:SensorName>Door</a:SensorName><a:SensorValue>Open</a:SensorValue></a:SageSensorValue></a:SensorValues>
<a:UpdateUTC>2018-04-01T03:04:15Z</a:UpdateUTC></vehicleStatus></GetStatusResponse></s:Body></s:Envelope>";

        [Fact]
        public void VehicleStatusReplyIsReadIntoTheModel()
        {
            // Binding to port 0 lets the operating system choose a free port; stopping the probe
            // releases it so the HttpListener can take it.
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            string url = "http://127.0.0.1:" + port + "/VehicleService.svc";
            // The client's address is the VehicleServiceUrl setting: point it at this test's listener.
            var settings = (SettingsBase)typeof(FleetmaticsConnection).Assembly.GetType("dalreVex.Sync.Fleetmatics.Properties.Settings").GetProperty("Default").GetValue(null);
            settings["VehicleServiceUrl"] = url;

            using (var listener = new HttpListener())
            {
                // HttpListener prefixes must end in "/", hence the slash added to the service
                // address.
                listener.Prefixes.Add(url + "/");
                listener.Start();
                string action = null, request = null;
                // GetContext blocks until one request arrives; action and request are written on
                // this thread and read by the test after Join.
                var server = new Thread(() =>
                {
                    var ctx = listener.GetContext();
                    action = ctx.Request.Headers["SOAPAction"];
                    request = new StreamReader(ctx.Request.InputStream).ReadToEnd();
                    var body = Encoding.UTF8.GetBytes(Reply);
                    ctx.Response.ContentType = "text/xml; charset=utf-8";
                    ctx.Response.OutputStream.Write(body, 0, body.Length);
                    // Closing the response sends it and ends the exchange, which lets the client's
                    // call return.
                    ctx.Response.Close();
                });
                server.Start();

                ModelCs.FleetmaticsObjects.VehicleStatus status;
                using (var cn = new FleetmaticsConnection("u", "p", false))
                    status = Requests.GetVehicleStatus(cn, "C1", Guid.Empty, false);
                // Join waits at most five seconds; if the thread has not finished by then, action
                // and request may still be null when asserted.
                server.Join(5000);

                // The expected header includes the double quotes, since the header value is
                // compared exactly as sent.
                Assert.Equal("\"http://wcf.sage-quest.com/v1.0/Services/VehicleService/IVehicleService/GetStatusByClientId\"", action);
                Assert.Contains(">C1</ClientVehicleId>", request);
                Assert.Equal("Leeds", status.AddressCity);
                Assert.Equal(90, status.Degress);
                Assert.Equal(77, status.DeviceId);
                Assert.Null(status.IdleTimeStartUTC);
                Assert.Equal(53.8, status.Latitude);
                // DateTime equality ignores Kind, so only the instant 03:04:15 UTC is compared
                // here.
                Assert.Equal(new DateTime(2018, 4, 1, 3, 4, 15, DateTimeKind.Utc), status.UpdateUTC);
                // Assert.Single fails unless there is exactly one sensor value, and returns that
                // one for the checks below.
                var sensor = Assert.Single(status.SensorValues);
                Assert.Equal("Door", sensor.SensorName);
                Assert.Equal("Open", sensor.SensorValue);
            }
        }
    }
}
