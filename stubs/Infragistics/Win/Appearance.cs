// Stand-in for the Infragistics WinForms controls: appearance objects, applied to the standard control that shows them.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win
{
    /// <summary>Font settings of an appearance; unset values keep the control's font.</summary>
    public class FontData
    {
        private string name;
        private float sizeInPoints;
        private DefaultableBoolean bold, italic, underline, strikeout;
        internal event EventHandler Changed;

        public string Name { get { return name; } set { name = value; OnChanged(); } }
        public float SizeInPoints { get { return sizeInPoints; } set { sizeInPoints = value; OnChanged(); } }
        public DefaultableBoolean Bold { get { return bold; } set { bold = value; OnChanged(); } }
        public DefaultableBoolean Italic { get { return italic; } set { italic = value; OnChanged(); } }
        public DefaultableBoolean Underline { get { return underline; } set { underline = value; OnChanged(); } }
        public DefaultableBoolean Strikeout { get { return strikeout; } set { strikeout = value; OnChanged(); } }
        public string BoldAsString { get { return Bold.ToString(); } set { Bold = ParseBool(value); } }
        public string ItalicAsString { get { return Italic.ToString(); } set { Italic = ParseBool(value); } }
        public string UnderlineAsString { get { return Underline.ToString(); } set { Underline = ParseBool(value); } }
        public string StrikeoutAsString { get { return Strikeout.ToString(); } set { Strikeout = ParseBool(value); } }

        internal bool IsSet
        {
            get { return name != null || sizeInPoints > 0 || bold != DefaultableBoolean.Default || italic != DefaultableBoolean.Default || underline != DefaultableBoolean.Default || strikeout != DefaultableBoolean.Default; }
        }

        /// <summary>The given font changed by the values set here.</summary>
        internal Font Apply(Font font)
        {
            if (font == null || !IsSet) return font;
            FontStyle style = font.Style;
            style = Flag(style, FontStyle.Bold, bold);
            style = Flag(style, FontStyle.Italic, italic);
            style = Flag(style, FontStyle.Underline, underline);
            style = Flag(style, FontStyle.Strikeout, strikeout);
            return new Font(string.IsNullOrEmpty(name) ? font.FontFamily.Name : name, sizeInPoints > 0 ? sizeInPoints : font.SizeInPoints, style, GraphicsUnit.Point);
        }

        private static FontStyle Flag(FontStyle style, FontStyle flag, DefaultableBoolean value)
        {
            if (value == DefaultableBoolean.True) return style | flag;
            if (value == DefaultableBoolean.False) return style & ~flag;
            return style;
        }

        private static DefaultableBoolean ParseBool(string value)
        {
            return string.IsNullOrEmpty(value) ? DefaultableBoolean.Default : (DefaultableBoolean)Enum.Parse(typeof(DefaultableBoolean), value, true);
        }

        private void OnChanged()
        {
            if (Changed != null) Changed(this, EventArgs.Empty);
        }
    }

    /// <summary>Look of an element: colours, font, image and alignment; changes are passed on to the controls that use it.</summary>
    public abstract class AppearanceBase
    {
        private Color backColor = Color.Empty, backColor2 = Color.Empty, foreColor = Color.Empty, borderColor = Color.Empty;
        private HAlign textHAlign, imageHAlign;
        private VAlign textVAlign, imageVAlign;
        private object image;
        private Image imageBackground;
        private ImageBackgroundStyle imageBackgroundStyle;
        private readonly FontData fontData = new FontData();

        /// <summary>Raised with the name of the changed property.</summary>
        internal event EventHandler<AppearanceChangedEventArgs> Changed;

        protected AppearanceBase()
        {
            fontData.Changed += delegate { OnChanged("FontData"); };
        }

        public Color BackColor { get { return backColor; } set { backColor = value; OnChanged("BackColor"); } }
        public Color BackColor2 { get { return backColor2; } set { backColor2 = value; OnChanged("BackColor2"); } }
        public Color ForeColor { get { return foreColor; } set { foreColor = value; OnChanged("ForeColor"); } }
        public Color BorderColor { get { return borderColor; } set { borderColor = value; OnChanged("BorderColor"); } }
        /// <summary>
        /// In this stub these values are only stored: setting them raises no change and nothing
        /// draws them, unlike Infragistics, whose controls use the gradient, disabled colours,
        /// alpha and cursor settings when they paint.
        /// </summary>
        public Color BorderColor2 { get; set; }
        public Color BorderColor3DBase { get; set; }
        public Color BackColorDisabled { get; set; }
        public Color BackColorDisabled2 { get; set; }
        public Color ForeColorDisabled { get; set; }
        public GradientStyle BackGradientStyle { get; set; }
        public GradientAlignment BackGradientAlignment { get; set; }
        public TextTrimming TextTrimming { get; set; }
        public Alpha ForegroundAlpha { get; set; }
        public int AlphaLevel { get; set; }
        public Cursor Cursor { get; set; }
        public FontData FontData { get { return fontData; } }

        public HAlign TextHAlign { get { return textHAlign; } set { textHAlign = value; OnChanged("TextHAlign"); } }
        public VAlign TextVAlign { get { return textVAlign; } set { textVAlign = value; OnChanged("TextVAlign"); } }
        public string TextHAlignAsString { get { return TextHAlign.ToString(); } set { TextHAlign = (HAlign)Enum.Parse(typeof(HAlign), value, true); } }
        public string TextVAlignAsString { get { return TextVAlign.ToString(); } set { TextVAlign = (VAlign)Enum.Parse(typeof(VAlign), value, true); } }
        public HAlign ImageHAlign { get { return imageHAlign; } set { imageHAlign = value; OnChanged("Image"); } }
        public VAlign ImageVAlign { get { return imageVAlign; } set { imageVAlign = value; OnChanged("Image"); } }
        /// <summary>An Image, or an index/key into the owner's image list.</summary>
        public object Image { get { return image; } set { image = value; OnChanged("Image"); } }
        public Image ImageBackground { get { return imageBackground; } set { imageBackground = value; OnChanged("ImageBackground"); } }
        public ImageBackgroundStyle ImageBackgroundStyle { get { return imageBackgroundStyle; } set { imageBackgroundStyle = value; OnChanged("ImageBackground"); } }

        /// <summary>Whether any value differs from the default.</summary>
        public bool ShouldSerialize()
        {
            return !backColor.IsEmpty || !backColor2.IsEmpty || !foreColor.IsEmpty || !borderColor.IsEmpty || image != null || imageBackground != null
                || textHAlign != HAlign.Default || textVAlign != VAlign.Default || fontData.IsSet || TextTrimming != TextTrimming.Default;
        }

        /// <summary>Sets all values back to their defaults.</summary>
        public void Reset()
        {
            // This stub's Reset clears only the four change-raising colours, the image, the
            // background image, the text alignment and the trimming; FontData, image alignment and
            // the plain stored properties keep their values, unlike Infragistics, whose Reset
            // returns every property to its default.
            BackColor = BackColor2 = ForeColor = BorderColor = Color.Empty;
            Image = null;
            ImageBackground = null;
            TextHAlign = HAlign.Default;
            TextVAlign = VAlign.Default;
            TextTrimming = TextTrimming.Default;
        }

        public void ResetBackColor() { BackColor = Color.Empty; }
        public void ResetForeColor() { ForeColor = Color.Empty; }

        private void OnChanged(string property)
        {
            if (Changed != null) Changed(this, new AppearanceChangedEventArgs(property));
        }
    }

    internal sealed class AppearanceChangedEventArgs : EventArgs
    {
        public AppearanceChangedEventArgs(string property) { Property = property; }
        public string Property { get; private set; }
    }

    public class Appearance : AppearanceBase
    {
        public Appearance() { }
        public Appearance(string key) { Key = key; }
        public string Key { get; set; }
    }

    /// <summary>Keeps one appearance of a control and shows its values on that control (or tells a callback of changes).</summary>
    internal sealed class AppearanceSlot
    {
        private readonly Control owner;
        private readonly bool apply;
        private readonly Action changed;
        private AppearanceBase value;

        public AppearanceSlot(Control owner, bool apply)
        {
            this.owner = owner;
            this.apply = apply;
        }

        public AppearanceSlot(Action changed)
        {
            this.changed = changed;
        }

        public AppearanceBase Value
        {
            get
            {
                if (value == null) Value = new Appearance();
                return value;
            }
            set
            {
                if (this.value != null) this.value.Changed -= OnChanged;
                this.value = value;
                if (value != null)
                {
                    value.Changed += OnChanged;
                    if (apply) AppearanceApplier.Apply(owner, value, null);
                }
                if (changed != null) changed();
            }
        }

        /// <summary>The appearance if one was set or asked for, else null.</summary>
        public AppearanceBase Peek { get { return value; } }

        private void OnChanged(object sender, AppearanceChangedEventArgs e)
        {
            if (apply) AppearanceApplier.Apply(owner, value, e.Property);
            if (changed != null) changed();
        }
    }

    internal static class AppearanceApplier
    {
        /// <summary>Shows the set values of an appearance (all, or the one named) on a control.</summary>
        public static void Apply(Control c, AppearanceBase a, string property)
        {
            if (c == null || a == null) return;
            bool all = property == null;
            if (all || property == "BackColor")
            {
                if (!a.BackColor.IsEmpty) SetBackColor(c, a.BackColor);
                else if (!all) c.ResetBackColor();
            }
            if (all || property == "ForeColor")
            {
                if (!a.ForeColor.IsEmpty) c.ForeColor = a.ForeColor;
                else if (!all) c.ResetForeColor();
            }
            if ((all || property == "FontData") && a.FontData.IsSet)
            {
                c.Font = a.FontData.Apply(c.Font);
            }
            if (all || property == "Image")
            {
                Image img = a.Image as Image;
                if (img != null || !all)
                {
                    ContentAlignment align = ToContentAlignment(a.ImageHAlign, a.ImageVAlign, ContentAlignment.MiddleCenter);
                    if (c is ButtonBase) { ((ButtonBase)c).Image = img; ((ButtonBase)c).ImageAlign = align; }
                    else if (c is Label) { ((Label)c).Image = img; ((Label)c).ImageAlign = align; }
                    else if (c is UltraWinEditors.UltraPictureBox) { if (img != null) ((UltraWinEditors.UltraPictureBox)c).Image = img; }
                }
            }
            if ((all || property == "ImageBackground") && a.ImageBackground != null)
            {
                c.BackgroundImage = a.ImageBackground;
                c.BackgroundImageLayout = a.ImageBackgroundStyle == ImageBackgroundStyle.Stretched ? ImageLayout.Stretch
                    : a.ImageBackgroundStyle == ImageBackgroundStyle.Tiled ? ImageLayout.Tile
                    : a.ImageBackgroundStyle == ImageBackgroundStyle.Centered ? ImageLayout.Center : ImageLayout.None;
            }
            if ((all || property == "TextHAlign" || property == "TextVAlign") && (a.TextHAlign != HAlign.Default || a.TextVAlign != VAlign.Default))
            {
                if (c is TextBox)
                {
                    if (a.TextHAlign != HAlign.Default) ((TextBox)c).TextAlign = ToHorizontalAlignment(a.TextHAlign);
                }
                else if (c is Label)
                {
                    ((Label)c).TextAlign = ToContentAlignment(a.TextHAlign, a.TextVAlign, ContentAlignment.TopLeft);
                }
                else if (c is ButtonBase)
                {
                    ((ButtonBase)c).TextAlign = ToContentAlignment(a.TextHAlign, a.TextVAlign, ContentAlignment.MiddleCenter);
                }
            }
            if (c is Misc.UltraButtonBase) ((Misc.UltraButtonBase)c).PlaceImage();
        }

        /// <summary>Puts the set values of an appearance into a grid cell style.</summary>
        public static void Apply(DataGridViewCellStyle style, AppearanceBase a, Font baseFont)
        {
            if (a == null) return;
            if (!a.BackColor.IsEmpty) style.BackColor = a.BackColor;
            if (!a.ForeColor.IsEmpty) style.ForeColor = a.ForeColor;
            if (a.FontData.IsSet && baseFont != null) style.Font = a.FontData.Apply(baseFont);
            if (a.TextHAlign != HAlign.Default || a.TextVAlign != VAlign.Default)
            {
                ContentAlignment ca = ToContentAlignment(a.TextHAlign, a.TextVAlign, ContentAlignment.MiddleLeft);
                style.Alignment = (DataGridViewContentAlignment)(int)ca;
            }
        }

        public static void SetBackColor(Control c, Color color)
        {
            try { c.BackColor = color; }
            catch (ArgumentException) { /* this control cannot show a transparent background */ }
        }

        public static HorizontalAlignment ToHorizontalAlignment(HAlign h)
        {
            return h == HAlign.Right ? HorizontalAlignment.Right : h == HAlign.Center ? HorizontalAlignment.Center : HorizontalAlignment.Left;
        }

        public static ContentAlignment ToContentAlignment(HAlign h, VAlign v, ContentAlignment fallback)
        {
            int col = h == HAlign.Left ? 0 : h == HAlign.Center ? 1 : h == HAlign.Right ? 2 : Column(fallback);
            int row = v == VAlign.Top ? 0 : v == VAlign.Middle ? 1 : v == VAlign.Bottom ? 2 : Row(fallback);
            return (ContentAlignment)(1 << (row * 4 + col));
        }

        internal static int Column(ContentAlignment a)
        {
            int bit = 0;
            for (int i = 0; i < 12; i++) if (((int)a & (1 << i)) != 0) bit = i;
            return bit % 4;
        }

        private static int Row(ContentAlignment a)
        {
            int bit = 0;
            for (int i = 0; i < 12; i++) if (((int)a & (1 << i)) != 0) bit = i;
            return bit / 4;
        }
    }
}
