// Stands in for the SharePoint client object model (Microsoft.SharePointOnline.CSOM: Microsoft.SharePoint.Client and its
// Runtime): a plain stand-in that keeps the lists, items and files it is sent under a local folder (environment variable
// STUB_SHAREPOINT_DIR, else <temp>/dalreVex-stubs/sharepoint), one sub-folder per site URL, and answers from there.
// Changes are written at once; ExecuteQuery reports what a round trip would (a missing list or item, a failed load).
// CAML queries are not interpreted: GetItems returns every item of the list.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Linq.Expressions;
using System.Net;
using System.Text;
using System.Xml.Linq;

namespace Microsoft.SharePoint.Client
{
    public enum ClientAuthenticationMode { Default = 0, FormsAuthentication = 1, Anonymous = 2 }
    public enum ListTemplateType { GenericList = 100, DocumentLibrary = 101 }
    public enum AddFieldOptions { DefaultValue = 0, AddToDefaultContentType = 1, AddToNoContentType = 2, AddToAllContentTypes = 4, AddFieldInternalNameHint = 8, AddFieldToDefaultView = 16, AddFieldCheckDisplayName = 32 }

    public class FormsAuthenticationLoginInfo
    {
        public FormsAuthenticationLoginInfo(string loginName, string password) { LoginName = loginName; Password = password; }
        public string LoginName { get; set; }
        public string Password { get; set; }
    }

    public class WebRequestExecutor
    {
        internal WebRequestExecutor(string url) { WebRequest = (HttpWebRequest)System.Net.WebRequest.Create(url); RequestHeaders = WebRequest.Headers; }
        public HttpWebRequest WebRequest { get; private set; }
        public WebHeaderCollection RequestHeaders { get; private set; }
    }

    public class WebRequestEventArgs : EventArgs
    {
        internal WebRequestEventArgs(WebRequestExecutor executor) { WebRequestExecutor = executor; }
        public WebRequestExecutor WebRequestExecutor { get; private set; }
    }

    public class ServerException : Exception
    {
        /// <summary>
        /// Every error gets this same fixed code and an empty ServerErrorValue, whatever the
        /// failure, whereas in CSOM both come from the server's response.
        /// </summary>
        internal ServerException(string message, string typeName) : base(message) { ServerErrorTypeName = typeName; ServerErrorValue = ""; ServerErrorCode = -2130575338; }
        public string ServerErrorTypeName { get; private set; }
        public string ServerErrorValue { get; private set; }
        public int ServerErrorCode { get; private set; }
    }

    public class ClientResult<T> { internal ClientResult(T value) { Value = value; } public T Value { get; private set; } }

    public class ClientContext : IDisposable
    {
        private readonly List<ClientObject> pending = new List<ClientObject>();

        public ClientContext(string webFullUrl) : this(new Uri(webFullUrl)) { }

        public ClientContext(Uri webFullUrl)
        {
            Url = webFullUrl.AbsoluteUri.TrimEnd('/');
            string root = Environment.GetEnvironmentVariable("STUB_SHAREPOINT_DIR");
            if (string.IsNullOrEmpty(root)) root = Path.Combine(Path.GetTempPath(), "dalreVex-stubs", "sharepoint");
            string site = new string((webFullUrl.Host + webFullUrl.AbsolutePath.TrimEnd('/')).Select(c => char.IsLetterOrDigit(c) || c == '.' || c == '-' ? c : '_').ToArray());
            Dir = Path.Combine(root, site);
            Directory.CreateDirectory(Dir);
            SitePath = webFullUrl.AbsolutePath.TrimEnd('/');
            Web = new Web(this);
            ApplicationName = ".NET Library";
            RequestSchemaVersion = new Version(15, 0, 0, 0);
            FormDigestHandlingEnabled = true;
        }

        internal string Dir { get; private set; }
        internal string SitePath { get; private set; }

