// Stand-in for System.Data.OleDb.OleDbDataReader: reads SQLite rows and gives values the .NET types the Access provider gives (Long as Int32, text in number/date columns converted).
using System.Collections;
using System.Data.Common;
using System.Globalization;
using System.Reflection;
using Mono.Data.Sqlite;

namespace System.Data.OleDb
{
    public sealed class OleDbDataReader : DbDataReader
    {
        // Mono.Data.Sqlite tells the storage class of the current value (integer, real, text, ...) only internally.
        private static readonly Func<SqliteDataReader, int, object> GetSQLiteType =
            (Func<SqliteDataReader, int, object>)Delegate.CreateDelegate(typeof(Func<SqliteDataReader, int, object>),
                typeof(SqliteDataReader).GetMethod("GetSQLiteType", BindingFlags.NonPublic | BindingFlags.Instance));
        private static FieldInfo _affinityField;
        private const int TextAffinity = 3;

        private readonly OleDbConnection _connection;
        private readonly SqliteCommand _command;
        private readonly SqliteDataReader _inner;
        private readonly bool _closeConnection;
        private bool _closed;

        internal OleDbDataReader(OleDbConnection connection, SqliteCommand command, SqliteDataReader inner, bool closeConnection)
        {
            _connection = connection;
            _command = command;
            _inner = inner;
            _closeConnection = closeConnection;
            connection.OpenReaders.Add(this);
        }

        public override void Close()
        {
            if (_closed) return;
            _closed = true;
            _connection.OpenReaders.Remove(this);
            _inner.Close();
            _command.Dispose();
            if (_closeConnection) _connection.Close();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }

        public override int Depth { get { return 0; } }
        public override int FieldCount { get { return _inner.FieldCount; } }
        public override bool HasRows { get { return _inner.HasRows; } }
        public override bool IsClosed { get { return _closed; } }
        public override int RecordsAffected { get { return _inner.RecordsAffected; } }
        public override object this[int ordinal] { get { return GetValue(ordinal); } }
        public override object this[string name] { get { return GetValue(GetOrdinal(name)); } }
        public override bool Read() { return _inner.Read(); }
        public override bool NextResult() { return _inner.NextResult(); }
        public override string GetName(int ordinal) { return _inner.GetName(ordinal); }
        public override string GetDataTypeName(int ordinal) { return _inner.GetDataTypeName(ordinal); }
        public override IEnumerator GetEnumerator() { return new DbEnumerator(this); }

        /// <summary>Column names match without regard to case, as in Access.</summary>
        public override int GetOrdinal(string name)
        {
            for (int i = 0; i < FieldCount; i++)
                if (string.Equals(GetName(i), name, StringComparison.OrdinalIgnoreCase))
                    return i;
            throw new IndexOutOfRangeException(name);
        }

        /// <summary>Access's Long (and Integer, Counter) is 32 bits; SQLite reports 64.</summary>
        public override Type GetFieldType(int ordinal)
        {
            var type = _inner.GetFieldType(ordinal);
            if (type == typeof(long) && !string.Equals(_inner.GetDataTypeName(ordinal), "BIGINT", StringComparison.OrdinalIgnoreCase))
                return typeof(int);
            return type;
        }

        public override bool IsDBNull(int ordinal) { return GetValue(ordinal) is DBNull; }

        public override object GetValue(int ordinal)
        {
            if (_inner.IsDBNull(ordinal)) return DBNull.Value;
            var type = GetFieldType(ordinal);
            if (type == typeof(string) || type == typeof(object) || type == typeof(byte[]) || type == typeof(Guid))
                return _inner.GetValue(ordinal);
            if (IsStoredAsText(ordinal))
                return FromText(_inner.GetString(ordinal), type);
            var value = _inner.GetValue(ordinal);
            if (type == typeof(int) && value is long)
            {
                long l = (long)value;
                // A Long value outside the Int32 range, such as 3000000000, comes back as a long
                // even though GetFieldType names int.
                if (l >= int.MinValue && l <= int.MaxValue) return (int)l;
            }
            return value;
        }

