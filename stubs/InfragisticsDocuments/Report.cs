// Small working replacement for Infragistics.Documents.Report: sections of text, images and tables with repeated header and footer, published as a real PDF through iTextSharp.LGPLv2.Core.
using System.Collections.Generic;
using System.Drawing.Imaging;
using System.IO;
using Infragistics.Documents.Report.Section;
using Infragistics.Documents.Report.Text;
using iTextSharp.text;
using iTextSharp.text.pdf;
using PdfFont = iTextSharp.text.Font;
using ReportAlignment = Infragistics.Documents.Report.Alignment;

namespace Infragistics.Documents.Graphics
{
    /// <summary>A picture for a report, kept as PNG.</summary>
    public class Image
    {
        public Image(System.Drawing.Image image)
        {
            using (MemoryStream ms = new MemoryStream())
            {
                image.Save(ms, ImageFormat.Png);
                Png = ms.ToArray();
            }
        }

        internal byte[] Png { get; }
    }
}

namespace Infragistics.Documents.Report
{
    /// <summary>
    /// The library can also publish XPS, but here the enum has only PDF, and Publish ignores its
    /// format argument and always writes a PDF through iTextSharp.
    /// </summary>
    public enum FileFormat { PDF }
    public enum Alignment { Left, Center, Right, Top, Middle, Bottom }
    public enum PageNumberFormat { Arabic }

    public class TextAlignment
    {
        public TextAlignment(Alignment horizontal, Alignment vertical)
        {
            // Unlike the library, this stub drops the vertical alignment, so text always starts at
            // the top of its paragraph or of its header or footer box.
            Horizontal = horizontal;
        }

        internal Alignment Horizontal { get; }
    }

    public class Paddings
    {
        public float Left { get; set; }
        public float Right { get; set; }
        internal float Top { get; set; }
        internal float Bottom { get; set; }

        public float All
        {
            set { Left = Right = Top = Bottom = value; }
        }
    }

    public class FixedWidth
    {
        public FixedWidth(float value) { Value = value; }
        internal float Value { get; }
    }

    public class FixedHeight
    {
        public FixedHeight(float value) { Value = value; }
        internal float Value { get; }
    }

    public interface IImage
    {
        FixedWidth Width { get; set; }
        FixedHeight Height { get; set; }
    }

    /// <summary>Something a section lays out on its pages.</summary>
    internal interface IContent
    {
        IElement ToElement(PdfWriter writer);
    }

    internal class ImageContent : IImage, IContent
    {
        private readonly Graphics.Image image;

        internal ImageContent(Graphics.Image image) { this.image = image; }

        public FixedWidth Width { get; set; }
        public FixedHeight Height { get; set; }

        public IElement ToElement(PdfWriter writer)
        {
            iTextSharp.text.Image pdfImage = iTextSharp.text.Image.GetInstance(image.Png);
            float w = Width?.Value ?? pdfImage.Width, h = Height?.Value ?? pdfImage.Height;
            pdfImage.ScaleAbsolute(w, h);
            return pdfImage;
        }
    }

    /// <summary>A table of texts: a header row and data rows, with relative column widths.</summary>
    internal class TableContent : IContent
    {
        internal readonly List<string> Captions = new List<string>();
        internal readonly List<float> Widths = new List<float>();
        internal readonly List<string[]> Rows = new List<string[]>();

        public IElement ToElement(PdfWriter writer)
        {
            PdfPTable table = new PdfPTable(Widths.ToArray()) { WidthPercentage = 100, HeaderRows = 1, SpacingBefore = 6 };
            PdfFont bold = FontFactory.GetFont(FontFactory.HELVETICA_BOLD, BaseFont.CP1252, 8);
            PdfFont normal = FontFactory.GetFont(FontFactory.HELVETICA, BaseFont.CP1252, 8);
            foreach (string caption in Captions)
                table.AddCell(new PdfPCell(new Phrase(caption, bold)) { BackgroundColor = new BaseColor(230, 230, 230) });
            foreach (string[] row in Rows)
                foreach (string text in row)
                    table.AddCell(new Phrase(text, normal));
            return table;
        }
    }

    /// <summary>Writes the sections, one after another, to a PDF file.</summary>
    public class Report
    {
        private readonly List<Section.Section> sections = new List<Section.Section>();

        public ISection AddSection()
        {
            Section.Section section = new Section.Section();
            sections.Add(section);
            return section;
        }

        public void Publish(string fileName, FileFormat format)
        {
            using (FileStream stream = File.Create(fileName))
            {
                Document document = new Document(PageSize.A4);
                PdfWriter writer = PdfWriter.GetInstance(document, stream);
                HeaderFooterPainter painter = new HeaderFooterPainter();
                writer.PageEvent = painter;
                for (int i = 0; i < sections.Count; i++)
                {
                    Section.Section section = sections[i];
                    document.SetMargins(section.PagePaddings.Left, section.PagePaddings.Right,
                        section.PagePaddings.Top + (section.Header?.Height ?? 0), section.PagePaddings.Bottom + (section.Footer?.Height ?? 0));
                    if (i == 0)
                        document.Open();
                    else
                        document.NewPage();
                    painter.Current = section;
                    foreach (IContent content in section.Contents)
                        document.Add(content.ToElement(writer));
                }
                if (sections.Count == 0)
                {
                    document.Open();
                    document.Add(new Paragraph(" "));
                }
                document.Close();
            }
        }

