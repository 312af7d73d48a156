/*
 * Extends the base Excel export header. After the base header is built, it adds four currency
 * columns (14 to 17) to one worksheet, for guaranteed and expected monthly pensions and lump-sum
 * payments. The worksheet is chosen by whether an offer is being printed.
 */
using Common_Base.Config;
using Tool_Core.VALNENO.Model.Szenariodaten;
using Tool_Print.VALNENO.Print;

namespace DrateMex.VALNENOCustom.Print
{
	/// <summary>
	/// Excelexport
	/// </summary>
	public class ExcelExportVALBEREL : ExcelExport
	{
		/// <summary>
		/// Standardkonstruktor
		/// </summary>
		public ExcelExportVALBEREL()
		{
		}

		public override void generateExcelExportHeader(Infragistics.Excel.Workbook workbook, bool printAngebot)
		{
			// Must run first so the worksheet chosen below already exists when its cells are set.
			base.generateExcelExportHeader(workbook, printAngebot);
			var sheetName = "Berechnung Analyse";
			// An offer print uses "Berechnung Analyse", otherwise "Vorschlagsberechnung".
			if (!printAngebot)
				sheetName = "Vorschlagsberechnung";
			var worksheetBerechnung = workbook.Worksheets[sheetName];
			worksheetBerechnung.Rows[0].Cells[14].Value = "Garantierte monatliche Rente";
			worksheetBerechnung.Rows[0].Cells[14].CellFormat.WrapText = Infragistics.Excel.ExcelDefaultableBoolean.True;
			// Column width is in 256ths of a character, so 3840 gives about 15 characters; the
			// other widths give 19, 16 and 18.
			worksheetBerechnung.Columns[14].Width = 3840; 
			// Two sections, positive then negative, each with two decimals, a thousands separator
			// and a euro suffix.
			worksheetBerechnung.Columns[14].CellFormat.FormatString = "#,##0.00 €;-#,##0.00 €";

			worksheetBerechnung.Rows[0].Cells[15].Value = "Garantierte einmalige Kapitalauszahlung";
			worksheetBerechnung.Rows[0].Cells[15].CellFormat.WrapText = Infragistics.Excel.ExcelDefaultableBoolean.True;
			worksheetBerechnung.Columns[15].Width = 4864;
			worksheetBerechnung.Columns[15].CellFormat.FormatString = "#,##0.00 €;-#,##0.00 €";

			worksheetBerechnung.Rows[0].Cells[16].Value = "Voraussichtliche monatliche Rente";
			worksheetBerechnung.Rows[0].Cells[16].CellFormat.WrapText = Infragistics.Excel.ExcelDefaultableBoolean.True;
			worksheetBerechnung.Columns[16].Width = 4096; 
			worksheetBerechnung.Columns[16].CellFormat.FormatString = "#,##0.00 €;-#,##0.00 €";

			worksheetBerechnung.Rows[0].Cells[17].Value = "Voraussichtliche einmalige Kapitalauszahlung";
			worksheetBerechnung.Rows[0].Cells[17].CellFormat.WrapText = Infragistics.Excel.ExcelDefaultableBoolean.True;
			worksheetBerechnung.Columns[17].Width = 4608;
			worksheetBerechnung.Columns[17].CellFormat.FormatString = "#,##0.00 €;-#,##0.00 €";


		}

	}
}
