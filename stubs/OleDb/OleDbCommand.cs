// Stand-in for System.Data.OleDb.OleDbCommand: runs the Access SQL text, translated by AccessSql, on SQLite with "?" parameters bound by position.
using System.Data.Common;
using Mono.Data.Sqlite;

namespace System.Data.OleDb
{
    public sealed class OleDbCommand : DbCommand
    {
        private OleDbConnection _connection;
        private OleDbTransaction _transaction;
        private readonly OleDbParameterCollection _parameters = new OleDbParameterCollection();

        public OleDbCommand() { }

        public OleDbCommand(string cmdText) { CommandText = cmdText; }

        public OleDbCommand(string cmdText, OleDbConnection connection)
        {
            CommandText = cmdText;
            _connection = connection;
        }

        public override string CommandText { get; set; }
        /// <summary>
        /// CommandTimeout starts at 0 and is never applied here, unlike OleDb, whose default is 30
        /// seconds.
        /// </summary>
        public override int CommandTimeout { get; set; }
        public override CommandType CommandType { get; set; } = CommandType.Text;
        public override bool DesignTimeVisible { get; set; }
        public override UpdateRowSource UpdatedRowSource { get; set; }

        public new OleDbConnection Connection
        {
            get { return _connection; }
            set { _connection = value; }
        }

        protected override DbConnection DbConnection
        {
            get { return _connection; }
            set { _connection = (OleDbConnection)value; }
        }

        public new OleDbTransaction Transaction
        {
            get { return _transaction; }
            set { _transaction = value; }
        }

        protected override DbTransaction DbTransaction
        {
            get { return _transaction; }
            set { _transaction = (OleDbTransaction)value; }
        }

        public new OleDbParameterCollection Parameters { get { return _parameters; } }
        protected override DbParameterCollection DbParameterCollection { get { return _parameters; } }

        /// <summary>
        /// Cancel and Prepare do nothing in this stub, unlike OleDb, where Cancel tries to stop a
        /// running command and Prepare readies it.
        /// </summary>
        public override void Cancel() { }
        public override void Prepare() { }

        protected override DbParameter CreateDbParameter()
        {
            return new OleDbParameter();
        }

        private SqliteCommand CreateInner(string sql)
        {
            if (_connection == null || _connection.Inner == null)
                throw new InvalidOperationException("The command needs an open connection.");
            var inner = _connection.Inner.CreateCommand();
            inner.CommandText = sql;
            if (_transaction != null)
                inner.Transaction = _transaction.Inner;
            foreach (OleDbParameter p in _parameters)
                inner.Parameters.Add(new SqliteParameter { Value = p.Value ?? DBNull.Value });
            return inner;
        }

        public override int ExecuteNonQuery()
        {
            int affected = 0;
            foreach (var sql in AccessSql.Translate(CommandText))
                using (var inner = CreateInner(sql))
                    affected += Math.Max(0, inner.ExecuteNonQuery());
            return affected;
        }

        public new OleDbDataReader ExecuteReader()
        {
            return (OleDbDataReader)ExecuteDbDataReader(CommandBehavior.Default);
        }

        public new OleDbDataReader ExecuteReader(CommandBehavior behavior)
        {
            return (OleDbDataReader)ExecuteDbDataReader(behavior);
        }

        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior)
        {
            var statements = AccessSql.Translate(CommandText);
            var inner = CreateInner(string.Join(";\n", statements));
            try
            {
                var reader = inner.ExecuteReader(behavior & ~CommandBehavior.CloseConnection);
                return new OleDbDataReader(_connection, inner, reader, (behavior & CommandBehavior.CloseConnection) != 0);
            }
            catch
            {
                inner.Dispose();
                throw;
            }
        }

        public override object ExecuteScalar()
        {
            using (var reader = ExecuteReader())
                return reader.Read() && reader.FieldCount > 0 ? reader.GetValue(0) : null;
        }
    }
}
