/*
 * Hands out one CouchbaseConnection per database name; Lazy makes the constructor run once even
 * when first calls race, and caches a constructor exception for later calls.
 */
using System;
using System.Collections.Concurrent;

namespace dalreVex.Sync.Couchbase
{
    public sealed class Db
    {
        private static readonly ConcurrentDictionary<string, Lazy<CouchbaseConnection>> _instances = new ConcurrentDictionary<string, Lazy<CouchbaseConnection>>();
        public static CouchbaseConnection Instance(string DatabaseName)
        {
            return _instances.GetOrAdd(DatabaseName, k => new Lazy<CouchbaseConnection>(() => new CouchbaseConnection(DatabaseName))).Value;
        }
        private Db() { }
    }
}
