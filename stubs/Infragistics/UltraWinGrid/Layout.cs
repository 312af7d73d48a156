// Stand-in for the Infragistics WinForms controls: grid layout, bands, columns and their settings, kept as a model over a DataGridView.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Layout;

namespace Infragistics.Win.UltraWinGrid
{
    /// <summary>Settings that a layout or band passes on to its columns and rows.</summary>
    public class UltraGridOverride
    {
        private readonly Action changed;
        private readonly Dictionary<string, AppearanceSlot> appearances = new Dictionary<string, AppearanceSlot>();
        private DefaultableBoolean allowUpdate, allowDelete, rowSelectors;
        private AllowAddNew allowAddNew;
        private CellClickAction cellClickAction;
        private SelectType selectTypeRow;
        private HeaderClickAction headerClickAction;
        private AllowColSizing allowColSizing;
        private RowSizing rowSizing;

        internal UltraGridOverride(Action changed) { this.changed = changed; }

        private AppearanceBase Get(string name)
        {
            AppearanceSlot slot;
            if (!appearances.TryGetValue(name, out slot)) { slot = new AppearanceSlot(changed); appearances[name] = slot; }
            return slot.Value;
        }

        private void Set(string name, AppearanceBase value)
        {
            AppearanceSlot slot;
            if (!appearances.TryGetValue(name, out slot)) { slot = new AppearanceSlot(changed); appearances[name] = slot; }
            slot.Value = value;
        }

        internal AppearanceBase Peek(string name)
        {
            AppearanceSlot slot;
            return appearances.TryGetValue(name, out slot) ? slot.Peek : null;
        }

        private void Changed() { if (changed != null) changed(); }

        public DefaultableBoolean AllowUpdate { get { return allowUpdate; } set { allowUpdate = value; Changed(); } }
        public DefaultableBoolean AllowDelete { get { return allowDelete; } set { allowDelete = value; Changed(); } }
        public AllowAddNew AllowAddNew { get { return allowAddNew; } set { allowAddNew = value; Changed(); } }
        public DefaultableBoolean RowSelectors { get { return rowSelectors; } set { rowSelectors = value; Changed(); } }
        public CellClickAction CellClickAction { get { return cellClickAction; } set { cellClickAction = value; Changed(); } }
        public SelectType SelectTypeRow { get { return selectTypeRow; } set { selectTypeRow = value; Changed(); } }
        public HeaderClickAction HeaderClickAction { get { return headerClickAction; } set { headerClickAction = value; Changed(); } }
        public AllowColSizing AllowColSizing { get { return allowColSizing; } set { allowColSizing = value; Changed(); } }
        public RowSizing RowSizing { get { return rowSizing; } set { rowSizing = value; Changed(); } }
        /// <summary>
        /// From here to SpecialRowSeparator the settings are only stored: unlike the properties
        /// above, setting them does not call Changed, while in the library such a change takes
        /// effect on the grid at once.
        /// </summary>
        public SelectType SelectTypeCol { get; set; }
        public SelectType SelectTypeCell { get; set; }
        public AllowColMoving AllowColMoving { get; set; }
        public AllowColSwapping AllowColSwapping { get; set; }
        public AllowGroupMoving AllowGroupMoving { get; set; }
        public AllowGroupSwapping AllowGroupSwapping { get; set; }
        public AllowMultiCellOperation AllowMultiCellOperations { get; set; }
        public AllowRowSummaries AllowRowSummaries { get; set; }
        public DefaultableBoolean AllowGroupBy { get; set; }
        public DefaultableBoolean AllowRowFiltering { get; set; }
        public RowLayoutSizing AllowRowLayoutCellSizing { get; set; }
        public GridBagLayoutAllowSpanSizing AllowRowLayoutCellSpanSizing { get; set; }
        public GridBagLayoutAllowMoving AllowRowLayoutColMoving { get; set; }
        public RowLayoutSizing AllowRowLayoutLabelSizing { get; set; }
        public GridBagLayoutAllowSpanSizing AllowRowLayoutLabelSpanSizing { get; set; }
        public UIElementBorderStyle BorderStyleRow { get; set; }
        public UIElementBorderStyle BorderStyleCell { get; set; }
        public int CellPadding { get; set; }
        public CellDisplayStyle CellDisplayStyle { get; set; }
        public FixedRowIndicator FixedRowIndicator { get; set; }
        public HeaderStyle HeaderStyle { get; set; }
        public MergedCellStyle MergedCellStyle { get; set; }
        public SummaryDisplayAreas SummaryDisplayArea { get; set; }
        public DefaultableBoolean SummaryFooterCaptionVisible { get; set; }
        public TipStyle TipStyleScroll { get; set; }
        public SupportDataErrorInfo SupportDataErrorInfo { get; set; }
        public GroupByRowExpansionStyle GroupByRowExpansionStyle { get; set; }
        public SpecialRowSeparator SpecialRowSeparator { get; set; }

