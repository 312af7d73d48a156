// Plain page writer shared by the TX Text Control and Crystal Reports stand-ins: paragraphs, tab-separated table rows, page breaks and JPEG/PNG images, written as RTF or PDF (iTextSharp.LGPLv2.Core) or printed with GDI+.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Text;
using iTextSharp.text.pdf;
using Pdf = iTextSharp.text;

namespace PlainDocuments
{
    internal sealed class PlainDocument
    {
        /// <summary>Stands in a text for the current page number.</summary>
        public const char PageNumberMark = '\uE000';

        /// <summary>Each image stands in the text as one character from this one on.</summary>
        public const char FirstImageMark = '\uF000';

        /// <summary>Text with '\n' between paragraphs, '\t' between table cells and '\f' for a page break.</summary>
        public string Body = string.Empty;
        public string Header = string.Empty;
        public string Footer = string.Empty;
        public readonly Dictionary<char, byte[]> Images = new Dictionary<char, byte[]>();
        public float FontSize = 10f;
        public float HeaderFontSize = 10f;
        public float FooterFontSize = 8.5f;

        // Page in points; A4 with 2 cm margins unless set.
        public float PageWidth = 595f;
        public float PageHeight = 842f;
        public float MarginLeft = 56.7f, MarginRight = 56.7f, MarginTop = 56.7f, MarginBottom = 56.7f;

        private float TextWidth => PageWidth - MarginLeft - MarginRight;

        private sealed class Block
        {
            public string Text;
            public string[] Cells;
            public byte[] Image;
            public bool PageBreak;
        }

        private IEnumerable<Block> Blocks()
        {
            string text = Body.Replace("\r\n", "\n").Replace('\r', '\n');
            foreach (string line in text.Split('\n'))
            {
                StringBuilder run = new StringBuilder();
                bool pending = true;
                foreach (char c in line)
                {
                    if (c == '\f' || Images.ContainsKey(c))
                    {
                        if (run.Length > 0)
                        {
                            yield return Paragraph(run.ToString());
                            run.Clear();
                        }
                        // An image character splits its line, so the text before and after it
                        // becomes separate paragraphs and each image stands in a block of its own.
                        // TX Text Control, by contrast, can keep an image inline within the text
                        // of its paragraph.
                        yield return c == '\f' ? new Block { PageBreak = true } : new Block { Image = Images[c] };
                        pending = false;
                    }
                    else
                    {
                        run.Append(c);
                    }
                }
                if (run.Length > 0 || pending)
                {
                    yield return Paragraph(run.ToString());
                }
            }
        }

        private static Block Paragraph(string text)
        {
            return text.IndexOf('\t') >= 0 ? new Block { Cells = text.Split('\t') } : new Block { Text = text };
        }

        private static string PageText(string text, int page)
        {
            return text.Replace(PageNumberMark.ToString(), page.ToString());
        }

        private static bool IsPng(byte[] data)
        {
            return data.Length > 4 && data[0] == 0x89 && data[1] == (byte)'P';
        }

        #region RTF

        public void SaveRtf(string path)
        {
            File.WriteAllText(path, ToRtf(false), Encoding.ASCII);
        }

