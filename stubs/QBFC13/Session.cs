// Stands in for the QBFC13 session manager and QuickBooks Desktop itself: the company "file" is an XML file that keeps what is added.
// Every QBFC object here is a view on an element: a property is a child element of its name, an OR* property adds no level,
// a list repeats its item element (IXxxList holds <Xxx> items; a list of IOR* unions holds the union's members), a value
// holder is the text of its element. The company file is <QBCompany> holding Ret elements (CustomerRet, ItemServiceRet ...).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.Remoting;
using System.Runtime.Remoting.Messaging;
using System.Runtime.Remoting.Proxies;
using System.Xml;
using System.Xml.Linq;

namespace QBFC13Lib
{
    public class QBSessionManager
    {
        const int CouldNotStart = -2147220457;
        string appId, file;

        /// <summary>
        /// Each read builds a new preferences object on a fresh element, so values put through it
        /// are not kept between reads. In QBFC, the session manager keeps these preferences for the
        /// connection.
        /// </summary>
        public IQBAuthPreferences QBAuthPreferences => Node.Make<IQBAuthPreferences>(new XElement("AuthPreferences"), false);

        /// <summary>
        /// Records only the application ID and ignores appName, and nothing is connected. QBFC
        /// opens a connection to QuickBooks here.
        /// </summary>
        public void OpenConnection(string appID, string appName) => appId = appID;

        public void BeginSession(string qbFile, ENOpenMode openMode)
        {
            if (appId == null) throw new COMException("A connection has not been opened.", CouldNotStart);
            // An empty file name fails in this stub, whereas QBFC with an empty name uses the
            // company file already open in QuickBooks. openMode is ignored here, unlike QBFC,
            // where it sets single-user or multi-user access.
            if (string.IsNullOrEmpty(qbFile) || !File.Exists(qbFile)) throw new COMException("Could not start QuickBooks: no company file \"" + qbFile + "\".", CouldNotStart);
            try { Company.Load(qbFile); }
            catch (Exception e) { throw new COMException("Could not start QuickBooks: " + e.Message, CouldNotStart); }
            file = Path.GetFullPath(qbFile);
        }

        public string GetCurrentCompanyFileName() => file;

        /// <summary>
        /// country is ignored, and the version only goes into the processing instruction. QBFC uses
        /// the country to decide which fields and requests the message set allows.
        /// </summary>
        public IMsgSetRequest CreateMsgSetRequest(string country, short qbXMLMajorVersion, short qbXMLMinorVersion)
        {
            var doc = new XDocument(new XProcessingInstruction("qbxml", "version=\"" + qbXMLMajorVersion + "." + qbXMLMinorVersion + "\""),
                new XElement("QBXML", new XElement("QBXMLMsgsRq", new XAttribute("onError", "stopOnError"))));
            return Node.Make<IMsgSetRequest>(doc.Root.Element("QBXMLMsgsRq"), false);
        }

        public IMsgSetResponse DoRequests(IMsgSetRequest request)
        {
            if (file == null) throw new COMException("A session has not been begun.", CouldNotStart);
            return Node.Make<IMsgSetResponse>(Company.Process(file, Node.Element(request)), true);
        }

        /// <summary>
        /// country and the version are ignored and the text is parsed as it stands, with no check
        /// against the qbXML rules QBFC applies.
        /// </summary>
        public IMsgSetResponse ToMsgSetResponse(string qbXMLResponse, string country, short qbXMLMajorVersion, short qbXMLMinorVersion)
            => Node.Make<IMsgSetResponse>(XDocument.Parse(qbXMLResponse).Root, true);

        /// <summary>
        /// Only forgets the file name so that DoRequests fails afterwards. No QuickBooks session
        /// exists to be ended.
        /// </summary>
        public void EndSession() => file = null;

        public void CloseConnection() => appId = null;
    }

    // One class answers for every QBFC interface: a transparent proxy over an element.
    sealed class Node : RealProxy, IRemotingTypeInfo
    {
        readonly Type type;
        readonly XElement el;     // the object's element; for a value holder or list, the element holding it
        readonly string name;     // a value holder's element name; a value list's item name
        readonly bool ret;        // a response: absent parts read as Nothing
        readonly bool union;      // an item of a list of OR* unions: item is its one member element
        XElement item;

        Node(Type t, XElement el, string name, bool ret, bool union, XElement item) : base(t)
        {
            type = t; this.el = el; this.name = name; this.ret = ret; this.union = union; this.item = item;
        }

        internal static T Make<T>(XElement el, bool ret) => (T)Make(typeof(T), el, null, ret);
        static object Make(Type t, XElement el, string name, bool ret, bool union = false, XElement item = null)
            => new Node(t, el, name, ret, union, item).GetTransparentProxy();
        internal static XElement Element(object proxy) => ((Node)RemotingServices.GetRealProxy(proxy)).el;