        public AppearanceBase ActiveCellAppearance { get { return Get("ActiveCell"); } set { Set("ActiveCell", value); } }
        public AppearanceBase ActiveRowAppearance { get { return Get("ActiveRow"); } set { Set("ActiveRow", value); } }
        public AppearanceBase CardAreaAppearance { get { return Get("CardArea"); } set { Set("CardArea", value); } }
        public AppearanceBase CellAppearance { get { return Get("Cell"); } set { Set("Cell", value); } }
        public AppearanceBase FixedHeaderAppearance { get { return Get("FixedHeader"); } set { Set("FixedHeader", value); } }
        public AppearanceBase FixedRowAppearance { get { return Get("FixedRow"); } set { Set("FixedRow", value); } }
        public AppearanceBase GroupByRowAppearance { get { return Get("GroupByRow"); } set { Set("GroupByRow", value); } }
        public AppearanceBase HeaderAppearance { get { return Get("Header"); } set { Set("Header", value); } }
        public AppearanceBase RowAppearance { get { return Get("Row"); } set { Set("Row", value); } }
        public AppearanceBase SummaryFooterAppearance { get { return Get("SummaryFooter"); } set { Set("SummaryFooter", value); } }
        public AppearanceBase TemplateAddRowAppearance { get { return Get("TemplateAddRow"); } set { Set("TemplateAddRow", value); } }
    }

    public class GroupByBox
    {
        private readonly AppearanceSlot appearance = new AppearanceSlot(null, false), promptAppearance = new AppearanceSlot(null, false), bandLabelAppearance = new AppearanceSlot(null, false);

        public bool Hidden { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public AppearanceBase Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        public AppearanceBase PromptAppearance { get { return promptAppearance.Value; } set { promptAppearance.Value = value; } }
        public AppearanceBase BandLabelAppearance { get { return bandLabelAppearance.Value; } set { bandLabelAppearance.Value = value; } }
    }

    public class EmptyRowSettings
    {
        private readonly AppearanceSlot cellAppearance = new AppearanceSlot(null, false);
        public AppearanceBase CellAppearance { get { return cellAppearance.Value; } set { cellAppearance.Value = value; } }
    }

    /// <summary>The bands a layout keeps from its designer code; they are matched to the data when the grid binds.</summary>
    public class BandsSerializer
    {
        private readonly UltraGridLayout layout;
        internal BandsSerializer(UltraGridLayout layout) { this.layout = layout; }
        public void Add(UltraGridBand band) { layout.AddSerializedBand(band); }
    }

    public class BandsCollection : IEnumerable
    {
        private readonly List<UltraGridBand> bands = new List<UltraGridBand>();

        internal List<UltraGridBand> List { get { return bands; } }
        public int Count { get { return bands.Count; } }
        public UltraGridBand this[int index] { get { return bands[index]; } }
        /// <summary>
        /// An unknown key gives null here, and Exists works by testing for that null; the library's
        /// keyed indexer throws for an unknown key, as ColumnsCollection's does below.
        /// </summary>
        public UltraGridBand this[string key] { get { return bands.Find(b => string.Equals(b.Key, key, StringComparison.OrdinalIgnoreCase)); } }
        public bool Exists(string key) { return this[key] != null; }
        public IEnumerator GetEnumerator() { return bands.GetEnumerator(); }
    }

    /// <summary>The look and behaviour settings of a grid.</summary>
    public class UltraGridLayout
    {
        private readonly UltraGrid grid;
        private readonly AppearanceSlot appearance;
        private readonly BandsCollection bands = new BandsCollection();
        private readonly List<UltraGridBand> serializedBands = new List<UltraGridBand>();

