// Stands in for Sage 100's ProvideX COM objects (ProvideX.Script, the SY_SESSION and business objects as PvxDispatch):
// a company is the XML file "<home directory>/<company code>.xml" that keeps every record written, with its lines.
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Xml.Linq;

namespace ProvideX
{
    public class Script
    {
        string home;

        public void Init(string homeDirectory)
        {
            if (!Directory.Exists(homeDirectory)) throw new COMException("ProvideX could not start: no home directory " + homeDirectory);
            home = homeDirectory;
        }

        // NewObject("SY_SESSION") gives the session; NewObject(program, session) gives a business object of that session.
        public PvxDispatch NewObject(string name, params object[] args)
        {
            if (home == null) throw new COMException("ProvideX has not been initialised.");
            return args.Length == 0 ? new PvxDispatch(home, null, null) : new PvxDispatch(home, (PvxDispatch)args[0], name);
        }
    }

    public class PvxDispatch
    {
        readonly string home, program;
        readonly PvxDispatch session, header;
        string user, company, key, batch, date;
        XElement record, line;

        internal PvxDispatch(string home, PvxDispatch session, string program, PvxDispatch header = null)
        {
            this.home = home; this.session = session; this.program = program; this.header = header;
        }

        public string sLastErrorMsg { get; private set; } = "";
        public string sCompanyName => company;
        public string sPathCompany => company == null ? null : Path.Combine(home, company + ".xml");
        public string sModuleName { get; private set; }
        public string sModuleDate => date;
        public PvxDispatch oLines => header == null && session != null ? new PvxDispatch(home, session, program, this) : null;

        int Fail(string message) { sLastErrorMsg = message; return 0; }

        XDocument Load()
        {
            string text = File.ReadAllText(session.sPathCompany);
            return text.Trim().Length == 0 ? new XDocument(new XElement("Sage100Company")) : XDocument.Parse(text);
        }

        // Session
        public int nSetUser(string userName, string password)
        {
            // The password is ignored, so any non-empty user name succeeds. Sage 100 checks the
            // password and returns 0, with sLastErrorMsg set, when it is wrong.
            if (string.IsNullOrEmpty(userName)) return Fail("No user name.");
            user = userName;
            return 1;
        }

        public int nSetCompany(string companyCode, object mode = null)
        {
            if (user == null) return Fail("No user has been set.");
            if (!File.Exists(Path.Combine(home, companyCode + ".xml"))) return Fail("Company " + companyCode + " does not exist.");
            company = companyCode;
            return 1;
        }

        public int nSetModule(string moduleName) { if (company == null) return Fail("No company has been set."); sModuleName = moduleName; return 1; }
        public int nGetDate(string moduleName, ref string moduleDate) { if (date == null) return Fail("No module date has been set."); moduleDate = date; return 1; }
        public int nSetDate(string moduleName, string moduleDate) { date = moduleDate; return 1; }
        /// <summary>
        /// Gives a number built from the task name that is at least 1, since the masked sum is
        /// added to 1, so every name succeeds. Sage 100 looks the task up and returns 0 for an
        /// unknown one; nSetProgram here just hands the number back.
        /// </summary>
        public int nLookupTask(string taskName) => 1 + (taskName ?? "").Aggregate(0, (h, c) => (h * 31 + c) & 0xFFFF);
        public int nSetProgram(int task) => task;
        public int nCleanUp() { company = null; return 1; }
        public void DropObject() { }

        // Business object: one record at a time, keyed, with lines added through oLines.
        public int nBatchEnabled() => (string)Load().Root.Attribute("BatchEnabled") == "Y" ? 1 : 0;
        public int nSelectBatch(string batchNo) { batch = batchNo; return 1; }

        public int nSelectNewBatch(ref string batchNo, string privateBatch, string userID)
        {
            batchNo = batch = Next("Batch").ToString("00000");
            return 1;
        }

        public int nGetNextSalesOrderNo(ref string salesOrderNo) { salesOrderNo = Next(program).ToString("0000000"); return 1; }
        public int nGetNextInvoiceNo(ref string invoiceNo) { invoiceNo = Next(program).ToString("0000000"); return 1; }
        /// <summary>
        /// The field name is ignored: the value becomes the whole key, unlike Sage 100, where each
        /// call sets only the named key field.
        /// </summary>
        public int nSetKeyValue(string field, object value) { key = Text(value); return 1; }

        // 2: a new record; 1: an existing record, now loaded.
        public int nSetKey(string keyValue = null)
        {
            key = keyValue ?? key;
            if (string.IsNullOrEmpty(key)) return Fail("The key is blank.");
            var old = Load().Root.Elements(program).FirstOrDefault(e => (string)e.Attribute("Key") == key);
            record = old ?? new XElement(program, new XAttribute("Key", key));
            if (batch != null) record.SetAttributeValue("Batch", batch);
            return old == null ? 2 : 1;
        }

        public int nSetValue(string field, object value)
        {
            var target = header == null ? record : header.line;
            if (target == null) return Fail(header == null ? "No record has been keyed." : "No line has been added.");
            target.SetElementValue(field.TrimEnd('$'), Text(value));
            return 1;
        }

        public int nAddLine()
        {
            if (record == null) return Fail("No record has been keyed.");
            line = new XElement("Line");
            return 2;
        }

        public int nWrite()
        {
            if (header != null)
            {
                if (header.line == null) return Fail("No line has been added.");
                header.record.Add(header.line);
                header.line = null;
                return 1;
            }
            if (record == null) return Fail("No record has been keyed.");
            var doc = Load();
            doc.Root.Elements(program).Where(e => (string)e.Attribute("Key") == key).Remove();
            doc.Root.Add(record);
            doc.Save(session.sPathCompany);
            record = null;
            return 1;
        }

        long Next(string counter)
        {
            var doc = Load();
            long n = (long?)doc.Root.Attribute("Next" + counter) ?? 1;
            doc.Root.SetAttributeValue("Next" + counter, n + 1);
            doc.Save(session.sPathCompany);
            return n;
        }

        static string Text(object value) => value is IFormattable f ? f.ToString(null, CultureInfo.InvariantCulture) : value?.ToString();
    }
}