        public string TypeName { get => type.FullName; set { } }
        public bool CanCastTo(Type t, object o) => t.IsAssignableFrom(type);

        public override IMessage Invoke(IMessage msg)
        {
            var call = (IMethodCallMessage)msg;
            var args = call.Args;
            try { return new ReturnMessage(Call((MethodInfo)call.MethodBase, args), args, args.Length, call.LogicalCallContext, call); }
            catch (Exception e) { return new ReturnMessage(e, call); }
        }

        static bool IsHolder(Type t) => t.Name.StartsWith("IQB") && t.Name.EndsWith("Type");
        static bool IsList(Type t) => t.GetMethod("GetAt") != null || t.GetMethod("Append") != null || t.GetMethod("Add") != null;
        static Type ItemType(Type list) => (list.GetMethod("GetAt") ?? list.GetMethod("Append"))?.ReturnType ?? typeof(string);
        internal static Type Find(string name) => typeof(Node).Assembly.GetType("QBFC13Lib." + name);

        // The member elements of an OR* union: its object properties, and the kinds its ortype names.
        internal static HashSet<string> UnionNames(Type t)
        {
            var names = new HashSet<string>(t.GetProperties().Where(p => p.PropertyType.IsInterface).Select(p => p.Name));
            var kind = t.GetProperty("ortype")?.PropertyType;
            if (kind != null) names.UnionWith(Enum.GetNames(kind).Select(StripPrefix));
            return names;
        }

        object Call(MethodInfo m, object[] a)
        {
            string n = m.Name;
            if (m.DeclaringType == typeof(object))
                return n == "Equals" ? (object)(a[0] != null && RemotingServices.IsTransparentProxy(a[0]) && RemotingServices.GetRealProxy(a[0]) == this)
                     : n == "GetHashCode" ? (object)el.GetHashCode() : type.Name;
            if (IsHolder(type)) return HolderCall(n, m.ReturnType, a);
            if (IsList(type)) return ListCall(n, a);
            if (n.StartsWith("get_")) return Get(n.Substring(4), m.ReturnType);
            if (n == "set_OnError") { el.SetAttributeValue("onError", a[0].ToString() == "roeContinue" ? "continueOnError" : "stopOnError"); return null; }
            if (n.StartsWith("Put")) { el.SetElementValue(n.Substring(3), Format(a[0], null)); return null; }
            if (n.StartsWith("Append") && n.EndsWith("Rq"))
            {
                string kind = n.Substring(6, n.Length - 8);
                var rq = new XElement(kind + "Rq", new XAttribute("requestID", el.Elements().Count() + 1));
                el.Add(rq);
                if (kind.EndsWith("Add") || kind.EndsWith("Mod")) rq.Add(rq = new XElement(kind));
                return Make(m.ReturnType, rq, null, false);
            }
            if (n == "ClearRequests") { el.RemoveNodes(); return null; }
            if (n == "ToXMLString") return el.Document.ToString();
            throw new NotSupportedException(type.Name + "." + n);
        }

        object Get(string p, Type rt)
        {
            if (type == typeof(IResponse))
            {
                switch (p)
                {
                    case "StatusCode": return int.Parse((string)el.Attribute("statusCode") ?? "0");
                    case "StatusMessage": return (string)el.Attribute("statusMessage");
                    case "StatusSeverity": return (string)el.Attribute("statusSeverity");
                    case "Type": return Make(rt, el, null, true);
                    case "Detail": return Detail();
                }
            }
            if (p == "ResponseList") return Make(rt, el.Element("QBXMLMsgsRs"), null, true);
            if (p == "Attributes") return Make(rt, el, null, false);
            if (p == "OnError") return (string)el.Attribute("onError") == "continueOnError" ? ENRqOnError.roeContinue : ENRqOnError.roeStop;
            if (p == "ortype") return item == null ? Activator.CreateInstance(rt) : Enum.GetValues(rt).Cast<object>().FirstOrDefault(v => StripPrefix(v.ToString()) == item.Name.LocalName);
            if (union)
            {
                if (item == null && !ret) el.Add(item = new XElement(p));
                return item != null && item.Name == p ? Make(rt, item, null, ret) : null;
            }
            if (IsHolder(rt)) return ret && el.Element(p) == null ? null : Make(rt, el, p, ret);
            if (IsList(rt))
            {
                var list = new Node(rt, el, p.EndsWith("List") ? p.Substring(0, p.Length - 4) : p, ret, false, null);
                return ret && list.Items(ItemType(rt)).Count == 0 ? null : list.GetTransparentProxy();
            }
            if (rt.Name.StartsWith("IOR")) return Make(rt, el, null, ret);
            var child = el.Element(p);
            if (child == null && !ret) el.Add(child = new XElement(p));
            return child == null ? null : Make(rt, child, null, ret);
        }