        /// <summary>The document as RTF; for a plain RTF viewer table rows are written as tab-separated lines.</summary>
        public string ToRtf(bool rowsAsTabs)
        {
            // The whole document is written in one font and one size per part, with no bold,
            // italics, alignment or colours. TX Text Control keeps each character's and
            // paragraph's own formatting when it saves RTF.
            StringBuilder rtf = new StringBuilder(@"{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fswiss Arial;}}");
            rtf.AppendFormat(@"\paperw{0}\paperh{1}\margl{2}\margr{3}\margt{4}\margb{5}",
                Twips(PageWidth), Twips(PageHeight), Twips(MarginLeft), Twips(MarginRight), Twips(MarginTop), Twips(MarginBottom));
            rtf.AppendLine();
            if (Header.Length > 0)
            {
                rtf.Append(@"{\header\pard\plain\f0\fs").Append(HalfPoints(HeaderFontSize)).Append(' ');
                AppendRtfText(rtf, Header.Replace("\r\n", "\n"));
                rtf.AppendLine(@"\par}");
            }
            if (Footer.Length > 0)
            {
                rtf.Append(@"{\footer\pard\plain\f0\fs").Append(HalfPoints(FooterFontSize)).Append(' ');
                AppendRtfText(rtf, Footer.Replace("\r\n", "\n"));
                rtf.AppendLine(@"\par}");
            }
            rtf.Append(@"\pard\plain\f0\fs").Append(HalfPoints(FontSize)).AppendLine();
            foreach (Block block in Blocks())
            {
                if (block.PageBreak)
                {
                    rtf.AppendLine(@"\page");
                }
                else if (block.Image != null)
                {
                    Pdf.Image image = Pdf.Image.GetInstance(block.Image);
                    float scale = Math.Min(1f, TextWidth / image.Width);
                    rtf.Append(IsPng(block.Image) ? @"{\pict\pngblip" : @"{\pict\jpegblip")
                        .AppendFormat(@"\picwgoal{0}\pichgoal{1} ", Twips(image.Width * scale), Twips(image.Height * scale));
                    foreach (byte b in block.Image)
                    {
                        rtf.Append(b.ToString("x2"));
                    }
                    rtf.AppendLine(@"}\par");
                }
                else if (block.Cells != null && rowsAsTabs)
                {
                    AppendRtfText(rtf, string.Join("\t", block.Cells));
                    rtf.AppendLine(@"\par");
                }
                else if (block.Cells != null)
                {
                    rtf.Append(@"\trowd\trgaph70");
                    for (int i = 1; i <= block.Cells.Length; i++)
                    {
                        // Every column gets the same width, which is the text width divided by the
                        // number of cells in that row. TX Text Control keeps each table column's
                        // own width and border settings.
                        rtf.Append(@"\clbrdrt\brdrs\clbrdrl\brdrs\clbrdrb\brdrs\clbrdrr\brdrs\cellx").Append(Twips(TextWidth * i / block.Cells.Length));
                    }
                    rtf.Append(@"\pard\intbl ");
                    foreach (string cell in block.Cells)
                    {
                        AppendRtfText(rtf, cell);
                        rtf.Append(@"\cell ");
                    }
                    rtf.AppendLine(@"\row\pard");
                }
                else
                {
                    AppendRtfText(rtf, block.Text);
                    rtf.AppendLine(@"\par");
                }
            }
            rtf.Append('}');
            return rtf.ToString();
        }

        private void AppendRtfText(StringBuilder rtf, string text)
        {
            foreach (char c in text)
            {
                switch (c)
                {
                    case '\\': rtf.Append(@"\\"); break;
                    case '{': rtf.Append(@"\{"); break;
                    case '}': rtf.Append(@"\}"); break;
                    case '\t': rtf.Append(@"\tab "); break;
                    case '\n': rtf.Append(@"\par "); break;
                    case '\f': rtf.Append(@"\page "); break;
                    case PageNumberMark: rtf.Append(@"{\field{\*\fldinst PAGE}{\fldrslt 1}}"); break;
                    default:
                        if (Images.ContainsKey(c))
                        {
                            break;
                        }
                        if (c < 128)
                        {
                            rtf.Append(c);
                        }
                        else
                        {
                            rtf.Append(@"\u").Append((short)c).Append('?');
                        }
                        break;
                }
            }
        }

        private static int Twips(float points) => (int)Math.Round(points * 20);

        private static int HalfPoints(float points) => (int)Math.Round(points * 2);

        #endregion

        #region PDF

        public void SavePdf(string path)
        {
            using (FileStream stream = new FileStream(path, FileMode.Create))
            {
                // PDF text always uses the standard Helvetica font at a single size for the body,
                // whatever fonts the document or report used. Neither TX Text Control nor a
                // Crystal Reports export flattens fonts this way.
                Pdf.Font font = new Pdf.Font(Pdf.Font.HELVETICA, FontSize);
                float headerHeight = PdfTextHeight(Header, HeaderFontSize);
                float footerHeight = PdfTextHeight(Footer, FooterFontSize);
                Pdf.Document document = new Pdf.Document(new Pdf.Rectangle(PageWidth, PageHeight),
                    MarginLeft, MarginRight, MarginTop + headerHeight, MarginBottom + footerHeight);
                PdfWriter writer = PdfWriter.GetInstance(document, stream);
                writer.PageEvent = new PdfMargins(this, headerHeight, footerHeight);
                document.Open();
                PdfPTable table = null;
                bool written = false;
                foreach (Block block in Blocks())
                {
                    if (block.Cells != null)
                    {
                        if (table != null && table.NumberOfColumns != block.Cells.Length)
                        {
                            document.Add(table);
                            table = null;
                        }
                        if (table == null)
                        {
                            // Columns are again of equal width. Consecutive rows with the same
                            // number of cells are joined into one table, so a table in this output
                            // is known only by its cell count and not by any column widths it had.
                            table = new PdfPTable(block.Cells.Length) { WidthPercentage = 100 };
                        }
                        foreach (string cell in block.Cells)
                        {
                            table.AddCell(new Pdf.Phrase(cell, font));
                        }
                        continue;
                    }
                    if (table != null)
                    {
                        document.Add(table);
                        table = null;
                    }
                    if (block.PageBreak)
                    {
                        document.NewPage();
                    }
                    else if (block.Image != null)
                    {
                        Pdf.Image image = Pdf.Image.GetInstance(block.Image);
                        if (image.Width > TextWidth || image.Height > PageHeight / 2)
                        {
                            image.ScaleToFit(TextWidth, PageHeight / 2);
                        }
                        document.Add(image);
                    }
                    else
                    {
                        document.Add(new Pdf.Paragraph(block.Text.Length == 0 ? " " : block.Text, font));
                    }
                    written = true;
                }
                if (table != null)
                {
                    document.Add(table);
                }
                else if (!written)
                {
                    document.Add(new Pdf.Paragraph(" ", font));
                }
                document.Close();
            }
        }