        internal UltraGridLayout(UltraGrid grid)
        {
            this.grid = grid;
            appearance = new AppearanceSlot(Changed);
            Override = new UltraGridOverride(Changed);
            BandsSerializer = new BandsSerializer(this);
            GroupByBox = new GroupByBox();
            EmptyRowSettings = new EmptyRowSettings();
            ValueLists = new ValueListsCollection();
            MaxColScrollRegions = MaxRowScrollRegions = 10;
        }

        internal UltraGrid Grid { get { return grid; } }
        private void Changed() { if (grid != null) grid.ApplyLayout(); }

        public UltraGridOverride Override { get; private set; }
        public BandsCollection Bands { get { return bands; } }
        public BandsSerializer BandsSerializer { get; private set; }
        public GroupByBox GroupByBox { get; private set; }
        public EmptyRowSettings EmptyRowSettings { get; private set; }
        public ValueListsCollection ValueLists { get; private set; }
        public AppearanceBase Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        internal AppearanceBase PeekAppearance { get { return appearance.Peek; } }
        /// <summary>
        /// Only Appearance and AutoFitStyle call Changed; these settings and the ones down to the
        /// colour resets are only stored, so changing them does not re-apply the layout.
        /// </summary>
        public UIElementBorderStyle BorderStyle { get; set; }
        public DefaultableBoolean CaptionVisible { get; set; }
        public DefaultableBoolean ColumnChooserEnabled { get; set; }
        public int MaxColScrollRegions { get; set; }
        public int MaxRowScrollRegions { get; set; }
        public int InterBandSpacing { get; set; }
        public RowConnectorStyle RowConnectorStyle { get; set; }
        public ScrollBounds ScrollBounds { get; set; }
        public ScrollStyle ScrollStyle { get; set; }
        public Scrollbars Scrollbars { get; set; }
        public ViewStyle ViewStyle { get; set; }
        public ViewStyleBand ViewStyleBand { get; set; }
        public TabNavigation TabNavigation { get; set; }
        public bool UseFixedHeaders { get; set; }
        public Color DefaultSelectedBackColor { get; set; }
        public Color DefaultSelectedForeColor { get; set; }
        public void ResetDefaultSelectedBackColor() { DefaultSelectedBackColor = Color.Empty; }
        public void ResetDefaultSelectedForeColor() { DefaultSelectedForeColor = Color.Empty; }

        private AutoFitStyle autoFitStyle;
        public AutoFitStyle AutoFitStyle { get { return autoFitStyle; } set { autoFitStyle = value; Changed(); } }

        public UltraGridRow ActiveRow { get { return grid == null ? null : grid.ActiveRow; } }

        internal void AddSerializedBand(UltraGridBand band)
        {
            serializedBands.Add(band);
            band.Layout = this;
            if (!bands.List.Contains(band)) bands.List.Add(band);
        }

        /// <summary>The band for a data list: the latest one added with its key or without a key (else the one at its position), or a new one.</summary>
        internal UltraGridBand BandFor(string key, int index)
        {
            UltraGridBand band = null;
            for (int i = serializedBands.Count - 1; i >= 0 && band == null; i--)
            {
                UltraGridBand b = serializedBands[i];
                if (string.Equals(b.Key, key, StringComparison.OrdinalIgnoreCase) || (string.IsNullOrEmpty(b.Key) && index == 0)) band = b;
            }
            if (band == null && index < serializedBands.Count) band = serializedBands[index];
            if (band == null) band = new UltraGridBand(key, index - 1);
            if (string.IsNullOrEmpty(band.Key)) band.Key = key;
            serializedBands.RemoveAll(b => b != band && string.Equals(b.Key, band.Key, StringComparison.OrdinalIgnoreCase));
            band.Layout = this;
            return band;
        }

        internal void SetBands(List<UltraGridBand> newBands)
        {
            bands.List.Clear();
            bands.List.AddRange(newBands);
            for (int i = 0; i < newBands.Count; i++) newBands[i].Index = i;
        }
    }

    public class HeaderBase
    {
        private readonly AppearanceSlot appearance;
        internal HeaderBase(Action changed) { appearance = new AppearanceSlot(changed); }
        public AppearanceBase Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        internal AppearanceBase PeekAppearance { get { return appearance.Peek; } }
        public virtual string Caption { get; set; }
        public string ToolTipText { get; set; }
        public bool Fixed { get; set; }
    }

