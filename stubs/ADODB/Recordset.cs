// Stand-in for the ADODB COM library: an in-memory disconnected Recordset over a DataTable (fields, rows, cursor).
using System;
using System.Data;

namespace ADODB
{
    public enum DataTypeEnum { adDouble = 5, adVarChar = 200 }

    public enum CursorLocationEnum { adUseServer = 2, adUseClient = 3 }

    public enum FieldAttributeEnum { adFldUnspecified = -1 }

    public class Recordset
    {
        private readonly DataTable table = new DataTable("Recordset");
        private int position = -1;

        public Recordset()
        {
            Fields = new Fields(this);
        }

        public Fields Fields { get; }

        /// <summary>
        /// Nothing in the stub reads CursorLocation, so a client cursor acts like the default
        /// server one, whereas in ADO the location decides where the cursor and the fetched rows
        /// are kept.
        /// </summary>
        public CursorLocationEnum CursorLocation { get; set; } = CursorLocationEnum.adUseServer;

        internal DataTable Table => table;

        internal DataRow Current
        {
            get
            {
                if (position < 0 || position >= table.Rows.Count)
                {
                    throw new InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.");
                }
                return table.Rows[position];
            }
        }

        public bool EOF => position >= table.Rows.Count;

        public int RecordCount => table.Rows.Count;

        /// <summary>Opens the recordset with the fields appended so far; the cursor stands on the first row, if any.</summary>
        public void Open()
        {
            // ADO's Open takes a source, a connection, a cursor type and a lock type, and it fails
            // on a recordset that is already open. Here it only moves to the first row, which on
            // an empty table is already EOF.
            position = 0;
        }

        public void AddNew()
        {
            DataRow row = table.NewRow();
            table.Rows.Add(row);
            position = table.Rows.Count - 1;
        }

        public void Update()
        {
            table.AcceptChanges();
        }

        public void MoveFirst() => position = 0;

        public void MoveNext()
        {
            if (EOF)
            {
                throw new InvalidOperationException("Either BOF or EOF is True.");
            }
            position++;
        }
    }

    /// <summary>The coclass name that interop code may create directly.</summary>
    public class RecordsetClass : Recordset
    {
    }

    public class Fields
    {
        private readonly Recordset owner;

        internal Fields(Recordset owner)
        {
            this.owner = owner;
        }

        public int Count => owner.Table.Columns.Count;

        /// <summary>A field by name or by position.</summary>
        public Field this[object Index]
        {
            get
            {
                DataColumn column = Index is string name
                    ? owner.Table.Columns[name]
                    : owner.Table.Columns[Convert.ToInt32(Index)];
                if (column == null)
                {
                    throw new IndexOutOfRangeException("Item cannot be found in the collection: " + Index);
                }
                return new Field(owner, column);
            }
        }

        public void Append(string Name, DataTypeEnum Type, int DefinedSize = 0, FieldAttributeEnum Attrib = FieldAttributeEnum.adFldUnspecified)
        {
            DataColumn column = owner.Table.Columns.Add(Name, ClrType(Type));
            if (column.DataType == typeof(string) && DefinedSize > 0)
            {
                column.MaxLength = DefinedSize;
            }
        }

        private static Type ClrType(DataTypeEnum type)
        {
            return type == DataTypeEnum.adDouble ? typeof(double) : typeof(string);
        }
    }

    public class Field
    {
        private readonly Recordset owner;
        private readonly DataColumn column;

        internal Field(Recordset owner, DataColumn column)
        {
            this.owner = owner;
            this.column = column;
        }

        public string Name => column.ColumnName;

        /// <summary>The value in the current row; DBNull where none was set.</summary>
        public object Value
        {
            get => owner.Current[column];
            set => owner.Current[column] = value == null || value is DBNull ? DBNull.Value
                : column.DataType == typeof(object) ? value : Convert.ChangeType(value, column.DataType);
        }
    }
}