        public string Url { get; private set; }
        public Web Web { get; private set; }
        public ICredentials Credentials { get; set; }
        public ClientAuthenticationMode AuthenticationMode { get; set; }
        public FormsAuthenticationLoginInfo FormsAuthenticationLoginInfo { get; set; }
        public bool FormDigestHandlingEnabled { get; set; }
        public string ApplicationName { get; set; }
        public Version RequestSchemaVersion { get; set; }
        public string ServiceRelativeUrl { get { return "_vti_bin/client.svc"; } }
        public event EventHandler<WebRequestEventArgs> ExecutingWebRequest;

        /// <summary>
        /// The retrieval expressions are ignored; the object is only queued so that ExecuteQuery
        /// can check it exists. In CSOM, only the requested properties are filled in, and reading
        /// any other one throws.
        /// </summary>
        public void Load<T>(T clientObject, params Expression<Func<T, object>>[] retrievals) where T : ClientObject
        {
            if (clientObject == null) throw new ArgumentNullException("clientObject");
            pending.Add(clientObject);
        }

        public IEnumerable<T> LoadQuery<T>(IQueryable<T> clientObjects) where T : ClientObject
        {
            var items = new List<T>();
            pending.Add(new Deferred(() => items.AddRange(clientObjects)));
            return items;
        }

        /// <summary>Fires ExecutingWebRequest, then completes the queued loads; a load of something missing throws.</summary>
        public void ExecuteQuery()
        {
            var handler = ExecutingWebRequest;
            if (handler != null) handler(this, new WebRequestEventArgs(new WebRequestExecutor(Url + "/" + ServiceRelativeUrl + "/ProcessQuery")));
            // No request is sent here. CSOM sends every queued operation to the server in this
            // call, but in this stub creates, updates, deletes and uploads were already written to
            // disk when they were called, so this step only runs the queued existence checks and
            // deferred LoadQuery fills.
            var work = pending.ToList();
            pending.Clear();
            foreach (var o in work) o.Complete();
        }

        public void Dispose() { }

        private sealed class Deferred : ClientObject
        {
            private readonly Action run;
            public Deferred(Action run) : base(null) { this.run = run; }
            internal override void Complete() { run(); }
        }
    }

    public class ClientObject
    {
        internal ClientObject(ClientContext context) { Context = context; }
        public ClientContext Context { get; private set; }
        /// <summary>
        /// This always reports a property as loaded, unlike CSOM, where it is false until a Load or
        /// LoadQuery that requested the property has run through ExecuteQuery. ListItem narrows
        /// this only for Id on an unsaved item.
        /// </summary>
        public virtual bool IsPropertyAvailable(string propertyName) { return true; }
        internal virtual void Complete() { }
    }