    public class BandHeader : HeaderBase
    {
        internal BandHeader(Action changed) : base(changed) { }
    }

    public class ColumnHeader : HeaderBase
    {
        private readonly UltraGridColumn column;
        private string caption;
        private int visiblePosition = -1;

        internal ColumnHeader(UltraGridColumn column) : base(column.Apply) { this.column = column; }

        public UltraGridColumn Column { get { return column; } }
        public override string Caption { get { return caption ?? column.Key; } set { caption = value; column.Apply(); } }
        internal bool HasCaption { get { return caption != null; } }
        public int VisiblePosition { get { return visiblePosition; } set { visiblePosition = value; column.Apply(); } }
    }

    public class RowLayoutColumnInfo
    {
        public Size PreferredCellSize { get; set; }
    }

    public class SummarySettingsCollection : IEnumerable
    {
        private readonly List<SummarySettings> list = new List<SummarySettings>();
        internal UltraGridBand Band { get; set; }

        public int Count { get { return list.Count; } }
        public SummarySettings this[int index] { get { return list[index]; } }
        /// <summary>
        /// Keys are compared case-sensitively here and an unknown key gives null, unlike the
        /// case-insensitive band and column lookups in this file; the library's keyed indexers
        /// throw instead.
        /// </summary>
        public SummarySettings this[string key] { get { return list.Find(s => s.Key == key); } }

        public SummarySettings Add(SummarySettings s) { s.Band = Band; list.Add(s); return s; }
        public void AddRange(SummarySettings[] items) { foreach (SummarySettings s in items) Add(s); }

        public SummarySettings Add(SummaryType type, UltraGridColumn column)
        {
            return Add(new SummarySettings { SummaryType = type, SourceColumn = column });
        }

        public SummarySettings Add(string key, SummaryType type, UltraGridColumn column)
        {
            return Add(new SummarySettings { Key = key, SummaryType = type, SourceColumn = column });
        }

        public SummarySettings Add(string key, SummaryType type, UltraGridColumn column, SummaryPosition position)
        {
            return Add(new SummarySettings { Key = key, SummaryType = type, SourceColumn = column, SummaryPosition = position });
        }

        public void Clear() { list.Clear(); }
        public IEnumerator GetEnumerator() { return list.GetEnumerator(); }
    }

    /// <summary>A total (sum, count, ...) over a column of a band.</summary>
    public class SummarySettings
    {
        private readonly AppearanceSlot appearance = new AppearanceSlot(null, false), groupByAppearance = new AppearanceSlot(null, false);
        private string sourceColumnKey;
        private UltraGridColumn sourceColumn;

        public SummarySettings() { DisplayFormat = "{0}"; }

        /// <summary>Designer form: key, type, formula, source column (key, index, bound, band key, band index), position, position column (key, index, bound).</summary>
        public SummarySettings(string key, SummaryType summaryType, string formula, string sourceColumnKey, int sourceColumnIndex, bool sourceColumnIsBound,
            string bandKey, int bandIndex, SummaryPosition summaryPosition, string summaryPositionColumnKey, int summaryPositionColumnIndex, bool summaryPositionColumnIsBound)
            : this()
        {
            // Only key, type, formula, source column key and position are kept; the source
            // column's index and bound flag, the band key and index and all three position-column
            // arguments are ignored, so SourceColumn is found only by its key once the settings
            // join a band.
            Key = key;
            SummaryType = summaryType;
            Formula = formula;
            this.sourceColumnKey = sourceColumnKey;
            SummaryPosition = summaryPosition;
        }

        public string Key { get; set; }
        public SummaryType SummaryType { get; set; }
        public string Formula { get; set; }
        public string DisplayFormat { get; set; }
        public SummaryPosition SummaryPosition { get; set; }
        public SummaryDisplayAreas SummaryDisplayArea { get; set; }
        public bool Hidden { get; set; }
        public DefaultableBoolean ShowCalculatingText { get; set; }
        public object Tag { get; set; }
        public UltraGridBand Band { get; internal set; }
        public AppearanceBase Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        public AppearanceBase GroupBySummaryValueAppearance { get { return groupByAppearance.Value; } set { groupByAppearance.Value = value; } }

