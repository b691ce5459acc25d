// Stands in for ODP.NET (Oracle.DataAccess.Client): a plain stand-in with the ADO.NET classes Shared uses. No Oracle server
// runs here, so OracleConnection.Open always fails with OracleException ORA-12541; commands and parameters can still be built.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Linq;

namespace Oracle.DataAccess.Client
{
    public enum OracleDbType
    {
        BFile = 101, Blob = 102, Byte = 103, Char = 104, Clob = 105, Date = 106, Decimal = 107, Double = 108, Long = 109, LongRaw = 110,
        Int16 = 111, Int32 = 112, Int64 = 113, IntervalDS = 114, IntervalYM = 115, NClob = 116, NChar = 117, NVarchar2 = 119, Raw = 120,
        RefCursor = 121, Single = 122, TimeStamp = 123, TimeStampLTZ = 124, TimeStampTZ = 125, Varchar2 = 126, XmlType = 127
    }

    public sealed class OracleException : DbException
    {
        internal OracleException(int number, string message) : base(message) { Number = number; HResult = unchecked((int)0x80004005); }
        public int Number { get; private set; }
    }

    public sealed class OracleConnection : DbConnection
    {
        private string connectionString;
        public OracleConnection() : this("") { }
        public OracleConnection(string connectionString) { this.connectionString = connectionString; }

        public override string ConnectionString { get { return connectionString; } set { connectionString = value; } }
        public override string Database { get { return ""; } }
        public override string DataSource
        {
            get { var b = new DbConnectionStringBuilder { ConnectionString = connectionString }; object v; return b.TryGetValue("Data Source", out v) ? (string)v : ""; }
        }
        public override string ServerVersion { get { throw new InvalidOperationException("Connection is not open."); } }
        /// <summary>
        /// State always reads Closed in this stub, because Open never succeeds; in ODP.NET it reads
        /// Open after a successful Open and Closed after Close.
        /// </summary>
        public override ConnectionState State { get { return ConnectionState.Closed; } }

        public override void Open()
        {
            throw new OracleException(12541, "ORA-12541: TNS:no listener (no Oracle server runs here; " + DataSource + ")");
        }

        public override void Close() { }
        public override void ChangeDatabase(string databaseName) { throw new InvalidOperationException("Connection is not open."); }
        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel) { throw new InvalidOperationException("Connection is not open."); }
        protected override DbCommand CreateDbCommand() { return new OracleCommand("", this); }
    }

    public sealed class OracleCommand : DbCommand
    {
        private readonly OracleParameterCollection parameters = new OracleParameterCollection();
        public OracleCommand() : this("") { }
        public OracleCommand(string cmdText) : this(cmdText, null) { }
        public OracleCommand(string cmdText, OracleConnection conn) { CommandText = cmdText; Connection = conn; CommandType = CommandType.Text; }

        public bool BindByName { get; set; }
        public override string CommandText { get; set; }
        public override int CommandTimeout { get; set; }
        public override CommandType CommandType { get; set; }
        public override bool DesignTimeVisible { get; set; }
        public override UpdateRowSource UpdatedRowSource { get; set; }
        public new OracleConnection Connection { get; set; }
        protected override DbConnection DbConnection { get { return Connection; } set { Connection = (OracleConnection)value; } }
        public new OracleParameterCollection Parameters { get { return parameters; } }
        protected override DbParameterCollection DbParameterCollection { get { return parameters; } }
        protected override DbTransaction DbTransaction { get; set; }

        private Exception NotOpen() { return new InvalidOperationException("Connection must be open for this operation."); }
        public override void Cancel() { }
        public override void Prepare() { throw NotOpen(); }
        public override int ExecuteNonQuery() { throw NotOpen(); }
        public override object ExecuteScalar() { throw NotOpen(); }
        public new OracleDataReader ExecuteReader() { throw NotOpen(); }
        public new OracleDataReader ExecuteReader(CommandBehavior behavior) { throw NotOpen(); }
        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) { throw NotOpen(); }
        protected override DbParameter CreateDbParameter() { return new OracleParameter(); }
    }

    /// <summary>Results of a query; never made here, since no connection opens.</summary>
    public abstract class OracleDataReader : DbDataReader
    {
        internal OracleDataReader() { }
    }

    public sealed class OracleParameter : DbParameter
    {
        public OracleParameter() { ParameterName = ""; SourceColumn = ""; }
        public OracleParameter(string parameterName, object obj) : this() { ParameterName = parameterName; Value = obj; }

        public OracleDbType OracleDbType { get; set; }
        public override DbType DbType { get; set; }
        public override ParameterDirection Direction { get; set; }
        public override bool IsNullable { get; set; }
        public override string ParameterName { get; set; }
        public override int Size { get; set; }
        public override string SourceColumn { get; set; }
        public override bool SourceColumnNullMapping { get; set; }
        public override DataRowVersion SourceVersion { get; set; }
        public override object Value { get; set; }
        public override void ResetDbType() { DbType = DbType.String; }
    }

    public sealed class OracleParameterCollection : DbParameterCollection
    {
        private readonly List<OracleParameter> list = new List<OracleParameter>();
        public OracleParameter Add(OracleParameter value) { list.Add(value); return value; }
        public override int Add(object value) { list.Add((OracleParameter)value); return list.Count - 1; }
        public override void AddRange(Array values) { foreach (var v in values) Add(v); }
        public override void Clear() { list.Clear(); }
        public override bool Contains(object value) { return list.Contains(value as OracleParameter); }
        public override bool Contains(string value) { return IndexOf(value) >= 0; }
        public override void CopyTo(Array array, int index) { ((ICollection)list).CopyTo(array, index); }
        public override int Count { get { return list.Count; } }
        public override IEnumerator GetEnumerator() { return list.GetEnumerator(); }
        public override int IndexOf(object value) { return list.IndexOf(value as OracleParameter); }
        public override int IndexOf(string parameterName) { return list.FindIndex(p => string.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase)); }
        public override void Insert(int index, object value) { list.Insert(index, (OracleParameter)value); }
        public override bool IsFixedSize { get { return false; } }
        public override bool IsReadOnly { get { return false; } }
        public override bool IsSynchronized { get { return false; } }
        public override void Remove(object value) { list.Remove(value as OracleParameter); }
        public override void RemoveAt(int index) { list.RemoveAt(index); }
        public override void RemoveAt(string parameterName) { list.RemoveAt(IndexOf(parameterName)); }
        public override object SyncRoot { get { return list; } }
        public new OracleParameter this[int index] { get { return list[index]; } set { list[index] = value; } }
        public new OracleParameter this[string parameterName] { get { return list[IndexOf(parameterName)]; } set { list[IndexOf(parameterName)] = value; } }
        protected override DbParameter GetParameter(int index) { return list[index]; }
        protected override DbParameter GetParameter(string parameterName) { return this[parameterName]; }
        protected override void SetParameter(int index, DbParameter value) { list[index] = (OracleParameter)value; }
        protected override void SetParameter(string parameterName, DbParameter value) { this[parameterName] = (OracleParameter)value; }
    }

    public sealed class OracleDataAdapter : DbDataAdapter
    {
        public OracleDataAdapter() { }
        public OracleDataAdapter(string selectCommandText, OracleConnection selectConnection) { SelectCommand = new OracleCommand(selectCommandText, selectConnection); }
        public new OracleCommand SelectCommand { get { return (OracleCommand)base.SelectCommand; } set { base.SelectCommand = value; } }
    }
}
