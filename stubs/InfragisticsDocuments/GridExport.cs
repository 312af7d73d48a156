// Small working replacement for the Infragistics grid exporters: writes an UltraGrid's shown columns and rows into a worksheet or a PDF report section.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using Infragistics.Documents.Report;
using Infragistics.Documents.Report.Section;
using Infragistics.Excel;

namespace Infragistics.Win.UltraWinGrid.ExcelExport
{
    public class InitializeColumnEventArgs : EventArgs
    {
        internal InitializeColumnEventArgs(UltraGridColumn column)
        {
            Column = column;
        }

        public UltraGridColumn Column { get; }
        /// <summary>The Excel number format for the column's cells; none keeps Excel's default.</summary>
        public string ExcelFormatStr { get; set; }
    }

    public delegate void InitializeColumnEventHandler(object sender, InitializeColumnEventArgs e);

    public class UltraGridExcelExporter : Component
    {
        public UltraGridExcelExporter() { }
        public UltraGridExcelExporter(IContainer container) { container?.Add(this); }

        public event InitializeColumnEventHandler InitializeColumn;

        /// <summary>Writes the header captions at startRow and the rows below, from startColumn on.</summary>
        public void Export(UltraGrid grid, Worksheet worksheet, int startRow, int startColumn)
        {
            List<UltraGridColumn> columns = GridTable.ShownColumns(grid);
            for (int c = 0; c < columns.Count; c++)
            {
                UltraGridColumn column = columns[c];
                InitializeColumnEventArgs args = new InitializeColumnEventArgs(column);
                InitializeColumn?.Invoke(this, args);
                worksheet.Rows[startRow].Cells[startColumn + c].Value = column.Header.Caption;
                worksheet.Columns[startColumn + c].Width = Math.Max(column.Width, 20) * 256 / 7;
                int r = startRow + 1;
                foreach (UltraGridRow row in GridTable.ShownRows(grid))
                {
                    WorksheetCell cell = worksheet.Rows[r++].Cells[startColumn + c];
                    cell.Value = row.Cells[column].Value;
                    if (args.ExcelFormatStr != null)
                        cell.CellFormat.FormatString = args.ExcelFormatStr;
                }
            }
        }
    }

    /// <summary>The columns and rows of the first band that the grid shows, in their order.</summary>
    internal static class GridTable
    {
        internal static List<UltraGridColumn> ShownColumns(UltraGrid grid)
        {
            if (grid.DisplayLayout.Bands.Count == 0)
                return new List<UltraGridColumn>();
            return grid.DisplayLayout.Bands[0].Columns.Cast<UltraGridColumn>().Where(c => !c.Hidden)
                .OrderBy(c => c.Header.VisiblePosition).ThenBy(c => c.Index).ToList();
        }

        internal static IEnumerable<UltraGridRow> ShownRows(UltraGrid grid)
        {
            return grid.Rows.Cast<UltraGridRow>().Where(r => !r.Hidden);
        }
    }
}

namespace Infragistics.Win.UltraWinGrid.DocumentExport
{
    using Infragistics.Win.UltraWinGrid.ExcelExport;

    public class UltraGridDocumentExporter : Component
    {
        public UltraGridDocumentExporter() { }
        public UltraGridDocumentExporter(IContainer container) { container?.Add(this); }

        /// <summary>Adds the grid as a table to a report section.</summary>
        public void Export(UltraGrid grid, ISection section)
        {
            TableContent table = new TableContent();
            List<UltraGridColumn> columns = GridTable.ShownColumns(grid);
            foreach (UltraGridColumn column in columns)
            {
                table.Captions.Add(column.Header.Caption);
                table.Widths.Add(Math.Max(column.Width, 20));
            }
            if (columns.Count == 0)
                return;
            foreach (UltraGridRow row in GridTable.ShownRows(grid))
                table.Rows.Add(columns.Select(c => row.Cells[c].Text ?? "").ToArray());
            ((Infragistics.Documents.Report.Section.Section)section).Contents.Add(table);
        }

        /// <summary>Writes the grid as a table into a new PDF file.</summary>
        public void Export(UltraGrid grid, string fileName, GridExportFileFormat format)
        {
            Report report = new Report();
            Export(grid, report.AddSection());
            report.Publish(fileName, FileFormat.PDF);
        }
    }
}
