// Stand-in for Couchbase.Lite 1.x (Manager, Database, Document, SavedRevision, Replication): only the
// members dalreVex.Sync.Couchbase calls. Each database is a folder of JSON files, one per document;
// each value's CLR type is kept beside it, so documents read back with the types they were saved with.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace Couchbase.Lite
{
    public sealed class ManagerOptions
    {
    }

    public sealed class Manager
    {
        public static readonly ManagerOptions DefaultOptions = new ManagerOptions();
        private readonly DirectoryInfo directory;
        private readonly Dictionary<string, Database> databases = new Dictionary<string, Database>();

        /// <summary>
        /// The options argument is ignored here, while the real Manager applies the settings it
        /// carries.
        /// </summary>
        public Manager(DirectoryInfo directoryFile, ManagerOptions options)
        {
            directory = directoryFile;
            directory.Create();
        }

        /// <summary>Opens the named database, creating it when it does not exist.</summary>
        public Database GetDatabase(string name)
        {
            lock (databases)
            {
                if (!databases.TryGetValue(name, out Database db))
                {
                    db = new Database(Path.Combine(directory.FullName, name + ".cblite"));
                    databases.Add(name, db);
                }
                return db;
            }
        }
    }

    public sealed class CouchbaseLiteException : Exception
    {
        public CouchbaseLiteException(string message) : base(message) { }
    }

    public sealed class Database
    {
        private readonly string folder;
        internal readonly object Sync = new object();

        internal Database(string folder)
        {
            this.folder = folder;
            Directory.CreateDirectory(folder);
        }

        internal string PathOf(string id)
        {
            return Path.Combine(folder, Uri.EscapeDataString(id) + ".json");
        }

        /// <summary>Null when no document with that id has been saved.</summary>
        public Document GetExistingDocument(string id)
        {
            Document doc = GetDocument(id);
            return doc.CurrentRevision == null ? null : doc;
        }

        /// <summary>The stored document, or a new unsaved one with that id.</summary>
        public Document GetDocument(string id)
        {
            // Each call builds a new Document that reads its file once, when it is constructed.
            // The real Database hands out one cached Document per id, so callers there share its
            // later revisions.
            return new Document(this, id);
        }

        public Document CreateDocument()
        {
            return new Document(this, Guid.NewGuid().ToString("N"));
        }

        /// <summary>Only current revisions are kept, so there is nothing to drop.</summary>
        public bool Compact()
        {
            return Directory.Exists(folder);
        }

        public Replication CreatePullReplication(Uri url)
        {
            // Pull and push replications are built the same way here and nothing records the
            // direction, unlike the real store, which creates a distinct puller and pusher.
            return new Replication(url);
        }

        public Replication CreatePushReplication(Uri url)
        {
            return new Replication(url);
        }
    }

    public sealed class SavedRevision
    {
        internal SavedRevision(string id, IDictionary<string, object> properties)
        {
            Id = id;
            Properties = properties;
        }

        public string Id { get; }
        public IDictionary<string, object> Properties { get; }
    }

    public sealed class Document
    {
        private const string typesKey = "$types";
        private readonly Database db;

        internal Document(Database db, string id)
        {
            this.db = db;
            Id = id;
            CurrentRevision = Read();
        }

        public string Id { get; }
        public SavedRevision CurrentRevision { get; private set; }
        public string CurrentRevisionId => CurrentRevision?.Id;
        public IDictionary<string, object> Properties => CurrentRevision?.Properties;

        /// <summary>
        /// Saves a new revision. Updating a saved document needs its current revision id in "_rev";
        /// anything else is a conflict, as with the real store.
        /// </summary>
        public SavedRevision PutProperties(IDictionary<string, object> properties)
        {
            lock (db.Sync)
            {
                SavedRevision current = Read();
                properties.TryGetValue("_rev", out object rev);
                if ((current?.Id) != (rev as string))
                    throw new CouchbaseLiteException("409 conflict: document " + Id + " has revision " + (current?.Id ?? "none"));
                int generation = current == null ? 1 : int.Parse(current.Id.Split('-')[0]) + 1;
                // The part after the dash is random here, so saving the same content twice gives
                // different ids. The real store derives that part from a digest of the revision.
                string newRev = generation + "-" + Guid.NewGuid().ToString("N");

                var body = new JObject();
                var types = new JObject();
                // Every key other than _id and _rev is written as a plain property, including
                // special keys such as _deleted, which the real store turns into a deletion.
                foreach (var p in properties.Where(p => p.Key != "_id" && p.Key != "_rev"))
                    body[p.Key] = ToToken(p.Value, p.Key, types);
                body["_id"] = Id;
                body["_rev"] = newRev;
                body[typesKey] = types;
                File.WriteAllText(db.PathOf(Id), body.ToString(Formatting.Indented), Encoding.UTF8);
                CurrentRevision = Read();
                return CurrentRevision;
            }
        }

        private SavedRevision Read()
        {
            string file = db.PathOf(Id);
            if (!File.Exists(file))
                return null;
            JObject body;
            using (var reader = new JsonTextReader(new StreamReader(file, Encoding.UTF8)) { DateParseHandling = DateParseHandling.None })
                body = JObject.Load(reader);
            var types = (body[typesKey] as JObject) ?? new JObject();
            body.Remove(typesKey);
            var props = (Dictionary<string, object>)FromToken(body, "", types);
            return new SavedRevision((string)body["_rev"], props);
        }

        // Nested dictionaries become JSON objects; every other non-null value records its CLR type
        // under its path, so that it can be read back as that type.
        private static JToken ToToken(object value, string path, JObject types)
        {
            if (value == null || value is DBNull)
                return JValue.CreateNull();
            if (value is IDictionary<string, object> dict)
            {
                var o = new JObject();
                foreach (var p in dict)
                    o[p.Key] = ToToken(p.Value, path + "/" + p.Key, types);
                return o;
            }
            types[path] = value.GetType().AssemblyQualifiedName;
            if (value is DateTime dt)
                return new JValue(dt.ToString("o"));
            if (value is DateTimeOffset dto)
                return new JValue(dto.ToString("o"));
            return JToken.FromObject(value);
        }

        private static object FromToken(JToken token, string path, JObject types)
        {
            if (token.Type == JTokenType.Null)
                return null;
            string typeName = (string)types[path];
            Type type = typeName == null ? null : Type.GetType(typeName);
            if (type == null && token is JObject o)
            {
                var dict = new Dictionary<string, object>();
                foreach (var p in o.Properties())
                    dict[p.Name] = FromToken(p.Value, path.Length == 0 ? p.Name : path + "/" + p.Name, types);
                return dict;
            }
            if (type == typeof(DateTime))
                return DateTime.Parse((string)token, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.RoundtripKind);
            if (type == typeof(DateTimeOffset))
                return DateTimeOffset.Parse((string)token, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.RoundtripKind);
            if (type != null)
                return token.ToObject(type);
            return token is JValue v ? v.Value : token;
        }
    }

    public sealed class ReplicationChangeEventArgs : EventArgs
    {
        public ReplicationChangeEventArgs(Replication source)
        {
            Source = source;
        }

        public Replication Source { get; }
    }

    /// <summary>
    /// No sync host is reachable from this stand-in: Start refuses, and nothing is ever counted.
    /// </summary>
    public sealed class Replication
    {
        internal Replication(Uri remoteUrl)
        {
            RemoteUrl = remoteUrl;
        }

        public Uri RemoteUrl { get; }
        public bool Continuous { get; set; }
        public int ChangesCount => 0;
        public int CompletedChangesCount => 0;

        public void Start()
        {
            throw new NotSupportedException("Replication to " + RemoteUrl + " is not available in the Couchbase.Lite stand-in.");
        }

        /// <summary>
        /// Stop does nothing here.
        /// </summary>
        public void Stop()
        {
        }
    }
}
