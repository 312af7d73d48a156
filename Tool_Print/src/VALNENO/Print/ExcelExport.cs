/*
 * Writes the header rows of two worksheets into an Infragistics workbook. One is a protocol sheet
 * with person columns, calculation status columns and an error column; the other is an export
 * sheet with net-cost, saving, contribution and rate columns. Each call adds a new worksheet and
 * freezes its first row so the headers stay visible while scrolling. It also sets column widths
 * and number formats that apply to the data written into those columns later. printAngebot chooses
 * between the offer layout and the three-proposal layout.
 */
using Infragistics.Excel;

namespace Tool_Print.VALNENO.Print
{
    public class ExcelExport
    {
        public void generateProtokollHeader(Workbook workbook, bool printAngebot)
        {
            // Column widths are in 1/256 of a character width, so 1280 is five characters and 3 *
            // 1280 is fifteen.
            Worksheet worksheet = workbook.Worksheets.Add("Protokoll");
            worksheet.DisplayOptions.PanesAreFrozen = true;
            worksheet.DisplayOptions.FrozenPaneSettings.FrozenRows = 1;
            worksheet.Rows[0].Cells[0].Value = "Personal-Nr.";
            worksheet.Columns[0].Width = 3 * 1280;

            worksheet.Rows[0].Cells[1].Value = "Vorname";
            worksheet.Columns[1].Width = 10 * 1280;
            worksheet.Rows[0].Cells[2].Value = "Name";
            worksheet.Columns[2].Width = 10 * 1280;
            worksheet.Rows[0].Cells[3].Value = "Geburtsdatum";
            worksheet.Columns[3].Width = 3 * 1280;
            // The date format is set on the whole column, so birth dates written below the header
            // show as day.month.year.
            worksheet.Columns[3].CellFormat.FormatString = "dd.MM.yyyy";
            // The offer layout has one calculation column and puts the error column at index 5;
            // the proposal layout has three calculation columns and puts the error column at index
            // 7.
            if (printAngebot)
            {

                worksheet.Rows[0].Cells[4].Value = "Berechnung Angebot";
                worksheet.Columns[4].Width = 4 * 1280;

                worksheet.Rows[0].Cells[5].Value = "Fehler";
                worksheet.Columns[5].Width = 26 * 1280;
            }
            else
            {
                worksheet.Rows[0].Cells[4].Value = "Berechnung Vorschlag 1";
                worksheet.Columns[4].Width = 5 * 1280;

                worksheet.Rows[0].Cells[5].Value = "Berechnung Vorschlag 2";
                worksheet.Columns[5].Width = 5 * 1280;

                worksheet.Rows[0].Cells[6].Value = "Berechnung Vorschlag 3";
                worksheet.Columns[6].Width = 5 * 1280;

                worksheet.Rows[0].Cells[7].Value = "Fehler";
                worksheet.Columns[7].Width = 26 * 1280;
            }
        }

