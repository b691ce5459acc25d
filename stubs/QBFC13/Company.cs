// Stands in for QuickBooks Desktop's company data: answers a request set from the company file and keeps what is added or changed.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace QBFC13Lib
{
    static class Company
    {
        static readonly object Gate = new object();
        static readonly string[] AutoNumbered = { "Invoice", "SalesOrder", "Estimate", "SalesReceipt", "PurchaseOrder" };

        internal static XDocument Load(string file)
        {
            string text = File.ReadAllText(file);
            return text.Trim().Length == 0 ? new XDocument(new XElement("QBCompany")) : XDocument.Parse(text);
        }

        internal static XElement Process(string file, XElement msgsRq)
        {
            lock (Gate)
            {
                var db = Load(file).Root;
                bool changed = false, stop = (string)msgsRq.Attribute("onError") != "continueOnError";
                var rs = new XElement("QBXMLMsgsRs");
                foreach (var rq in msgsRq.Elements())
                {
                    string kind = rq.Name.LocalName.Substring(0, rq.Name.LocalName.Length - 2), msg = "Status OK";
                    var r = new XElement(kind + "Rs", rq.Attribute("requestID"));
                    int code = Answer(db, kind, rq, r, ref msg, ref changed);
                    r.Add(new XAttribute("statusCode", code), new XAttribute("statusSeverity", code > 1 ? "Error" : "Info"), new XAttribute("statusMessage", msg));
                    rs.Add(r);
                    if (code > 1 && stop) break;
                }
                if (changed) db.Document.Save(file);
                return new XDocument(new XElement("QBXML", rs)).Root;
            }
        }

        static int Answer(XElement db, string kind, XElement rq, XElement r, ref string msg, ref bool changed)
        {
            if (kind == "HostQuery")
            {
                // HostRet here holds only MajorVersion and the versions 1.0 through 13.0.
                // QuickBooks also returns ProductName, MinorVersion, Country and more, and its
                // version list includes point releases such as 1.1.
                r.Add(new XElement("HostRet", new XElement("MajorVersion", 13), Enumerable.Range(1, 13).Select(v => new XElement("SupportedQBXMLVersion", v + ".0"))));
                return 0;
            }
            if (kind.EndsWith("Query")) return Query(db, kind.Substring(0, kind.Length - 5), rq, r, ref msg);
            var req = rq.Element(kind);
            string entity = kind.Substring(0, kind.Length - 3), now = DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture);
            XElement x;
            if (kind == "DataExtMod")
            {
                string id = (string)req.Descendants("TxnID").FirstOrDefault() ?? (string)req.Descendants("ListID").FirstOrDefault(), name = (string)req.Element("DataExtName");
                var owner = db.Elements().FirstOrDefault(e => id != null && ((string)e.Element("TxnID") == id || (string)e.Element("ListID") == id));
                if (owner == null) { msg = "Object \"" + id + "\" specified in the request cannot be found."; return 3120; }
                x = owner.Elements("DataExtRet").FirstOrDefault(d => (string)d.Element("DataExtName") == name);
                // A custom field that has no record yet is created here as a STR255TYPE entry.
                // QuickBooks rejects a DataExtMod for a field that has not been defined first.
                if (x == null) owner.Add(x = new XElement("DataExtRet", new XElement("OwnerID", (string)req.Element("OwnerID") ?? "0"), new XElement("DataExtName", name), new XElement("DataExtType", "STR255TYPE")));
                x.SetElementValue("DataExtValue", (string)req.Element("DataExtValue"));
            }
            else if (kind.EndsWith("Add"))
            {
                x = ToRet(req, entity + "Ret");
                bool list = x.Element("Name") != null;
                x.AddFirst(new XElement(list ? "ListID" : "TxnID", NewId(db)), new XElement("TimeCreated", now), new XElement("TimeModified", now), new XElement("EditSequence", Next(db, "nextSeq", 1)));
                Resolve(x, db);
                if (list)
                {
                    SetFullName(x);
                    // Names are compared here only against entries of the same kind. QuickBooks
                    // also rejects a customer name already used by a vendor, employee or other
                    // name.
                    if (db.Elements(x.Name).Any(e => string.Equals((string)e.Element("FullName"), (string)x.Element("FullName"), StringComparison.OrdinalIgnoreCase)))
                    { msg = "The name \"" + (string)x.Element("FullName") + "\" of the list element is already in use."; return 3100; }
                    if (x.Element("IsActive") == null) x.Add(new XElement("IsActive", "true"));
                }
                else
                {
                    long number = Next(db, "nextTxnNumber", 1);
                    x.Add(new XElement("TxnNumber", number));
                    // Every kind shares one number counter here. QuickBooks continues a separate
                    // RefNumber sequence for each transaction type.
                    if (x.Element("RefNumber") == null && AutoNumbered.Contains(entity)) x.Add(new XElement("RefNumber", number));
                    Lines(x, db, entity);
                }
                db.Add(x);
            }
            else
            {
                string idName = req.Element("ListID") != null ? "ListID" : "TxnID", id = (string)req.Element(idName);
                x = db.Elements(entity + "Ret").FirstOrDefault(e => (string)e.Element(idName) == id);
                if (x == null) { msg = "Object \"" + id + "\" specified in the request cannot be found."; return 3120; }
                if ((string)x.Element("EditSequence") != (string)req.Element("EditSequence"))
                { msg = "The provided edit sequence \"" + (string)req.Element("EditSequence") + "\" is out-of-date."; return 3200; }
                // A Mod here does not check a changed name for duplicates. QuickBooks does.
                Merge(x, ToRet(req, x.Name.LocalName));
                x.SetElementValue("TimeModified", now);
                x.SetElementValue("EditSequence", Next(db, "nextSeq", 1));
                Resolve(x, db);
                if (idName == "ListID") SetFullName(x);
            }
            changed = true;
            r.Add(new XElement(x));
            return 0;
        }

        static int Query(XElement db, string entity, XElement rq, XElement r, ref string msg)
        {
            var kinds = entity == "Item" ? Node.UnionNames(typeof(IORItemRet)) : new HashSet<string> { entity + "Ret" };
            var ids = rq.Elements("ListID").Concat(rq.Elements("TxnID")).Select(e => e.Value).ToList();
            var names = rq.Elements("FullName").Select(e => e.Value.ToLowerInvariant()).ToList();
            var refs = rq.Elements("RefNumber").Select(e => e.Value).ToList();
            string active = (string)rq.Descendants("ActiveStatus").FirstOrDefault() ?? (ids.Count + names.Count > 0 ? "All" : "ActiveOnly");
            string paid = (string)rq.Descendants("PaidStatus").FirstOrDefault() ?? "All";
            DateTime? from = Date(rq, "FromModifiedDate"), to = Date(rq, "ToModifiedDate"), modified;
            int max = (int?)rq.Descendants("MaxReturned").FirstOrDefault() ?? int.MaxValue;
            var found = db.Elements().Where(e => kinds.Contains(e.Name.LocalName)
                && (ids.Count == 0 || ids.Contains((string)e.Element("ListID") ?? (string)e.Element("TxnID")))
                && (names.Count == 0 || names.Contains(((string)e.Element("FullName") ?? "").ToLowerInvariant()))
                && (refs.Count == 0 || refs.Contains((string)e.Element("RefNumber")))
                && (active == "All" || (active == "ActiveOnly") == ((string)e.Element("IsActive") != "false"))
                && (paid == "All" || (paid == "PaidOnly") == ((string)e.Element("IsPaid") == "true"))
                && ((modified = Date(e, "TimeModified")) == null || (from == null || modified >= from) && (to == null || modified <= to)))
                .Take(max).Select(e => new XElement(e)).ToList();
            if (found.Count == 0) { msg = "A query request did not find a matching object in QuickBooks"; return 1; }
            // As QuickBooks does: lines only on IncludeLineItems, custom fields only for an OwnerID, only the elements asked for.
            var include = rq.Elements("IncludeRetElement").Select(e => e.Value).ToList();
            bool lines = (string)rq.Element("IncludeLineItems") == "true", owner = rq.Elements("OwnerID").Any();
            foreach (var x in found)
            {
                x.Descendants().Where(d => !lines && (d.Name.LocalName.EndsWith("LineRet") || d.Name.LocalName.EndsWith("LineGroupRet")) || !owner && d.Name == "DataExtRet").Remove();
                if (include.Count > 0) x.Elements().Where(d => !include.Contains(d.Name.LocalName)).Remove();
            }
            r.Add(found);
            return 0;
        }

        static DateTime? Date(XElement e, string name)
        {
            var d = e.Descendants(name).FirstOrDefault();
            return d == null ? (DateTime?)null : DateTime.Parse(d.Value, CultureInfo.InvariantCulture);
        }

        // An add or modify request becomes the object QuickBooks returns: XxxAdd/XxxMod parts become XxxRet.
        static XElement ToRet(XElement req, string name)
        {
            var x = new XElement(req) { Name = name };
            foreach (var d in x.Descendants().Where(d => d.Name.LocalName.EndsWith("Add") || d.Name.LocalName.EndsWith("Mod")))
                d.Name = d.Name.LocalName.Substring(0, d.Name.LocalName.Length - 3) + "Ret";
            return x;
        }

        static void Merge(XElement into, XElement from)
        {
            foreach (var c in from.Elements().Where(c => c.Name != "ListID" && c.Name != "TxnID" && c.Name != "EditSequence"))
            {
                var old = into.Element(c.Name);
                if (old != null && c.HasElements && old.HasElements) Merge(old, c);
                else if (old != null) old.ReplaceWith(c);
                else into.Add(c);
            }
        }

        static void SetFullName(XElement x)
        {
            string parent = (string)x.Element("ParentRef")?.Element("FullName");
            x.SetElementValue("FullName", (parent == null ? "" : parent + ":") + (string)x.Element("Name"));
        }

        // References carry both ListID and FullName, as QuickBooks returns them: from the list entry or an earlier reference;
        // a name not in the company gets a fixed made-up ListID.
        static void Resolve(XElement x, XElement db)
        {
            foreach (var rf in x.Descendants().Where(d => d.Name.LocalName.EndsWith("Ref")))
            {
                string id = (string)rf.Element("ListID"), full = (string)rf.Element("FullName");
                var hit = db.Elements().Concat(db.Descendants().Where(d => d.Name.LocalName.EndsWith("Ref")))
                    .Where(e => e.Element("ListID") != null && e.Element("FullName") != null)
                    .FirstOrDefault(e => id != null ? (string)e.Element("ListID") == id : string.Equals((string)e.Element("FullName"), full, StringComparison.OrdinalIgnoreCase));
                // When a reference names nothing in the company file, QuickBooks rejects the
                // request with status 3140 for an invalid reference.
                if (id == null) rf.AddFirst(new XElement("ListID", (string)hit?.Element("ListID") ?? ((uint)full.ToLowerInvariant().Aggregate(17, (h, ch) => h * 31 + ch)).ToString("X8") + "-1000000000"));
                if (full == null && hit != null) rf.Add(new XElement("FullName", (string)hit.Element("FullName")));
            }
        }

        // Lines get their TxnLineID and amount (quantity times rate or cost); the transaction gets its totals.
        static void Lines(XElement x, XElement db, string entity)
        {
            double total = 0;
            bool any = false;
            foreach (var line in x.Descendants().Where(d => d.Name.LocalName.EndsWith("LineRet")).ToList())
            {
                line.AddFirst(new XElement("TxnLineID", NewId(db)));
                double q = Num(line, "Quantity") ?? double.NaN, rate = Num(line, "Rate") ?? Num(line, "Cost") ?? double.NaN;
                if (line.Element("Amount") == null && !double.IsNaN(q * rate)) line.Add(new XElement("Amount", (q * rate).ToString("0.00", CultureInfo.InvariantCulture)));
                if (line.Element("Amount") != null) { total += Num(line, "Amount") ?? 0; any = true; }
            }
            if (!any) return;
            // TotalAmount here is just the line sum. QuickBooks adds sales tax to the subtotal.
            var totals = entity == "Bill" ? new[] { "AmountDue" } : entity == "Invoice" ? new[] { "Subtotal", "TotalAmount", "BalanceRemaining" } : new[] { "Subtotal", "TotalAmount" };
            foreach (var t in totals.Where(t => x.Element(t) == null)) x.Add(new XElement(t, total.ToString("0.00", CultureInfo.InvariantCulture)));
        }

        static double? Num(XElement e, string name)
            => double.TryParse((string)e.Element(name), NumberStyles.Float, CultureInfo.InvariantCulture, out double v) ? v : (double?)null;

        static string NewId(XElement db) => Next(db, "nextID", 0x80000001).ToString("X8") + "-" + DateTimeOffset.UtcNow.ToUnixTimeSeconds();

        static long Next(XElement db, string counter, long first)
        {
            long n = (long?)db.Attribute(counter) ?? first;
            db.SetAttributeValue(counter, n + 1);
            return n;
        }
    }
}
