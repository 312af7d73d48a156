// Stand-in for the old "Excel" namespace of ExcelDataReader 2.x (ExcelReaderFactory, AsDataSet):
// hands on to the served ExcelDataReader 3.6.0 package, which reads .xls and .xlsx.
using System.Data;
using System.IO;

namespace Excel
{
    /// <summary>
    /// The 2.x interface also has IsFirstRowAsColumnNames and an AsDataSet(bool) overload; this one
    /// has only these two members.
    /// </summary>
    public interface IExcelDataReader
    {
        DataSet AsDataSet();
        void Close();
    }

    public static class ExcelReaderFactory
    {
        public static IExcelDataReader CreateBinaryReader(Stream stream)
        {
            return new Reader(ExcelDataReader.ExcelReaderFactory.CreateBinaryReader(stream));
        }

        public static IExcelDataReader CreateOpenXmlReader(Stream stream)
        {
            return new Reader(ExcelDataReader.ExcelReaderFactory.CreateOpenXmlReader(stream));
        }

        private class Reader : IExcelDataReader
        {
            private readonly ExcelDataReader.IExcelDataReader reader;

            public Reader(ExcelDataReader.IExcelDataReader reader)
            {
                this.reader = reader;
            }

            // One DataTable per worksheet, every cell as read (no header row taken out).
            public DataSet AsDataSet()
            {
                DataSet ds = new DataSet();
                do
                {
                    DataTable table = new DataTable(reader.Name);
                    for (int i = 0; i < reader.FieldCount; i++)
                        table.Columns.Add("Column" + i, typeof(object));
                    while (reader.Read())
                    {
                        object[] values = new object[reader.FieldCount];
                        for (int i = 0; i < values.Length; i++)
                            values[i] = reader.IsDBNull(i) ? (object)System.DBNull.Value : reader.GetValue(i);
                        table.Rows.Add(values);
                    }
                    ds.Tables.Add(table);
                } while (reader.NextResult());
                return ds;
            }

            public void Close()
            {
                reader.Close();
            }
        }
    }
}
