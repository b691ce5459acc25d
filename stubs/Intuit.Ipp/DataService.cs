// Stand-in for Intuit.Ipp.DataService and Intuit.Ipp.QueryFilter of the QuickBooks Online SDK:
// DataService.Add/Update and QueryService.ExecuteIdsQuery over a local store, one JSON file per
// company (realm), with the checks the service makes on what it is sent.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text.RegularExpressions;
using Intuit.Ipp.Core;
using Intuit.Ipp.Data;
using Intuit.Ipp.Exception;
using Newtonsoft.Json;
using Newtonsoft.Json.Converters;
using Newtonsoft.Json.Linq;

namespace Intuit.Ipp.DataService
{
    /// <summary>
    /// Only Add and Update exist here; the SDK's DataService also offers FindById, FindAll, Delete
    /// and batch calls.
    /// </summary>
    public sealed class DataService
    {
        private readonly ServiceContext context;

        public DataService(ServiceContext serviceContext)
        {
            context = serviceContext ?? throw new ArgumentNullException(nameof(serviceContext));
        }

        public T Add<T>(T entity) where T : IEntity
        {
            return RealmStore.Open(context).Add(entity);
        }

        public T Update<T>(T entity) where T : IEntity
        {
            return RealmStore.Open(context).Update(entity);
        }
    }
}

namespace Intuit.Ipp.QueryFilter
{
    public enum QueryOperationType { query, report }

    public sealed class QueryService<T> where T : IEntity
    {
        private readonly ServiceContext context;

        public QueryService(ServiceContext serviceContext)
        {
            context = serviceContext ?? throw new ArgumentNullException(nameof(serviceContext));
        }

        public ReadOnlyCollection<T> ExecuteIdsQuery(string idsQuery, QueryOperationType queryOperationType = QueryOperationType.query)
        {
            return RealmStore.Open(context).Query<T>(idsQuery).AsReadOnly();
        }
    }
}

namespace Intuit.Ipp
{
    /// <summary>One company's entities, by entity name, read from its file for each call and written back on every change.</summary>
    internal sealed class RealmStore
    {
        private static readonly object gate = new object();
        private static readonly JsonSerializer serializer = JsonSerializer.Create(new JsonSerializerSettings
        {
            TypeNameHandling = TypeNameHandling.Auto,
            NullValueHandling = NullValueHandling.Ignore,
            Converters = { new StringEnumConverter() },
        });
        private static readonly string[] nameTypes = { nameof(Customer), nameof(Vendor), nameof(Employee) };

        private readonly string file;
        private JObject data;

        private RealmStore(string file)
        {
            this.file = file;
        }

        private void Load()
        {
            data = File.Exists(file) ? JObject.Parse(File.ReadAllText(file)) : new JObject { ["nextId"] = 1 };
        }

        internal static RealmStore Open(ServiceContext context)
        {
            // Any non-empty token is accepted, whereas QuickBooks Online answers 401 for a token
            // that has expired or that it did not issue.
            if (string.IsNullOrEmpty(context.RequestValidator.AccessToken))
                throw new InvalidTokenException("Unauthorized-401");
            var baseUri = new Uri(context.IppConfiguration.BaseUrl.Qbo);
            string folder = baseUri.IsFile ? baseUri.LocalPath
                : Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Intuit.Ipp", baseUri.Host);
            Directory.CreateDirectory(folder);
            return new RealmStore(Path.Combine(folder, context.RealmId + ".json"));
        }

        private JArray List(string entityName)
        {
            if (!(data[entityName] is JArray list))
                data[entityName] = list = new JArray();
            return list;
        }

        private JObject Find(string entityName, string id)
        {
            return id == null ? null : List(entityName).OfType<JObject>().FirstOrDefault(e => (string)e["Id"] == id);
        }

        private void Save()
        {
            File.WriteAllText(file, data.ToString(Formatting.Indented));
        }

        private static IdsException Fault(string code, string message, string detail, string element = null)
        {
            return new IdsException(message, new ValidationException(new List<IdsError> { new IdsError(message, code, element, detail) }));
        }

