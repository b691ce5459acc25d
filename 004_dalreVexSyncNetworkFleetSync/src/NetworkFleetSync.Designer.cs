namespace dalreVex.Sync.NetworkFleetSync {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.Xml.Serialization.XmlRootAttribute("NetworkFleetSync")]
    public partial class NetworkFleetSync : global::System.Data.DataSet {
        
        private JobDataTable tableJob;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public NetworkFleetSync() {
            this.DataSetName = "NetworkFleetSync";
            this.tableJob = new JobDataTable();
            this.Tables.Add(this.tableJob);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public JobDataTable Job {
            get {
                return this.tableJob;
            }
        }
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class JobDataTable : global::System.Data.TypedTableBase<JobRow> {
            
            internal global::System.Data.DataColumn columnJobID;
            
            internal global::System.Data.DataColumn columnStartTimeUTC;
            
            internal global::System.Data.DataColumn columnEndTimeUTC;
            
            internal global::System.Data.DataColumn columnNfUsername;
            
            internal global::System.Data.DataColumn columnNfPassword;
            
            internal global::System.Data.DataColumn columnSqlConnectionString;
            
            internal global::System.Data.DataColumn columnSqlTable;
            
            internal global::System.Data.DataColumn columnMockData;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public JobDataTable() {
                this.TableName = "Job";
                this.columnJobID = new global::System.Data.DataColumn("JobID", typeof(global::System.Guid), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnJobID);
                this.columnStartTimeUTC = new global::System.Data.DataColumn("StartTimeUTC", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnStartTimeUTC);
                this.columnEndTimeUTC = new global::System.Data.DataColumn("EndTimeUTC", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnEndTimeUTC);
                this.columnNfUsername = new global::System.Data.DataColumn("NfUsername", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNfUsername);
                this.columnNfPassword = new global::System.Data.DataColumn("NfPassword", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNfPassword);
                this.columnSqlConnectionString = new global::System.Data.DataColumn("SqlConnectionString", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnSqlConnectionString);
                this.columnSqlTable = new global::System.Data.DataColumn("SqlTable", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnSqlTable);
                this.columnMockData = new global::System.Data.DataColumn("MockData", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnMockData);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public JobRow this[int index] {
                get {
                    return ((JobRow)(this.Rows[index]));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public JobRow AddJobRow(global::System.Guid JobID, global::System.DateTime StartTimeUTC, global::System.DateTime EndTimeUTC, string NfUsername, string NfPassword, string SqlConnectionString, string SqlTable, bool MockData) {
                JobRow rowJobRow = ((JobRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        JobID,
                        StartTimeUTC,
                        EndTimeUTC,
                        NfUsername,
                        NfPassword,
                        SqlConnectionString,
                        SqlTable,
                        MockData};
                rowJobRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowJobRow);
                return rowJobRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new JobRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(JobRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class JobRow : global::System.Data.DataRow {
            
            private JobDataTable tableJob;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            internal JobRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                this.tableJob = ((JobDataTable)(this.Table));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.Guid JobID {
                get {
                    return ((global::System.Guid)(this[this.tableJob.columnJobID]));
                }
                set {
                    this[this.tableJob.columnJobID] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.DateTime StartTimeUTC {
                get {
                    return ((global::System.DateTime)(this[this.tableJob.columnStartTimeUTC]));
                }
                set {
                    this[this.tableJob.columnStartTimeUTC] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public global::System.DateTime EndTimeUTC {
                get {
                    try {
                        return ((global::System.DateTime)(this[this.tableJob.columnEndTimeUTC]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'EndTimeUTC\' in table \'Job\' is DBNull.", e);
                    }
                }
                set {
                    this[this.tableJob.columnEndTimeUTC] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string NfUsername {
                get {
                    return ((string)(this[this.tableJob.columnNfUsername]));
                }
                set {
                    this[this.tableJob.columnNfUsername] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string NfPassword {
                get {
                    return ((string)(this[this.tableJob.columnNfPassword]));
                }
                set {
                    this[this.tableJob.columnNfPassword] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string SqlConnectionString {
                get {
                    return ((string)(this[this.tableJob.columnSqlConnectionString]));
                }
                set {
                    this[this.tableJob.columnSqlConnectionString] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public string SqlTable {
                get {
                    return ((string)(this[this.tableJob.columnSqlTable]));
                }
                set {
                    this[this.tableJob.columnSqlTable] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool MockData {
                get {
                    return ((bool)(this[this.tableJob.columnMockData]));
                }
                set {
                    this[this.tableJob.columnMockData] = value;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public bool IsEndTimeUTCNull() {
                return this.IsNull(this.tableJob.columnEndTimeUTC);
            }
        }
    }
}
