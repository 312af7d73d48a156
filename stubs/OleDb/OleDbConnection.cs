// Stand-in for System.Data.OleDb.OleDbConnection: opens the Access-style connection string's Data Source as a SQLite file (Mono.Data.Sqlite).
using System.Collections.Generic;
using System.Data.Common;
using System.IO;
using Mono.Data.Sqlite;

namespace System.Data.OleDb
{
    public sealed class OleDbConnection : DbConnection
    {
        static OleDbConnection()
        {
            SqliteFunction.RegisterFunction(typeof(AccessSwitchFunction));
        }

        private string _connectionString = string.Empty;
        private string _dataSource = string.Empty;
        internal SqliteConnection Inner;
        internal readonly List<OleDbDataReader> OpenReaders = new List<OleDbDataReader>();

        public OleDbConnection() { }

        public OleDbConnection(string connectionString)
        {
            ConnectionString = connectionString;
        }

        public override string ConnectionString
        {
            get { return _connectionString; }
            set { _connectionString = value ?? string.Empty; }
        }

        public override string Database { get { return string.Empty; } }
        public override string DataSource { get { return _dataSource; } }
        /// <summary>
        /// ServerVersion on a closed connection gives an empty string here, unlike OleDb, which
        /// throws InvalidOperationException.
        /// </summary>
        public override string ServerVersion { get { return Inner == null ? string.Empty : Inner.ServerVersion; } }

        public override ConnectionState State
        {
            get { return Inner == null ? ConnectionState.Closed : Inner.State; }
        }

        public override void ChangeDatabase(string databaseName)
        {
            throw new NotSupportedException();
        }

        /// <summary>Data Source names the database file (backslashes as folder separators allowed);
        /// Mode=Read opens it read-only. Like the Access provider, a missing file is an error, not a new database.</summary>
        public override void Open()
        {
            if (State != ConnectionState.Closed)
                throw new InvalidOperationException("The connection is already open.");
            // Only Data Source and Mode are read here; Provider and any other key are ignored,
            // while OleDb needs a Provider keyword and hands the rest to that provider.
            var builder = new DbConnectionStringBuilder { ConnectionString = _connectionString };
            object value;
            _dataSource = builder.TryGetValue("Data Source", out value) ? Convert.ToString(value) : string.Empty;
            string path = Path.DirectorySeparatorChar == '/' ? _dataSource.Replace('\\', '/') : _dataSource;
            if (!File.Exists(path))
                throw new InvalidOperationException("Could not find file '" + path + "'.");
            bool readOnly = builder.TryGetValue("Mode", out value) &&
                            string.Equals(Convert.ToString(value).Trim(), "Read", StringComparison.OrdinalIgnoreCase);
            var inner = new SqliteConnection("Data Source=" + path + ";FailIfMissing=True" + (readOnly ? ";Read Only=True" : string.Empty));
            inner.Open();
            Inner = inner;
        }

        public override void Close()
        {
            foreach (var reader in OpenReaders.ToArray())
                reader.Close();
            if (Inner != null)
            {
                Inner.Dispose();
                Inner = null;
            }
        }

        public new OleDbTransaction BeginTransaction()
        {
            return (OleDbTransaction)BeginDbTransaction(IsolationLevel.Unspecified);
        }

        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel)
        {
            if (Inner == null)
                throw new InvalidOperationException("BeginTransaction requires an open connection.");
            return new OleDbTransaction(this, Inner.BeginTransaction());
        }

        public new OleDbCommand CreateCommand()
        {
            return new OleDbCommand(string.Empty, this);
        }

        protected override DbCommand CreateDbCommand()
        {
            return CreateCommand();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                Close();
            base.Dispose(disposing);
        }
    }

    /// <summary>Access's Switch(cond1, value1, cond2, value2, ...): the value after the first true condition, else Null.</summary>
    [SqliteFunction(Name = "SWITCH", Arguments = -1, FuncType = FunctionType.Scalar)]
    internal sealed class AccessSwitchFunction : SqliteFunction
    {
        public override object Invoke(object[] args)
        {
            for (int i = 0; i + 1 < args.Length; i += 2)
                if (args[i] != null && !(args[i] is DBNull) && Convert.ToDouble(args[i]) != 0)
                    return args[i + 1];
            return DBNull.Value;
        }
    }
}