        public UltraGridColumn SourceColumn
        {
            get { return sourceColumn ?? (Band != null && sourceColumnKey != null && Band.Columns.Exists(sourceColumnKey) ? Band.Columns[sourceColumnKey] : null); }
            set { sourceColumn = value; }
        }

    }

    public class ColumnsCollection : IEnumerable
    {
        private readonly UltraGridBand band;
        private readonly List<UltraGridColumn> columns = new List<UltraGridColumn>();

        internal ColumnsCollection(UltraGridBand band) { this.band = band; }

        internal List<UltraGridColumn> List { get { return columns; } }
        public int Count { get { return columns.Count; } }
        public UltraGridColumn this[int index] { get { return columns[index]; } }

        public UltraGridColumn this[string key]
        {
            get
            {
                UltraGridColumn c = Find(key);
                if (c == null) throw new ArgumentException("Key not found: " + key, "key");
                return c;
            }
        }

        internal UltraGridColumn Find(string key)
        {
            return columns.Find(c => string.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase));
        }

        public bool Exists(string key) { return Find(key) != null; }
        public int IndexOf(UltraGridColumn column) { return columns.IndexOf(column); }
        public int IndexOf(string key) { return columns.FindIndex(c => string.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase)); }

        /// <summary>Adds an unbound column.</summary>
        public UltraGridColumn Add(string key) { return Add(key, key); }

        public UltraGridColumn Add(string key, string caption)
        {
            UltraGridColumn c = new UltraGridColumn(key) { IsBound = false };
            c.Header.Caption = caption;
            Add(c);
            if (band.Grid != null) band.Grid.AddUnboundColumn(c);
            return c;
        }

        /// <summary>Adds an unbound column at the given position.</summary>
        public UltraGridColumn Insert(int index, string key)
        {
            UltraGridColumn c = new UltraGridColumn(key) { IsBound = false };
            c.Band = band;
            columns.Insert(Math.Min(Math.Max(index, 0), columns.Count), c);
            for (int i = 0; i < columns.Count; i++) columns[i].Index = i;
            if (band.Grid != null) band.Grid.AddUnboundColumn(c, index);
            return c;
        }

        internal void Add(UltraGridColumn column)
        {
            column.Band = band;
            column.Index = columns.Count;
            columns.Add(column);
        }

        public void AddRange(object[] items)
        {
            foreach (object o in items) { UltraGridColumn c = o as UltraGridColumn; if (c != null) Add(c); }
        }