        private float PdfTextHeight(string text, float size)
        {
            if (text.Length == 0)
            {
                return 0f;
            }
            ColumnText column = new ColumnText(null);
            column.SetSimpleColumn(0, 0, TextWidth, 10000);
            column.AddText(new Pdf.Phrase(PageText(text, 999), new Pdf.Font(Pdf.Font.HELVETICA, size)));
            column.Go(true);
            return 10000 - column.YLine + 6;
        }

        /// <summary>Writes header and footer on each page, the footer with its page number.</summary>
        private sealed class PdfMargins : PdfPageEventHelper
        {
            private readonly PlainDocument owner;
            private readonly float headerHeight;
            private readonly float footerHeight;

            public PdfMargins(PlainDocument owner, float headerHeight, float footerHeight)
            {
                this.owner = owner;
                this.headerHeight = headerHeight;
                this.footerHeight = footerHeight;
            }

            public override void OnEndPage(PdfWriter writer, Pdf.Document document)
            {
                float left = owner.MarginLeft;
                float right = owner.PageWidth - owner.MarginRight;
                if (headerHeight > 0)
                {
                    float top = owner.PageHeight - owner.MarginTop;
                    Write(writer, owner.Header, owner.HeaderFontSize, left, top - headerHeight, right, top);
                }
                if (footerHeight > 0)
                {
                    Write(writer, owner.Footer, owner.FooterFontSize, left, owner.MarginBottom, right, owner.MarginBottom + footerHeight);
                }
            }

            private static void Write(PdfWriter writer, string text, float size, float llx, float lly, float urx, float ury)
            {
                ColumnText column = new ColumnText(writer.DirectContent);
                column.SetSimpleColumn(llx, lly, urx, ury);
                column.AddText(new Pdf.Phrase(PageText(text, writer.PageNumber), new Pdf.Font(Pdf.Font.HELVETICA, size)));
                column.Go();
            }
        }

        #endregion

        #region Printing

        private sealed class Item
        {
            public RectangleF Bounds;
            public string Text;
            public byte[] Image;
            public bool Framed;
        }

        /// <summary>Number of pages as printed.</summary>
        public int CountPages()
        {
            using (Bitmap bitmap = new Bitmap(1, 1))
            using (Graphics graphics = Graphics.FromImage(bitmap))
            {
                return Layout(graphics).Count;
            }
        }

        /// <summary>Prints the pages in the document's page range (all, or FromPage to ToPage).</summary>
        public void Print(PrintDocument printDocument)
        {
            List<List<Item>> pages = null;
            int page = 0;
            int last = 0;
            printDocument.BeginPrint += (sender, e) =>
            {
                using (Bitmap bitmap = new Bitmap(1, 1))
                using (Graphics graphics = Graphics.FromImage(bitmap))
                {
                    pages = Layout(graphics);
                }
                PrinterSettings settings = printDocument.PrinterSettings;
                bool somePages = settings.PrintRange == PrintRange.SomePages;
                page = somePages ? Math.Max(settings.FromPage - 1, 0) : 0;
                last = somePages ? Math.Min(settings.ToPage, pages.Count) - 1 : pages.Count - 1;
            };
            printDocument.PrintPage += (sender, e) =>
            {
                if (page <= last)
                {
                    Draw(e.Graphics, pages[page], page + 1);
                }
                page++;
                e.HasMorePages = page <= last;
            };
            printDocument.Print();
        }

