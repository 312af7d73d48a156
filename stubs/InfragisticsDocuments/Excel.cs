// Small working replacement for the Infragistics.Excel workbook: keeps cells, formats and images, and saves a real .xls through NPOI.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;

namespace Infragistics.Excel
{
    /// <summary>
    /// Unlike Infragistics, whose WorkbookFormat also offers the 2007 and later formats, this enum
    /// has only Excel97To2003, and Save writes an .xls file through NPOI's HSSFWorkbook whatever
    /// SetCurrentFormat was given.
    /// </summary>
    public enum WorkbookFormat { Excel97To2003 }
    public enum ExcelDefaultableBoolean { Default, True, False }
    /// <summary>
    /// The library's HorizontalCellAlignment also has values such as Fill and Justify, but this one
    /// stops at Right. StyleFor maps a value by its name onto NPOI's HorizontalAlignment with
    /// Enum.Parse, so any value added here needs a member of the same name there.
    /// </summary>
    public enum HorizontalCellAlignment { Default, Left, Center, Right }

    public class WorkbookFont
    {
        public string Name { get; set; }
        public Color Color { get; set; } = Color.Empty;
    }

    public class WorksheetCellFormat
    {
        public string FormatString { get; set; }
        public ExcelDefaultableBoolean WrapText { get; set; }
        public HorizontalCellAlignment Alignment { get; set; }
        public WorkbookFont Font { get; } = new WorkbookFont();
    }

    public class WorksheetCell
    {
        internal WorksheetCell(WorksheetRow row, int index)
        {
            Row = row;
            ColumnIndex = index;
        }

        internal WorksheetRow Row { get; }
        internal int ColumnIndex { get; }
        internal bool HasFormat { get { return cellFormat != null; } }

        private WorksheetCellFormat cellFormat;

        public object Value { get; set; }
        public WorksheetCellFormat CellFormat { get { return cellFormat ?? (cellFormat = new WorksheetCellFormat()); } }
    }

    public class WorksheetCellCollection
    {
        internal readonly SortedDictionary<int, WorksheetCell> Items = new SortedDictionary<int, WorksheetCell>();
        private readonly WorksheetRow row;

        internal WorksheetCellCollection(WorksheetRow row) { this.row = row; }

        public WorksheetCell this[int index]
        {
            get
            {
                WorksheetCell cell;
                if (!Items.TryGetValue(index, out cell))
                    Items[index] = cell = new WorksheetCell(row, index);
                return cell;
            }
        }
    }

    public class WorksheetRow
    {
        internal WorksheetRow(int index)
        {
            Index = index;
            Cells = new WorksheetCellCollection(this);
        }

        internal int Index { get; }
        public WorksheetCellCollection Cells { get; }
        /// <summary>Height in twentieths of a point; 0 keeps the default.</summary>
        public int Height { get; set; }
    }

    public class WorksheetRowCollection
    {
        internal readonly SortedDictionary<int, WorksheetRow> Items = new SortedDictionary<int, WorksheetRow>();

        public WorksheetRow this[int index]
        {
            get
            {
                WorksheetRow row;
                if (!Items.TryGetValue(index, out row))
                    Items[index] = row = new WorksheetRow(index);
                return row;
            }
        }
    }

    public class WorksheetColumn
    {
        /// <summary>Width in 1/256 of a character; 0 keeps the default.</summary>
        public int Width { get; set; }
        public WorksheetCellFormat CellFormat { get; } = new WorksheetCellFormat();
    }

    public class WorksheetColumnCollection
    {
        internal readonly SortedDictionary<int, WorksheetColumn> Items = new SortedDictionary<int, WorksheetColumn>();

        public WorksheetColumn this[int index]
        {
            get
            {
                WorksheetColumn column;
                if (!Items.TryGetValue(index, out column))
                    Items[index] = column = new WorksheetColumn();
                return column;
            }
        }
    }

    public class FrozenPaneSettings
    {
        public int FrozenRows { get; set; }
    }

    public class DisplayOptions
    {
        public bool PanesAreFrozen { get; set; }
        public FrozenPaneSettings FrozenPaneSettings { get; } = new FrozenPaneSettings();
    }