        // A query response carries its list; an add or modify response carries the one object returned.
        object Detail()
        {
            string kind = el.Name.LocalName.Substring(0, el.Name.LocalName.Length - 2);
            if (kind.EndsWith("Query"))
            {
                string entity = kind.Substring(0, kind.Length - 5);
                var listType = Find("I" + entity + "RetList") ?? Find("IOR" + entity + "RetList");
                if (listType != null) return el.HasElements ? Make(listType, el, null, true) : null;
            }
            var first = el.Elements().FirstOrDefault();
            var t = first == null ? null : Find("I" + first.Name.LocalName);
            return t == null ? null : Make(t, first, null, true);
        }

        List<XElement> Items(Type it)
        {
            if (it == typeof(IResponse)) return el.Elements().ToList();
            var names = it == typeof(string) ? new HashSet<string> { name } : it.Name.StartsWith("IOR") ? UnionNames(it) : new HashSet<string> { it.Name.Substring(1) };
            return el.Elements().Where(e => names.Contains(e.Name.LocalName)).ToList();
        }

        object ListCall(string n, object[] a)
        {
            var it = ItemType(type);
            switch (n)
            {
                case "get_Count": return Items(it).Count;
                case "GetAt":
                    var e = Items(it)[(int)a[0]];
                    if (it == typeof(string)) return e.Value;
                    return it.Name.StartsWith("IOR") ? Make(it, el, null, ret, true, e) : Make(it, e, null, ret);
                case "Append":
                    if (it.Name.StartsWith("IOR")) return Make(it, el, null, false, true);
                    var added = new XElement(it.Name.Substring(1));
                    el.Add(added);
                    return Make(it, added, null, false);
                case "Add": el.Add(new XElement(name, a[0])); return null;
            }
            throw new NotSupportedException(type.Name + "." + n);
        }

        object HolderCall(string n, Type rt, object[] a)
        {
            var e = name == null ? null : el.Element(name);
            switch (n)
            {
                case "SetValue":
                    string text = a.Length == 4 ? ((bool)a[3] ? "-" : "") + "PT" + a[0] + "H" + a[1] + "M" + a[2] + "S"
                        : a.Length == 2 && (bool)a[1] ? Format(((DateTime)a[0]).Date, null) : Format(a[0], type);
                    el.SetElementValue(name, text);
                    return null;
                case "Unset": e?.Remove(); return null;
                case "GetAsString": return e?.Value;
                case "GetValue":
                    if (name == null) return Enum.Parse(rt, "rt" + el.Name.LocalName);
                    if (e == null) throw new COMException("The value of " + name + " has not been set.");
                    if (a.Length == 4)
                    {
                        var t = XmlConvert.ToTimeSpan(e.Value);
                        a[0] = (short)Math.Abs(t.Hours + t.Days * 24); a[1] = (short)Math.Abs(t.Minutes); a[2] = (short)Math.Abs(t.Seconds); a[3] = t.Ticks < 0;
                        return null;
                    }
                    return Parse(e.Value, rt);
            }
            throw new NotSupportedException(type.Name + "." + n);
        }

        internal static string StripPrefix(string s) => s.TrimStart("abcdefghijklmnopqrstuvwxyz".ToCharArray());

        internal static string Format(object v, Type holder)
        {
            switch (v)
            {
                case DateTime d: return d.ToString(holder == typeof(IQBDateTimeType) ? "yyyy-MM-ddTHH:mm:ss" : "yyyy-MM-dd", CultureInfo.InvariantCulture);
                case bool b: return b ? "true" : "false";
                case Enum en: return StripPrefix(en.ToString());
                case IFormattable f: return f.ToString(null, CultureInfo.InvariantCulture);
                default: return v?.ToString();
            }
        }

        internal static object Parse(string s, Type t)
        {
            if (t == typeof(string)) return s;
            if (t == typeof(bool)) return s.Equals("true", StringComparison.OrdinalIgnoreCase) || s == "1";
            if (t == typeof(DateTime)) return DateTime.Parse(s, CultureInfo.InvariantCulture);
            if (t.IsEnum) return Enum.GetNames(t).Where(x => StripPrefix(x).Equals(s, StringComparison.OrdinalIgnoreCase)).Select(x => Enum.Parse(t, x)).FirstOrDefault() ?? Enum.Parse(t, s);
            return Convert.ChangeType(s, t, CultureInfo.InvariantCulture);
        }
    }
}
