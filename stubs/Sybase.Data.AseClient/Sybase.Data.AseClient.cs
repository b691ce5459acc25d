// Stands in for the SAP/Sybase ASE ADO.NET provider (namespace Sybase.Data.AseClient, Sybase.AdoNet4.AseClient.dll): a plain
// stand-in with the ADO.NET classes Shared uses. No ASE server runs here, so AseConnection.Open always fails with
// AseException; commands and parameters can still be built.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Linq;

namespace Sybase.Data.AseClient
{
    public enum AseDbType
    {
        BigInt = -5, Binary = -2, Bit = -7, Char = 1, Date = 91, DateTime = 93, Decimal = 3, Double = 8, Image = -4, Integer = 4,
        Money = -200, NChar = -204, Numeric = 2, NVarChar = -205, Real = 7, SmallDateTime = -202, SmallInt = 5, SmallMoney = -201,
        Text = -1, Time = 92, TimeStamp = -203, TinyInt = -6, UniChar = -8, UniText = -10, UniVarChar = -9, VarBinary = -3, VarChar = 12
    }

    public sealed class AseException : DbException
    {
        internal AseException(string message) : base(message) { }
    }

    public sealed class AseConnection : DbConnection
    {
        private string connectionString;
        public AseConnection() : this("") { }
        public AseConnection(string connectionString) { this.connectionString = connectionString; }

        public override string ConnectionString { get { return connectionString; } set { connectionString = value; } }
        public override string Database { get { return ""; } }
        public override string DataSource
        {
            get { var b = new DbConnectionStringBuilder { ConnectionString = connectionString }; object v; return b.TryGetValue("Data Source", out v) ? (string)v : ""; }
        }
        public override string ServerVersion { get { throw new InvalidOperationException("Connection is not open."); } }
        /// <summary>
        /// Always Closed, even after Open is called, whereas a real DbConnection reports Open once
        /// it connects.
        /// </summary>
        public override ConnectionState State { get { return ConnectionState.Closed; } }

        public override void Open()
        {
            throw new AseException("Client unable to establish a connection: no ASE server runs here (" + DataSource + ")");
        }

        public override void Close() { }
        public override void ChangeDatabase(string databaseName) { throw new InvalidOperationException("Connection is not open."); }
        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel) { throw new InvalidOperationException("Connection is not open."); }
        protected override DbCommand CreateDbCommand() { return new AseCommand("", this); }
    }

    public sealed class AseCommand : DbCommand
    {
        private readonly AseParameterCollection parameters = new AseParameterCollection();
        public AseCommand() : this("") { }
        public AseCommand(string cmdText) : this(cmdText, null) { }
        public AseCommand(string cmdText, AseConnection conn) { CommandText = cmdText; Connection = conn; CommandType = CommandType.Text; }

        public bool NamedParameters { get; set; }
        public override string CommandText { get; set; }
        public override int CommandTimeout { get; set; }
        public override CommandType CommandType { get; set; }
        public override bool DesignTimeVisible { get; set; }
        public override UpdateRowSource UpdatedRowSource { get; set; }
        public new AseConnection Connection { get; set; }
        protected override DbConnection DbConnection { get { return Connection; } set { Connection = (AseConnection)value; } }
        public new AseParameterCollection Parameters { get { return parameters; } }
        protected override DbParameterCollection DbParameterCollection { get { return parameters; } }
        protected override DbTransaction DbTransaction { get; set; }

        private Exception NotOpen() { return new InvalidOperationException("Connection must be open for this operation."); }
        public override void Cancel() { }
        /// <summary>
        /// Every execute method here throws InvalidOperationException whatever Connection holds,
        /// whereas the real provider runs the command on an open connection.
        /// </summary>
        public override void Prepare() { throw NotOpen(); }
        public override int ExecuteNonQuery() { throw NotOpen(); }
        public override object ExecuteScalar() { throw NotOpen(); }
        public new AseDataReader ExecuteReader() { throw NotOpen(); }
        public new AseDataReader ExecuteReader(CommandBehavior behavior) { throw NotOpen(); }
        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) { throw NotOpen(); }
        protected override DbParameter CreateDbParameter() { return new AseParameter(); }
    }

    /// <summary>Results of a query; never made here, since no connection opens.</summary>
    public abstract class AseDataReader : DbDataReader
    {
        internal AseDataReader() { }
    }

    public sealed class AseParameter : DbParameter
    {
        public AseParameter() { ParameterName = ""; SourceColumn = ""; }
        public AseParameter(string parameterName, object obj) : this() { ParameterName = parameterName; Value = obj; }

        public AseDbType AseDbType { get; set; }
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

    public sealed class AseParameterCollection : DbParameterCollection
    {
        private readonly List<AseParameter> list = new List<AseParameter>();
        public AseParameter Add(AseParameter value) { list.Add(value); return value; }
        public override int Add(object value) { list.Add((AseParameter)value); return list.Count - 1; }
        public override void AddRange(Array values) { foreach (var v in values) Add(v); }
        public override void Clear() { list.Clear(); }
        public override bool Contains(object value) { return list.Contains(value as AseParameter); }
        public override bool Contains(string value) { return IndexOf(value) >= 0; }
        public override void CopyTo(Array array, int index) { ((ICollection)list).CopyTo(array, index); }
        public override int Count { get { return list.Count; } }
        public override IEnumerator GetEnumerator() { return list.GetEnumerator(); }
        public override int IndexOf(object value) { return list.IndexOf(value as AseParameter); }
        public override int IndexOf(string parameterName) { return list.FindIndex(p => string.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase)); }
        public override void Insert(int index, object value) { list.Insert(index, (AseParameter)value); }
        public override bool IsFixedSize { get { return false; } }
        public override bool IsReadOnly { get { return false; } }
        public override bool IsSynchronized { get { return false; } }
        public override void Remove(object value) { list.Remove(value as AseParameter); }
        public override void RemoveAt(int index) { list.RemoveAt(index); }
        public override void RemoveAt(string parameterName) { list.RemoveAt(IndexOf(parameterName)); }
        public override object SyncRoot { get { return list; } }
        public new AseParameter this[int index] { get { return list[index]; } set { list[index] = value; } }
        public new AseParameter this[string parameterName] { get { return list[IndexOf(parameterName)]; } set { list[IndexOf(parameterName)] = value; } }
        protected override DbParameter GetParameter(int index) { return list[index]; }
        protected override DbParameter GetParameter(string parameterName) { return this[parameterName]; }
        protected override void SetParameter(int index, DbParameter value) { list[index] = (AseParameter)value; }
        protected override void SetParameter(string parameterName, DbParameter value) { this[parameterName] = (AseParameter)value; }
    }

    public sealed class AseDataAdapter : DbDataAdapter
    {
        public AseDataAdapter() { }
        public AseDataAdapter(string selectCommandText, AseConnection selectConnection) { SelectCommand = new AseCommand(selectCommandText, selectConnection); }
        public new AseCommand SelectCommand { get { return (AseCommand)base.SelectCommand; } set { base.SelectCommand = value; } }
    }
}