        public void Remove(UltraGridColumn column) { columns.Remove(column); if (band.Grid != null) band.Grid.RemoveColumn(column); }
        public void Remove(string key) { UltraGridColumn c = Find(key); if (c != null) Remove(c); }
        public IEnumerator GetEnumerator() { return columns.GetEnumerator(); }
    }

    /// <summary>One list of the grid's data (band 0: the bound table; further bands: its child relations).</summary>
    public class UltraGridBand
    {
        private readonly ColumnsCollection columns;
        private readonly SummarySettingsCollection summaries = new SummarySettingsCollection();
        private bool colHeadersVisible = true;
        private int colHeaderLines = 1;

        public UltraGridBand(string key, int parentIndex)
        {
            Key = key;
            ParentIndex = parentIndex;
            columns = new ColumnsCollection(this);
            summaries.Band = this;
            Override = new UltraGridOverride(Changed);
            Header = new BandHeader(Changed);
            Expandable = true;
        }

        internal UltraGridLayout Layout { get; set; }
        internal UltraGrid Grid { get { return Layout == null ? null : Layout.Grid; } }
        internal int ParentIndex { get; private set; }
        private void Changed() { if (Grid != null) Grid.ApplyLayout(); }

        public string Key { get; set; }
        public int Index { get; internal set; }
        public ColumnsCollection Columns { get { return columns; } }
        public UltraGridOverride Override { get; private set; }
        public BandHeader Header { get; private set; }
        public SummarySettingsCollection Summaries { get { return summaries; } }
        public string SummaryFooterCaption { get; set; }
        public bool Expandable { get; set; }
        public bool Hidden { get; set; }
        public int ColHeaderLines { get { return colHeaderLines; } set { colHeaderLines = value; Changed(); } }
        public RowLayoutStyle RowLayoutStyle { get; set; }
        public bool ColHeadersVisible { get { return colHeadersVisible; } set { colHeadersVisible = value; Changed(); } }

        /// <summary>The columns the rows are sorted by.</summary>
        public SortedColumnsCollection SortedColumns { get { return sortedColumns ?? (sortedColumns = new SortedColumnsCollection(this)); } }
        private SortedColumnsCollection sortedColumns;

        /// <summary>Adds a new row to the bound data and returns it.</summary>
        public UltraGridRow AddNew()
        {
            if (Grid == null) throw new InvalidOperationException("The band is not shown by a grid.");
            return Grid.AddNewRow();
        }
    }

    public class SortedColumnsCollection : IEnumerable
    {
        private readonly UltraGridBand band;
        private readonly List<UltraGridColumn> columns = new List<UltraGridColumn>();

        internal SortedColumnsCollection(UltraGridBand band) { this.band = band; }

        public int Count { get { return columns.Count; } }
        public UltraGridColumn this[int index] { get { return columns[index]; } }

        /// <summary>Sorts the grid's rows by the column (the data itself keeps its order).</summary>
        public int Add(string key, bool descending)
        {
            return Add(band.Columns[key], descending);
        }

        /// <summary>
        /// The column is moved to the front and 0 is always returned, so the column added last sits
        /// at index 0; the library appends the column and returns its index.
        /// </summary>
        public int Add(UltraGridColumn column, bool descending)
        {
            columns.Remove(column);
            columns.Insert(0, column);
            column.SortDescending = descending;
            if (band.Grid != null) band.Grid.SortBy(column, descending);
            return 0;
        }

        /// <summary>
        /// Only this list is emptied: unlike Add, nothing is passed to the grid and the columns
        /// keep their SortDescending, while in the library clearing also drops the rows' sort.
        /// </summary>
        public void Clear() { columns.Clear(); }
        public IEnumerator GetEnumerator() { return columns.GetEnumerator(); }
    }

    /// <summary>A grid column: its settings are kept here and shown by the DataGridView column it is joined to.</summary>
    public class UltraGridColumn
    {
        private readonly AppearanceSlot cellAppearance;
        private bool hidden;
        private int width;
        private string format;
        private Activation cellActivation;
        private ColumnStyle style;
        private IValueList valueList;
        private CellClickAction cellClickAction;
        private ColumnAutoSizeMode autoSizeMode;
        private SortIndicator sortIndicator;
        private EditorWithMask editor;

        public UltraGridColumn(string key)
        {
            Key = key;
            IsBound = true;
            Header = new ColumnHeader(this);
            cellAppearance = new AppearanceSlot(Apply);
            RowLayoutColumnInfo = new RowLayoutColumnInfo();
            PromptChar = '_';
        }

        /// <summary>
        /// The index and parent-column arguments are ignored; Index is set only when a
        /// ColumnsCollection adds or inserts the column.
        /// </summary>
        public UltraGridColumn(string key, int index, bool isBound) : this(key) { IsBound = isBound; }
        public UltraGridColumn(string key, int index, int? parentColumn, bool isBound) : this(key) { IsBound = isBound; }

        /// <summary>The DataGridView column showing this column, once the grid is bound.</summary>
        internal DataGridViewColumn View { get; set; }

        public string Key { get; set; }
        public int Index { get; internal set; }
        public bool IsBound { get; internal set; }
        public UltraGridBand Band { get; internal set; }
        public ColumnHeader Header { get; private set; }
        public RowLayoutColumnInfo RowLayoutColumnInfo { get; private set; }
        /// <summary>Type of the values; an unbound bool column shows check boxes.</summary>
        public Type DataType
        {
            get { return dataType; }
            set
            {
                dataType = value;
                if (!IsBound && View != null && Band != null && Band.Grid != null) Band.Grid.RecreateUnboundColumn(this);
            }
        }
        private Type dataType;
        public AppearanceBase CellAppearance { get { return cellAppearance.Value; } set { cellAppearance.Value = value; } }
        internal AppearanceBase PeekCellAppearance { get { return cellAppearance.Peek; } }
        /// <summary>
        /// From here to SortDescending the values are only stored: Apply does not put any of them
        /// on the DataGridView column.
        /// </summary>
        public ButtonDisplayStyle ButtonDisplayStyle { get; set; }
        public object MinValue { get; set; }
        public object MaxValue { get; set; }
        public string MaskInput { get; set; }
        public char PromptChar { get; set; }
        public string NullText { get; set; }
        public int MaxLength { get; set; }
        public int ColSpan { get; set; }
        public DefaultableBoolean AllowGroupBy { get; set; }
        public DefaultableBoolean AllowRowFiltering { get; set; }
        public AllowRowSummaries AllowRowSummaries { get; set; }
        public AutoCompleteMode AutoCompleteMode { get; set; }
        public DefaultableBoolean AutoSizeEdit { get; set; }
        public IFormatProvider FormatInfo { get; set; }
        public object Tag { get; set; }
        internal bool SortDescending { get; set; }

        public bool Hidden { get { return hidden; } set { hidden = value; Apply(); } }
        public int Width { get { return View != null ? View.Width : width; } set { width = value; Apply(); } }
        public string Format { get { return format; } set { format = value; Apply(); } }
        public Activation CellActivation { get { return cellActivation; } set { cellActivation = value; Apply(); } }
        public CellClickAction CellClickAction { get { return cellClickAction; } set { cellClickAction = value; Apply(); } }
        public ColumnStyle Style { get { return style; } set { style = value; Apply(); } }
        public IValueList ValueList { get { return valueList; } set { valueList = value; Apply(); } }
        public ColumnAutoSizeMode AutoSizeMode { get { return autoSizeMode; } set { autoSizeMode = value; Apply(); } }
        public SortIndicator SortIndicator { get { return sortIndicator; } set { sortIndicator = value; Apply(); } }

        /// <summary>The editor that checks the input of this column's cells.</summary>
        public EditorWithMask Editor { get { return editor ?? (editor = new EditorWithMask()); } }
        internal EditorWithMask PeekEditor { get { return editor; } }

        /// <summary>Shows the settings on the DataGridView column.</summary>
        internal void Apply()
        {
            DataGridViewColumn v = View;
            if (v == null || v.DataGridView == null) return;
            UltraGrid grid = (UltraGrid)v.DataGridView;
            v.Visible = !hidden;
            if (width > 0 && v.Width != width)
            {
                // A grid column may be narrower than the view's default minimum (the view needs 2).
                if (width < v.MinimumWidth) v.MinimumWidth = Math.Max(2, width);
                v.Width = Math.Max(width, v.MinimumWidth);
            }
            v.HeaderText = Header.Caption;
            if (Header.VisiblePosition >= 0 && Header.VisiblePosition < grid.Columns.Count) v.DisplayIndex = Header.VisiblePosition;
            string fmt = format;
            if (string.IsNullOrEmpty(fmt) && (style == ColumnStyle.Currency || style == ColumnStyle.CurrencyNonNegative || style == ColumnStyle.CurrencyPositive)) fmt = "C2";
            v.DefaultCellStyle.Format = fmt ?? string.Empty;
            v.ReadOnly = cellActivation != Activation.AllowEdit || cellClickAction == CellClickAction.RowSelect;
            // Mono's view leaves an edit begun as it bound (its first cell) open when the column is hidden or made read-only.
            if ((hidden || v.ReadOnly) && grid.IsCurrentCellInEditMode && grid.CurrentCell.OwningColumn == v) grid.CancelEdit();
            // Disabled is shown here as read-only cells with gray text, which can still become the
            // current cell; in the library a disabled cell cannot be activated.
            if (cellActivation == Activation.Disabled) v.DefaultCellStyle.ForeColor = SystemColors.GrayText;
            AppearanceApplier.Apply(v.DefaultCellStyle, cellAppearance.Peek, grid.Font);
            AppearanceBase header = Header.PeekAppearance;
            if (header != null && (header.TextHAlign != HAlign.Default || header.TextVAlign != VAlign.Default))
            {
                v.HeaderCell.Style.Alignment = (DataGridViewContentAlignment)(int)AppearanceApplier.ToContentAlignment(header.TextHAlign, header.TextVAlign, ContentAlignment.MiddleLeft);
            }
            if (autoSizeMode == ColumnAutoSizeMode.AllRowsInBand) v.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
            v.SortMode = sortIndicator == SortIndicator.Disabled ? DataGridViewColumnSortMode.NotSortable : v.SortMode;
            grid.Invalidate();
        }
    }
}
