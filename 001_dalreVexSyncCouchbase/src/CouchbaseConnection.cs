/*
 * Wraps one Couchbase Lite database and maps objects and DataSets to and from its JSON documents.
 * The database lives under a configured folder, or else a per-product folder in common application
 * data. SaveObject and GetExistingObject move an object's public fields through ObjectExtensions.
 * Save and Load flatten a DataSet into nested dictionaries keyed by DataSet, table and row index.
 * Every write stamps dbVersion under "version", and the reads hand the stored value back through a
 * ref parameter, while StartDatabaseSync runs continuous push and pull replication with one remote
 * URI.
 */
using System.Data;

using Couchbase.Lite;

using dalreVex.Sync.Couchbase.Properties;

using System;
using System.Collections.Generic;
using System.IO;
using System.Diagnostics;
using System.Reflection;

namespace dalreVex.Sync.Couchbase
{
    public class CouchbaseConnection
    {
        private string databaseName;
        public string DatabaseDirectory { get => databaseDirectory; }
        public string DatabaseName { get => databaseName; }
        public Database Database { get => db;  }

        private string databaseDirectory;
        private Database db;
       
        private const string typeKey = "type";
        private const string revKey = "_rev";
        private const string versionKey = "version";
        private Replication pull;
        private Replication push;
        /// <summary>
        /// Stamped under versionKey in each document this class writes, and reported back by Load
        /// and GetExistingObject.
        /// </summary>
        private int dbVersion = 6;
        /// <summary>
        /// Instances come from Db.Instance, one per database name; any failure while opening is
        /// logged with an empty job id and rethrown, so no half-built connection is handed out.
        /// </summary>
        internal CouchbaseConnection(string DatabaseName) 
        {
            try
            {   
                databaseName = DatabaseName;
                databaseDirectory = Settings.Default.CustomDatabasePath;

                // An empty setting falls back to CommonApplicationData\CompanyName\ProductName,
                // read from the entry assembly's file version info.
                if (databaseDirectory == "")
                {
                    FileVersionInfo myFileVersionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetEntryAssembly().Location);
                    databaseDirectory = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData).ToString(), myFileVersionInfo.CompanyName, myFileVersionInfo.ProductName);
                }