        /// <summary>
        /// The sheet is named "Berechnung Analyse" for an offer and "Vorschlagsberechnung"
        /// otherwise; the column layout is the same in both cases.
        /// </summary>
        public virtual void generateExcelExportHeader(Workbook workbook, bool printAngebot)
        {
            string nameVorschlag = "Berechnung Analyse";
            if (!printAngebot)
            {
                nameVorschlag = "Vorschlagsberechnung";
            }
            Worksheet worksheet = workbook.Worksheets.Add(nameVorschlag);
            worksheet.DisplayOptions.PanesAreFrozen = true;
            worksheet.DisplayOptions.FrozenPaneSettings.FrozenRows = 1;
            // Row height is in twentieths of a point, so 1000 gives a 50-point header row with
            // room for the wrapped titles.
            worksheet.Rows[0].Height = 1000;
            worksheet.Rows[0].Cells[0].Value = "Personal-Nr.";
            worksheet.Rows[0].Cells[0].CellFormat.WrapText = ExcelDefaultableBoolean.True;
            // Some widths are written as multiples (3 * 1024 is twelve characters) and others as
            // plain values, such as 1792 for seven characters.
            worksheet.Columns[0].Width = 3 * 1024;
            worksheet.Rows[0].Cells[1].Value = "Anrede";
            worksheet.Rows[0].Cells[1].CellFormat.WrapText = ExcelDefaultableBoolean.True;
            worksheet.Columns[1].Width = 1792;
            worksheet.Rows[0].Cells[2].Value = "Vorname";
            worksheet.Rows[0].Cells[2].CellFormat.WrapText = ExcelDefaultableBoolean.True;
            worksheet.Columns[2].Width = 10 * 1280;
            worksheet.Rows[0].Cells[3].Value = "Name";
            worksheet.Rows[0].Cells[3].CellFormat.WrapText = ExcelDefaultableBoolean.True;
            worksheet.Columns[3].Width = 10 * 1280;
            worksheet.Rows[0].Cells[4].Value = "Geburtsdatum";
            worksheet.Rows[0].Cells[4].CellFormat.WrapText = ExcelDefaultableBoolean.True;
            worksheet.Columns[4].Width = 3 * 1280;
            worksheet.Columns[4].CellFormat.FormatString = "dd.MM.yyyy";
            worksheet.Rows[0].Cells[5].Value = "Vorschläge / Angebot";
            worksheet.Rows[0].Cells[5].CellFormat.WrapText = ExcelDefaultableBoolean.True;
            worksheet.Columns[5].Width = 3328;
            worksheet.Rows[0].Cells[6].Value = "Persönlicher monatlicher Eigenanteil (netto)";
            worksheet.Rows[0].Cells[6].CellFormat.WrapText = ExcelDefaultableBoolean.True;
            worksheet.Columns[6].Width = 5888;
            // The two-section format shows positive amounts with thousands separators, two
            // decimals and a euro sign, and negative amounts with a leading minus.
            worksheet.Columns[6].CellFormat.FormatString = "#,##0.00 €;-#,##0.00 €";
            worksheet.Rows[0].Cells[7].Value = "zzgl. Umwandlung VL-AN-Beitrag";
            worksheet.Rows[0].Cells[7].CellFormat.WrapText = ExcelDefaultableBoolean.True;
            worksheet.Columns[7].Width = 4096;
            worksheet.Columns[7].CellFormat.FormatString = "#,##0.00 €;-#,##0.00 €";
            worksheet.Rows[0].Cells[8].Value = "zzgl. Sozialabgabenersparnis";
            worksheet.Rows[0].Cells[8].CellFormat.WrapText = ExcelDefaultableBoolean.True;
            worksheet.Columns[8].Width = 5 * 1280;
            worksheet.Columns[8].CellFormat.FormatString = "#,##0.00 €;-#,##0.00 €";
            worksheet.Rows[0].Cells[9].Value = "zzgl. Steuerersparnis";
            worksheet.Rows[0].Cells[9].CellFormat.WrapText = ExcelDefaultableBoolean.True;
            worksheet.Columns[9].Width = 4 * 1280;
            worksheet.Columns[9].CellFormat.FormatString = "#,##0.00 €;-#,##0.00 €";
            worksheet.Rows[0].Cells[10].Value = "Entgeltumwandlung";
            worksheet.Rows[0].Cells[10].CellFormat.WrapText = ExcelDefaultableBoolean.True;
            worksheet.Columns[10].Width = 4608;
            worksheet.Columns[10].CellFormat.FormatString = "#,##0.00 €;-#,##0.00 €";
            worksheet.Rows[0].Cells[11].Value = "Arbeitgeber-Förderung";
            worksheet.Rows[0].Cells[11].CellFormat.WrapText = ExcelDefaultableBoolean.True;
            worksheet.Columns[11].Width = 4 * 1280;
            worksheet.Columns[11].CellFormat.FormatString = "#,##0.00 €;-#,##0.00 €";
            worksheet.Rows[0].Cells[12].Value = "bAV-Gesamtbeitrag pro Monat (brutto)";
            worksheet.Rows[0].Cells[12].CellFormat.WrapText = ExcelDefaultableBoolean.True;
            worksheet.Columns[12].Width = 4608;
            worksheet.Columns[12].CellFormat.FormatString = "#,##0.00 €;-#,##0.00 €";
            worksheet.Rows[0].Cells[13].Value = "Persönliche Förderquote";
            worksheet.Rows[0].Cells[13].CellFormat.WrapText = ExcelDefaultableBoolean.True;
            worksheet.Columns[13].Width = 3072;
            // The percent format multiplies the stored value by 100, so a stored 0.125 shows as
            // 12.50%.
            worksheet.Columns[13].CellFormat.FormatString = "0.00%";
        }
    }
}
