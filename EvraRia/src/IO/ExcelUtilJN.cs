using System;
using System.IO;
using EvraRia.Collection.Interfaces;
using EvraRia.Collection;
using Excel;
using EvraRia.Logging;
using System.Data;

namespace EvraRia.IO {
    /// <summary>
    /// Reads the first worksheet of a spreadsheet into rows of cell values.
    /// </summary>
    public class ExcelUtilJN {

		private static readonly EvraRia.Logging.Interfaces.ILog LOG = EvraRia.Logging.LogManager.getLogger (typeof(ExcelUtilJN));

        /// <summary>
        /// Liest ein Excel-Dokument und gibt zeilenweise eine Collection von Werten zurück.
        /// </summary>
        /// <param name="path">Pfad zum Excel-Dokument</param>
        /// <param name="columnNamesToIgnore">Zu ignorierende Spaltennamen (Value migh be NULL)</param>
		public static IListJN<IListJN<object>> readExcelDocument(string path, string[] columnNamesToIgnore, int countColumnsToRead) {
            // A missing file gives null, not an exception; open or read errors are logged and
            // rethrown wrapped.
            if (File.Exists(path)) {

                FileStream stream = null;
                try {
                    stream = File.OpenRead(path);
                    // The extension picks the format: only .xls (any case) uses the binary reader.
                    string exceltype = Path.GetExtension(path);

					return readExcelDocument(stream, exceltype, columnNamesToIgnore, countColumnsToRead);

                } catch (System.Exception e) {
					LOG.error("Fehler beim Öffnen des FileStream.", e);
					throw new System.Exception("Fehler beim Öffnen der Datei.", e);
                }finally {
					if(stream != null)
						stream.Close();
				}
            }
            return null;
        }

        /// <summary>
        /// Liest ein Excel-Dokument und gibt zeilenweise eine Collection von Werten zurück
        /// </summary>
        /// <param name="stream">Stream vom Excel Dokument</param>
        /// <param name="exceltype">Excel Format (alt/neu)</param>
        /// <param name="columnNamesToIgnore">Zu ignorierende Spaltennamen (Value migh be NULL)</param>
		public static IListJN<IListJN<object>> readExcelDocument(Stream stream, string exceltype, string[] columnNamesToIgnore, int countColumnsToRead) {
			// columnNamesToIgnore must not be null here despite the comment, since its Length and
			// items are used; an empty sheet makes Rows[0] throw.
			IListJN<IListJN<object>> ergebnis = new ListJN<IListJN<object>>();

			IExcelDataReader excelReader;
			if(string.Equals(exceltype, ".xls", System.StringComparison.OrdinalIgnoreCase)) {
                excelReader = ExcelReaderFactory.CreateBinaryReader(stream);
			} else {
				excelReader = ExcelReaderFactory.CreateOpenXmlReader(stream);
			}

			DataSet ds = excelReader.AsDataSet();

			DataTable table = ds.Tables[0];


            // Ignored columns are matched against the first-row cell values, so a header is
            // assumed and is itself returned as a data row.
            IListJN<int> idxCloumnsToIgnore = new ListJN<int>(columnNamesToIgnore.Length);

            //Find column indexes to ignore in first row
            foreach (string str in columnNamesToIgnore) {
                DataRow firstRow = table.Rows[0];
                for (int i = 0; i < table.Columns.Count; i++) {
                    // Exact, case-sensitive match on the cell object; a matching name in several
                    // columns ignores all of them.
                    if (firstRow[i].Equals(str)) {
                        idxCloumnsToIgnore.add(i);
                    }
                }
            }

            for (int i = 0; i < table.Rows.Count; i++) {
                IListJN<object> row = new ListJN<object>();
                DataRow dataRow = table.Rows[i];

                // Check for empty line
                bool emptyLine = true;
                // A row counts as empty when every non-ignored cell is DBNull; such rows are
                // dropped, so row positions may shift.
                for (int j = 0; j < table.Columns.Count; j++) {
                    if (idxCloumnsToIgnore.indexOf(j) == -1 && dataRow[j].GetType() != typeof(DBNull)) {
                        emptyLine = false;
                    }
                }

                if (!emptyLine) {

                    for (int j = 0; j < table.Columns.Count; j++) {
                        if (idxCloumnsToIgnore.indexOf(j) == -1) {
                            row.add(dataRow[j]);
                        }
                    }
                    ergebnis.add(row);
                }
            }

			// The reader is not closed when an exception occurs earlier.
			excelReader.Close();

			return ergebnis;
		}
    }
}