                var manager = new Manager(new DirectoryInfo(databaseDirectory), Manager.DefaultOptions);
                db = manager.GetDatabase(databaseName);
            }
            catch (Exception ex)
            {
                LogHelper.Log(ex, databaseName, Guid.Empty);
                throw;
            }
        }

        /// <summary>
        /// Returns null and leaves Version untouched when no document has that id; otherwise
        /// Version gets the stored "version", or 0 when the key is absent or unparsable, since
        /// int.TryParse writes 0 on failure ("6" gives 6, "abc" gives 0).
        /// </summary>
        public T GetExistingObject<T>(string DocumentId, ref int Version) where T : class, new()
        {
            Document document = db.GetExistingDocument(DocumentId);
            if (document != null)
            {
                if (document.Properties.ContainsKey(versionKey))
                {
                    int.TryParse(document.Properties[versionKey].ToString(), out Version);
                }
                else
                {
                    Version = 0;
                }
            }
            // Stored keys such as type, version, _id and _rev are skipped by ToObjectFields unless
            // T declares public fields with those names.
            return document == null ? null : document.Properties.ToObjectFields<T>();
        }
        public string SaveObject(string DocumentId, string Type, object Source, BindingFlags bindingAttr = BindingFlags.DeclaredOnly | BindingFlags.Public | BindingFlags.Instance)
        {
            var props = Source.FieldsAsDictionary(bindingAttr);

            // A field of Source already named "type" wins over the Type argument.
            if (!props.ContainsKey(typeKey))
                props.Add(typeKey, Type);

            // Unlike type this is Add, so a Source with a public field named "version" makes
            // Dictionary.Add throw ArgumentException.
            props.Add(versionKey, dbVersion);

            Document doc;
            if (DocumentId == "")
            {
                doc = db.CreateDocument();
            }
            else
            {
                doc = db.GetDocument(DocumentId);
                // For an existing document the current revision id goes in as _rev so
                // PutProperties writes a new revision on top of it; a null CurrentRevision means
                // the id is unused and the document is created under it.
                if (doc.CurrentRevision != null)
                {
                    if (!props.ContainsKey(revKey))
                    {
                        props.Add(revKey, doc.CurrentRevisionId);
                    }
                }
            }

            doc.PutProperties(props);

            return doc.Id;
        }

        /// <summary>
        /// Static, so saves from every CouchbaseConnection, not just this database, run one at a
        /// time.
        /// </summary>
        private static readonly Object saveLock = new Object();
        /// <summary>
        /// Returns null for a null or table-less DataSet, the document id after a write when there
        /// were changes, and DocumentId unchanged when there were none.
        /// </summary>
        public string Save(DataSet DataSet, string DocumentId, Guid JobID)
        {
            lock (saveLock)
            {
                string actualDocumentID = DocumentId;
                if (DataSet == null)
                {
                    LogHelper.Log(string.Format("Save failed. Dataset for {0} is null.", actualDocumentID), databaseName, JobID, TraceEventType.Information);
                    return null;
                }
                // actualDocumentID only names the document in log messages; the write below still
                // keys on DocumentId, so an empty id creates a new document.
                if (actualDocumentID == "")
                {
                    actualDocumentID = DataSet.DataSetName;
                }
                if (DataSet.Tables.Count == 0)
                {
                    LogHelper.Log(string.Format("Save failed. Dataset for {0} is empty.", actualDocumentID), databaseName, JobID, TraceEventType.Information);
                    return null;
                }
                // AcceptChanges runs before serializing, so HasChanges is false afterwards and an
                // immediate second Save with no edits returns without writing.
                if (DataSet.HasChanges())
                {
                    DataSet.AcceptChanges();
                    // For DataSet "Orders" with table "Line" the document becomes { type:
                    // "Orders", Orders: { Line: { "0": { column: value }, "1": {...} } }, version:
                    // dbVersion, _rev: current revision }.
                    Dictionary<string, object> DataSetProperties = new Dictionary<string, object>();
                    DataSetProperties.Add(typeKey, DataSet.DataSetName);
                    Dictionary<string, object> TableProperties = new Dictionary<string, object>();
                    Document doc;
                    foreach (DataTable table in DataSet.Tables)
                    {
                        Dictionary<string, object> RowProperties = new Dictionary<string, object>();
                        for (int rowCounter =0;rowCounter < table.Rows.Count; rowCounter++)
                        {
                            if (table.Rows[rowCounter].RowState != DataRowState.Deleted)
                            {
                                Dictionary<string, object> rows = new Dictionary<string, object>();
                                foreach (DataColumn column in table.Columns)
                                {
                                    rows.Add(column.ColumnName, table.Rows[rowCounter][column]);
                                }
                                // The row key is the row index as a string; Load ignores it, so it
                                // only has to be unique within its table.
                                RowProperties.Add(rowCounter.ToString(), rows);
                            }
                        }
                        TableProperties.Add(table.TableName, RowProperties);
                    }
                    DataSetProperties.Add(DataSet.DataSetName, TableProperties);
                    DataSetProperties.Add(versionKey, dbVersion);
                    if (DocumentId == "")
                    {
                        doc = db.CreateDocument();
                    }
                    else
                    {
                        doc = db.GetDocument(DocumentId);
                        if (doc.CurrentRevision != null)
                        {
                            DataSetProperties.Add(revKey, doc.CurrentRevisionId);
                        }
                    }
                    doc.PutProperties(DataSetProperties);
                    return doc.Id;
                }
                return DocumentId;
            }
        }

        /// <summary>
        /// Static like saveLock, so loads across all connections are serialized, independently of
        /// saves.
        /// </summary>
        private static readonly Object loadLock = new Object();
        /// <summary>
        /// Fills a DataSet whose tables and columns already exist, reading only matching names.
        /// Rows are appended, not merged, so loading twice into the same tables duplicates them.
        /// Each early return logs and leaves Version as passed in.
        /// </summary>
        public void Load(ref DataSet DataSet, string DocumentId, Guid JobID, ref int Version)
        {
            lock (loadLock)
            {

                if (DataSet == null)
                {
                    LogHelper.Log(string.Format("Load failed. Dataset for {0} is null.", DocumentId), databaseName, JobID, TraceEventType.Information);
                    return;
                }
                if (DataSet.Tables.Count == 0)
                {
                    LogHelper.Log(string.Format("Load failed. Dataset for {0} is empty.", DocumentId), databaseName, JobID, TraceEventType.Information);
                    return;
                }
                Document doc = db.GetDocument(DocumentId);
                // GetDocument yields an object even for an unknown id; a null CurrentRevision is
                // how a missing document shows.
                if (doc.CurrentRevision == null)
                {
                    LogHelper.Log(string.Format("Load failed. No document {0} found.", DocumentId), databaseName, JobID, TraceEventType.Information);
                    return;
                }

                Dictionary<string, object> DSProperties = ((object)doc.Properties[DataSet.DataSetName]).GetDictionaryFromJObjectOrDictionary();
                if (DSProperties.Count == 0)
                {
                    LogHelper.Log(string.Format("Load failed. No properties found for {0} in {1}.", DataSet.DataSetName, DocumentId), databaseName, JobID, TraceEventType.Information);
                    return;
                }
                // Reached only once the document holds this DataSet; an absent or unparsable
                // "version" gives 0.
                Version = 0;
                if (doc.Properties.ContainsKey(versionKey))
                {
                    int.TryParse(doc.Properties[versionKey].ToString(), out Version);
                }
                foreach (KeyValuePair<string, object> TableProperty in DSProperties)
                {
                    DataTable table = DataSet.Tables[TableProperty.Key];
                    if (table == null)
                    {
                        LogHelper.Log(string.Format("Warning. Table {0} not found in {1} for {2}.", TableProperty.Key, DataSet.DataSetName, DocumentId), databaseName, JobID, TraceEventType.Information);
                        continue;
                    }
                    // Nested values may arrive as JObject or as dictionaries, hence the helper at
                    // each level.
                    Dictionary<string, object> RowProperties = ((object)TableProperty.Value).GetDictionaryFromJObjectOrDictionary();
                    foreach (KeyValuePair<string, object> RowProperty in RowProperties)
                    {
                        Dictionary<string, object> ColumnProperties = ((object)RowProperty.Value).GetDictionaryFromJObjectOrDictionary();
                        DataRow row = table.NewRow();
                        // Columns missing from the stored row, or stored as null, keep NewRow's
                        // default: the column's DefaultValue, or DBNull if none is set.
                        foreach (DataColumn column in table.Columns)
                        {
                            if (ColumnProperties.ContainsKey(column.ColumnName))
                            {
                                if (ColumnProperties[column.ColumnName] != null)
                                {
                                    row[column.ColumnName] = ColumnProperties[column.ColumnName];
                                }
                            }
                        }
                        table.Rows.Add(row);
                    }
                }
                // Marks the loaded rows Unchanged, so a following Save writes only after real
                // edits.
                DataSet.AcceptChanges();
            }
        }
        /// <summary>
        /// False when no database is open; otherwise the store's own compaction result.
        /// </summary>
        public bool Compact()
        {
            return db != null && db.Compact();
        }
        /// <summary>
        /// An empty uri or missing database returns early and leaves running replications alone. A
        /// malformed uri throws from new Uri inside the try and is only logged, leaving sync off
        /// because the old pair was already stopped.
        /// </summary>
        internal void StartDatabaseSync(string uri)
        {
            if (db == null)
            {
                return;
            }
            if (uri == "")
            {
                return;
            }
            // Stopping first keeps at most one pull and one push replication per connection.
            StopDatabaseSync();
            try
            {
                pull = db.CreatePullReplication(new Uri(uri));
                pull.Continuous = true;
                push = db.CreatePushReplication(new Uri(uri));
                push.Continuous = true;
                pull.Start();
                push.Start();
            }
            catch (Exception ex)
            {
                LogHelper.Log(ex, string.Format("{0} Replication", databaseName), Guid.Empty);
            }
        }
        /// <summary>
        /// Each replication is nulled after stopping, so a repeat call or a later restart does not
        /// stop it again; errors are logged, not thrown.
        /// </summary>
        private void StopDatabaseSync()
        {
            try
            {
                if (pull != null)
                {
                    pull.Stop();
                    pull = null;
                }
                if (push != null)
                {
                    push.Stop();
                    push = null;
                }
            }
            catch (Exception ex)
            {
                LogHelper.Log(ex, string.Format("{0} Stop Replication", databaseName), Guid.Empty);
            }
        }
        public void ReplicationChanged(object sender, ReplicationChangeEventArgs e)
        {
            var status = e.Source.ChangesCount;
            var progress = e.Source.CompletedChangesCount;
            if (status > 0)
            {
                
            }
        }
    }
}