        internal T Add<T>(T entity) where T : IEntity
        {
            lock (gate)
            {
                Load();
                string entityName = typeof(T).Name;
                JObject stored = JObject.FromObject(entity, serializer);
                stored.Remove("sparse");
                stored.Remove("sparseSpecified");
                if (stored["Active"] == null && typeof(T).GetProperty("Active") != null)
                {
                    stored["Active"] = true;
                    stored["ActiveSpecified"] = true;
                }
                Check(entityName, stored, null);
                if (entity is SalesTransaction || entity is PurchaseOrder)
                {
                    if (stored["DocNumber"] == null && (bool?)stored["AutoDocNumber"] != false)
                        stored["DocNumber"] = (List(entityName).Select(e => int.TryParse((string)e["DocNumber"], out int n) ? n : 0).Concat(new[] { 1000 }).Max() + 1).ToString();
                }
                stored["Id"] = ((int)data["nextId"]).ToString();
                data["nextId"] = (int)data["nextId"] + 1;
                stored["SyncToken"] = "0";
                List(entityName).Add(stored);
                Save();
                return stored.ToObject<T>(serializer);
            }
        }

        /// <summary>
        /// A sparse update changes only the fields sent (a value field only with its ...Specified
        /// flag); a full update replaces the entity. Either needs the current SyncToken.
        /// </summary>
        internal T Update<T>(T entity) where T : IEntity
        {
            lock (gate)
            {
                Load();
                string entityName = typeof(T).Name;
                var sent = (IntuitEntity)(object)entity;
                JObject stored = Find(entityName, sent.Id);
                if (stored == null)
                    throw Fault("610", "Object Not Found", "Object Not Found : Something you're trying to use has been made inactive. Check the fields with accounts, customers, items, vendors or employees.");
                if ((string)stored["SyncToken"] != sent.SyncToken)
                    throw Fault("5010", "Stale Object Error", "Stale Object Error : You and " + entityName + " " + sent.Id + " were working on this at the same time.");
                JObject changes = JObject.FromObject(entity, serializer);
                changes.Remove("sparse");
                changes.Remove("sparseSpecified");
                JObject updated;
                if (sent.sparse)
                {
                    foreach (var flag in changes.Properties().Where(p => p.Name.EndsWith("Specified") && p.Value.Type == JTokenType.Boolean && !(bool)p.Value).ToList())
                        flag.Remove();
                    updated = (JObject)stored.DeepClone();
                    updated.Merge(changes, new JsonMergeSettings { MergeArrayHandling = MergeArrayHandling.Replace });
                }
                else
                    updated = changes;
                Check(entityName, updated, sent.Id);
                updated["SyncToken"] = ((int)stored["SyncToken"] + 1).ToString();
                stored.Replace(updated);
                Save();
                return updated.ToObject<T>(serializer);
            }
        }

        // The service's own checks on a name or transaction before it is stored.
        private void Check(string entityName, JObject e, string id)
        {
            if (nameTypes.Contains(entityName))
            {
                if (string.IsNullOrEmpty((string)e["DisplayName"]))
                {
                    string name = string.Join(" ", new[] { "Title", "GivenName", "MiddleName", "FamilyName", "Suffix" }.Select(n => (string)e[n]).Where(s => !string.IsNullOrEmpty(s)));
                    e["DisplayName"] = name != "" ? name : (string)e["CompanyName"];
                }
                string displayName = (string)e["DisplayName"];
                if (string.IsNullOrEmpty(displayName))
                    throw Fault("6000", "A business validation error has occurred while processing your request", "Business Validation Error: You must fill out at least one of the name fields.", "DisplayName");
                if (nameTypes.SelectMany(t => List(t).OfType<JObject>()).Any(o => (string)o["Id"] != id && string.Equals((string)o["DisplayName"], displayName, StringComparison.OrdinalIgnoreCase)))
                    throw Fault("6240", "Duplicate Name Exists Error", "The name supplied already exists. : Another customer, vendor or employee is already using this name. Please use a different name.", "DisplayName");
                string fullName = displayName;
                string parentId = (string)e["ParentRef"]?["Value"];
                if (parentId != null)
                {
                    JObject parent = Find(entityName, parentId) ?? throw Fault("2500", "Invalid Reference Id", "Invalid Reference Id : " + entityName + " assigned to this transaction has been deleted.", "ParentRef");
                    fullName = (string)parent["FullyQualifiedName"] + ":" + displayName;
                }
                e["FullyQualifiedName"] = fullName;
            }
            CheckReference(e, "CustomerRef", nameof(Customer), typeof(SalesTransaction).IsAssignableFrom(EntityType(entityName)));
            CheckReference(e, "VendorRef", nameof(Vendor), typeof(PurchaseByVendor).IsAssignableFrom(EntityType(entityName)));
        }

