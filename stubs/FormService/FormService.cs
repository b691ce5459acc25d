// Stands in for the DalreVex form service: every operation the program calls, worked on the store in the data folder
// (read at each request, changes written back). Layout, all user-writable (dates are UTC, ISO 8601):
//   <account>/account.json    {id,name,paidStatus,status,users:[{email,password}],units:[{key,mobileNumber,platform,nickname,points:[[lat,lon,alt,acc,"yyyy-MM-dd HH:mm:ss"]]}]}
//   <account>/forms/<form>/form.json      {name,formKey,projectKey,projectName,wsid,password,reportTemplates:[{key,name}]}
//   <account>/forms/<form>/template.xml   the form template (XForms-like instance, itext, binds, body)
//   <account>/forms/<form>/submissions/<recordKey>.json {number,name,phone,created,received,edited,deleted,read,values:{field:value,group:[{field:value}]},dispatch:{status,action,by,updated,mobileNumber}}
//   <account>/forms/<form>/files/<recordKey>/<file>   attachments (a value naming one is sent as its URL)
//   <account>/lookups/<key>.json          {name,description,columns:[...],rows:[[...]]}
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Linq;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace dalreVex.Stubs.FormService
{
    class Form
    {
        public string Dir, AccountDir;
        public JObject Meta;
        public string SubFile(string key) => Path.Combine(Dir, "submissions", key + ".json");
        public IEnumerable<(string Key, JObject S)> Subs() =>
            !Directory.Exists(Path.Combine(Dir, "submissions")) ? Enumerable.Empty<(string, JObject)>() :
            Directory.GetFiles(Path.Combine(Dir, "submissions"), "*.json").OrderBy(f => f).Select(f => (Path.GetFileNameWithoutExtension(f), Store.Load(f)));
    }

    class Store
    {
        public readonly string Root;
        public Store(string root) { Root = Path.GetFullPath(root); Directory.CreateDirectory(Root); }

        public static JObject Load(string file) => !File.Exists(file) ? null :
            JObject.Load(new JsonTextReader(new StringReader(File.ReadAllText(file))) { DateParseHandling = DateParseHandling.None });
        public static void Save(string file, JObject o) { Directory.CreateDirectory(Path.GetDirectoryName(file)); File.WriteAllText(file, o.ToString(Formatting.Indented)); }

        public IEnumerable<string> Accounts() => Directory.GetDirectories(Root).Where(d => File.Exists(Path.Combine(d, "account.json")));
        public IEnumerable<Form> Forms() =>
            from a in Accounts()
            let fd = Path.Combine(a, "forms")
            from d in Directory.Exists(fd) ? Directory.GetDirectories(fd) : new string[0]
            let m = Load(Path.Combine(d, "form.json"))
            where m != null
            select new Form { Dir = d, AccountDir = a, Meta = m };

        public string Rel(string full) => full.Substring(Root.Length).TrimStart(Path.DirectorySeparatorChar).Replace(Path.DirectorySeparatorChar, '/');
        public byte[] ReadFile(string folder, string name)
        {
            string full = Path.GetFullPath(Path.Combine(Root, folder, name));
            return full.StartsWith(Root + Path.DirectorySeparatorChar) && File.Exists(full) ? File.ReadAllBytes(full) : null;
        }
    }

    class FormService
    {
        readonly Store S;
        readonly string BaseUrl;
        string[] A;
        public FormService(Store store, string baseUrl) { S = store; BaseUrl = baseUrl; }
        string Arg(int i) => i < A.Length ? A[i] ?? "" : "";

        public string Answer(string op, string[] args)
        {
            A = args;
            switch (op)
            {
                case "Authenticate": return Authenticate();
                case "getProjectFormByAccount": return ProjectForms();
                case "getWssByProjectForm": return WebService();
                case "getRecordKeyByReceivedDateRange": return Keys("received");
                case "getRecordKeyByEditedDateRange": return Keys("edited");
                case "getDeletedRecordKeyByDateRange": return Keys("deleted");
                case "getDataByRecordKey9": return Record();
                case "getUnReadData": return Unread();
                case "markUnReadDataAsRead": return Change(Arg(0), null, (k, s) => s["read"] = true);
                case "deleteData": return Change(null, Arg(0), (k, s) => { s["deleted"] = Iso(DateTime.UtcNow); s["read"] = true; });
                case "getFormTemplate2": return Template();
                case "getReportTemplates": return ReportTemplates();
                case "getPdfReport": return Report(true, "");
                case "getPdfReport4": return Report(true, Arg(2));
                case "getExcelReport": return Report(false, "");
                case "getExcelReport2": return Report(false, Arg(2));
                case "getLookupTableList": return LookupList();
                case "addLookupTableData3": return LookupAdd();
                case "appendLookupTableData3": return LookupChange(false);
                case "updateLookupTableData3": return LookupChange(true);
                case "deleteLookupTableData3": return LookupDelete();
                case "submissionDispatch2": return Dispatch();
                case "listDispatch": return DispatchList();
                case "getDispatchStatusByRecordKey": return DispatchStatus();
                case "getMobileUnits": return MobileUnits();
                case "getGPSTrackingPoints": return Gps();
            }
            return null;
        }

        // ---- replies ----
        static string Root(string code, params object[] content) => new XElement("Root", new XElement("StatusCode", code), content).ToString(SaveOptions.DisableFormatting);
        static string Error(string code, string message) => Root(code, new XElement("ErrorMessage", message));
        static string Bad() => Error("501", "Bad credentials");
        static string DataSet(string table, IEnumerable<string[]> rows, params string[] cols) =>
            new XElement("NewDataSet", new XElement("Result", new XElement("StatusCode", "200")),
                rows.Select(r => new XElement(table, cols.Select((c, i) => new XElement(c, r[i]))))).ToString(SaveOptions.DisableFormatting);

        static string Iso(DateTime d) => d.ToString("yyyy-MM-ddTHH:mm:ssZ", CultureInfo.InvariantCulture);
        static DateTime? Date(JToken t) => string.IsNullOrEmpty((string)t) ? (DateTime?)null :
            DateTime.Parse((string)t, CultureInfo.InvariantCulture, DateTimeStyles.AssumeUniversal | DateTimeStyles.AdjustToUniversal);
        static DateTime ReqDate(string s, string format) =>
            DateTime.ParseExact(s.Trim(), format, CultureInfo.InvariantCulture, DateTimeStyles.AssumeUniversal | DateTimeStyles.AdjustToUniversal);
        static string Str(JToken t) => (string)t ?? "";

        // ---- credentials ----
        IEnumerable<string> UserAccounts(string user, string pwd) => S.Accounts().Where(a =>
        {
            var acc = Store.Load(Path.Combine(a, "account.json"));
            return (acc["users"] ?? new JArray()).Any(u => Str(u["email"]) == user && Str(u["password"]) == pwd)
                || S.Forms().Any(f => f.AccountDir == a && Str(f.Meta["wsid"]) == user && Str(f.Meta["password"]) == pwd);
        });
        string Account(string account, string user, string pwd) => UserAccounts(user, pwd).FirstOrDefault(a =>
        {
            var acc = Store.Load(Path.Combine(a, "account.json"));
            return Str(acc["id"]) == account || Str(acc["name"]) == account || Path.GetFileName(a) == account;
        });
        Form Ws(out bool known)
        {
            var f = S.Forms().FirstOrDefault(x => Str(x.Meta["wsid"]) == Arg(0));
            known = f != null;
            return f != null && Str(f.Meta["password"]) == Arg(1) ? f : null;
        }

        // ---- accounts, forms ----
        string Authenticate()
        {
            var accs = UserAccounts(Arg(1), Arg(2)).Select(a => Store.Load(Path.Combine(a, "account.json")))
                .Where(acc => (acc["users"] ?? new JArray()).Any(u => Str(u["email"]) == Arg(1))).ToList();
            if (accs.Count == 0) return Bad();
            return DataSet("Account", accs.Select(a => new[] { Str(a["id"]), Str(a["name"]), Str(a["paidStatus"]), Str(a["status"]) }),
                "AccountID", "AccountName", "AccountPaidStatus", "AccountStatus");
        }

        string ProjectForms()
        {
            string a = Account(Arg(1), Arg(2), Arg(3));
            if (a == null) return Bad();
            return DataSet("ProjectForm", S.Forms().Where(f => f.AccountDir == a).Select(f => new[] {
                Str(f.Meta["projectKey"]), Str(f.Meta["projectName"]), Str(f.Meta["formKey"]), Str(f.Meta["name"]) }),
                "ProjectKey", "ProjectName", "FormKey", "FormName");
        }

        string WebService()
        {
            var f = S.Forms().FirstOrDefault(x => Str(x.Meta["projectKey"]) == Arg(1) && Str(x.Meta["formKey"]) == Arg(2));
            return f == null ? Error("404", "Form not found") :
                DataSet("WebService", new[] { new[] { Str(f.Meta["wsid"]), Str(f.Meta["password"]) } }, "WsID", "PW");
        }

        // ---- submissions ----
        string Keys(string kind)
        {
            var f = Ws(out bool known);
            if (f == null) return known ? "{\"error\":\"wrong password\"}" : "{\"error\":\"Data not found.\"}";
            DateTime b = ReqDate(Arg(2), "MM/dd/yyyy HH:mm:ss"), e = ReqDate(Arg(3), "MM/dd/yyyy HH:mm:ss");
            var keys = f.Subs().Where(x => kind == "deleted" || Date(x.S["deleted"]) == null)
                .Select(x => (x.Key, D: Date(x.S[kind]))).Where(x => x.D >= b && x.D < e).OrderBy(x => x.D).Select(x => new XElement("row", x.Key));
            return new XElement("data", keys).ToString(SaveOptions.DisableFormatting);
        }

        static string RecordId(Form f, string key, JObject s)
        {
            if (s["recordId"] != null) return Str(s["recordId"]);
            string[] p = Str(f.Meta["wsid"]).Split('$');
            return (p.Length == 7 ? p[0] + "$$" + p[2] + "$$" + p[4] + "&&" : Str(f.Meta["wsid"]) + "&") + Str(s["number"] ?? key);
        }

        XElement Data(Form f, string key, JObject s)
        {
            string id = RecordId(f, key, s);
            var e = new XElement("data", new XAttribute("recordKey", key), new XAttribute("recordId", id), new XElement("recordid", id),
                new XElement("Date_Created", Shown(s["created"] ?? s["received"])), new XElement("Date_Received", Shown(s["received"])),
                new XElement("Record_Name", Str(s["name"] ?? key)), new XElement("phonenumber", Str(s["phone"])));
            if (Date(s["edited"]) is DateTime ed) e.Add(new XElement("edit_datestring", ed.ToString("yyyyMMddHHmmss", CultureInfo.InvariantCulture)));
            Fields(e, s["values"] as JObject ?? new JObject(), f, key);
            return e;
        }
        static string Shown(JToken t) => Date(t) is DateTime d ? d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) : "";

        // A repeat group is an array of rows; each row becomes one group element led by its repeat_count.
        void Fields(XElement parent, JObject values, Form f, string key)
        {
            foreach (var p in values.Properties())
                if (p.Value is JArray rows)
                    foreach (var row in rows.OfType<JObject>())
                    {
                        var g = new XElement(p.Name, new XElement("repeat_count", rows.Count));
                        Fields(g, row, f, key);
                        parent.Add(g);
                    }
                else parent.Add(new XElement(p.Name, FileUrl(f, key, Str(p.Value))));
        }

        string FileUrl(Form f, string key, string value)
        {
            string dir = Path.Combine(f.Dir, "files", key);
            return value != "" && value.IndexOfAny(new[] { '/', '\\' }) < 0 && File.Exists(Path.Combine(dir, value))
                ? BaseUrl + "/file/" + Uri.EscapeDataString(value) + "?p=" + Uri.EscapeDataString(S.Rel(dir)) : value;
        }

        string Record()
        {
            var f = Ws(out _);
            if (f == null) return Bad();
            var s = Store.Load(f.SubFile(Arg(2)));
            return s == null || Date(s["deleted"]) != null ? "{\"error\":\"Data not found.\"}" : Root("200", Data(f, Arg(2), s));
        }

        // The last argument 1 marks what is handed out as read, so the next call gives the next unread submission.
        string Unread()
        {
            var f = Ws(out _);
            if (f == null) return Bad();
            int count = int.TryParse(Arg(3), out int n) && n > 0 ? n : 1;
            var list = f.Subs().Where(x => !((bool?)x.S["read"] ?? false)).Where(x => Date(x.S["deleted"]) == null && Date(x.S["received"]) != null)
                .OrderBy(x => Date(x.S["received"])).Take(count).ToList();
            if (Arg(4) == "1") foreach (var x in list) { x.S["read"] = true; Store.Save(f.SubFile(x.Key), x.S); }
            return Root("200", list.Select(x => Data(f, x.Key, x.S)));
        }

        // markUnReadDataAsRead (by record key) and deleteData (by record id): 0 = done, -1 = no such record.
        string Change(string key, string recordId, Action<string, JObject> change)
        {
            foreach (var f in S.Forms())
                foreach (var x in f.Subs())
                    if (x.Key == key || (recordId != null && RecordId(f, x.Key, x.S) == recordId))
                    {
                        change(x.Key, x.S);
                        Store.Save(f.SubFile(x.Key), x.S);
                        return "0";
                    }
            return "-1";
        }

        string Template()
        {
            var f = Ws(out _);
            if (f == null) return Bad();
            string file = Path.Combine(f.Dir, "template.xml");
            return File.Exists(file) ? Root("200", new XElement("Data", File.ReadAllText(file))) : Error("201", "Form has no template");
        }

        // ---- reports: built from the submission's values, written under _reports/, fetched by GET ----
        string ReportTemplates()
        {
            var f = Ws(out _);
            if (f == null) return Bad();
            return DataSet("ExcelTemplateItem", (f.Meta["reportTemplates"] ?? new JArray()).Select(t => new[] { Str(t["key"]), Str(t["name"]) }), "Key", "Name");
        }

        string Report(bool pdf, string templateKey)
        {
            string key = Arg(1);
            var f = S.Forms().FirstOrDefault(x => File.Exists(x.SubFile(key)));
            if (f == null) return Error("404", "Record not found");
            var s = Store.Load(f.SubFile(key));
            string title = Str(f.Meta["name"]);
            if (templateKey.Trim() != "")
            {
                var t = (f.Meta["reportTemplates"] ?? new JArray()).FirstOrDefault(x => Str(x["key"]) == templateKey);
                if (t == null) return Error("404", "Report template not found");
                title = Str(t["name"]);
            }
            var lines = new List<string[]> { new[] { "Record", Str(s["name"] ?? key) }, new[] { "Received", Shown(s["received"]) } };
            Flatten(s["values"] as JObject ?? new JObject(), "", lines);
            string name = (title + "_" + Str(s["number"] ?? key)).Replace(' ', '_') + (pdf ? ".pdf" : ".xml");
            string dir = Path.Combine(S.Root, "_reports", key);
            Directory.CreateDirectory(dir);
            File.WriteAllBytes(Path.Combine(dir, name), pdf ? Pdf(title, lines) : Encoding.UTF8.GetBytes(Sheet(title, lines)));
            return Root("200", new XElement("DownloadURL", BaseUrl + "/file/" + Uri.EscapeDataString(name) + "?p=" + Uri.EscapeDataString(S.Rel(dir))), new XElement("FileName", name));
        }

        static void Flatten(JObject values, string prefix, List<string[]> lines)
        {
            foreach (var p in values.Properties())
                if (p.Value is JArray rows)
                    for (int i = 0; i < rows.Count; i++) Flatten(rows[i] as JObject ?? new JObject(), prefix + p.Name + "[" + (i + 1) + "].", lines);
                else lines.Add(new[] { prefix + p.Name, Str(p.Value) });
        }

        static byte[] Pdf(string title, List<string[]> lines)
        {
            Func<string, string> esc = t => new string(t.Select(ch => ch < 128 ? ch : '?').ToArray()).Replace("\\", "\\\\").Replace("(", "\\(").Replace(")", "\\)");
            string text = "BT /F1 11 Tf 14 TL 50 760 Td (" + esc(title) + ") Tj" + string.Concat(lines.Select(l => " T* (" + esc(l[0] + ": " + l[1]) + ") Tj")) + " ET";
            var objs = new[] { "<</Type/Catalog/Pages 2 0 R>>", "<</Type/Pages/Kids[3 0 R]/Count 1>>",
                "<</Type/Page/Parent 2 0 R/MediaBox[0 0 612 792]/Resources<</Font<</F1 4 0 R>>>>/Contents 5 0 R>>",
                "<</Type/Font/Subtype/Type1/BaseFont/Helvetica>>", "<</Length " + text.Length + ">>\nstream\n" + text + "\nendstream" };
            var sb = new StringBuilder("%PDF-1.4\n");
            var offsets = new List<int>();
            for (int i = 0; i < objs.Length; i++) { offsets.Add(sb.Length); sb.Append(i + 1).Append(" 0 obj\n").Append(objs[i]).Append("\nendobj\n"); }
            int xref = sb.Length;
            sb.Append("xref\n0 ").Append(objs.Length + 1).Append("\n0000000000 65535 f \n");
            foreach (int o in offsets) sb.Append(o.ToString("D10")).Append(" 00000 n \n");
            sb.Append("trailer\n<</Size ").Append(objs.Length + 1).Append("/Root 1 0 R>>\nstartxref\n").Append(xref).Append("\n%%EOF\n");
            return Encoding.ASCII.GetBytes(sb.ToString());
        }

        // Excel 2003 XML spreadsheet (SpreadsheetML).
        static string Sheet(string title, List<string[]> lines)
        {
            XNamespace ss = "urn:schemas-microsoft-com:office:spreadsheet";
            Func<string[], XElement> row = r => new XElement(ss + "Row", r.Select(v => new XElement(ss + "Cell", new XElement(ss + "Data", new XAttribute(ss + "Type", "String"), v))));
            return "<?xml version=\"1.0\"?><?mso-application progid=\"Excel.Sheet\"?>" + new XElement(ss + "Workbook", new XAttribute(XNamespace.Xmlns + "ss", ss),
                new XElement(ss + "Worksheet", new XAttribute(ss + "Name", "Report"), new XElement(ss + "Table", row(new[] { title }), lines.Select(row)))).ToString();
        }

        // ---- lookup tables; payloads are "c1","c2"@END_LINE;"v1","v2"@END_LINE;... ----
        static List<List<string>> Csv(string payload) =>
            payload.Split(new[] { "@END_LINE;" }, StringSplitOptions.None).Select(l => l.Trim('\r', '\n')).Where(l => l != "").Select(CsvLine).ToList();
        static List<string> CsvLine(string l)
        {
            var r = new List<string>(); var sb = new StringBuilder(); bool q = false;
            for (int i = 0; i < l.Length; i++)
            {
                char c = l[i];
                if (q) { if (c != '"') sb.Append(c); else if (i + 1 < l.Length && l[i + 1] == '"') { sb.Append('"'); i++; } else q = false; }
                else if (c == '"') q = true;
                else if (c == ',') { r.Add(sb.ToString()); sb.Clear(); }
                else sb.Append(c);
            }
            r.Add(sb.ToString());
            return r;
        }
        static IEnumerable<string> LookupFiles(string account) =>
            Directory.Exists(Path.Combine(account, "lookups")) ? Directory.GetFiles(Path.Combine(account, "lookups"), "*.json").OrderBy(x => x) : Enumerable.Empty<string>();
        static string Ok() => Root("200", new XElement("hasMoreRecords", "false"));

        string LookupList()
        {
            string a = Account(Arg(0), Arg(1), Arg(2));
            if (a == null) return Bad();
            var data = new XElement("data", LookupFiles(a).Select(file => (Key: Path.GetFileNameWithoutExtension(file), T: Store.Load(file))).Select(x =>
                new XElement("line", new XElement("key", x.Key), new XElement("tableName", Str(x.T["name"])), new XElement("description", Str(x.T["description"])),
                    new XElement("columnsName", (x.T["columns"] ?? new JArray()).Select(c => new XElement("column", Str(c)))),
                    new XElement("rowCount", (x.T["rows"] as JArray)?.Count ?? 0))));
            return Root("200", new XElement("Data", data.ToString(SaveOptions.DisableFormatting)), new XElement("hasMoreRecords", "false"));
        }

        string LookupAdd()
        {
            string a = Account(Arg(0), Arg(1), Arg(2));
            if (a == null) return Bad();
            if (LookupFiles(a).Any(file => Str(Store.Load(file)["name"]) == Arg(3))) return Error("201", "Lookup table " + Arg(3) + " already exists");
            var rows = Csv(Arg(5));
            if (rows.Count == 0) return Error("201", "No columns in payload");
            string key = Guid.NewGuid().ToString("N").Substring(0, 12);
            Store.Save(Path.Combine(a, "lookups", key + ".json"), new JObject { ["name"] = Arg(3), ["description"] = Arg(4),
                ["encryptOnServer"] = Arg(8) == "1", ["columns"] = new JArray(rows[0]), ["rows"] = new JArray(rows.Skip(1).Select(r => new JArray(r))) });
            return Root("200", new XElement("key", key));
        }

        string FindLookup(string user, string pwd, string key, out string error)
        {
            var accounts = UserAccounts(user, pwd).ToList();
            string file = accounts.Select(a => Path.Combine(a, "lookups", key + ".json")).FirstOrDefault(File.Exists);
            error = accounts.Count == 0 ? Bad() : file == null ? Error("404", "Lookup table not found") : null;
            return file;
        }

        // append adds rows; update replaces name, description, columns and rows.
        string LookupChange(bool update)
        {
            string file = FindLookup(Arg(0), Arg(1), Arg(4), out string error);
            if (error != null) return error;
            var t = Store.Load(file);
            var rows = Csv(Arg(5));
            if (rows.Count == 0) return Error("201", "No columns in payload");
            if (update) { t["name"] = Arg(2); t["description"] = Arg(3); t["columns"] = new JArray(rows[0]); t["rows"] = new JArray(); }
            else if (!rows[0].SequenceEqual((t["columns"] ?? new JArray()).Select(Str))) return Error("201", "Columns do not match lookup table " + Str(t["name"]));
            foreach (var r in rows.Skip(1)) ((JArray)t["rows"]).Add(new JArray(r));
            Store.Save(file, t);
            return Ok();
        }

        string LookupDelete()
        {
            string file = FindLookup(Arg(0), Arg(1), Arg(2), out string error);
            if (error != null) return error;
            var t = Store.Load(file);
            t["rows"] = new JArray();
            Store.Save(file, t);
            return Ok();
        }

        // ---- dispatch: a payload row becomes a submission record carrying a dispatch status (1 Pending .. 5 Viewed) ----
        string Dispatch()
        {
            var f = Ws(out _);
            if (f == null) return Bad();
            var rows = Csv(Arg(2));
            if (rows.Count < 2) return Error("201", "No dispatch rows in payload");
            var values = new JObject();
            var dispatch = new JObject { ["status"] = "1", ["action"] = "", ["by"] = "", ["updated"] = Iso(DateTime.UtcNow) };
            for (int i = 0; i < rows[0].Count && i < rows[1].Count; i++)
                if (rows[0][i].StartsWith("@")) dispatch[rows[0][i].Substring(1)] = rows[1][i]; else values[rows[0][i]] = rows[1][i];
            int number = f.Subs().Select(x => int.TryParse(Str(x.S["number"]), out int n) ? n : 0).DefaultIfEmpty(0).Max() + 1;
            string key = "D" + Guid.NewGuid().ToString("N").Substring(0, 11);
            Store.Save(f.SubFile(key), new JObject { ["number"] = number, ["name"] = "Dispatch " + number, ["created"] = Iso(DateTime.UtcNow),
                ["received"] = null, ["read"] = false, ["values"] = values, ["dispatch"] = dispatch });
            return Root("200", new XElement("Data", key), new XElement("DispatchStatus", "1"));
        }

        string DispatchList()
        {
            var f = Ws(out _);
            if (f == null) return Bad();
            var records = new XElement("records", f.Subs().Where(x => x.S["dispatch"] is JObject d && Str(d["status"]) == Arg(2)).Select(x => new XElement("record", new XAttribute("id", x.Key))));
            return Root("200", new XElement("Data", records.ToString(SaveOptions.DisableFormatting)));
        }

        string DispatchStatus()
        {
            var f = S.Forms().FirstOrDefault(x => File.Exists(x.SubFile(Arg(0))));
            var d = f == null ? null : Store.Load(f.SubFile(Arg(0)))["dispatch"] as JObject;
            if (d == null) return Error("404", "Dispatch not found");
            string code = Str(d["status"]) + (Str(d["action"]) != "" ? "-" + Str(d["action"]) : "");
            return Root("200", new XElement("Data", new XElement("StatusCode", code), new XElement("Status", Str(d["by"])),
                new XElement("UpdatedTime", Date(d["updated"])?.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) ?? "")));
        }

        // ---- mobile units and GPS points ----
        string MobileUnits()
        {
            string a = Account(Arg(0), Arg(1), Arg(2));
            if (a == null) return Bad();
            var units = Store.Load(Path.Combine(a, "account.json"))["units"] ?? new JArray();
            return DataSet("MobileUnit", units.Select(u => new[] { Str(u["key"]), Str(u["mobileNumber"]), Str(u["platform"]), Str(u["nickname"]) }),
                "MobileUnitKey", "MobileNumber", "Platform", "NickName");
        }

        // Every format is answered as CSV (lat,lon,alt,acc,date after a header line), the one the program parses.
        string Gps()
        {
            string a = Account(Arg(0), Arg(1), Arg(2));
            if (a == null) return Bad();
            var unit = (Store.Load(Path.Combine(a, "account.json"))["units"] ?? new JArray()).FirstOrDefault(u => Str(u["key"]) == Arg(3));
            if (unit == null) return Error("404", "Mobile unit not found");
            DateTime b = ReqDate(Arg(4), "yyyy-MM-dd HH:mm:ss"), e = ReqDate(Arg(5), "yyyy-MM-dd HH:mm:ss");
            var points = (unit["points"] ?? new JArray()).OfType<JArray>().Where(p => p.Count == 5)
                .Select(p => (P: p, D: Date(p[4]))).Where(x => x.D >= b && x.D < e).OrderBy(x => x.D)
                .Select(x => string.Join(",", x.P.Take(4).Select(Str)) + "," + x.D.Value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture));
            return Root("200", new XElement("Data", "Latitude,Longitude,Altitude,Accuracy,Date\n" + string.Join("\n", points)));
        }
    }
}