        private List<List<Item>> Layout(Graphics graphics)
        {
            graphics.PageUnit = GraphicsUnit.Point;
            List<List<Item>> pages = new List<List<Item>> { new List<Item>() };
            float top = MarginTop + GdiTextHeight(graphics, Header, HeaderFontSize, TextWidth);
            float bottom = PageHeight - MarginBottom - GdiTextHeight(graphics, Footer, FooterFontSize, TextWidth);
            float y = top;
            foreach (Block block in Blocks())
            {
                if (block.PageBreak)
                {
                    pages.Add(new List<Item>());
                    y = top;
                    continue;
                }
                List<Item> items = new List<Item>();
                if (block.Image != null)
                {
                    using (Image image = Image.FromStream(new MemoryStream(block.Image)))
                    {
                        float width = image.Width * 72f / image.HorizontalResolution;
                        float height = image.Height * 72f / image.VerticalResolution;
                        float scale = Math.Min(1f, Math.Min(TextWidth / width, (bottom - top) / height));
                        items.Add(new Item { Bounds = new RectangleF(MarginLeft, 0, width * scale, height * scale), Image = block.Image });
                    }
                }
                else if (block.Cells != null)
                {
                    // Printed tables also split the text width evenly between cells. Each row is
                    // as tall as its tallest cell and has a plain gray frame around every cell,
                    // instead of the table's own column widths and borders.
                    float cellWidth = TextWidth / block.Cells.Length;
                    float height = 0;
                    foreach (string cell in block.Cells)
                    {
                        height = Math.Max(height, GdiTextHeight(graphics, cell, FontSize, cellWidth));
                    }
                    for (int i = 0; i < block.Cells.Length; i++)
                    {
                        items.Add(new Item { Bounds = new RectangleF(MarginLeft + i * cellWidth, 0, cellWidth, height), Text = block.Cells[i], Framed = true });
                    }
                }
                else
                {
                    float height = GdiTextHeight(graphics, block.Text.Length == 0 ? " " : block.Text, FontSize, TextWidth);
                    items.Add(new Item { Bounds = new RectangleF(MarginLeft, 0, TextWidth, height), Text = block.Text });
                }
                float blockHeight = items[0].Bounds.Height;
                if (y + blockHeight > bottom && y > top)
                {
                    pages.Add(new List<Item>());
                    y = top;
                }
                foreach (Item item in items)
                {
                    item.Bounds.Y = y;
                    pages[pages.Count - 1].Add(item);
                }
                y += blockHeight;
            }
            return pages;
        }

        private void Draw(Graphics graphics, List<Item> items, int pageNumber)
        {
            graphics.PageUnit = GraphicsUnit.Point;
            using (Font font = new Font("Arial", FontSize, GraphicsUnit.Point))
            {
                if (Header.Length > 0)
                {
                    DrawText(graphics, PageText(Header, pageNumber), HeaderFontSize, MarginTop);
                }
                if (Footer.Length > 0)
                {
                    string footer = PageText(Footer, pageNumber);
                    DrawText(graphics, footer, FooterFontSize, PageHeight - MarginBottom - GdiTextHeight(graphics, footer, FooterFontSize, TextWidth));
                }
                foreach (Item item in items)
                {
                    if (item.Image != null)
                    {
                        using (Image image = Image.FromStream(new MemoryStream(item.Image)))
                        {
                            graphics.DrawImage(image, item.Bounds);
                        }
                        continue;
                    }
                    graphics.DrawString(item.Text, font, Brushes.Black, item.Bounds);
                    if (item.Framed)
                    {
                        graphics.DrawRectangle(Pens.Gray, item.Bounds.X, item.Bounds.Y, item.Bounds.Width, item.Bounds.Height);
                    }
                }
            }
        }

        private void DrawText(Graphics graphics, string text, float size, float y)
        {
            using (Font font = new Font("Arial", size, GraphicsUnit.Point))
            {
                graphics.DrawString(text.Replace("\r\n", "\n"), font, Brushes.Black, new RectangleF(MarginLeft, y, TextWidth, PageHeight));
            }
        }

        private static float GdiTextHeight(Graphics graphics, string text, float size, float width)
        {
            if (text.Length == 0)
            {
                return 0f;
            }
            using (Font font = new Font("Arial", size, GraphicsUnit.Point))
            {
                return graphics.MeasureString(text.Replace("\r\n", "\n"), font, (int)width).Height;
            }
        }

        #endregion
    }
}