    public class ClientObjectCollection<T> : ClientObject, IEnumerable<T> where T : ClientObject
    {
        private readonly Func<IEnumerable<T>> source;
        internal ClientObjectCollection(ClientContext context, Func<IEnumerable<T>> source) : base(context) { this.source = source; }
        public int Count { get { return source().Count(); } }
        public T this[int index] { get { return source().ElementAt(index); } }
        public IEnumerator<T> GetEnumerator() { return source().GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public static class ClientObjectQueryableExtension
    {
        /// <summary>Names the properties to load; every property is available here, so it only makes the query.</summary>
        public static IQueryable<T> Include<T>(this ClientObjectCollection<T> clientObjects, params Expression<Func<T, object>>[] retrievals) where T : ClientObject
        {
            return clientObjects.AsQueryable();
        }
    }

    public class Web : ClientObject
    {
        internal Web(ClientContext context) : base(context) { Lists = new ListCollection(context); }
        public ListCollection Lists { get; private set; }

        public File GetFileByServerRelativeUrl(string serverRelativeUrl)
        {
            var list = Lists.FirstOrDefault(l => Under(serverRelativeUrl, l.RootFolder.ServerRelativeUrl));
            return new File(list, serverRelativeUrl);
        }

        internal static bool Under(string url, string folder)
        {
            return url.StartsWith(folder + "/", StringComparison.OrdinalIgnoreCase);
        }
    }

    public class ListCreationInformation
    {
        public string Title { get; set; }
        public int TemplateType { get; set; }
        public string Description { get; set; }
    }

    public class ListCollection : ClientObjectCollection<List>
    {
        internal ListCollection(ClientContext context)
            : base(context, () => Directory.GetDirectories(context.Dir).Where(d => System.IO.File.Exists(Path.Combine(d, List.MetaFile))).OrderBy(d => d).Select(d => new List(context, Path.GetFileName(d))).ToList()) { }

        /// <summary>The list with that title; using a missing one fails at ExecuteQuery.</summary>
        public List GetByTitle(string title) { return new List(Context, title); }

        /// <summary>The list whose _list.xml has that Id; a missing one fails at ExecuteQuery.</summary>
        public List GetById(Guid id)
        {
            var dir = Directory.GetDirectories(Context.Dir).FirstOrDefault(d => System.IO.File.Exists(Path.Combine(d, List.MetaFile))
                && (string)XDocument.Load(Path.Combine(d, List.MetaFile)).Root.Attribute("Id") == id.ToString("D"));
            return new List(Context, dir != null ? Path.GetFileName(dir) : id.ToString("D"));
        }

        public List Add(ListCreationInformation parameters)
        {
            var list = new List(Context, parameters.Title);
            // The list is created, and a duplicate title rejected, immediately. In CSOM, Add only
            // queues the creation, and a duplicate title fails at ExecuteQuery.
            if (list.Exists) throw new ServerException("A list, survey, discussion board, or document library with the specified title already exists in this Web site.", "Microsoft.SharePoint.SPException");
            Directory.CreateDirectory(list.Dir);
            new XDocument(new XElement("List", new XAttribute("Title", parameters.Title), new XAttribute("Id", Guid.NewGuid().ToString("D")), new XAttribute("TemplateType", parameters.TemplateType == 0 ? 100 : parameters.TemplateType), new XAttribute("NextId", 1),
                new XElement("Field", new XAttribute("DisplayName", "Title"), new XAttribute("Name", "Title"), new XAttribute("Type", "Text")))).Save(list.MetaPath);
            return list;
        }
    }

    /// <summary>A list: folder &lt;site&gt;/&lt;title&gt; with _list.xml (fields), _items/&lt;id&gt;.xml and, for a library, its files.</summary>
    public class List : ClientObject
    {
        internal const string MetaFile = "_list.xml";
        private readonly string title;

        internal List(ClientContext context, string title) : base(context)
        {
            if (string.IsNullOrEmpty(title) || title.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 || title.StartsWith("."))
                throw new ArgumentException("This stand-in needs a list title usable as a folder name: " + title);
            this.title = title;
        }

        internal string Dir { get { return Path.Combine(Context.Dir, title); } }
        internal string MetaPath { get { return Path.Combine(Dir, MetaFile); } }
        internal string ItemsDir { get { return Path.Combine(Dir, "_items"); } }
        internal bool Exists { get { return System.IO.File.Exists(MetaPath); } }
        internal XDocument Meta() { Check(); return XDocument.Load(MetaPath); }

        internal void Check()
        {
            if (!Exists) throw new ServerException("List '" + title + "' does not exist at site with URL '" + Context.Url + "'.", "System.ArgumentException");
        }

        internal override void Complete() { Check(); }

        public string Title { get { return Exists ? (string)Meta().Root.Attribute("Title") : title; } }
        public FieldCollection Fields { get { return new FieldCollection(this); } }
        public View DefaultView { get { return new View(this); } }
        public Folder RootFolder { get { return new Folder(this, Context.SitePath + "/" + title); } }

        public ListItem GetItemById(int id) { return new ListItem(this, id); }
        public ListItem GetItemById(string id) { return new ListItem(this, int.Parse(id, CultureInfo.InvariantCulture)); }
        public ListItem AddItem(ListItemCreationInformation parameters) { Check(); return new ListItem(this, 0); }

        public ListItemCollection GetItems(CamlQuery query)
        {
            // The CamlQuery is ignored, so its ViewXml filter, row limit and folder have no
            // effect: every item of the list comes back in Id order. CSOM returns only the items
            // the query selects.
            return new ListItemCollection(Context, () =>
            {
                Check();
                return !Directory.Exists(ItemsDir) ? new List<ListItem>() : Directory.GetFiles(ItemsDir, "*.xml")
                    .Select(f => int.Parse(Path.GetFileNameWithoutExtension(f), CultureInfo.InvariantCulture)).OrderBy(i => i).Select(i => new ListItem(this, i)).ToList();
            });
        }

        internal int NewId()
        {
            var meta = Meta();
            int id = (int)meta.Root.Attribute("NextId");
            meta.Root.SetAttributeValue("NextId", id + 1);
            meta.Save(MetaPath);
            return id;
        }
    }

    public class CamlQuery
    {
        public string ViewXml { get; set; }
        public bool DatesInUtc { get; set; }
        public string FolderServerRelativeUrl { get; set; }
    }

    public class ListItemCreationInformation { public string FolderUrl { get; set; } public string LeafName { get; set; } }

    /// <summary>The items a query returned, read once when the query runs (or first used).</summary>
    public class ListItemCollection : ClientObjectCollection<ListItem>
    {
        internal ListItemCollection(ClientContext context, Func<IEnumerable<ListItem>> source) : this(context, Lazy(source)) { }
        private ListItemCollection(ClientContext context, Lazy<List<ListItem>> items) : base(context, () => items.Value) { }
        private static Lazy<List<ListItem>> Lazy(Func<IEnumerable<ListItem>> source) { return new Lazy<List<ListItem>>(() => source().ToList()); }
        internal override void Complete() { var n = Count; }
    }

    public class Field : ClientObject
    {
        internal Field(ClientContext context, XElement xml) : base(context)
        {
            Title = (string)xml.Attribute("DisplayName");
            InternalName = (string)xml.Attribute("Name");
            TypeAsString = (string)xml.Attribute("Type");
            SchemaXml = xml.ToString(SaveOptions.DisableFormatting);
        }
        public string Title { get; private set; }
        public string InternalName { get; private set; }
        public string StaticName { get { return InternalName; } }
        public string TypeAsString { get; private set; }
        public string SchemaXml { get; private set; }
        /// <summary>
        /// Both values are fixed at false for every field, whereas CSOM reads them from the field's
        /// schema on the server.
        /// </summary>
        public bool Hidden { get { return false; } }
        public bool ReadOnlyField { get { return false; } }
    }

    public class FieldCollection : ClientObjectCollection<Field>
    {
        private readonly List list;
        internal FieldCollection(List list) : base(list.Context, () => list.Meta().Root.Elements("Field").Select(x => new Field(list.Context, x)).ToList()) { this.list = list; }

        /// <summary>Adds the field a &lt;Field DisplayName='..' Type='..'/&gt; element describes; its internal name encodes the display name.</summary>
        public Field AddFieldAsXml(string schemaXml, bool addToDefaultView, AddFieldOptions options)
        {
            // The addToDefaultView and options arguments are ignored, and the field is saved to
            // _list.xml at once rather than queued until ExecuteQuery as in CSOM.
            var x = XElement.Parse(schemaXml);
            string display = (string)x.Attribute("DisplayName") ?? (string)x.Attribute("Name");
            if (string.IsNullOrEmpty(display)) throw new ServerException("A field needs a DisplayName.", "System.ArgumentException");
            var meta = list.Meta();
            if (meta.Root.Elements("Field").Any(f => string.Equals((string)f.Attribute("DisplayName"), display, StringComparison.OrdinalIgnoreCase)))
                throw new ServerException("A duplicate field name \"" + display + "\" was found.", "Microsoft.SharePoint.SPException");
            var sb = new StringBuilder();
            foreach (char c in display) sb.Append(char.IsLetterOrDigit(c) && c < 128 ? c.ToString() : "_x" + ((int)c).ToString("x4") + "_");
            var field = new XElement("Field", new XAttribute("DisplayName", display), new XAttribute("Name", sb.ToString()), new XAttribute("Type", (string)x.Attribute("Type") ?? "Text"));
            meta.Root.Add(field);
            meta.Save(list.MetaPath);
            return new Field(Context, field);
        }
    }

    public class View : ClientObject
    {
        internal View(List list) : base(list.Context) { ViewFields = new ViewFieldCollection(list); }
        public ViewFieldCollection ViewFields { get; private set; }
    }

    public class ViewFieldCollection : ClientObject
    {
        private readonly List list;
        internal ViewFieldCollection(List list) : base(list.Context) { this.list = list; }
        internal override void Complete() { list.Check(); }

        /// <summary>FieldRef elements for the list's fields; Title appears as LinkTitle, as in a default view.</summary>
        public string SchemaXml
        {
            get
            {
                return string.Concat(list.Meta().Root.Elements("Field").Select(f => (string)f.Attribute("Name")).Select(n => "<FieldRef Name=\"" + (n == "Title" ? "LinkTitle" : n) + "\" />"));
            }
        }
    }

    public class FieldUserValue : FieldLookupValue
    {
        public string Email { get; set; }
        public static FieldUserValue FromUser(string userName) { return new FieldUserValue { LookupValue = userName }; }
    }

    public class FieldLookupValue
    {
        public int LookupId { get; set; }
        public string LookupValue { get; set; }
    }

    public class FieldUrlValue
    {
        public string Url { get; set; }
        public string Description { get; set; }
    }

    public class ListItem : ClientObject
    {
        private readonly List list;
        private readonly Dictionary<string, object> values;
        private Dictionary<string, object> changes = new Dictionary<string, object>();

        internal ListItem(List list, int id) : base(list.Context)
        {
            this.list = list;
            Id = id;
            values = id > 0 && System.IO.File.Exists(PathOf(id)) ? Read(PathOf(id)) : new Dictionary<string, object>();
            Attachments = new AttachmentCollection(this);
        }

        internal List List { get { return list; } }
        private string PathOf(int id) { return Path.Combine(list.ItemsDir, id.ToString(CultureInfo.InvariantCulture) + ".xml"); }
        internal bool Exists { get { return Id > 0 && System.IO.File.Exists(PathOf(Id)); } }

        public int Id { get; private set; }
        public AttachmentCollection AttachmentFiles { get { return Attachments; } }
        private AttachmentCollection Attachments;

        /// <summary>The stored values (ID among them), after the last Update.</summary>
        public Dictionary<string, object> FieldValues { get { return new Dictionary<string, object>(values); } }

        public object this[string fieldName]
        {
            // A field name that was never set or stored gives null here. In CSOM, reading a field
            // that was not loaded throws instead.
            get { object v; return changes.TryGetValue(fieldName, out v) || values.TryGetValue(fieldName, out v) ? v : null; }
            set { changes[fieldName] = value; }
        }

        public override bool IsPropertyAvailable(string propertyName) { return propertyName != "Id" || Id > 0; }

        internal override void Complete()
        {
            list.Check();
            if (!Exists) throw new ServerException("Item does not exist. It may have been deleted by another user.", "System.ArgumentException");
        }

        /// <summary>Saves the values set since the last Update; a new item gets its Id here.</summary>
        public void Update()
        {
            // The values are written to the item's file, and a new Id is assigned, immediately. In
            // CSOM, Update only queues the change, and a new item's Id is known only after
            // ExecuteQuery.
            list.Check();
            if (Id == 0) Id = list.NewId();
            else if (!Exists) throw new ServerException("Item does not exist. It may have been deleted by another user.", "System.ArgumentException");
            foreach (var kv in changes) values[kv.Key] = kv.Value;
            changes.Clear();
            values["ID"] = Id;
            Directory.CreateDirectory(list.ItemsDir);
            new XDocument(new XElement("Item", values.Select(kv => Write(kv.Key, kv.Value)))).Save(PathOf(Id));
        }

        public void DeleteObject()
        {
            // The item file and its attachments folder are deleted immediately, not queued for
            // ExecuteQuery as in CSOM.
            Complete();
            System.IO.File.Delete(PathOf(Id));
            string att = Attachments.Dir;
            if (Directory.Exists(att)) Directory.Delete(att, true);
        }

        private static XElement Write(string name, object v)
        {
            var e = new XElement("V", new XAttribute("Name", name));
            if (v == null || v is DBNull) e.SetAttributeValue("T", "null");
            else if (v is FieldUserValue[]) { e.SetAttributeValue("T", "users"); foreach (var u in (FieldUserValue[])v) e.Add(new XElement("U", u == null ? "" : u.LookupValue)); }
            else if (v is FieldLookupValue[]) { e.SetAttributeValue("T", "lookups"); foreach (var u in (FieldLookupValue[])v) e.Add(new XElement("U", new XAttribute("Id", u.LookupId), u.LookupValue)); }
            else if (v is FieldUserValue) { e.SetAttributeValue("T", "user"); e.Value = ((FieldUserValue)v).LookupValue ?? ""; }
            else if (v is FieldLookupValue) { e.SetAttributeValue("T", "lookup"); e.SetAttributeValue("Id", ((FieldLookupValue)v).LookupId); e.Value = ((FieldLookupValue)v).LookupValue ?? ""; }
            else if (v is FieldUrlValue) { e.SetAttributeValue("T", "url"); e.SetAttributeValue("Url", ((FieldUrlValue)v).Url ?? ""); e.Value = ((FieldUrlValue)v).Description ?? ""; }
            else if (v is bool) { e.SetAttributeValue("T", "b"); e.Value = (bool)v ? "true" : "false"; }
            else if (v is int || v is long || v is short || v is byte) { e.SetAttributeValue("T", "i"); e.Value = Convert.ToString(v, CultureInfo.InvariantCulture); }
            else if (v is double || v is decimal || v is float) { e.SetAttributeValue("T", "d"); e.Value = Convert.ToString(v, CultureInfo.InvariantCulture); }
            else if (v is DateTime) { e.SetAttributeValue("T", "t"); e.Value = ((DateTime)v).ToString("o", CultureInfo.InvariantCulture); }
            else if (v is byte[]) { e.SetAttributeValue("T", "bin"); e.Value = Convert.ToBase64String((byte[])v); }
            else { e.SetAttributeValue("T", "s"); e.Value = Convert.ToString(v, CultureInfo.InvariantCulture); }
            return e;
        }

        private static Dictionary<string, object> Read(string path)
        {
            var d = new Dictionary<string, object>();
            foreach (var e in XDocument.Load(path).Root.Elements("V"))
            {
                string s = e.Value;
                object v;
                switch ((string)e.Attribute("T"))
                {
                    case "null": v = null; break;
                    case "users": v = e.Elements("U").Select(u => new FieldUserValue { LookupValue = u.Value }).ToArray(); break;
                    case "lookups": v = e.Elements("U").Select(u => new FieldLookupValue { LookupId = (int)u.Attribute("Id"), LookupValue = u.Value }).ToArray(); break;
                    case "user": v = new FieldUserValue { LookupValue = s }; break;
                    case "lookup": v = new FieldLookupValue { LookupId = (int)e.Attribute("Id"), LookupValue = s }; break;
                    case "url": v = new FieldUrlValue { Url = (string)e.Attribute("Url"), Description = s }; break;
                    case "b": v = s == "true"; break;
                    case "i": v = int.Parse(s, CultureInfo.InvariantCulture); break;
                    case "d": v = double.Parse(s, CultureInfo.InvariantCulture); break;
                    case "t": v = DateTime.Parse(s, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind); break;
                    case "bin": v = Convert.FromBase64String(s); break;
                    default: v = s; break;
                }
                d[(string)e.Attribute("Name")] = v;
            }
            return d;
        }
    }

    public class AttachmentCreationInformation { public string FileName { get; set; } public Stream ContentStream { get; set; } }

    public class Attachment : ClientObject
    {
        internal Attachment(ClientContext context, string fileName, string url) : base(context) { FileName = fileName; ServerRelativeUrl = url; }
        public string FileName { get; private set; }
        public string ServerRelativeUrl { get; private set; }
    }

    public class AttachmentCollection : ClientObjectCollection<Attachment>
    {
        private readonly ListItem item;
        internal AttachmentCollection(ListItem item)
            : base(item.Context, () => new Attachment[0]) { this.item = item; }
        internal string Dir { get { return Path.Combine(item.List.ItemsDir, item.Id.ToString(CultureInfo.InvariantCulture) + "_attachments"); } }

        public Attachment Add(AttachmentCreationInformation attachmentCreationInfo)
        {
            // The attachment is written immediately. In CSOM, Add queues the upload until
            // ExecuteQuery.
            item.Complete();
            Directory.CreateDirectory(Dir);
            using (var fs = System.IO.File.Create(Path.Combine(Dir, Path.GetFileName(attachmentCreationInfo.FileName))))
                attachmentCreationInfo.ContentStream.CopyTo(fs);
            return new Attachment(Context, attachmentCreationInfo.FileName, item.List.RootFolder.ServerRelativeUrl + "/Attachments/" + item.Id + "/" + attachmentCreationInfo.FileName);
        }
    }

    public class Folder : ClientObject
    {
        private readonly List list;
        internal Folder(List list, string serverRelativeUrl) : base(list.Context) { this.list = list; ServerRelativeUrl = serverRelativeUrl; }
        public string ServerRelativeUrl { get; private set; }
        public string Name { get { return ServerRelativeUrl.Substring(ServerRelativeUrl.LastIndexOf('/') + 1); } }
        internal string Local { get { return File.LocalOf(list, ServerRelativeUrl); } }
        internal override void Complete() { list.Check(); if (!Directory.Exists(Local)) throw new ServerException("File Not Found.", "System.IO.FileNotFoundException"); }
        public FolderCollection Folders { get { return new FolderCollection(this, list); } }
        public FileCollection Files { get { return new FileCollection(this, list); } }
    }

    public class FolderCollection : ClientObjectCollection<Folder>
    {
        private readonly Folder parent; private readonly List list;
        internal FolderCollection(Folder parent, List list)
            : base(list.Context, () => !Directory.Exists(parent.Local) ? new Folder[0] : Directory.GetDirectories(parent.Local).Where(d => !Path.GetFileName(d).StartsWith("_"))
                .Select(d => new Folder(list, parent.ServerRelativeUrl + "/" + Path.GetFileName(d))).ToArray()) { this.parent = parent; this.list = list; }

        public Folder Add(string url)
        {
            list.Check();
            string target = url.StartsWith("/") ? url : parent.ServerRelativeUrl + "/" + url;
            var folder = new Folder(list, target);
            Directory.CreateDirectory(folder.Local);
            return folder;
        }
    }

    public class FileCreationInformation
    {
        public string Url { get; set; }
        public bool Overwrite { get; set; }
        public byte[] Content { get; set; }
        public Stream ContentStream { get; set; }
    }

    public class FileCollection : ClientObjectCollection<File>
    {
        private readonly Folder parent; private readonly List list;
        internal FileCollection(Folder parent, List list)
            : base(list.Context, () => !Directory.Exists(parent.Local) ? new File[0] : Directory.GetFiles(parent.Local).Where(f => !Path.GetFileName(f).StartsWith("_"))
                .Select(f => new File(list, parent.ServerRelativeUrl + "/" + Path.GetFileName(f))).ToArray()) { this.parent = parent; this.list = list; }

        public File Add(FileCreationInformation parameters)
        {
            list.Check();
            string url = parameters.Url.StartsWith("/") ? parameters.Url : parent.ServerRelativeUrl + "/" + parameters.Url;
            var file = new File(list, url);
            byte[] data = parameters.Content;
            if (data == null && parameters.ContentStream != null) { var ms = new MemoryStream(); parameters.ContentStream.CopyTo(ms); data = ms.ToArray(); }
            file.Write(data ?? new byte[0], parameters.Overwrite);
            return file;
        }
    }

    /// <summary>A file of a document library; its list item carries FileRef and FileLeafRef.</summary>
    public class File : ClientObject
    {
        private static readonly Dictionary<Guid, MemoryStream> uploads = new Dictionary<Guid, MemoryStream>();
        private readonly List list;

        internal File(List list, string serverRelativeUrl) : base(list == null ? null : list.Context) { this.list = list; ServerRelativeUrl = serverRelativeUrl; }

        public string ServerRelativeUrl { get; private set; }
        public string Name { get { return ServerRelativeUrl.Substring(ServerRelativeUrl.LastIndexOf('/') + 1); } }

        internal static string LocalOf(List list, string url)
        {
            string root = list.RootFolder.ServerRelativeUrl;
            if (!string.Equals(url, root, StringComparison.OrdinalIgnoreCase) && !Web.Under(url, root))
                throw new ServerException("The URL '" + url + "' is not inside the list '" + list.Title + "'.", "System.ArgumentException");
            var parts = url.Substring(root.Length).Split(new[] { '/' }, StringSplitOptions.RemoveEmptyEntries);
            if (parts.Any(p => p == "." || p == ".." || p.StartsWith("_"))) throw new ServerException("Bad URL: " + url, "System.ArgumentException");
            return parts.Length == 0 ? list.Dir : Path.Combine(list.Dir, Path.Combine(parts));
        }

        private string Local
        {
            get
            {
                if (list == null) throw new ServerException("File Not Found.", "System.IO.FileNotFoundException");
                return LocalOf(list, ServerRelativeUrl);
            }
        }

        internal override void Complete() { if (!System.IO.File.Exists(Local)) throw new ServerException("File Not Found.", "System.IO.FileNotFoundException"); }

        internal void Write(byte[] data, bool overwrite)
        {
            string local = Local;
            if (System.IO.File.Exists(local) && !overwrite) throw new ServerException("A file with the name " + ServerRelativeUrl + " already exists.", "Microsoft.SharePoint.SPFileExistsException");
            if (!Directory.Exists(Path.GetDirectoryName(local))) throw new ServerException("File Not Found.", "System.IO.DirectoryNotFoundException");
            System.IO.File.WriteAllBytes(local, data);
            if (ListItemAllFields.Id == 0)
            {
                var item = ListItemAllFields;
                item["FileRef"] = ServerRelativeUrl;
                item["FileLeafRef"] = Name;
                item.Update();
            }
        }

        /// <summary>The list item of the file (Id 0 before the file is saved).</summary>
        public ListItem ListItemAllFields
        {
            get
            {
                var found = list.GetItems(new CamlQuery()).FirstOrDefault(i => string.Equals(i["FileRef"] as string, ServerRelativeUrl, StringComparison.OrdinalIgnoreCase));
                return found ?? new ListItem(list, 0);
            }
        }

        public ClientResult<long> StartUpload(Guid uploadId, Stream stream)
        {
            // The upload runs and the length is known as soon as this returns. In CSOM,
            // ClientResult.Value is filled only after ExecuteQuery.
            var ms = new MemoryStream();
            stream.CopyTo(ms);
            lock (uploads) uploads[uploadId] = ms;
            return new ClientResult<long>(ms.Length);
        }

        public ClientResult<long> ContinueUpload(Guid uploadId, long fileOffset, Stream stream)
        {
            return new ClientResult<long>(Append(uploadId, fileOffset, stream).Length);
        }

        public File FinishUpload(Guid uploadId, long fileOffset, Stream stream)
        {
            var ms = Append(uploadId, fileOffset, stream);
            lock (uploads) uploads.Remove(uploadId);
            Write(ms.ToArray(), true);
            return this;
        }

        private static MemoryStream Append(Guid uploadId, long offset, Stream stream)
        {
            MemoryStream ms;
            lock (uploads) if (!uploads.TryGetValue(uploadId, out ms)) throw new ServerException("The upload session was not found.", "System.ArgumentException");
            if (ms.Length != offset) throw new ServerException("The offset " + offset + " does not match " + ms.Length + ".", "System.ArgumentException");
            stream.CopyTo(ms);
            return ms;
        }

        public static void SaveBinaryDirect(ClientContext context, string serverRelativeUrl, Stream stream, bool overwriteIfExists)
        {
            var file = context.Web.GetFileByServerRelativeUrl(serverRelativeUrl);
            var ms = new MemoryStream();
            stream.CopyTo(ms);
            file.Write(ms.ToArray(), overwriteIfExists);
        }
    }
}