        /// <summary>Draws the current section's header and footer on every page it ends.</summary>
        private class HeaderFooterPainter : PdfPageEventHelper
        {
            internal Section.Section Current;

            public override void OnEndPage(PdfWriter writer, Document document)
            {
                if (Current == null)
                    return;
                Rectangle page = document.PageSize;
                float left = Current.PagePaddings.Left, right = page.Width - Current.PagePaddings.Right;
                if (Current.Header != null && (Current.Header.Repeat || writer.PageNumber == 1))
                {
                    float top = page.Height - Current.PagePaddings.Top;
                    foreach (TextContent text in Current.Header.Texts)
                        text.Draw(writer, left, top - Current.Header.Height, right, top);
                }
                if (Current.Footer != null && (Current.Footer.Repeat || writer.PageNumber == 1))
                {
                    float bottom = Current.PagePaddings.Bottom;
                    foreach (TextContent text in Current.Footer.Texts)
                        text.Draw(writer, left, bottom, right, bottom + Current.Footer.Height);
                }
            }
        }
    }
}

namespace Infragistics.Documents.Report.Text
{
    public interface IText
    {
        Paddings Paddings { get; }
        TextAlignment Alignment { get; set; }
        void AddContent(string text);
        void AddLineBreak();
        void AddPageNumber(PageNumberFormat format);
    }

    /// <summary>A text block built from pieces; a null piece stands for the page number.</summary>
    internal class TextContent : IText, IContent
    {
        private readonly List<string> pieces = new List<string>();

        public Paddings Paddings { get; } = new Paddings();
        public TextAlignment Alignment { get; set; } = new TextAlignment(ReportAlignment.Left, ReportAlignment.Top);

        public void AddContent(string text) { pieces.Add(text ?? ""); }
        public void AddLineBreak() { pieces.Add("\n"); }
        public void AddPageNumber(PageNumberFormat format) { pieces.Add(null); }

        private Paragraph ToParagraph(PdfWriter writer)
        {
            PdfFont font = FontFactory.GetFont(FontFactory.HELVETICA, BaseFont.CP1252, 10);
            int align = Alignment.Horizontal == ReportAlignment.Right ? Element.ALIGN_RIGHT
                : Alignment.Horizontal == ReportAlignment.Center ? Element.ALIGN_CENTER : Element.ALIGN_LEFT;
            Paragraph paragraph = new Paragraph { Alignment = align };
            foreach (string piece in pieces)
                paragraph.Add(new Chunk(piece ?? writer.PageNumber.ToString(), font));
            paragraph.IndentationLeft = Paddings.Left;
            paragraph.IndentationRight = Paddings.Right;
            return paragraph;
        }

        public IElement ToElement(PdfWriter writer) { return ToParagraph(writer); }

        /// <summary>Lays the text into a box of the page, e.g. a header or footer.</summary>
        internal void Draw(PdfWriter writer, float left, float bottom, float right, float top)
        {
            ColumnText column = new ColumnText(writer.DirectContent);
            column.SetSimpleColumn(left, bottom, right, top);
            column.AddElement(ToParagraph(writer));
            column.Go();
        }
    }
}

namespace Infragistics.Documents.Report.Section
{
    public interface ISectionHeader
    {
        bool Repeat { get; set; }
        float Height { get; set; }
        IText AddText(float x, float y);
    }

    public interface ISectionFooter : ISectionHeader
    {
    }

    public interface ISection
    {
        Paddings PagePaddings { get; }
        ISectionHeader AddHeader();
        ISectionFooter AddFooter();
        IText AddText();
        IImage AddImage(Graphics.Image image);
    }

    internal class Band : ISectionFooter
    {
        internal readonly List<TextContent> Texts = new List<TextContent>();

        public bool Repeat { get; set; }
        public float Height { get; set; }

        public IText AddText(float x, float y)
        {
            // The x and y offsets are ignored, unlike the library, which places each text at its
            // given position. Every text of a band is drawn into the same full-width box, so
            // several texts in one header or footer overlap.
            TextContent text = new TextContent();
            Texts.Add(text);
            return text;
        }
    }

    internal class Section : ISection
    {
        internal readonly List<IContent> Contents = new List<IContent>();
        internal Band Header;
        internal Band Footer;

        public Paddings PagePaddings { get; } = new Paddings { Left = 36, Right = 36, Top = 36, Bottom = 36 };

        public ISectionHeader AddHeader() { return Header = new Band(); }
        public ISectionFooter AddFooter() { return Footer = new Band(); }

        public IText AddText()
        {
            TextContent text = new TextContent();
            Contents.Add(text);
            return text;
        }

        public IImage AddImage(Graphics.Image image)
        {
            ImageContent content = new ImageContent(image);
            Contents.Add(content);
            return content;
        }
    }
}
