// Stand-in for the Infragistics WinForms controls: text, combo, check, numeric, currency and date editors on standard Windows Forms.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Text;
using System.Windows.Forms;
using Infragistics.Win.UltraWinMaskedEdit;

namespace Infragistics.Win.UltraWinEditors
{
    public enum NumericType { Integer, Double, Decimal, Currency }
    public enum PropertyID { Appearance, ReadOnly, Value, Text, MaskInput, Nullable, NumericType, Enabled }

    public class UltraTextEditor : TextBox, ISupportInitialize
    {
        private readonly AppearanceSlot appearance;
        private UIElementBorderStyle borderStyle;

        public UltraTextEditor()
        {
            appearance = new AppearanceSlot(this, true);
        }

        // Validating and Validated come only for an editor the user entered and left, not for the
        // untouched ones that a closing form (Mono's ValidateChildren) validates.
        private bool entered;
        protected override void OnEnter(EventArgs e) { entered = true; base.OnEnter(e); }
        protected override void OnValidating(CancelEventArgs e) { if (entered) base.OnValidating(e); }
        protected override void OnValidated(EventArgs e) { if (entered) base.OnValidated(e); entered = false; }

        public AppearanceBase Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        /// <summary>
        /// UseOsThemes and UseAppStyling are only stored here and the box draws as a plain TextBox,
        /// while the real editor draws itself by operating-system themes and application styles.
        /// </summary>
        public DefaultableBoolean UseOsThemes { get; set; }
        public bool UseAppStyling { get; set; }
        /// <summary>
        /// NullText is kept but never shown. The real editor displays it in place of an empty
        /// value.
        /// </summary>
        public string NullText { get; set; }
        public object Value { get { return Text; } set { Text = value == null || value is DBNull ? string.Empty : value.ToString(); } }
        public ScrollBars Scrollbars { get { return ScrollBars; } set { ScrollBars = value; } }