    /// <summary>A picture placed over a cell range.</summary>
    public class WorksheetImage
    {
        public WorksheetImage(Image image) { Image = image; }

        internal Image Image { get; }
        public WorksheetCell TopLeftCornerCell { get; set; }
        public WorksheetCell BottomRightCornerCell { get; set; }
    }

    public class WorksheetShapeCollection : List<WorksheetImage>
    {
    }

    public class Worksheet
    {
        internal Worksheet(string name) { Name = name; }

        internal string Name { get; }
        public WorksheetRowCollection Rows { get; } = new WorksheetRowCollection();
        public WorksheetColumnCollection Columns { get; } = new WorksheetColumnCollection();
        public DisplayOptions DisplayOptions { get; } = new DisplayOptions();
        public WorksheetShapeCollection Shapes { get; } = new WorksheetShapeCollection();
    }

    public class WorksheetCollection : List<Worksheet>
    {
        public Worksheet Add(string name)
        {
            Worksheet sheet = new Worksheet(name);
            Add(sheet);
            return sheet;
        }

        public Worksheet this[string name]
        {
            get
            {
                Worksheet sheet = Find(s => string.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase));
                if (sheet == null)
                    throw new KeyNotFoundException("No worksheet named " + name);
                return sheet;
            }
        }
    }

    public class Workbook
    {
        public WorksheetCollection Worksheets { get; } = new WorksheetCollection();

        /// <summary>Excel 97-2003 is the only format asked for, and the one a new workbook has.</summary>
        public void SetCurrentFormat(WorkbookFormat format) { }

        /// <summary>Writes the workbook as an Excel 97-2003 (.xls) file.</summary>
        public void Save(string fileName)
        {
            using (FileStream stream = File.Create(fileName))
                Write(new HSSFWorkbook(), stream);
        }

        private void Write(IWorkbook book, Stream stream)
        {
            Dictionary<string, ICellStyle> styles = new Dictionary<string, ICellStyle>();
            Dictionary<string, IFont> fonts = new Dictionary<string, IFont>();
            foreach (Worksheet ws in Worksheets)
            {
                ISheet sheet = book.CreateSheet(ws.Name);
                foreach (KeyValuePair<int, WorksheetColumn> col in ws.Columns.Items)
                    if (col.Value.Width > 0)
                        sheet.SetColumnWidth(col.Key, Math.Min(col.Value.Width, 255 * 256));
                foreach (WorksheetRow r in ws.Rows.Items.Values)
                {
                    IRow row = sheet.CreateRow(r.Index);
                    if (r.Height > 0)
                        row.Height = (short)Math.Min(r.Height, short.MaxValue);
                    foreach (WorksheetCell c in r.Cells.Items.Values)
                    {
                        ICell cell = row.CreateCell(c.ColumnIndex);
                        SetValue(cell, c.Value);
                        WorksheetColumn column;
                        ws.Columns.Items.TryGetValue(c.ColumnIndex, out column);
                        ICellStyle style = StyleFor(book, styles, fonts, c.HasFormat ? c.CellFormat : null, column?.CellFormat, c.Value is DateTime);
                        if (style != null)
                            cell.CellStyle = style;
                    }
                }
                if (ws.DisplayOptions.PanesAreFrozen)
                    sheet.CreateFreezePane(0, ws.DisplayOptions.FrozenPaneSettings.FrozenRows);
                foreach (WorksheetImage image in ws.Shapes)
                    AddPicture(book, sheet, image);
            }
            book.Write(stream);
        }

        private static void SetValue(ICell cell, object value)
        {
            if (value == null || value is DBNull)
                return;
            if (value is bool)
                cell.SetCellValue((bool)value);
            else if (value is DateTime)
                cell.SetCellValue((DateTime)value);
            else if (value is double || value is decimal || value is float || value is int || value is long || value is short || value is byte)
                cell.SetCellValue(Convert.ToDouble(value));
            else
                cell.SetCellValue(value.ToString());
        }

        /// <summary>One shared style per distinct combination of settings, the cell's own settings before its column's.</summary>
        private static ICellStyle StyleFor(IWorkbook book, Dictionary<string, ICellStyle> styles, Dictionary<string, IFont> fonts,
            WorksheetCellFormat cellFormat, WorksheetCellFormat columnFormat, bool isDate)
        {
            string formatString = cellFormat?.FormatString ?? columnFormat?.FormatString ?? (isDate ? "dd.MM.yyyy" : null);
            ExcelDefaultableBoolean wrap = cellFormat != null && cellFormat.WrapText != ExcelDefaultableBoolean.Default
                ? cellFormat.WrapText : columnFormat?.WrapText ?? ExcelDefaultableBoolean.Default;
            HorizontalCellAlignment align = cellFormat != null && cellFormat.Alignment != HorizontalCellAlignment.Default
                ? cellFormat.Alignment : columnFormat?.Alignment ?? HorizontalCellAlignment.Default;
            string fontName = cellFormat?.Font.Name ?? columnFormat?.Font.Name;
            Color fontColor = cellFormat != null && !cellFormat.Font.Color.IsEmpty ? cellFormat.Font.Color : columnFormat?.Font.Color ?? Color.Empty;
            if (formatString == null && wrap == ExcelDefaultableBoolean.Default && align == HorizontalCellAlignment.Default
                && fontName == null && fontColor.IsEmpty)
                return null;

            string key = formatString + "|" + wrap + "|" + align + "|" + fontName + "|" + fontColor.ToArgb();
            ICellStyle style;
            if (styles.TryGetValue(key, out style))
                return style;
            style = book.CreateCellStyle();
            if (formatString != null)
                style.DataFormat = book.CreateDataFormat().GetFormat(formatString);
            style.WrapText = wrap == ExcelDefaultableBoolean.True;
            if (align != HorizontalCellAlignment.Default)
                style.Alignment = (NPOI.SS.UserModel.HorizontalAlignment)Enum.Parse(typeof(NPOI.SS.UserModel.HorizontalAlignment), align.ToString());
            if (fontName != null || !fontColor.IsEmpty)
            {
                string fontKey = fontName + "|" + fontColor.ToArgb();
                IFont font;
                if (!fonts.TryGetValue(fontKey, out font))
                {
                    font = book.CreateFont();
                    if (fontName != null)
                        font.FontName = fontName;
                    if (!fontColor.IsEmpty)
                        font.Color = NearestIndexedColor(fontColor);
                    fonts[fontKey] = font;
                }
                style.SetFont(font);
            }
            styles[key] = style;
            return style;
        }

        private static short NearestIndexedColor(Color color)
        {
            // Unlike Infragistics, which keeps the chosen font color, any color here becomes red,
            // green, blue or black by its strongest channel. Orange (255,165,0) gives red, while
            // gray or yellow, which have no single strongest channel, give black.
            if (color.ToArgb() == Color.Red.ToArgb())
                return NPOI.HSSF.Util.HSSFColor.Red.Index;
            if (color.G > color.R && color.G > color.B)
                return NPOI.HSSF.Util.HSSFColor.Green.Index;
            if (color.B > color.R && color.B > color.G)
                return NPOI.HSSF.Util.HSSFColor.Blue.Index;
            if (color.R > color.G && color.R > color.B)
                return NPOI.HSSF.Util.HSSFColor.Red.Index;
            return NPOI.HSSF.Util.HSSFColor.Black.Index;
        }

        private static void AddPicture(IWorkbook book, ISheet sheet, WorksheetImage image)
        {
            byte[] png;
            using (MemoryStream ms = new MemoryStream())
            {
                image.Image.Save(ms, ImageFormat.Png);
                png = ms.ToArray();
            }
            int picture = book.AddPicture(png, PictureType.PNG);
            IDrawing drawing = sheet.CreateDrawingPatriarch();
            IClientAnchor anchor = book.GetCreationHelper().CreateClientAnchor();
            WorksheetCell from = image.TopLeftCornerCell, to = image.BottomRightCornerCell;
            anchor.Row1 = from?.Row.Index ?? 0;
            anchor.Col1 = from?.ColumnIndex ?? 0;
            anchor.Row2 = to?.Row.Index ?? anchor.Row1 + 10;
            anchor.Col2 = to?.ColumnIndex ?? anchor.Col1 + 5;
            drawing.CreatePicture(anchor, picture);
        }
    }
}
