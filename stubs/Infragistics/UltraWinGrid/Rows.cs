// Stand-in for the Infragistics WinForms controls: grid rows and cells over the DataGridView's rows and the bound data.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    /// <summary>The rows as the DataGridView shows them (band 0's, each followed by its child rows; without the new-row line).</summary>
    public class RowsCollection : IEnumerable
    {
        private readonly UltraGrid grid;

        internal RowsCollection(UltraGrid grid) { this.grid = grid; }

        public UltraGridBand Band { get { return grid.DisplayLayout.Bands.Count > 0 ? grid.DisplayLayout.Bands[0] : null; } }
        public UltraGridRow ParentRow { get { return null; } }

        public int Count
        {
            get { return grid.ViewRows.Count - (grid.ViewRows.Count > 0 && grid.ViewRows[grid.ViewRows.Count - 1].IsNewRow ? 1 : 0); }
        }

        public UltraGridRow this[int index]
        {
            get
            {
                if (index < 0 || index >= Count) throw new ArgumentOutOfRangeException("index");
                return grid.RowFor(grid.ViewRows[index]);
            }
        }

        public int IndexOf(UltraGridRow row) { return row == null ? -1 : row.Index; }

        /// <summary>Moves a row to another position (for a DataTable: its data row is put at that place in the table).</summary>
        public void Move(UltraGridRow row, int index) { grid.MoveRow(row, index); }
        /// <summary>
        /// ExpandAll and CollapseAll do nothing in this stub, while in Infragistics they expand or
        /// collapse the collection's rows, and with recursive also their descendants.
        /// </summary>
        public void ExpandAll(bool recursive) { }
        public void CollapseAll(bool recursive) { }

        public IEnumerator GetEnumerator()
        {
            int n = Count;
            for (int i = 0; i < n; i++) yield return this[i];
        }

        public UltraGridRow[] All
        {
            get { var list = new List<UltraGridRow>(); foreach (UltraGridRow r in this) list.Add(r); return list.ToArray(); }
        }
    }

    public class SelectedRowsCollection : IEnumerable
    {
        private readonly List<UltraGridRow> rows;
        internal SelectedRowsCollection(List<UltraGridRow> rows) { this.rows = rows; }
        public int Count { get { return rows.Count; } }
        public UltraGridRow this[int index] { get { return rows[index]; } }
        public IEnumerator GetEnumerator() { return rows.GetEnumerator(); }
    }

    public class SelectedCellsCollection : IEnumerable
    {
        private readonly List<UltraGridCell> cells;
        internal SelectedCellsCollection(List<UltraGridCell> cells) { this.cells = cells; }
        public int Count { get { return cells.Count; } }
        public UltraGridCell this[int index] { get { return cells[index]; } }
        public IEnumerator GetEnumerator() { return cells.GetEnumerator(); }
    }

    /// <summary>What is selected in the grid.</summary>
    public class Selected
    {
        private readonly UltraGrid grid;
        internal Selected(UltraGrid grid) { this.grid = grid; }

        public SelectedRowsCollection Rows
        {
            get
            {
                var list = new List<UltraGridRow>();
                foreach (DataGridViewRow r in grid.SelectedRows) if (!r.IsNewRow) list.Add(grid.RowFor(r));
                list.Sort((a, b) => a.Index.CompareTo(b.Index));
                return new SelectedRowsCollection(list);
            }
        }

        public SelectedCellsCollection Cells
        {
            get
            {
                var list = new List<UltraGridCell>();
                foreach (DataGridViewCell c in grid.SelectedCells)
                {
                    if (c.RowIndex < 0 || grid.ViewRows[c.RowIndex].IsNewRow) continue;
                    UltraGridColumn col = grid.ColumnFor(grid.Columns[c.ColumnIndex]);
                    if (col != null) list.Add(grid.RowFor(grid.ViewRows[c.RowIndex]).Cells[col]);
                }
                return new SelectedCellsCollection(list);
            }
        }
    }

    public class UltraGridRow
    {
        private readonly UltraGrid grid;
        private DataGridViewRow view;
        private readonly AppearanceSlot appearance;
        private Activation activation;
        private CellsCollection cells;
        internal CellsCollection PeekCells { get { return cells; } }

        internal UltraGridRow(UltraGrid grid, DataGridViewRow view)
        {
            this.grid = grid;
            this.view = view;
            appearance = new AppearanceSlot(ApplyAppearance);
        }

        internal DataGridViewRow View { get { return view; } set { view = value; } }
        internal UltraGrid Grid { get { return grid; } }
        internal bool Initialized { get; set; }

        /// <summary>Goes on with a new view row of its data: the states set on the row and its cells are shown on it.</summary>
        internal void Attach(DataGridViewRow v)
        {
            view = v;
            if (appearance.Peek != null) ApplyAppearance();
            if (activation != Activation.AllowEdit) Activation = activation;
            if (cells != null) foreach (UltraGridCell cell in cells.Made) cell.Attach();
        }

        public int Index { get { return view.Index; } }
        /// <summary>
        /// ListIndex is the view row's position here, the same as Index; in Infragistics it is the
        /// row's position in the bound list, which can differ from Index after sorting.
        /// </summary>
        public int ListIndex { get { return view.Index; } }
        public UltraGridBand Band { get { return grid.BandOf(this); } }
        public CellsCollection Cells { get { return cells ?? (cells = new CellsCollection(this)); } }
        public object ListObject { get { return view.DataBoundItem ?? view.Tag; } }
        /// <summary>
        /// ParentRow is always null in this stub, unlike Infragistics, where a row of a child band
        /// gives the row it belongs to.
        /// </summary>
        public UltraGridRow ParentRow { get { return null; } }
        public bool Expanded { get; set; }
        public RowsCollection ParentCollection { get { return grid.Rows; } }
        public void ExpandAll() { Expanded = true; }
        public void CollapseAll() { Expanded = false; }
        public object Tag { get; set; }
        public string Description { get; set; }
        public int Height { get { return view.Height; } set { view.Height = value; } }
        public AppearanceBase Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        /// <summary>
        /// CellAppearance is the same slot as Appearance here, so setting one replaces the other;
        /// in Infragistics they are separate appearances.
        /// </summary>
        public AppearanceBase CellAppearance { get { return Appearance; } set { Appearance = value; } }

        public bool Hidden
        {
            get { return !view.Visible; }
            set
            {
                if (value && grid.CurrentRow == view) grid.CurrentCell = null;
                view.Visible = !value;
            }
        }

        public bool Selected
        {
            get { return view.Selected; }
            set { view.Selected = value; }
        }

        /// <summary>NoEdit and Disabled make all cells of the row read-only.</summary>
        public Activation Activation
        {
            get { return activation; }
            set
            {
                activation = value;
                view.ReadOnly = value != Activation.AllowEdit;
                if (value == Activation.Disabled) view.DefaultCellStyle.ForeColor = SystemColors.GrayText;
            }
        }

        public bool Activate()
        {
            grid.ActiveRow = this;
            return true;
        }

        /// <summary>Deletes the row from the grid and its data.</summary>
        public bool Delete() { return Delete(true); }

        public bool Delete(bool displayPrompt)
        {
            return grid.DeleteRows(new[] { this }, displayPrompt);
        }

        /// <summary>Writes pending edits of the row to the data.</summary>
        public bool Update()
        {
            grid.EndEdit();
            DataRowView drv = ListObject as DataRowView;
            if (drv != null && drv.IsEdit) drv.EndEdit();
            return true;
        }

        private void ApplyAppearance()
        {
            AppearanceApplier.Apply(view.DefaultCellStyle, appearance.Peek, grid.Font);
        }
    }

    public class CellsCollection : IEnumerable
    {
        private readonly UltraGridRow row;
        private readonly Dictionary<UltraGridColumn, UltraGridCell> cells = new Dictionary<UltraGridColumn, UltraGridCell>();

        internal CellsCollection(UltraGridRow row) { this.row = row; }

        public int Count { get { return row.Band == null ? 0 : row.Band.Columns.Count; } }

        public UltraGridCell this[int index] { get { return this[row.Band.Columns[index]]; } }
        public UltraGridCell this[string key] { get { return this[row.Band.Columns[key]]; } }

        public UltraGridCell this[UltraGridColumn column]
        {
            get
            {
                UltraGridCell cell;
                if (!cells.TryGetValue(column, out cell)) { cell = new UltraGridCell(row, column); cells[column] = cell; }
                return cell;
            }
        }

        public bool Exists(string key) { return row.Band != null && row.Band.Columns.Exists(key); }
        internal IEnumerable<UltraGridCell> Made { get { return cells.Values; } }

        internal UltraGridCell Peek(UltraGridColumn column)
        {
            UltraGridCell cell;
            return cells.TryGetValue(column, out cell) ? cell : null;
        }

        public IEnumerator GetEnumerator()
        {
            if (row.Band == null) yield break;
            foreach (UltraGridColumn c in row.Band.Columns) yield return this[c];
        }
    }

    public class UltraGridCell
    {
        private readonly UltraGridRow row;
        private readonly UltraGridColumn column;
        private readonly AppearanceSlot appearance;
        private Activation activation;
        private object detachedValue;

        internal UltraGridCell(UltraGridRow row, UltraGridColumn column)
        {
            this.row = row;
            this.column = column;
            appearance = new AppearanceSlot(ApplyAppearance);
        }

        public UltraGridRow Row { get { return row; } }
        public UltraGridColumn Column { get { return column; } }
        public UltraGridBand Band { get { return column.Band; } }
        public AppearanceBase Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        internal AppearanceBase PeekAppearance { get { return appearance.Peek; } }
        public object Tag { get; set; }
        public IValueList ValueList { get; set; }
        public ColumnStyle Style { get; set; }
        public bool IsInEditMode { get { return View != null && View.IsInEditMode; } }

        internal DataGridViewCell View
        {
            get
            {
                DataGridViewColumn c = column.View;
                return c == null || c.DataGridView != row.Grid ? null : row.View.Cells[c.Index];
            }
        }

        public string ToolTipText
        {
            get { return View == null ? null : View.ToolTipText; }
            set { if (View != null) View.ToolTipText = value; }
        }

        /// <summary>Shows the states set on the cell (and a value kept outside the data) on its row's new view row.</summary>
        internal void Attach()
        {
            if (View == null) return;
            if (appearance.Peek != null) ApplyAppearance();
            if (activation != Activation.AllowEdit) Activation = activation;
            if (hidden) Hidden = true;
            if (detachedValue != null) View.Value = detachedValue;
        }

        /// <summary>Keeps a value the user entered in a cell outside the data.</summary>
        internal void Keep() { if (View != null && !column.IsBound) detachedValue = View.Value; }

        /// <summary>The value in the bound data (DataRow field), else in the DataGridView cell.</summary>
        public object Value
        {
            get
            {
                DataRowView drv = row.ListObject as DataRowView;
                if (drv != null && column.IsBound && drv.Row.Table.Columns.Contains(column.Key))
                {
                    DataRow r = drv.Row;
                    return r.RowState == DataRowState.Deleted || r.RowState == DataRowState.Detached && !drv.IsNew ? null : drv[column.Key];
                }
                DataGridViewCell cell = View;
                return cell != null ? cell.Value : detachedValue;
            }
            set
            {
                DataRowView drv = row.ListObject as DataRowView;
                if (drv != null && column.IsBound && drv.Row.Table.Columns.Contains(column.Key))
                {
                    drv.Row[column.Key] = value ?? DBNull.Value;
                    row.Grid.InvalidateRow(row.Index);
                    return;
                }
                DataGridViewCell cell = View;
                if (cell != null) cell.Value = value;
                detachedValue = value;
            }
        }


        /// <summary>A hidden cell shows nothing and takes no input.</summary>
        public bool Hidden
        {
            get { return hidden; }
            set
            {
                hidden = value;
                if (View != null) View.ReadOnly = value || activation != Activation.AllowEdit;
                row.Grid.InvalidateRow(row.Index);
            }
        }
        private bool hidden;

        /// <summary>The value as shown: mapped through the value list, formatted by the column's format; in edit mode the editor's text.</summary>
        public string Text
        {
            get { return IsInEditMode && row.Grid.EditingControl != null ? row.Grid.EditingControl.Text : row.Grid.FormatCellValue(column, ValueList ?? column.ValueList, Value); }
        }

        public bool Selected
        {
            get { return View != null && View.Selected; }
            set { if (View != null) View.Selected = value; }
        }

        public Activation Activation
        {
            get { return activation; }
            set
            {
                activation = value;
                if (View != null)
                {
                    View.ReadOnly = value != Activation.AllowEdit;
                    if (value == Activation.Disabled) View.Style.ForeColor = SystemColors.GrayText;
                }
            }
        }

        public bool Activate()
        {
            if (View == null || !View.Visible) return false;
            row.Grid.CurrentCell = View;
            return true;
        }

        /// <summary>
        /// storeInUndoStatck is ignored in this stub; in Infragistics, true records the change in
        /// the grid's undo history.
        /// </summary>
        public void SetValue(object value, bool storeInUndoStatck) { Value = value; }

        private void ApplyAppearance()
        {
            DataGridViewCell cell = View;
            if (cell != null) AppearanceApplier.Apply(cell.Style, appearance.Peek, row.Grid.Font);
        }
    }
}
