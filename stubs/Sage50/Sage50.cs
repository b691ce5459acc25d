// Stands in for the Sage 50 plug-in (dalreVex.Sync.Sage50.dll, loaded beside the program) and the Sage 50 company behind it:
// a company is the DataSet file "<ServerName>/<CompanyName>.xml" that keeps the customers, quotes, sales orders and invoices sent.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using dalreVex.Sync.Interfaces;

namespace dalreVex.Sync.Sage50
{
    public class Sage50 : ISage50
    {
        string file;
        DataSet data;
        readonly List<string> log = new List<string>();

        public bool IsConnected => data != null;

        public bool Connect(string ServerName, string CompanyName, bool DebugMode)
        {
            file = Path.Combine(ServerName ?? "", (CompanyName ?? "") + ".xml");
            if (!File.Exists(file)) { log.Add("Sage 50 company \"" + CompanyName + "\" was not found (" + file + ")."); return false; }
            data = new DataSet("Sage50Company");
            if (new FileInfo(file).Length > 0) data.ReadXml(file, XmlReadMode.ReadSchema);
            return true;
        }

        public bool ProcessCustomer(DataTable ResultTable) => Keep(ResultTable, typeof(ISage50.CustomerColumns), "Customer", "CustomerID", null);
        public bool ProcessQuote(DataTable ResultTable) => Keep(ResultTable, typeof(ISage50.QuoteColumns), "Quote", "QuoteNumber", "CustomerReference");
        public bool ProcessSalesOrder(DataTable ResultTable) => Keep(ResultTable, typeof(ISage50.SalesOrderColumns), "SalesOrder", "SalesOrderNumber", "CustomerReference");
        public bool ProcessSalesInvoice(DataTable ResultTable) => Keep(ResultTable, typeof(ISage50.InvoiceColumns), "Invoice", "InvoiceNumber", "CustomerReference");

        public DataTable GetCustomerList() => List("Customer", typeof(ISage50.CustomerColumns));
        public DataTable GetItemList() => List("Item", null);

        public List<string> ReturnLogData()
        {
            var lines = new List<string>(log);
            log.Clear();
            return lines;
        }

        public void Disconnect() => data = null;

        // The columns past the nine System columns, by their layout position; a record sent again replaces the one kept.
        bool Keep(DataTable result, Type layout, string table, string key, string required)
        {
            if (data == null) { log.Add("Sage 50 is not connected."); return false; }
            if (result.Rows.Count == 0) { log.Add(table + ": nothing to add."); return false; }
            var names = Enum.GetNames(layout).Skip(9).ToArray();
            var first = result.Rows[0];
            if (required != null && Cell(first, layout, required) == "") { log.Add(table + ": " + required + " is empty."); return false; }
            string id = Cell(first, layout, key);
            var kept = data.Tables[table] ?? data.Tables.Add(table);
            foreach (var n in names.Where(n => !kept.Columns.Contains(n))) kept.Columns.Add(n);
            if (id == "")
            {
                if (required == null) { log.Add(table + ": " + key + " is empty."); return false; }
                id = (kept.Rows.Cast<DataRow>().Select(r => long.TryParse(r[key] as string, out long v) ? v : 0).DefaultIfEmpty(0).Max() + 1).ToString();
            }
            var old = kept.Rows.Cast<DataRow>().Where(r => r[key] as string == id).ToList();
            old.ForEach(kept.Rows.Remove);
            foreach (DataRow r in required == null ? new[] { first } : result.Rows.Cast<DataRow>().ToArray())
            {
                var row = kept.NewRow();
                for (int i = 0; i < names.Length && i + 9 < result.Columns.Count; i++) row[names[i]] = Convert.ToString(r[i + 9]);
                row[key] = id;
                kept.Rows.Add(row);
            }
            data.WriteXml(file, XmlWriteMode.WriteSchema);
            log.Add(table + " " + id + (old.Count > 0 ? " updated." : " added."));
            return true;
        }

        static string Cell(DataRow row, Type layout, string column)
        {
            int i = (int)Enum.Parse(layout, column);
            return i < row.Table.Columns.Count ? Convert.ToString(row[i]) : "";
        }

        DataTable List(string table, Type layout)
        {
            var list = data?.Tables[table]?.Copy() ?? new DataTable();
            if (layout != null && list.Columns.Count == 0) foreach (var n in Enum.GetNames(layout).Skip(9)) list.Columns.Add(n);
            list.TableName = "Upload";
            return list;
        }
    }
}
