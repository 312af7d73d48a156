// Stand-in for TX Text Control's TextControl: holds the document as plain text with images, header and footer; loads RTF or plain-text templates, finds and replaces text, shows the document in a RichTextBox, prints, and saves RTF (.doc), PDF or text.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing.Printing;
using System.IO;
using System.Text;
using System.Windows.Forms;
using PlainDocuments;

namespace TXTextControl
{
    public enum StreamType { PlainText, RichTextFormat, HTMLFormat, MSWord, AdobePDF, WordprocessingML }

    public enum StringStreamType { PlainText, RichTextFormat, HTMLFormat }

    [Flags]
    public enum FindOptions { MatchCase = 1, MatchWholeWord = 2, Reverse = 4, NoMessageBox = 8 }

    public enum ViewMode { Normal, PageView, PrintView, PrintLayout }

    public enum EditMode { Edit, ReadAndSelect, ReadOnly }

    public enum HeaderFooterType { Header, Footer }

    public enum NumberFormat { ArabicNumbers }

    /// <summary>Page size in hundredths of an inch.</summary>
    public class PageSize
    {
        public PageSize(float width, float height)
        {
            Width = width;
            Height = height;
        }

        public float Width { get; }
        public float Height { get; }
    }

    /// <summary>Page margins in hundredths of an inch.</summary>
    public class PageMargins
    {
        public PageMargins(float left, float top, float right, float bottom)
        {
            Left = left;
            Top = top;
            Right = right;
            Bottom = bottom;
        }

        public float Left { get; }
        public float Top { get; }
        public float Right { get; }
        public float Bottom { get; }
    }

    /// <summary>Receives the page setup of the loaded document.</summary>
    public class LoadSettings
    {
        public PageSize PageSize { get; set; }
        public PageMargins PageMargins { get; set; }
    }

    /// <summary>The formatting tool bar; the stand-in's view is read-only, so the bar stays empty.</summary>
    public class ButtonBar : Control
    {
    }

    /// <summary>One text of the document (body, header or footer).</summary>
    internal sealed class TextPart
    {
        private readonly TextControl owner;
        private string text = string.Empty;

        public TextPart(TextControl owner)
        {
            this.owner = owner;
        }

        public float FontSize = 10f;

        public TextControl Owner => owner;

        public string Text
        {
            get => text;
            set
            {
                text = value ?? string.Empty;
                owner.DocumentChanged();
            }
        }
    }

    /// <summary>The selected range of a text; an empty selection reads as the whole text.</summary>
    public class Selection
    {
        private readonly TextPart part;
        private int start;
        private int length;

        internal Selection(TextPart part)
        {
            this.part = part;
        }

        public int Start
        {
            get => start;
            set
            {
                if (value < 0)
                {
                    throw new ArgumentOutOfRangeException(nameof(Start));
                }
                start = Math.Min(value, part.Text.Length);
                length = Math.Min(length, part.Text.Length - start);
            }
        }

        public int Length
        {
            get => length;
            set
            {
                if (value < 0)
                {
                    throw new ArgumentOutOfRangeException(nameof(Length));
                }
                length = Math.Min(value, part.Text.Length - Math.Min(start, part.Text.Length));
            }
        }

        /// <summary>Font size in twips; it applies to the whole header or footer text.</summary>
        public int FontSize
        {
            // One size is shared by the whole header or footer part, so setting it through a
            // selection changes all of that text, unlike TX Text Control, where it sets only the
            // selected text.
            get => (int)Math.Round(part.FontSize * 20);
            set => part.FontSize = value / 20f;
        }

        /// <summary>Replaces the selected text; the selection then covers the new text.</summary>
        public string Text
        {
            get
            {
                Clamp();
                // With nothing selected this gives the whole text, unlike TX Text Control, where
                // an empty selection has empty text. So reading it straight after Select with
                // length 0 returns everything.
                return length == 0 ? part.Text : part.Text.Substring(start, length);
            }
            set
            {
                Clamp();
                value = value ?? string.Empty;
                part.Text = part.Text.Substring(0, start) + value + part.Text.Substring(start + length);
                length = value.Length;
            }
        }

        /// <summary>Replaces the selected text with plain text or with the text and pictures of an RTF string.</summary>
        public void Load(string data, StringStreamType type)
        {
            Text = type == StringStreamType.RichTextFormat
                ? RtfReader.Parse(data ?? string.Empty, part.Owner.AddImage).Body.ToString().TrimEnd('\n')
                : data;
        }

        private void Clamp()
        {
            start = Math.Min(start, part.Text.Length);
            length = Math.Min(length, part.Text.Length - start);
        }

        internal void Reset()
        {
            start = 0;
            length = 0;
        }
    }

    public class PageNumberField
    {
        public NumberFormat NumberFormat { get; set; }
        public int StartNumber { get; set; } = 1;
    }