        public new UIElementBorderStyle BorderStyle
        {
            get { return borderStyle; }
            set
            {
                borderStyle = value;
                // Windows Forms has only three border styles. None maps to none; Default, Inset
                // and InsetSoft map to Fixed3D; every other style, such as Solid or Rounded,
                // becomes a single line. The real editor draws each style as named.
                base.BorderStyle = value == UIElementBorderStyle.None ? System.Windows.Forms.BorderStyle.None
                    : value == UIElementBorderStyle.Default || value == UIElementBorderStyle.Inset || value == UIElementBorderStyle.InsetSoft ? System.Windows.Forms.BorderStyle.Fixed3D
                    : System.Windows.Forms.BorderStyle.FixedSingle;
            }
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraCheckEditor : CheckBox, ISupportInitialize
    {
        private readonly AppearanceSlot appearance;

        public UltraCheckEditor()
        {
            appearance = new AppearanceSlot(this, true);
        }

        private bool entered;
        protected override void OnEnter(EventArgs e) { entered = true; base.OnEnter(e); }
        protected override void OnValidating(CancelEventArgs e) { if (entered) base.OnValidating(e); }
        protected override void OnValidated(EventArgs e) { if (entered) base.OnValidated(e); entered = false; }

        public AppearanceBase Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        public DefaultableBoolean UseOsThemes { get; set; }
        public DefaultableBoolean UseFlatMode { get; set; }
        public bool UseAppStyling { get; set; }
        public TextRenderingMode TextRenderingMode { get; set; }
        /// <summary>
        /// The creation filter is stored but never called, since this stub creates no UI elements.
        /// The real editor passes the elements it creates through the filter.
        /// </summary>
        public IUIElementCreationFilter CreationFilter { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>Combo box whose items are value-list items (stored value + shown text), or rows of its data source.</summary>
    public class UltraComboEditor : ComboBox, ISupportInitialize
    {
        private readonly AppearanceSlot appearance;
        private readonly ValueListItemsCollection items;
        private DropDownStyle dropDownStyle = DropDownStyle.DropDown;
        private bool readOnly;
        private object lastValue;
        private ValueList valueList;
        private bool connecting;
        private bool hasPending;
        private object pendingValue;

        public event EventHandler ValueChanged;

        public UltraComboEditor()
        {
            appearance = new AppearanceSlot(this, true);
            items = new ValueListItemsCollection(base.Items);
        }

        private bool entered;
        protected override void OnEnter(EventArgs e) { entered = true; base.OnEnter(e); }
        protected override void OnValidating(CancelEventArgs e) { if (entered) base.OnValidating(e); }
        protected override void OnValidated(EventArgs e) { if (entered) base.OnValidated(e); entered = false; }

        public AppearanceBase Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        public DefaultableBoolean UseOsThemes { get; set; }
        public bool UseAppStyling { get; set; }
        public string NullText { get; set; }
        public UIElementButtonStyle ButtonStyle { get; set; }
        /// <summary>
        /// This hides the ComboBox property and only stores the value, so the stub does no
        /// auto-completion, unlike the real editor, which completes typed text from its items.
        /// </summary>
        public new AutoCompleteMode AutoCompleteMode { get; set; }

        public new ValueListItemsCollection Items { get { return items; } }

        /// <summary>Items are taken over from the value list.</summary>
        public ValueList ValueList
        {
            get { return valueList; }
            set
            {
                valueList = value;
                base.Items.Clear();
                if (value != null) foreach (ValueListItem item in value.ValueListItems) base.Items.Add(item);
            }
        }

        public new DropDownStyle DropDownStyle
        {
            get { return dropDownStyle; }
            set
            {
                dropDownStyle = value;
                base.DropDownStyle = value == DropDownStyle.DropDownList ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown;
            }
        }

        public int DropDownListWidth
        {
            get { return DropDownWidth; }
            set { if (value > 0) DropDownWidth = value; }
        }

        /// <summary>A read-only editor shows its value but takes no input.</summary>
        public bool ReadOnly
        {
            get { return readOnly; }
            // Setting ReadOnly here disables the whole control, greying it out and taking it out
            // of focus. The real editor stays enabled, shows its value and only refuses input.
            set { readOnly = value; base.Enabled = !value && enabled; }
        }

        private bool enabled = true;

        public new bool Enabled
        {
            get { return enabled; }
            set { enabled = value; base.Enabled = value && !readOnly; }
        }

        /// <summary>
        /// A bound editor not yet placed on a form has no items: choosing its first item is left to
        /// the binding, which selects it when it connects.
        /// </summary>
        public new int SelectedIndex
        {
            get { return base.SelectedIndex; }
            set
            {
                if (value == 0 && DataSource != null && DataManager == null) return;
                base.SelectedIndex = value;
            }
        }

        /// <summary>The selected item's value (from the data source's value member when bound); the text when no item is selected.</summary>
        public object Value
        {
            get
            {
                if (DataSource != null && DataManager == null && hasPending) return pendingValue;
                if (DataSource != null) return SelectedIndex < 0 ? null : SelectedValue;
                if (SelectedIndex >= 0) return ValueListItemsCollection.ToItem(base.Items[SelectedIndex]).DataValue;
                if (base.DropDownStyle == ComboBoxStyle.DropDownList || string.IsNullOrEmpty(Text)) return null;
                return Text;
            }
            set
            {
                if (value is DBNull) value = null;
                if (DataSource != null && DataManager == null)
                {
                    // Not connected to its list yet: the value is chosen when the binding connects.
                    pendingValue = value;
                    hasPending = true;
                    lastValue = value;
                    return;
                }
                if (DataSource != null) SelectValue(value);
                else
                {
                    int index = value == null ? -1 : items.IndexOf(value);
                    if (index >= 0) SelectedIndex = index;
                    else
                    {
                        SelectedIndex = -1;
                        if (base.DropDownStyle != ComboBoxStyle.DropDownList) Text = value == null ? string.Empty : value.ToString();
                    }
                }
                CheckValueChanged();
            }
        }

        public new ValueListItem SelectedItem
        {
            get
            {
                if (SelectedIndex < 0) return null;
                if (DataSource != null) return new ValueListItem(SelectedValue, Text);
                return ValueListItemsCollection.ToItem(base.Items[SelectedIndex]);
            }
            set
            {
                SelectedIndex = value == null ? -1 : base.Items.IndexOf(value);
            }
        }

        /// <summary>Selects the bound item of the value: by the value member, or the item equal to the value where the list has none.</summary>
        private void SelectValue(object value)
        {
            if (value == null) SelectedIndex = -1;
            else if (string.IsNullOrEmpty(ValueMember)) SelectedIndex = base.Items.IndexOf(value);
            else SelectedValue = value;
        }

        /// <summary>
        /// A bound editor with no item chosen takes none on its own (and raises no ValueChanged) when its list gets
        /// items; connecting to its list shows the list's current item.
        /// </summary>
        protected override bool AllowSelection
        {
            get { return base.AllowSelection && (connecting || base.SelectedIndex >= 0); }
        }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            CheckValueChanged();
        }

        /// <summary>
        /// Mono connects a bound list only when the binding context changes; an editor bound before
        /// it is placed on a form whose context exists already would stay unconnected.
        /// </summary>
        protected override void OnParentChanged(EventArgs e)
        {
            base.OnParentChanged(e);
            if (DataSource != null) OnBindingContextChanged(EventArgs.Empty);
        }

        /// <summary>
        /// Connecting to the list selects the value set before (or none); like the real editor's
        /// binding this raises no ValueChanged.
        /// </summary>
        protected override void OnBindingContextChanged(EventArgs e)
        {
            connecting = true;
            try
            {
                base.OnBindingContextChanged(e);
                if (hasPending && DataManager != null)
                {
                    hasPending = false;
                    SelectValue(pendingValue);
                }
            }
            finally
            {
                connecting = false;
                lastValue = Value;
            }
        }

        /// <summary>A list that replaces the one whose item is shown raises no ValueChanged, like connecting.</summary>
        protected override void OnDataSourceChanged(EventArgs e)
        {
            connecting = base.SelectedIndex >= 0;
            try { base.OnDataSourceChanged(e); }
            finally { connecting = false; lastValue = Value; }
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            if (base.DropDownStyle != ComboBoxStyle.DropDownList) CheckValueChanged();
        }

        protected virtual void OnValueChanged(EventArgs e)
        {
            if (ValueChanged != null) ValueChanged(this, e);
        }

        private void CheckValueChanged()
        {
            if (connecting) return;
            object value = Value;
            if (Equals(value, lastValue)) return;
            lastValue = value;
            OnValueChanged(EventArgs.Empty);
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>Number editor: a text box showing Value by its mask or format and turning typed text back into Value.</summary>
    public abstract class UltraNumericEditorBase : TextBox, ISupportInitialize
    {
        private readonly AppearanceSlot appearance;
        private object value;
        private string maskInput;
        private string formatString;
        private bool readOnly;
        private bool updatingText;
        private object minValue, maxValue;

        public event EventHandler ValueChanged;

        protected UltraNumericEditorBase()
        {
            appearance = new AppearanceSlot(this, true);
            base.TextAlign = HorizontalAlignment.Right;
            PromptChar = '_';
            value = DefaultValue();
            ShowValue();
        }

        public AppearanceBase Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        public DefaultableBoolean UseOsThemes { get; set; }
        public bool UseAppStyling { get; set; }
        public char PromptChar { get; set; }
        public MaskedEditTabNavigation TabNavigation { get; set; }
        /// <summary>
        /// SpinButtonDisplayStyle and SpinIncrement are only stored: this text box has no spin
        /// buttons. The real editor shows buttons that step the value by the increment.
        /// </summary>
        public ButtonDisplayStyle SpinButtonDisplayStyle { get; set; }
        public object SpinIncrement { get; set; }
        public IEditorDataFilter DataFilter { get; set; }
        public bool Nullable { get; set; }
        public string NullText { get; set; }

        public object MinValue { get { return minValue; } set { minValue = value; } }
        public object MaxValue { get { return maxValue; } set { maxValue = value; } }

        public string MaskInput
        {
            get { return maskInput; }
            set { maskInput = value; ShowValue(); }
        }

        public string FormatString
        {
            get { return formatString; }
            set { formatString = value; ShowValue(); }
        }

        public new bool ReadOnly
        {
            get { return readOnly; }
            set
            {
                if (readOnly == value) return;
                readOnly = value;
                base.ReadOnly = value;
                // Only ReadOnly raises OnPropertyChanged in this stub. The real control reports
                // changes of many of its properties this way.
                OnPropertyChanged(new PropertyChangedEventArgs(new PropChangeInfo(this, PropertyID.ReadOnly, null)));
            }
        }

        internal object ValueCore
        {
            get { return value; }
            set
            {
                object v = Normalize(value);
                bool changed = !Equals(v, this.value);
                this.value = v;
                ShowValue();
                if (changed) OnValueChanged(EventArgs.Empty);
            }
        }

        /// <summary>The value is valid when the shown text reads as a number.</summary>
        public bool IsValid { get { return string.IsNullOrWhiteSpace(Text) ? Nullable : ParseText(Text) != null; } }

        protected abstract NumericType ValueType { get; }

        /// <summary>Called when a property such as ReadOnly changed; the editors deriving from this one react here.</summary>
        protected virtual void OnPropertyChanged(PropertyChangedEventArgs e)
        {
        }

        protected virtual void OnValueChanged(EventArgs e)
        {
            if (ValueChanged != null) ValueChanged(this, e);
        }

        /// <summary>While the user types, Value follows the text; the text is formatted again when the editor is left.</summary>
        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            if (updatingText) return;
            object parsed = string.IsNullOrWhiteSpace(Text) ? (Nullable ? null : DefaultValue()) : ParseText(Text);
            if (parsed == null && !string.IsNullOrWhiteSpace(Text)) return;
            parsed = Normalize(FromShown(parsed));
            if (!Equals(parsed, value))
            {
                value = parsed;
                OnValueChanged(EventArgs.Empty);
            }
        }

        /// <summary>Entered by the user since its last validation (only then Validating and Validated come, as on the text editor).</summary>
        private bool entered;

        protected override void OnValidating(CancelEventArgs e)
        {
            if (!entered) return;
            object clamped = Clamp(value);
            if (!Equals(clamped, value)) ValueCore = clamped;
            else ShowValue();
            base.OnValidating(e);
        }

        protected override void OnValidated(EventArgs e)
        {
            if (entered) base.OnValidated(e);
            entered = false;
        }

        protected override void OnEnter(EventArgs e)
        {
            entered = true;
            base.OnEnter(e);
            if (!ReadOnly) BeginInvokeSelectAll();
        }

        private void BeginInvokeSelectAll()
        {
            if (IsHandleCreated) BeginInvoke((MethodInvoker)SelectAll);
        }

        private object DefaultValue()
        {
            return Normalize(0);
        }

        /// <summary>The value in the editor's numeric type (null only when nullable).</summary>
        internal object Normalize(object v)
        {
            if (v == null || v is DBNull || (v is string && string.IsNullOrWhiteSpace((string)v))) return Nullable ? null : ConvertTo(0);
            return ConvertTo(v);
        }

        private object ConvertTo(object v)
        {
            if (v is string) v = ParseText((string)v) ?? 0;
            switch (ValueType)
            {
                case NumericType.Integer: return Convert.ToInt32(Math.Round(Convert.ToDecimal(v, CultureInfo.CurrentCulture)));
                case NumericType.Double: return Convert.ToDouble(v, CultureInfo.CurrentCulture);
                default: return Convert.ToDecimal(v, CultureInfo.CurrentCulture);
            }
        }

        private object Clamp(object v)
        {
            if (v == null) return v;
            try
            {
                decimal d = Convert.ToDecimal(v);
                if (minValue != null && d < Convert.ToDecimal(minValue)) return ConvertTo(minValue);
                if (maxValue != null && d > Convert.ToDecimal(maxValue)) return ConvertTo(maxValue);
            }
            catch (OverflowException) { }
            return v;
        }

        private object ToShown(object v)
        {
            // This stub asks the data filter only about the display conversions and never about
            // the owner ones (EditorToOwner, OwnerToEditor), which the real editors also send to
            // it.
            if (DataFilter == null || v == null) return v;
            EditorDataFilterConvertArgs args = new EditorDataFilterConvertArgs(ConversionDirection.DisplayToEditor, v);
            object r = DataFilter.Convert(args);
            return args.Handled ? r : v;
        }

        private object FromShown(object v)
        {
            if (DataFilter == null || v == null) return v;
            EditorDataFilterConvertArgs args = new EditorDataFilterConvertArgs(ConversionDirection.EditorToDisplay, v);
            object r = DataFilter.Convert(args);
            return args.Handled ? r : v;
        }

        private void ShowValue()
        {
            updatingText = true;
            try { base.Text = Format(ToShown(value)); }
            finally { updatingText = false; }
        }

        /// <summary>The number as the mask or format string shows it.</summary>
        private string Format(object v)
        {
            if (v == null) return NullText ?? string.Empty;
            decimal d = Convert.ToDecimal(v);
            if (!string.IsNullOrEmpty(formatString) && !formatString.StartsWith("<"))
            {
                return d.ToString(formatString, CultureInfo.CurrentCulture);
            }
            Mask m = Mask.Parse(maskInput, ValueType);
            string number = d.ToString((m.Grouping ? "N" : "F") + m.Decimals, CultureInfo.CurrentCulture);
            if (m.Currency) return number + " " + CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol;
            return m.Prefix + number + m.Suffix;
        }

        /// <summary>The number in a typed text (digits, sign and decimal separator), or null.</summary>
        private static object ParseText(string text)
        {
            NumberFormatInfo nf = CultureInfo.CurrentCulture.NumberFormat;
            StringBuilder sb = new StringBuilder();
            foreach (char c in text)
            {
                if (char.IsDigit(c) || c == '-') sb.Append(c);
                else if (nf.NumberDecimalSeparator.IndexOf(c) >= 0) sb.Append(nf.NumberDecimalSeparator);
            }
            decimal d;
            if (decimal.TryParse(sb.ToString(), NumberStyles.Number, nf, out d)) return d;
            return null;
        }

        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>What a mask such as "nnn.nn\%", "-n,nnn.nn" or "{currency:-9.2}" says about decimals and literals.</summary>
        private struct Mask
        {
            public int Decimals;
            public bool Grouping, Currency;
            public string Prefix, Suffix;

            public static Mask Parse(string mask, NumericType type)
            {
                Mask m = new Mask { Prefix = string.Empty, Suffix = string.Empty };
                if (string.IsNullOrEmpty(mask))
                {
                    m.Decimals = type == NumericType.Integer ? 0 : 2;
                    m.Currency = type == NumericType.Currency;
                    m.Grouping = m.Currency;
                    return m;
                }
                if (mask.StartsWith("{"))
                {
                    string[] parts = mask.Trim('{', '}').Split(':');
                    m.Currency = parts[0].Equals("currency", StringComparison.OrdinalIgnoreCase);
                    m.Grouping = m.Currency;
                    if (parts.Length > 1)
                    {
                        string[] digits = parts[1].TrimStart('-').Split('.');
                        int dec;
                        if (digits.Length > 1 && int.TryParse(digits[1], out dec)) m.Decimals = dec;
                    }
                    return m;
                }
                bool afterPoint = false, seenDigit = false;
                StringBuilder prefix = new StringBuilder(), suffix = new StringBuilder();
                for (int i = 0; i < mask.Length; i++)
                {
                    char c = mask[i];
                    if (c == '\\' && i + 1 < mask.Length) { (seenDigit ? suffix : prefix).Append(mask[++i]); continue; }
                    if (c == 'n' || c == '#' || c == '9') { seenDigit = true; if (afterPoint) m.Decimals++; continue; }
                    if (c == '.') { afterPoint = true; continue; }
                    if (c == ',') { m.Grouping = true; continue; }
                    if (c == '-') continue;
                    (seenDigit ? suffix : prefix).Append(c);
                }
                m.Prefix = prefix.ToString();
                m.Suffix = suffix.ToString();
                return m;
            }
        }
    }

    public class UltraNumericEditor : UltraNumericEditorBase
    {
        private NumericType numericType = NumericType.Integer;

        public NumericType NumericType
        {
            get { return numericType; }
            set { numericType = value; ValueCore = ValueCore; }
        }

        protected override NumericType ValueType { get { return numericType; } }

        public object Value { get { return ValueCore; } set { ValueCore = value; } }
    }

    public class UltraCurrencyEditor : UltraNumericEditorBase
    {
        public UltraCurrencyEditor()
        {
            ValueCore = 0m;
        }

        protected override NumericType ValueType { get { return NumericType.Currency; } }

        public decimal Value { get { return ValueCore == null ? 0m : (decimal)ValueCore; } set { ValueCore = value; } }
    }

    /// <summary>Date editor on a date picker; Value is the date, or null when empty (then the picker shows no text).</summary>
    public class UltraDateTimeEditor : DateTimePicker, ISupportInitialize
    {
        private readonly AppearanceSlot appearance;
        private bool isNull;
        private bool settingNull;
        private bool readOnly;
        private string formatString;

        public UltraDateTimeEditor()
        {
            appearance = new AppearanceSlot(this, true);
            Format = DateTimePickerFormat.Short;
        }

        private bool entered;
        protected override void OnEnter(EventArgs e) { entered = true; base.OnEnter(e); }
        protected override void OnValidating(CancelEventArgs e) { if (entered) base.OnValidating(e); }
        protected override void OnValidated(EventArgs e) { if (entered) base.OnValidated(e); entered = false; }

        public AppearanceBase Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        public DefaultableBoolean UseOsThemes { get; set; }
        public bool UseAppStyling { get; set; }
        /// <summary>
        /// MaskInput is stored but not applied: input goes through the date picker's own fields,
        /// not through a mask as in the real editor.
        /// </summary>
        public string MaskInput { get; set; }
        public bool Nullable { get; set; }
        public string NullText { get; set; }
        public MaskedEditTabNavigation TabNavigation { get; set; }
        public char PromptChar { get; set; }

        public string FormatString
        {
            get { return formatString; }
            set { formatString = value; ShowFormat(); }
        }

        public bool ReadOnly
        {
            get { return readOnly; }
            // As on the combo editor, ReadOnly disables the picker instead of keeping it enabled
            // but uneditable as the real editor does.
            set { readOnly = value; Enabled = !value; }
        }

        public new object Value
        {
            get { return isNull ? null : (object)base.Value; }
            set
            {
                if (value == null || value is DBNull)
                {
                    if (isNull) return;
                    isNull = true;
                    ShowFormat();
                    settingNull = true;
                    try { OnValueChanged(EventArgs.Empty); } finally { settingNull = false; }
                    return;
                }
                DateTime d = Convert.ToDateTime(value);
                if (d < MinDate) d = MinDate;
                if (d > MaxDate) d = MaxDate;
                if (isNull && base.Value == d) OnValueChanged(EventArgs.Empty);
                else base.Value = d;
            }
        }

        public DateTime DateTime
        {
            get { return base.Value; }
            set { Value = value; }
        }

        protected override void OnValueChanged(EventArgs eventargs)
        {
            if (!settingNull && isNull) { isNull = false; ShowFormat(); }
            base.OnValueChanged(eventargs);
        }

        private void ShowFormat()
        {
            if (isNull) { CustomFormat = " "; Format = DateTimePickerFormat.Custom; }
            else if (!string.IsNullOrEmpty(formatString)) { CustomFormat = formatString; Format = DateTimePickerFormat.Custom; }
            else Format = DateTimePickerFormat.Short;
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraPictureBox : PictureBox, ISupportInitialize
    {
        private readonly AppearanceSlot appearance;

        public UltraPictureBox()
        {
            appearance = new AppearanceSlot(this, true);
        }

        /// <summary>The image shown (an Image); one larger than the box is scaled down to fit, a smaller one is centred.</summary>
        public new object Image
        {
            get { return base.Image; }
            set
            {
                Image image = value as Image;
                base.Image = image;
                // The ScaleImage property is ignored. The size mode is picked only by comparing
                // the image with the box, while the real control scales according to ScaleImage.
                SizeMode = image != null && (image.Width > Width || image.Height > Height) ? PictureBoxSizeMode.Zoom : PictureBoxSizeMode.CenterImage;
            }
        }

        public AppearanceBase Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        /// <summary>
        /// The shadow properties are only stored, and no shadow is drawn, unlike the real picture
        /// box when DrawBorderShadow is set.
        /// </summary>
        public Color BorderShadowColor { get; set; }
        public int BorderShadowDepth { get; set; }
        public bool DrawBorderShadow { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
        public bool UseAppStyling { get; set; }
        public ScaleImage ScaleImage { get; set; }
        public new UIElementBorderStyle BorderStyle { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