        public override int GetValues(object[] values)
        {
            int n = Math.Min(values.Length, FieldCount);
            for (int i = 0; i < n; i++) values[i] = GetValue(i);
            return n;
        }

        private bool IsStoredAsText(int ordinal)
        {
            var sqliteType = GetSQLiteType(_inner, ordinal);
            if (_affinityField == null)
                _affinityField = sqliteType.GetType().GetField("Affinity", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance);
            return Convert.ToInt32(_affinityField.GetValue(sqliteType)) == TextAffinity;
        }

        /// <summary>Text in a number, yes/no or date column, as Access converts it: in the current culture first
        /// (a Double written as '12,5' under de-DE), then the invariant one. Blank text reads as Null; text that is
        /// no such value stays text.</summary>
        private static object FromText(string text, Type type)
        {
            if (string.IsNullOrWhiteSpace(text)) return DBNull.Value;
            var cultures = new[] { CultureInfo.CurrentCulture, CultureInfo.InvariantCulture };
            foreach (var culture in cultures)
            {
                double d;
                DateTime dt;
                bool b;
                if (type == typeof(DateTime))
                {
                    if (DateTime.TryParse(text, culture, DateTimeStyles.None, out dt)) return dt;
                }
                else if (type == typeof(bool))
                {
                    if (bool.TryParse(text, out b)) return b;
                    if (double.TryParse(text, NumberStyles.Float, culture, out d)) return d != 0;
                }
                else if (double.TryParse(text, NumberStyles.Float, culture, out d))
                {
                    try { return Convert.ChangeType(d, type, CultureInfo.InvariantCulture); }
                    catch (OverflowException) { return d; }
                }
            }
            return text;
        }

        /// <summary>
        /// The typed getters convert with Convert here, unlike OleDb, which performs no conversion
        /// and throws InvalidCastException when the stored type differs. GetString on Null, for
        /// example, gives an empty string here, since Convert.ToString(DBNull.Value) is empty,
        /// where OleDb throws.
        /// </summary>
        public override bool GetBoolean(int ordinal) { return Convert.ToBoolean(GetValue(ordinal)); }
        public override byte GetByte(int ordinal) { return Convert.ToByte(GetValue(ordinal)); }
        public override char GetChar(int ordinal) { return Convert.ToChar(GetValue(ordinal)); }
        public override DateTime GetDateTime(int ordinal) { return Convert.ToDateTime(GetValue(ordinal)); }
        public override decimal GetDecimal(int ordinal) { return Convert.ToDecimal(GetValue(ordinal)); }
        public override double GetDouble(int ordinal) { return Convert.ToDouble(GetValue(ordinal)); }
        public override float GetFloat(int ordinal) { return Convert.ToSingle(GetValue(ordinal)); }
        public override Guid GetGuid(int ordinal) { return _inner.GetGuid(ordinal); }
        public override short GetInt16(int ordinal) { return Convert.ToInt16(GetValue(ordinal)); }
        public override int GetInt32(int ordinal) { return Convert.ToInt32(GetValue(ordinal)); }
        public override long GetInt64(int ordinal) { return Convert.ToInt64(GetValue(ordinal)); }
        public override string GetString(int ordinal) { return Convert.ToString(GetValue(ordinal)); }
        public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length) { return _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length); }
        public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length) { return _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length); }

        /// <summary>The schema as the Access provider gives it without KeyInfo: the column types above, no key columns.</summary>
        public override DataTable GetSchemaTable()
        {
            var schema = _inner.GetSchemaTable().Copy();
            foreach (DataRow row in schema.Rows)
            {
                int ordinal = Convert.ToInt32(row["ColumnOrdinal"]);
                row["DataType"] = GetFieldType(ordinal);
                row["IsKey"] = false;
                row["IsUnique"] = false;
                row["AllowDBNull"] = true;
            }
            return schema;
        }
    }
}