        private void CheckReference(JObject e, string property, string entityName, bool required)
        {
            string value = (string)e[property]?["Value"];
            if (value == null)
            {
                if (required)
                    throw Fault("2020", "Required param missing, need to supply the required value for the API", "Required parameter " + property + " is missing in the request", property);
            }
            else if (Find(entityName, value) == null)
                throw Fault("2500", "Invalid Reference Id", "Invalid Reference Id : Something you're trying to use has been made inactive or deleted.", property);
        }

        private static Type EntityType(string entityName)
        {
            return typeof(IntuitEntity).Assembly.GetType("Intuit.Ipp.Data." + entityName);
        }

        private static readonly Regex queryPattern = new Regex(@"^\s*select\s+\*\s+from\s+(\w+)(?:\s+where\s+(.+?))?(?:\s+startposition\s+(\d+))?(?:\s+maxresults\s+(\d+))?\s*$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
        private static readonly Regex conditionPattern = new Regex(@"^\s*(\w+)\s*(?:=\s*'((?:\\'|[^'])*)'|in\s*\((.*)\))\s*$", RegexOptions.IgnoreCase | RegexOptions.Singleline);

        /// <summary>
        /// "select * from Entity [where A='x' [and B in (v, w)]] [startposition n] [maxresults m]".
        /// Like the service, a query that says nothing of Active returns only active entities.
        /// </summary>
        internal List<T> Query<T>(string query) where T : IEntity
        {
            lock (gate)
            {
                Load();
                // Only "select *" with = and in conditions parses here; field lists, count(*),
                // ORDER BY and operators such as <, > and like, which the service accepts, give a
                // 4000 parse fault.
                Match m = queryPattern.Match(query);
                if (!m.Success || !string.Equals(m.Groups[1].Value, typeof(T).Name, StringComparison.OrdinalIgnoreCase))
                    throw Fault("4000", "Error parsing query", "QueryParserError: Encountered an unexpected token in " + query);
                var conditions = new List<KeyValuePair<string, string[]>>();
                if (m.Groups[2].Success)
                {
                    foreach (string part in Regex.Split(m.Groups[2].Value, @"\s+and\s+(?=(?:[^']*'[^']*')*[^']*$)", RegexOptions.IgnoreCase))
                    {
                        Match c = conditionPattern.Match(part);
                        if (!c.Success || typeof(T).GetProperty(c.Groups[1].Value) == null)
                            throw Fault("4001", "Invalid query", "QueryValidationError: property '" + part.Trim() + "' is not queryable");
                        string[] values = c.Groups[2].Success
                            ? new[] { c.Groups[2].Value.Replace("\\'", "'") }
                            : c.Groups[3].Value.Split(',').Select(v => v.Trim().Trim('\'').Replace("\\'", "'")).ToArray();
                        conditions.Add(new KeyValuePair<string, string[]>(c.Groups[1].Value, values));
                    }
                }
                if (typeof(T).GetProperty("Active") != null && !conditions.Any(c => c.Key.Equals("Active", StringComparison.OrdinalIgnoreCase)))
                    conditions.Add(new KeyValuePair<string, string[]>("Active", new[] { "true" }));
                int start = m.Groups[3].Success ? int.Parse(m.Groups[3].Value) : 1;
                // The default of 100 matches the service, but a larger maxresults is used as
                // given, where the service allows at most 1000.
                int max = m.Groups[4].Success ? int.Parse(m.Groups[4].Value) : 100;
                return List(typeof(T).Name).OfType<JObject>()
                    .Where(e => conditions.All(c => c.Value.Any(v => string.Equals(Text(e[c.Key]), v, StringComparison.OrdinalIgnoreCase))))
                    .Skip(Math.Max(start, 1) - 1).Take(max)
                    .Select(e => e.ToObject<T>(serializer)).ToList();
            }
        }

        private static string Text(JToken token)
        {
            return token == null ? null : token.Type == JTokenType.Boolean ? ((bool)token ? "true" : "false") : token.ToString();
        }
    }
}
