// Stands in for the vendor library PELTANIX.dalreVex.dll (Great Plains access, namespace PELTANIX.DalreVex): a plain
// stand-in. No Great Plains company database runs here, so Connect always answers False and says why in the log.
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;

namespace PELTANIX.DalreVex
{
    /// <summary>Log lines of the last calls; reads as one text with a line per message where a string is wanted.</summary>
    public class LogMessages : List<string>
    {
        public static implicit operator string(LogMessages messages) { return messages == null ? null : string.Join(Environment.NewLine, (IEnumerable<string>)messages); }
    }

    public interface IGreatPlains
    {
        bool Connect(string connectionString, TraceLevel traceLevel);
        void Disconnect();
        LogMessages GetLogMessages();
        IList<string> CustomerDefaultFields { get; }
        IList<string> CustomerFields { get; }
        DataTable GetCustomers(List<string> fields);
        bool AddInvoice(DataTable invoice);
    }

    /// <summary>Made by Shared through Assembly.LoadFrom("PELTANIX.dalreVex.dll").CreateInstance("PELTANIX.DalreVex.GreatPlains").</summary>
    public class GreatPlains : IGreatPlains
    {
        private static readonly string[] DefaultFields = { "CUSTNMBR", "CUSTNAME", "CNTCPRSN", "ADDRESS1", "ADDRESS2", "CITY", "STATE", "ZIP", "COUNTRY", "PHONE1" };
        private readonly LogMessages log = new LogMessages();

        public bool Connect(string connectionString, TraceLevel traceLevel)
        {
            log.Add("No Great Plains company database can be reached here (stand-in); not connected.");
            return false;
        }

        public void Disconnect() { }
        public LogMessages GetLogMessages() { return log; }
        public IList<string> CustomerDefaultFields { get { return DefaultFields; } }
        public IList<string> CustomerFields { get { return DefaultFields; } }
        public DataTable GetCustomers(List<string> fields) { throw NotConnected(); }
        public bool AddInvoice(DataTable invoice) { throw NotConnected(); }

        private Exception NotConnected()
        {
            log.Add("Not connected to a Great Plains company database.");
            return new InvalidOperationException("Not connected to a Great Plains company database.");
        }
    }
}