    public class PageNumberFieldCollection
    {
        private readonly HeaderFooter owner;

        internal PageNumberFieldCollection(HeaderFooter owner)
        {
            this.owner = owner;
        }

        /// <summary>Puts the page number at the start of the header's or footer's selection.</summary>
        public bool Add(PageNumberField field)
        {
            Selection selection = owner.Selection;
            int at = selection.Start;
            selection.Length = 0;
            selection.Text = PlainDocument.PageNumberMark.ToString();
            selection.Start = at;
            return true;
        }
    }

    public class HeaderFooter
    {
        internal HeaderFooter(TextControl owner, HeaderFooterType type)
        {
            Type = type;
            Part = new TextPart(owner) { FontSize = type == HeaderFooterType.Footer ? 8.5f : 10f };
            Selection = new Selection(Part);
            PageNumberFields = new PageNumberFieldCollection(this);
        }

        internal TextPart Part { get; }

        public HeaderFooterType Type { get; }

        public Selection Selection { get; }

        public PageNumberFieldCollection PageNumberFields { get; }
    }

    public class HeaderFooterCollection : IEnumerable
    {
        private readonly TextControl owner;
        private readonly List<HeaderFooter> items = new List<HeaderFooter>();

        internal HeaderFooterCollection(TextControl owner)
        {
            this.owner = owner;
        }

        /// <summary>Adds a header or footer unless the document has one.</summary>
        public bool Add(HeaderFooterType type)
        {
            if (GetItem(type) != null)
            {
                return false;
            }
            items.Add(new HeaderFooter(owner, type));
            return true;
        }

        public HeaderFooter GetItem(HeaderFooterType type)
        {
            return items.Find(item => item.Type == type);
        }

        internal void Clear() => items.Clear();

        public IEnumerator GetEnumerator() => items.GetEnumerator();
    }

    public class TextControl : Control
    {
        private readonly RichTextBox view = new RichTextBox { Dock = DockStyle.Fill, ReadOnly = true, HideSelection = false };
        private readonly TextPart body;
        private readonly Dictionary<char, byte[]> images = new Dictionary<char, byte[]>();
        private bool viewPending;
        private int zoomFactor = 100;

        public TextControl()
        {
            body = new TextPart(this);
            Selection = new Selection(body);
            HeadersAndFooters = new HeaderFooterCollection(this);
            Controls.Add(view);
        }

        public Selection Selection { get; }

        public HeaderFooterCollection HeadersAndFooters { get; }

        public ViewMode ViewMode { get; set; } = ViewMode.PageView;

        public bool AllowUndo { get; set; } = true;

        public PageSize PageSize { get; set; } = new PageSize(827f, 1169f);

        public PageMargins PageMargins { get; set; } = new PageMargins(79f, 79f, 79f, 79f);

        public ButtonBar ButtonBar { get; set; }

        /// <summary>
        /// EditMode is only stored, as are ViewMode and AllowUndo. The view is always a read-only
        /// RichTextBox, unlike TX Text Control, where Edit lets the user type and ReadOnly stops
        /// it.
        /// </summary>
        public EditMode EditMode { get; set; } = EditMode.Edit;

        /// <summary>Zoom in percent.</summary>
        public int ZoomFactor
        {
            get => zoomFactor;
            set
            {
                zoomFactor = value;
                view.ZoomFactor = value / 100f;
            }
        }

        /// <summary>The document text; each image stands in it as one character.</summary>
        public override string Text
        {
            get => body == null ? base.Text : body.Text;
            set
            {
                if (body == null)
                {
                    base.Text = value;
                    return;
                }
                body.Text = value;
                Selection.Reset();
            }
        }

        /// <summary>Number of printed pages.</summary>
        public int Pages => ToDocument().CountPages();

        public void Clear()
        {
            HeadersAndFooters.Clear();
            images.Clear();
            Text = string.Empty;
        }

        public void Select(int start, int length)
        {
            Selection.Length = 0;
            Selection.Start = start;
            Selection.Length = length;
        }

        /// <summary>Finds the text from start on (backwards with Reverse), selects it and gives its position, or -1.</summary>
        public int Find(string text, int start, FindOptions options)
        {
            string content = body.Text;
            // Reverse is the only option read here. The search is always case-sensitive, matches
            // inside words and shows nothing when the text is missing. TX Text Control ignores
            // case unless MatchCase is set, honours MatchWholeWord and shows a message box unless
            // NoMessageBox is given.
            StringComparison comparison = StringComparison.Ordinal;
            int index;
            if ((options & FindOptions.Reverse) != 0)
            {
                int from = Math.Min(start, content.Length) - 1;
                index = from < 0 ? -1 : content.LastIndexOf(text, from, comparison);
            }
            else
            {
                index = start > content.Length ? -1 : content.IndexOf(text, Math.Max(start, 0), comparison);
            }
            if (index >= 0)
            {
                Select(index, text.Length);
            }
            return index;
        }

