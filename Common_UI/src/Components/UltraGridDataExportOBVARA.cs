/*
 * ExportToExcel and ExportToPDF both go through export. export asks for a file name in a save
 * dialog, calls the matching writer with that path, and then opens the written file through the
 * shell. A cancelled dialog writes nothing. Any exception from writing or opening is shown in a
 * message box after the German error text. Both writers take their grids and titles from the
 * multi-grid arrays when those are set, and otherwise from the single grid and sheet name. They
 * pair grids and titles by index.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Windows.Forms;
using Infragistics.Documents.Report;
using Infragistics.Documents.Report.Section;
using Infragistics.Excel;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinGrid.DocumentExport;
using Infragistics.Win.UltraWinGrid.ExcelExport;

namespace Common_UI.Components
{
    /// <summary>
    /// Exports one grid, or several grids together, to an Excel workbook (one sheet per grid) or
    /// to a PDF (one titled section per grid). The file is chosen in a save dialog, then opened.
    /// </summary>
    public class UltraGridDataExportOBVARA : Component
    {
        public enum UltraGridExportMode
        {
            /// <summary>Only the rows and columns the grid shows, in the order it shows them.</summary>
            RespectGridFilterAndSorting
        }

        public UltraGridDataExportOBVARA()
        {
        }

        public UltraGridDataExportOBVARA(IContainer container)
        {
            // With a null container the component is simply not registered.
            container?.Add(this);
        }

        public UltraGrid UltraGrid { get; set; }
        public string SheetName { get; set; }
        public string WorkbookName { get; set; }
        public UltraGrid[] UltraGridsMulti { get; set; }
        public string[] SheetNames { get; set; }
        public UltraGridExportMode ExportMode { get; set; }

        public void ExportToExcel()
        {
            export("Excel *.xls|*.xls", writeExcel, "Die Excel-Datei konnte nicht erstellt werden!");
        }

        public void ExportToPDF()
        {
            export("PDF *.pdf|*.pdf", writePdf, "Die PDF-Datei konnte nicht erstellt werden!");
        }

        private void export(string filter, Action<string> write, string fehlertext)
        {
            using (SaveFileDialog dialog = new SaveFileDialog())
            {
                dialog.Filter = filter;
                // WorkbookName pre-fills the file name for both the Excel and the PDF export.
                dialog.FileName = WorkbookName;
                if (dialog.ShowDialog() != DialogResult.OK)
                {
                    return;
                }
                try
                {
                    // The file is only opened if writing finished, since an exception skips
                    // shellStart.
                    write(dialog.FileName);
                    Common_UI.Util.ExternProzessStarter.shellStart(dialog.FileName);
                }
                catch (Exception ex)
                {
                    // The exception text is appended directly to the error text, with no
                    // separator.
                    MessageBox.Show(fehlertext + ex.Message);
                }
            }
        }

        private UltraGrid[] grids()
        {
            // UltraGridsMulti wins whenever it is set; otherwise the single UltraGrid becomes a
            // one-element array.
            return UltraGridsMulti ?? new[] { UltraGrid };
        }

        private string[] names()
        {
            // Titles are picked independently of grids, so SheetNames needs at least as many
            // entries as there are grids. A shorter array throws IndexOutOfRangeException, which
            // export reports in its message box.
            return SheetNames ?? new[] { SheetName };
        }

        private void writeExcel(string file)
        {
            Workbook workbook = new Workbook();
            UltraGridExcelExporter exporter = new UltraGridExcelExporter();
            for (int i = 0; i < grids().Length; i++)
            {
                // An Excel sheet name holds at most 31 characters.
                string name = names()[i].Length > 31 ? names()[i].Substring(0, 31) : names()[i];
                // Each grid gets its own new sheet and is written from its top-left cell (row 0,
                // column 0).
                exporter.Export(grids()[i], workbook.Worksheets.Add(name), 0, 0);
            }
            workbook.Save(file);
        }

        private void writePdf(string file)
        {
            Report report = new Report();
            UltraGridDocumentExporter exporter = new UltraGridDocumentExporter();
            for (int i = 0; i < grids().Length; i++)
            {
                // Each grid gets its own section, headed by its title as text before the grid's
                // rows.
                ISection section = report.AddSection();
                section.AddText().AddContent(names()[i]);
                exporter.Export(grids()[i], section);
            }
            report.Publish(file, FileFormat.PDF);
        }
    }
}
