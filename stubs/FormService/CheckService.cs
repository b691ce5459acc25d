// Stands in for the licence server (CheckService, asmx): it ALWAYS refuses. CheckId7 gives no Id, RequestDemo no
// serial, CheckVersion no new version, RemoveId7 no "success"; UpdateAccount and the quota notice are only logged.
using System;

namespace dalreVex.Stubs.FormService
{
    static class CheckService
    {
        public const string Namespace = "http://alvenex.com/webservices/";

        public static string Answer(string op)
        {
            switch (op)
            {
                case "CheckId7": case "RemoveId7": case "RequestDemo": case "CheckVersion":
                case "UpdateAccount": case "NotifyWebServiceQuotaReached2":
                    Console.WriteLine("licence stand-in: " + op + " refused");
                    return "";
            }
            return null;
        }
    }
}
