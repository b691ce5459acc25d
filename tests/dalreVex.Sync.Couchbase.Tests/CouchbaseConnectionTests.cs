/*
 * Tests saving and loading through the object that Db.Instance returns. One test saves a DataSet
 * twice under one id and loads it into a fresh DataSet with the same schema. The other saves an
 * AuthResult twice and reads it back as its own type. The static constructor redirects
 * CustomDatabasePath, and each test uses its own config name. Both tests expect version 6 after
 * reading back and check each field's value and type.
 */
using System;
using System.Data;
using dalreVex.Sync.ModelCs.NetworkfleetObjects;
using Xunit;

namespace dalreVex.Sync.Couchbase.Tests
{
    public class CouchbaseConnectionTests
    {
        /// <summary>
        /// A static constructor runs before the first instance of the class is made, and xUnit
        /// makes one instance per test, so the setting has already changed when either test method
        /// runs.
        /// </summary>
        static CouchbaseConnectionTests()
        {
            // The tests keep their store beside the test assembly, not in the common data folder.
            Properties.Settings.Default["CustomDatabasePath"] = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "couchbase-test-store");
        }

        /// <summary>
        /// The saved DataSet and the one it is loaded into both come from here, so Load fills
        /// columns that already have the Guid, decimal, DateTime and bool types the assertions
        /// compare against.
        /// </summary>
        private static DataSet NewSettings()
        {
            var ds = new DataSet("NetworkfleetDataSet");
            var t = ds.Tables.Add("Vehicle");
            t.Columns.Add("Id", typeof(Guid));
            t.Columns.Add("Label", typeof(string));
            t.Columns.Add("Odometer", typeof(decimal));
            t.Columns.Add("Seen", typeof(DateTime));
            t.Columns.Add("Active", typeof(bool));
            return ds;
        }

        [Fact]
        public void DataSetSavedAndLoadedKeepsItsValues()
        {
            var cn = Db.Instance("dataset_test_config");
            var id = Guid.NewGuid();
            var seen = new DateTime(2024, 3, 5, 14, 30, 0, DateTimeKind.Utc);
            var ds = NewSettings();
            ds.Tables["Vehicle"].Rows.Add(id, "Truck 7", 12345.6m, seen, true);
            ds.Tables["Vehicle"].Rows.Add(Guid.NewGuid(), "Van 2", DBNull.Value, DBNull.Value, false);
            string docId = Guid.NewGuid() + "_Networkfleet";

            // Save should return the id it was given; the second save, made after the label
            // becomes "Van 3", must replace the stored copy, since the loaded row has to read "Van
            // 3".
            Assert.Equal(docId, cn.Save(ds, docId, Guid.Empty));
            ds.Tables["Vehicle"].Rows[1]["Label"] = "Van 3";
            Assert.Equal(docId, cn.Save(ds, docId, Guid.Empty));

            DataSet loaded = NewSettings();
            // The version starts at -1 and is passed by ref; the test expects Load to overwrite it
            // with 6.
            int version = -1;
            cn.Load(ref loaded, docId, Guid.Empty, ref version);

            Assert.Equal(6, version);
            var rows = loaded.Tables["Vehicle"].Rows;
            Assert.Equal(2, rows.Count);
            // The row cells are object, so Assert.Equal compares them with Equals, and each check
            // also fails if a value comes back as another type, such as a double 12345.6 instead
            // of the decimal.
            Assert.Equal(id, rows[0]["Id"]);
            Assert.Equal("Truck 7", rows[0]["Label"]);
            Assert.Equal(12345.6m, rows[0]["Odometer"]);
            // DateTime equality compares ticks only and ignores Kind, so this checks the instant,
            // not that it is still Utc.
            Assert.Equal(seen, rows[0]["Seen"]);
            Assert.Equal(true, rows[0]["Active"]);
            Assert.Equal("Van 3", rows[1]["Label"]);
            Assert.Equal(DBNull.Value, rows[1]["Odometer"]);
        }

        [Fact]
        public void SavedObjectComesBackWithItsFieldTypes()
        {
            var cn = Db.Instance("object_test_config");
            var auth = new AuthResult { access_token = "a1", token_type = "bearer", refresh_token = "r1", expires_in = 3600, expires_utc = new DateTime(2030, 1, 2, 3, 4, 5, DateTimeKind.Utc) };
            string docId = "Networkfleet_Auth_" + Guid.NewGuid();

            Assert.Equal(docId, cn.SaveObject(docId, docId, auth));
            auth.access_token = "a2";
            cn.SaveObject(docId, docId, auth);

            // GetExistingObject sets version by ref, and this test expects 6 after the two
            // SaveObject calls.
            int version = 0;
            AuthResult back = cn.GetExistingObject<AuthResult>(docId, ref version);
            Assert.Equal(6, version);
            Assert.Equal("a2", back.access_token);
            Assert.Equal("r1", back.refresh_token);
            Assert.Equal(3600L, back.expires_in);
            Assert.Equal(auth.expires_utc, back.expires_utc);
            Assert.Equal(DateTimeKind.Utc, back.expires_utc.Kind);
            // An id that was never saved must give null rather than throw; the version it sets is
            // not checked.
            Assert.Null(cn.GetExistingObject<AuthResult>("missing_" + Guid.NewGuid(), ref version));
        }
    }
}