        public void Load(string path, StreamType type)
        {
            Load(path, type, new LoadSettings());
        }

        /// <summary>
        /// Loads a document: RTF (as Word writes it, also under a .doc name) or plain UTF-8 text. Header,
        /// footer and page setup come from the RTF and are handed back in settings.
        /// </summary>
        public void Load(string path, StreamType type, LoadSettings settings)
        {
            if (type == StreamType.AdobePDF)
            {
                throw new NotSupportedException("PDF documents cannot be loaded.");
            }
            string data = File.ReadAllText(path, Encoding.UTF8);
            Clear();
            // The type argument is used only to refuse PDF. Content starting with the RTF header
            // is read as RTF and anything else as plain text, so HTML, MSWord or WordprocessingML
            // files are never parsed in their own format as TX Text Control would.
            if (data.StartsWith(@"{\rtf", StringComparison.Ordinal))
            {
                RtfContent content = RtfReader.Parse(data, AddImage);
                if (content.Header.Length > 0)
                {
                    HeadersAndFooters.Add(HeaderFooterType.Header);
                    HeadersAndFooters.GetItem(HeaderFooterType.Header).Part.Text = content.Header.ToString().TrimEnd('\n');
                }
                if (content.Footer.Length > 0)
                {
                    HeadersAndFooters.Add(HeaderFooterType.Footer);
                    HeadersAndFooters.GetItem(HeaderFooterType.Footer).Part.Text = content.Footer.ToString().TrimEnd('\n');
                }
                Text = content.Body.ToString().TrimEnd('\n');
                if (content.PaperWidth > 0 && content.PaperHeight > 0)
                {
                    PageSize = new PageSize(content.PaperWidth / 14.4f, content.PaperHeight / 14.4f);
                }
                if (content.MarginLeft > 0)
                {
                    PageMargins = new PageMargins(content.MarginLeft / 14.4f, content.MarginTop / 14.4f, content.MarginRight / 14.4f, content.MarginBottom / 14.4f);
                }
            }
            else
            {
                Text = data.Replace("\r\n", "\n");
            }
            settings.PageSize = PageSize;
            settings.PageMargins = PageMargins;
        }

        /// <summary>Saves as RTF (MSWord, RichTextFormat: Word opens it under a .doc name), PDF or plain text.</summary>
        public void Save(string path, StreamType type)
        {
            PlainDocument document = ToDocument();
            switch (type)
            {
                case StreamType.AdobePDF:
                    document.SavePdf(path);
                    break;
                case StreamType.PlainText:
                    File.WriteAllText(path, document.Body, Encoding.UTF8);
                    break;
                // HTMLFormat, MSWord and WordprocessingML all land here and are written as RTF,
                // whereas TX Text Control writes HTML, binary Word and Office Open XML for them.
                default:
                    document.SaveRtf(path);
                    break;
            }
        }

        /// <summary>Prints on the document's printer, in its page range.</summary>
        public void Print(PrintDocument printDocument)
        {
            ToDocument().Print(printDocument);
        }

        internal char AddImage(byte[] data)
        {
            char mark = (char)(PlainDocument.FirstImageMark + images.Count);
            images[mark] = data;
            return mark;
        }

        internal void DocumentChanged()
        {
            if (IsHandleCreated && !viewPending)
            {
                viewPending = true;
                BeginInvoke((Action)ShowDocument);
            }
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            ShowDocument();
        }

        private void ShowDocument()
        {
            viewPending = false;
            PlainDocument document = ToDocument();
            try
            {
                view.Rtf = document.ToRtf(true);
            }
            catch (Exception)
            {
                view.Text = document.Body;
            }
        }

        private PlainDocument ToDocument()
        {
            PlainDocument document = new PlainDocument
            {
                Body = body.Text,
                FontSize = body.FontSize,
                PageWidth = PageSize.Width * 0.72f,
                PageHeight = PageSize.Height * 0.72f,
                MarginLeft = PageMargins.Left * 0.72f,
                MarginRight = PageMargins.Right * 0.72f,
                MarginTop = PageMargins.Top * 0.72f,
                MarginBottom = PageMargins.Bottom * 0.72f
            };
            HeaderFooter header = HeadersAndFooters.GetItem(HeaderFooterType.Header);
            if (header != null)
            {
                document.Header = header.Part.Text;
                document.HeaderFontSize = header.Part.FontSize;
            }
            HeaderFooter footer = HeadersAndFooters.GetItem(HeaderFooterType.Footer);
            if (footer != null)
            {
                document.Footer = footer.Part.Text;
                document.FooterFontSize = footer.Part.FontSize;
            }
            foreach (KeyValuePair<char, byte[]> image in images)
            {
                document.Images.Add(image.Key, image.Value);
            }
            return document;
        }
    }
}
