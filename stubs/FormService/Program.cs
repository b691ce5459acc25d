// Stands in for the DalreVex form service (SOAP, document/literal wrapped) and the licence server (CheckService):
// the loopback HTTP host. POST /CheckService/... goes to the licence stand-in, any other POST to the form service,
// GET /file/<name>?p=<folder> serves attachments and reports out of the data folder.
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using System.Xml.Linq;

namespace dalreVex.Stubs.FormService
{
    static class Program
    {
        static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        static readonly object Gate = new object();

        static int Main(string[] args)
        {
            if (args.Length < 2 || !int.TryParse(args[0], out int port))
            {
                Console.Error.WriteLine("usage: mono dalreVex.Stubs.FormService.exe <port> <datafolder>");
                return 2;
            }
            var store = new Store(args[1]);
            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            Console.WriteLine("form service stand-in on http://127.0.0.1:" + port + "/ (licence: /CheckService/Check.asmx), data " + store.Root);
            while (true)
            {
                var c = listener.GetContext();
                ThreadPool.QueueUserWorkItem(_ => Handle(c, store));
            }
        }

        static void Handle(HttpListenerContext c, Store store)
        {
            try
            {
                string path = c.Request.Url.AbsolutePath;
                if (c.Request.HttpMethod == "GET")
                {
                    byte[] file = null;
                    if (path.StartsWith("/file/"))
                        lock (Gate) file = store.ReadFile(c.Request.QueryString["p"] ?? "", Uri.UnescapeDataString(path.Substring(6)));
                    else if (path == "/") file = Encoding.UTF8.GetBytes("DalreVex form service stand-in");
                    Send(c, file == null ? 404 : 200, "application/octet-stream", file ?? new byte[0]);
                    return;
                }
                string body;
                using (var r = new StreamReader(c.Request.InputStream, Encoding.UTF8)) body = r.ReadToEnd();
                XElement call = XDocument.Parse(body, LoadOptions.PreserveWhitespace).Root.Element(Soap + "Body").Elements().First();
                string op = call.Name.LocalName;
                XNamespace ns = call.Name.Namespace;
                bool licence = path.StartsWith("/CheckService", StringComparison.OrdinalIgnoreCase);
                // Arguments by position: the proxy names them argN_<type>; "…Specified" flags are never sent.
                var args = new string[20];
                foreach (var e in call.Elements())
                {
                    var m = Regex.Match(e.Name.LocalName, @"^arg(\d+)_");
                    if (m.Success && int.Parse(m.Groups[1].Value) < args.Length) args[int.Parse(m.Groups[1].Value)] = e.Value;
                }
                string result;
                lock (Gate) result = licence ? CheckService.Answer(op) : new FormService(store, "http://" + c.Request.Url.Authority).Answer(op, args);
                if (result == null) { Fault(c, "Operation " + op + " is not answered by the stand-in"); return; }
                // Form service: <opResponse xmlns=ns><return xmlns="">; asmx: qualified <opResult>.
                var reply = new XElement(ns + (op + "Response"), licence ? new XElement(ns + (op + "Result"), result) : new XElement("return", result));
                Envelope(c, 200, reply);
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine(ex);
                try { Fault(c, ex.Message); } catch { }
            }
        }

        static void Fault(HttpListenerContext c, string message) =>
            Envelope(c, 500, new XElement(Soap + "Fault", new XElement("faultcode", "soap:Server"), new XElement("faultstring", message)));

        static void Envelope(HttpListenerContext c, int status, XElement content)
        {
            var env = new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap), new XElement(Soap + "Body", content));
            Send(c, status, "text/xml; charset=utf-8", Encoding.UTF8.GetBytes("<?xml version=\"1.0\" encoding=\"utf-8\"?>" + env.ToString(SaveOptions.DisableFormatting)));
        }

        static void Send(HttpListenerContext c, int status, string type, byte[] data)
        {
            c.Response.StatusCode = status;
            c.Response.ContentType = type;
            c.Response.ContentLength64 = data.Length;
            c.Response.OutputStream.Write(data, 0, data.Length);
            c.Response.Close();
        }
    }
}
