/*
 * Runs one sync job that copies vehicle GPS messages from Networkfleet into a SQL Server table. It
 * loads the job settings from an XML file under the common application data folder, or creates
 * that file with one job row and exits. It then connects to Networkfleet and SQL Server and
 * creates the target table if it is missing. Next it pulls messages vehicle by vehicle in windows
 * of up to one day, saving the job's start time back to the XML file after each window so a later
 * run resumes there. A dieNow flag carries any failure forward, so the remaining sync stages are
 * skipped.
 */
using dalreVex.Sync.Networkfleet;
using dalreVex.Sync.ModelCs.NetworkfleetObjects;
using System;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;

namespace dalreVex.Sync.NetworkFleetSync
{
    class Program
    {
        /// <summary>
        /// Command-line arguments are not read. The outer catch prints only the exception message
        /// and waits for Enter, so the console stays open long enough to read the error.
        /// </summary>
        static void Main(string[] args)
        {
            try
            {
                // Variables
                bool MockData = false;
                // Set by any failing stage. Each later stage checks it, so after a failure no
                // further network or SQL work is started.
                bool dieNow = false;
                string LogToken = "NetworkFleetSync";
                // CommonApplicationData is machine-wide rather than per user, so every account
                // running the program shares one settings file.
                string NFSyncFile = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData);
                NFSyncFile = Path.Combine(NFSyncFile, "dalreVex", "Sync And Save", "NetworkfleetSync.xml");

                // Init services
                NetworkFleetSync NFSync = new NetworkFleetSync();

                // Log
                LogHelper.Log("Initializing log...", LogToken, Guid.Empty, TraceEventType.Information);
                LogHelper.Log("Logging to " + LogHelper.getFullLogFileName(), LogToken, Guid.Empty, TraceEventType.Information);

                // Check if NF sync file exists in "%ProgramData%\dalreVex\Sync And Save\NetworkfleetSync.xml"
                if (File.Exists(NFSyncFile))
                {
                    // Loads the job rows saved by an earlier WriteXml. That includes the
                    // StartTimeUTC that each successful window writes back.
                    NFSync.ReadXml(NFSyncFile);
                }
                else
                {
                    // Create the file
                    NFSync.Job.AddJobRow(Guid.NewGuid(), DateTime.UtcNow, DateTime.MaxValue.ToUniversalTime(), "user", "pwd", " Data Source=myServer; Initial Catalog=myDb; Integrated Security=SSPI;", "MyTable", false);
                    // Builds the whole "dalreVex\Sync And Save" folder chain first, because
                    // writing into a folder that does not exist would fail. CreateDirectory does
                    // nothing when the folders are already there.
                    Directory.CreateDirectory(Path.GetDirectoryName(NFSyncFile));
                    NFSync.WriteXml(NFSyncFile);
                    // The new file only holds the values in the AddJobRow call above. The user
                    // must edit them before a real run, so the program waits for Enter and then
                    // stops through dieNow.
                    Console.WriteLine("New file created at " + NFSyncFile + " Please adjust the parameters and run again.");
                    Console.ReadLine();
                    dieNow = true;
                }
                    
                // Check if die now
                if (!dieNow && NFSync.Job.Rows.Count != 1)
                {
                    // Everything below reads only Job[0]. A file with zero rows or with several
                    // rows is rejected here rather than silently using the first job.
                    Console.WriteLine("There should only be one record in the NetworkFleetSync.xml file. Please delete the file and run again.");
                    dieNow = true;
                }

                // Do work
                if (!dieNow)
                {
                    // Variables
                    string Username = NFSync.Job[0].NfUsername;
                    string Password = NFSync.Job[0].NfPassword;
                    Guid JobID = NFSync.Job[0].JobID;

                    // This is the resume point. It is the end of the last window whose inserts all
                    // succeeded, or the creation time for a new file.
                    DateTime StartDateTimeUTC = NFSync.Job[0].StartTimeUTC;
                    // A null end time means the job has no end. DateTime.MaxValue then makes the
                    // end-time clamp in the loop never trigger.
                    DateTime EndDateTimeUTC = NFSync.Job[0].IsEndTimeUTCNull() ? DateTime.MaxValue : NFSync.Job[0].EndTimeUTC;
                    // Doubling "]" escapes the name for the bracket-quoted identifiers built
                    // below. For example, a]b becomes [a]]b]. The same escaped text is also
                    // embedded in the PK_ and DF_ constraint names.
                    string SqlTable = NFSync.Job[0].SqlTable.Replace("]", "]]");
                    // Mock mode skips every Networkfleet call and feeds fixed vehicles and
                    // messages, but still writes them to the real SQL table.
                    MockData = NFSync.Job[0].MockData;

                    // Declare clients
                    bool reachedFuture = false;
                    AuthResult session = null;
                    SqlConnection sqlConnection = null;
                    NetworkfleetConnection networkfleetConnection = null;

                    try
                    {
                        // We use mock data to test trouble scenario(s) safely
                        if (!MockData)
                        {
                            // Connect to Networkfleet
                            LogHelper.Log("Connecting to Networkfleet...", LogToken, JobID, TraceEventType.Information);
                            // Only created outside mock mode. In mock mode it stays null, and
                            // every Requests call below is guarded by the same MockData check.
                            networkfleetConnection = new NetworkfleetConnection(Username, Password, session, true);
                        }

                        // Connect to Sql
                        LogHelper.Log("Connecting to sql...", LogToken, JobID, TraceEventType.Information);
                        // The connection string comes from the job row as is. The connection is
                        // opened in mock mode too, because mock rows are still merged into the
                        // table.
                        sqlConnection = new SqlConnection(NFSync.Job[0].SqlConnectionString);
                        sqlConnection.Open();
                    }
                    catch (Exception ex)
                    {
                        // sqlConnection may already be assigned when Open fails. That is why the
                        // close step further down tests for null instead of checking dieNow.
                        LogHelper.Log(ex, LogToken, JobID);
                        dieNow = true;
                    }

                    // Check if we have a table to store data
                    if (!dieNow)
                    {
                        try
                        {
                            // object_id returns NULL for a name that does not exist, so the count
                            // is 0 when the table is missing and 1 when it exists.
                            SqlCommand sqlCommandExists = new SqlCommand("SELECT count(*) AS TableExists FROM dbo.sysobjects where id = object_id(@TableName)", sqlConnection);
                            // The value is passed as a parameter, but object_id still parses it as
                            // a bracketed two-part name. So the "]]" escaping is needed here as
                            // well.
                            sqlCommandExists.Parameters.AddWithValue("@TableName", "[dbo].[" + SqlTable + "]");
                            int TableExists = (int)sqlCommandExists.ExecuteScalar();
                            if (TableExists != 1)
                            {
                                LogHelper.Log("Creating table " + SqlTable + "...", LogToken, JobID, TraceEventType.Information);
                                // The primary key on the message id makes each message one row.
                                // Later fetches of the same id land on that row through the MERGE
                                // below instead of adding a duplicate.
                                string SqlQueryCreate = "CREATE TABLE [dbo].["+ SqlTable + "]([id][bigint] NOT NULL, [vehicleId][int] NOT NULL, [serialNumber][varchar](100) NOT NULL, [label][varchar](100) NOT NULL, [messageTime][datetime] NOT NULL, [gatewayTime][datetime] NOT NULL, [latitude][decimal](8, 5) NOT NULL, [longitude][decimal](8, 5) NOT NULL, [odometer][decimal](9, 2) NOT NULL, [units][varchar](10) NOT NULL, [keyOn][bit] NOT NULL, [parked][bit] NOT NULL, [lastSpeed][int] NOT NULL, [avgSpeed][int] NOT NULL, [heading][int] NOT NULL, [insertTime] [datetime] NOT NULL, CONSTRAINT[PK_" + SqlTable + "] PRIMARY KEY CLUSTERED ([id] ASC) WITH(PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON[PRIMARY]) ON[PRIMARY]";
                                // insertTime is NOT NULL, but the MERGE insert does not supply it.
                                // This getdate() default is what lets those inserts succeed, so it
                                // must be added right after the table is created.
                                string SqlQueryAlter = "ALTER TABLE [dbo].[" + SqlTable + "] ADD  CONSTRAINT [DF_" + SqlTable + "_insertTime]  DEFAULT (getdate()) FOR [insertTime]";
                                SqlCommand sqlCommandCreate = new SqlCommand(SqlQueryCreate, sqlConnection);
                                SqlCommand sqlCommandAlter = new SqlCommand(SqlQueryAlter, sqlConnection);
                                sqlCommandCreate.ExecuteNonQuery();
                                sqlCommandAlter.ExecuteNonQuery();
                            }
                        }
                        catch (Exception ex)
                        {
                            LogHelper.Log(ex, LogToken, JobID);
                            dieNow = true;
                        }
                    }

                    // Store vehicles in local var
                    Vehicles AllVehicles = null;
                    if (!dieNow)
                    {
                        if (!MockData)
                        {
                            // Get current list of vehicles
                            LogHelper.Log("Requesting current list of vehicles...", LogToken, JobID, TraceEventType.Information);
                            // Passed by ref, so the callee is able to replace the connection
                            // object. Later GetGpsMessages calls then use whichever connection it
                            // leaves behind.
                            AllVehicles = Requests.GetVehicles(ref networkfleetConnection, JobID, true);
                        }
                        else
                        {
                            LogHelper.Log("Using mock data...", LogToken, JobID, TraceEventType.Information);
                            // Two mock vehicles with ids 1 and 2. The mock message ids built below
                            // are derived from these ids.
                            AllVehicles = new Vehicles();
                            AllVehicles.vehicles.Add(new Vehicle() { id = 1, label = "abc", deviceSerialNumber = new DeviceSerialNumber() { value = "abc123" } });
                            AllVehicles.vehicles.Add(new Vehicle() { id = 2, label = "def", deviceSerialNumber = new DeviceSerialNumber() { value = "def123" } });
                        }
                        LogHelper.Log(AllVehicles.vehicles.Count.ToString() + " vehicles", LogToken, JobID, TraceEventType.Information);
                    }
                        
                    // Advances only after a window in which every message was stored. Otherwise it
                    // keeps the saved start so the next run repeats that window.
                    DateTime TimeStart = StartDateTimeUTC;
                    if(!dieNow)
                    { 
                        // Go through vehicles a day at a time.
                        // Fetch says "It returns the GPS messages for a specified date range ordered by messageTime. The dates work on a exclusive start and inclusive end."
                        // Looking at the behavior of the api, I believe that that is not true. Nevertheless, we pass 5 minutes in the past so that we don't miss tracks.
                        // The generated track IDs should overlap upon record insertion via a primary key constraint.
                        do
                        {
                            // For example, if TimeStart is midnight on day D and now is day D+1 at
                            // 10:00, the first window ends at D+1 midnight. The next window would
                            // end at D+2 midnight, which is in the future, so it is cut to now
                            // minus five minutes and the loop stops after it.
                            DateTime TimeEnd = TimeStart.AddDays(1);
                            if (TimeEnd > DateTime.UtcNow)
                            {
                                // Since we only go to 5 minutes in the past, subsequent runs should catch up.
                                TimeEnd = DateTime.UtcNow.AddMinutes(-5);
                                reachedFuture = true;
                            }
                            // Checked after the "now" clamp, so a configured end earlier than now
                            // minus five minutes takes precedence. Reaching it also ends the loop.
                            if (TimeEnd > EndDateTimeUTC)
                            {
                                TimeEnd = EndDateTimeUTC;
                                reachedFuture = true;
                            }

                            LogHelper.Log("Requesting data for " + TimeStart.ToString() + " to " + TimeEnd.ToString() + " (UTC)...", LogToken, JobID, TraceEventType.Information);

                            // Counts failures across all vehicles in this window. Any failure
                            // keeps the whole window from being marked done.
                            int SqlInsertFailureCounter = 0;
                            foreach (Vehicle vehicle in AllVehicles.vehicles)
                            {
                                GpsMessages AllData = null;

                                if (!MockData)
                                {
                                    // Runs once per vehicle per window, with the same ref
                                    // connection used for the vehicle list.
                                    AllData = Requests.GetGpsMessages(ref networkfleetConnection, vehicle.id, TimeStart, TimeEnd, 0L, JobID, true);
                                }
                                else
                                {
                                    AllData = new GpsMessages();
                                    // Mock ids are vehicle.id+1 and vehicle.id+2, so vehicle 1
                                    // yields ids 2 and 3 and vehicle 2 yields ids 3 and 4. Id 3
                                    // therefore exercises the MERGE update path within a single
                                    // run.
                                    AllData.messages.Add(new GpsMessage()
                                    {
                                        id = vehicle.id + 1,
                                        messageTime = "2018-04-01T03:04:15.000Z",
                                        gatewayTime = "2018-04-01T03:05:15.000Z",
                                        latitude = 100.0,
                                        longitude = 25.0,
                                        odometer = new Odometer() { value = 125.0 },
                                        keyOn = true,
                                        parked = false,
                                        lastSpeed = 70,
                                        avgSpeed = 40,
                                        maxSpeed = 75,
                                        heading = 24
                                    });
                                    AllData.messages.Add(new GpsMessage()
                                    {
                                        id = vehicle.id + 2,
                                        messageTime = "2018-04-02T03:04:15.000Z",
                                        gatewayTime = "2018-04-02T03:05:15.000Z",
                                        latitude = 100.0,
                                        longitude = 25.0,
                                        odometer = new Odometer() { value = 125.0 },
                                        keyOn = true,
                                        parked = false,
                                        lastSpeed = 70,
                                        avgSpeed = 40,
                                        maxSpeed = 75,
                                        heading = 24
                                    });
                                }

                                foreach (GpsMessage message in AllData.messages)
                                {
                                    // Insert track record
                                    try
                                    {
                                        // Else we do track record UPDATE.
                                        SqlCommand sqlCommand = new SqlCommand("MERGE [dbo].[" + SqlTable + "] AS T USING(SELECT " + 
                                            "@id AS id, " +
                                            "@vehicleId AS vehicleId, " +
                                            "@serialNumber AS serialNumber, " +
                                            "@label AS label, " +
                                            "@messageTime AS messageTime, " +
                                            "@gatewayTime AS gatewayTime, " +
                                            "@latitude AS latitude, " +
                                            "@longitude AS longitude, " +
                                            "@odometer AS odometer, " +
                                            "@units AS units, " +
                                            "@keyOn AS keyOn, " +
                                            "@parked AS parked, " +
                                            "@lastSpeed AS lastSpeed, " +
                                            "@avgSpeed AS avgSpeed, " +
                                            "@heading AS heading) " +
                                            "AS S ON T.id = S.id WHEN MATCHED THEN " +
                                            "UPDATE SET T.odometer = S.odometer, T.units = S.units " +
                                            "WHEN NOT MATCHED THEN INSERT(id, vehicleId, serialNumber, label, messageTime, gatewayTime, latitude, longitude, odometer, units, keyOn, parked, lastSpeed, avgSpeed, heading) VALUES " +
                                            "(S.id, S.vehicleId, S.serialNumber, S.label, S.messageTime, S.gatewayTime, S.latitude, S.longitude, S.odometer, S.units, S.keyOn, S.parked, S.lastSpeed, S.avgSpeed, S.heading);", sqlConnection);
                                        // The MERGE is keyed on id. An existing row only gets
                                        // odometer and units overwritten, and a new id is inserted
                                        // with every column. Because of this, re-fetching
                                        // overlapping or repeated windows does not fail on the
                                        // primary key.
                                        sqlCommand.Parameters.AddWithValue("@id", message.id);
                                        sqlCommand.Parameters.AddWithValue("@vehicleId", vehicle.id);
                                        // Text values that are null are replaced with empty
                                        // strings because all these columns are NOT NULL. The two
                                        // time values are sent as text and converted to datetime
                                        // by SQL Server.
                                        sqlCommand.Parameters.AddWithValue("@serialNumber", vehicle.deviceSerialNumber.value ?? string.Empty);
                                        sqlCommand.Parameters.AddWithValue("@label", vehicle.label ?? string.Empty);
                                        sqlCommand.Parameters.AddWithValue("@messageTime", message.messageTime ?? string.Empty);
                                        sqlCommand.Parameters.AddWithValue("@gatewayTime", message.gatewayTime ?? string.Empty);
                                        sqlCommand.Parameters.AddWithValue("@latitude", message.latitude);
                                        sqlCommand.Parameters.AddWithValue("@longitude", message.longitude);
                                        sqlCommand.Parameters.AddWithValue("@odometer", message.odometer.value);
                                        sqlCommand.Parameters.AddWithValue("@units", message.odometer.units ?? string.Empty);
                                        sqlCommand.Parameters.AddWithValue("@keyOn", message.keyOn);
                                        sqlCommand.Parameters.AddWithValue("@parked", message.parked);
                                        sqlCommand.Parameters.AddWithValue("@lastSpeed", message.lastSpeed);
                                        sqlCommand.Parameters.AddWithValue("@avgSpeed", message.avgSpeed);
                                        sqlCommand.Parameters.AddWithValue("@heading", message.heading);

                                        // One round trip per message, with no transaction. Rows
                                        // stored before a later failure stay in the table.
                                        sqlCommand.ExecuteNonQuery();
                                    }
                                    catch (Exception ex)
                                    {
                                        // Continue processing other inserts.
                                        LogHelper.Log(ex.Message, LogToken, JobID, TraceEventType.Information);
                                        // The failure is only counted here. The loop keeps going,
                                        // so the other messages in the window are still stored,
                                        // and the counter later stops the start time from
                                        // advancing.
                                        SqlInsertFailureCounter++;
                                    }
                                }

                                // Reports how many messages were received for this vehicle, not
                                // how many were stored. Failures are only reflected in the
                                // counter.
                                LogHelper.Log(AllData.messages.Count.ToString() + " tracks for device " + vehicle.deviceSerialNumber.value , LogToken, JobID, TraceEventType.Information);
                            }

                            // Don't move ahead of this date if any well-formed data failed to get inserted
                            if (SqlInsertFailureCounter==0)
                            {
                                // Update start date
                                LogHelper.Log("Updating start date to " + TimeEnd.ToString() + " (UTC)...", LogToken, JobID, TraceEventType.Information);
                                // The new start is written to the XML file after every completed
                                // window. An interrupted run therefore resumes at the last fully
                                // stored window instead of at the original start.
                                TimeStart = TimeEnd;
                                NFSync.Job[0].StartTimeUTC = TimeEnd;
                                NFSync.WriteXml(NFSyncFile);
                            }
                            else
                            {
                                // We will not update the date.
                                reachedFuture = true;
                            }
                        }
                        while (!reachedFuture);
                    }

                    // Null when the failure happened before the SqlConnection was constructed. In
                    // that case there is nothing to close.
                    if (sqlConnection != null)
                    {
                        // Close Sql
                        LogHelper.Log("Closing sql connection...", LogToken, JobID, TraceEventType.Information);
                        sqlConnection.Close();
                    }

                    // Done
                    LogHelper.Log("Sync completed.", LogToken, JobID, TraceEventType.Information);
                }
                // Done. Clean up.
                if (MockData)
                    Console.ReadLine();
            }
            catch (Exception ex)
            {
                // Any exception not caught by a stage-level handler ends up here, including errors
                // while reading or writing the XML file.
                Console.WriteLine(ex.Message);
                Console.ReadLine();
            }
        }
    }
}
