// Stands in for the DevExpress WinForms grid (XtraGrid: GridControl, GridView, GridColumn, their
// options and event arguments). GridControl shows its GridView on a plain DataGridView bound to the
// data source's DataView; a row handle is the row's index in that DataView.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid
{
    public class GridControl : Control, ISupportInitialize
    {
        public const int InvalidRowHandle = int.MinValue;
        // Its own BindingContext binds the rows even before the control is on a form.
        internal readonly DataGridView Grid = new DataGridView
        {
            Dock = DockStyle.Fill, AllowUserToAddRows = false, AutoGenerateColumns = false,
            SelectionMode = DataGridViewSelectionMode.FullRowSelect, MultiSelect = false,
            BindingContext = new BindingContext()
        };
        GridView mainView;
        object dataSource;

        public GridControl()
        {
            Controls.Add(Grid);
            Grid.DataError += (s, e) => e.ThrowException = false;
        }

        // Mono's DataGridView loses rows when it is too small to show its current row.
        protected override Size DefaultSize => new Size(400, 200);

        public GridView MainView
        {
            get => mainView;
            set { mainView = value; if (value != null && value.GridControl != this) value.GridControl = this; }
        }

        // A DataTable or a DataView.
        public object DataSource
        {
            get => dataSource;
            set { dataSource = value; mainView?.Bind(); }
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace DevExpress.XtraGrid.Columns
{
    public class GridColumn
    {
        internal readonly DataGridViewTextBoxColumn Column = new DataGridViewTextBoxColumn();
        string name;

        public GridColumn()
        {
            AppearanceCell.Changed += (s, e) => Apply();
            DisplayFormat.Changed += (s, e) => Apply();
            OptionsColumn.Changed += (s, e) => Apply();
        }

        public GridView View { get; internal set; }
        public string FieldName { get => Column.DataPropertyName; set => Column.DataPropertyName = value; }
        // Unless set, a column's name is its field name.
        public string Name { get => string.IsNullOrEmpty(name) ? FieldName : name; set { name = value; Column.Name = value; } }
        public string Caption { get => Column.HeaderText; set => Column.HeaderText = value; }
        public bool Visible { get => Column.Visible; set => Column.Visible = value; }
        // A width under the column's minimum is taken as the minimum, as the real grid does.
        public int Width { get => Column.Width; set => Column.Width = Math.Max(value, Column.MinimumWidth); }
        public AppearanceObject AppearanceCell { get; } = new AppearanceObject();
        public FormatInfo DisplayFormat { get; } = new FormatInfo();
        public OptionsColumn OptionsColumn { get; } = new OptionsColumn();
        public RepositoryItem ColumnEdit { get; set; }

        // -1 hides the column; 0, 1, ... show it in that order.
        public int VisibleIndex
        {
            get => Visible ? Column.DisplayIndex : -1;
            set
            {
                Visible = value >= 0;
                if (value >= 0 && Column.DataGridView != null) Column.DisplayIndex = Math.Min(value, Column.DataGridView.Columns.Count - 1);
            }
        }

        void Apply()
        {
            var st = Column.DefaultCellStyle;
            st.Font = AppearanceCell.Font;
            st.ForeColor = AppearanceCell.ForeColor;
            st.BackColor = AppearanceCell.BackColor;
            var h = AppearanceCell.TextOptions.HAlignment;
            st.Alignment = h == HorzAlignment.Far ? DataGridViewContentAlignment.MiddleRight
                : h == HorzAlignment.Center ? DataGridViewContentAlignment.MiddleCenter : DataGridViewContentAlignment.MiddleLeft;
            st.Format = DisplayFormat.FormatString;
            Column.ReadOnly = !OptionsColumn.AllowEdit;
            View?.FitRows();
        }
    }

    public class OptionsColumn
    {
        bool allowEdit = true;
        internal event EventHandler Changed;
        public bool AllowEdit { get => allowEdit; set { allowEdit = value; Changed?.Invoke(this, EventArgs.Empty); } }
    }

    public class GridColumnCollection : IEnumerable<GridColumn>
    {
        readonly List<GridColumn> items = new List<GridColumn>();
        readonly GridView view;
        internal GridColumnCollection(GridView view) { this.view = view; }

        public int Count => items.Count;
        public GridColumn this[int index] => items[index];
        // By field name, as DevExpress looks columns up.
        public GridColumn this[string fieldName] => items.Find(c => c.FieldName == fieldName) ?? items.Find(c => c.Name == fieldName);

        public void Add(GridColumn column)
        {
            items.Add(column);
            column.View = view;
            view.Grid?.Columns.Add(column.Column);
        }

        public GridColumn AddVisible(string fieldName, string caption)
        {
            var c = new GridColumn { FieldName = fieldName, Caption = caption, Visible = true };
            Add(c);
            return c;
        }

        public void Clear()
        {
            foreach (var c in items) view.Grid?.Columns.Remove(c.Column);
            items.Clear();
        }

        public IEnumerator<GridColumn> GetEnumerator() => items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => items.GetEnumerator();
    }
}

namespace DevExpress.XtraGrid.Views.Base
{
    public class CellValueChangedEventArgs : EventArgs
    {
        public CellValueChangedEventArgs(int rowHandle, GridColumn column, object value) { RowHandle = rowHandle; Column = column; Value = value; }
        public int RowHandle { get; }
        public GridColumn Column { get; }
        public object Value { get; }
    }

    public class FocusedRowChangedEventArgs : EventArgs
    {
        public FocusedRowChangedEventArgs(int prevFocusedRowHandle, int focusedRowHandle) { PrevFocusedRowHandle = prevFocusedRowHandle; FocusedRowHandle = focusedRowHandle; }
        public int PrevFocusedRowHandle { get; }
        public int FocusedRowHandle { get; }
    }

    public class FocusedColumnChangedEventArgs : EventArgs
    {
        public FocusedColumnChangedEventArgs(GridColumn prevFocusedColumn, GridColumn focusedColumn) { PrevFocusedColumn = prevFocusedColumn; FocusedColumn = focusedColumn; }
        public GridColumn PrevFocusedColumn { get; }
        public GridColumn FocusedColumn { get; }
    }

    public delegate void CellValueChangedEventHandler(object sender, CellValueChangedEventArgs e);
    public delegate void FocusedRowChangedEventHandler(object sender, FocusedRowChangedEventArgs e);
    public delegate void FocusedColumnChangedEventHandler(object sender, FocusedColumnChangedEventArgs e);
}

namespace DevExpress.XtraGrid.Views.Grid
{
    public enum GridMultiSelectMode { RowSelect, CellSelect }

    public class RowCellClickEventArgs : EventArgs
    {
        public RowCellClickEventArgs(int rowHandle, GridColumn column) { RowHandle = rowHandle; Column = column; }
        public int RowHandle { get; }
        public GridColumn Column { get; }
    }

    public class RowCellStyleEventArgs : EventArgs
    {
        public RowCellStyleEventArgs(int rowHandle, GridColumn column, AppearanceObject appearance) { RowHandle = rowHandle; Column = column; Appearance = appearance; }
        public int RowHandle { get; }
        public GridColumn Column { get; }
        public AppearanceObject Appearance { get; }
    }

    public delegate void RowCellClickEventHandler(object sender, RowCellClickEventArgs e);
    public delegate void RowCellStyleEventHandler(object sender, RowCellStyleEventArgs e);

    public class GridOptionsView
    {
        public bool ShowGroupPanel { get; set; } = true;
    }

    public class GridOptionsSelection
    {
        bool multiSelect;
        GridMultiSelectMode mode;
        internal event EventHandler Changed;
        public bool MultiSelect { get => multiSelect; set { multiSelect = value; Changed?.Invoke(this, EventArgs.Empty); } }
        public GridMultiSelectMode MultiSelectMode { get => mode; set { mode = value; Changed?.Invoke(this, EventArgs.Empty); } }
    }

    public class GridViewAppearances
    {
        public AppearanceObject SelectedRow { get; } = new AppearanceObject();
    }

    public class GridView : Component, ISupportInitialize
    {
        GridControl gridControl;
        DataView list;
        int focusedRow = GridControl.InvalidRowHandle;
        GridColumn focusedColumn;
        int rowHeight = -1;
        bool syncing, setting, committing;

        public GridView()
        {
            Columns = new GridColumnCollection(this);
            OptionsSelection.Changed += (s, e) => ApplySelectionMode();
            Appearance.SelectedRow.Changed += (s, e) => { if (Grid != null) Grid.DefaultCellStyle.SelectionBackColor = Appearance.SelectedRow.BackColor; };
        }

        public GridView(GridControl grid) : this() { GridControl = grid; }

        public event CellValueChangedEventHandler CellValueChanged;
        public event FocusedRowChangedEventHandler FocusedRowChanged;
        public event FocusedColumnChangedEventHandler FocusedColumnChanged;
        public event RowCellClickEventHandler RowCellClick;
        public event RowCellStyleEventHandler RowCellStyle;
        public event KeyEventHandler KeyDown;
        public event EventHandler Click;
        public event EventHandler DoubleClick;

        public GridColumnCollection Columns { get; }
        public GridOptionsView OptionsView { get; } = new GridOptionsView();
        public GridOptionsSelection OptionsSelection { get; } = new GridOptionsSelection();
        public GridViewAppearances Appearance { get; } = new GridViewAppearances();
        public string GroupPanelText { get; set; } = "";
        internal DataGridView Grid => gridControl?.Grid;
        public object DataSource => list;
        public int RowCount => list?.Count ?? 0;

        public GridControl GridControl
        {
            get => gridControl;
            set
            {
                if (gridControl == value) return;
                gridControl = value;
                if (value.MainView != this) value.MainView = this;
                Attach();
            }
        }

        public int RowHeight
        {
            get => rowHeight;
            set { rowHeight = value; FitRows(); }
        }

        // Unset (-1), the rows fit the largest cell font, as the real grid's do: Mono draws no text
        // in a cell whose font is taller than its row. 22 is DataGridView's own row height.
        internal void FitRows()
        {
            if (Grid == null) return;
            int h = rowHeight > 0 ? rowHeight : Math.Max(22, Columns.Select(c => c.AppearanceCell.Font?.Height + 4 ?? 0).DefaultIfEmpty().Max());
            Grid.RowTemplate.Height = h;
            foreach (DataGridViewRow r in Grid.Rows) r.Height = h;
        }

        // Setting clamps to the rows: a handle past the end focuses the last row.
        public int FocusedRowHandle { get => focusedRow; set => SetFocus(value, focusedColumn, false); }
        public GridColumn FocusedColumn { get => focusedColumn; set => SetFocus(focusedRow, value, false); }

        public object GetRowCellValue(int rowHandle, string fieldName)
        {
            if (!IsDataRow(rowHandle) || !list.Table.Columns.Contains(fieldName)) return null;
            return list[rowHandle][fieldName];
        }

        // Writes the cell into the data source and raises CellValueChanged once. A field of the
        // data source that has no grid column still takes the value.
        public void SetRowCellValue(int rowHandle, string fieldName, object value)
        {
            if (!IsDataRow(rowHandle) || !list.Table.Columns.Contains(fieldName)) return;
            CloseEditor();
            setting = true;
            try { list[rowHandle][fieldName] = value ?? DBNull.Value; }
            finally { setting = false; }
            var column = Columns[fieldName] ?? new GridColumn { FieldName = fieldName };
            CellValueChanged?.Invoke(this, new CellValueChangedEventArgs(rowHandle, column, value));
        }

        // Appends a row to the data source at once and focuses it.
        public void AddNewRow()
        {
            if (list == null) return;
            CloseEditor();
            var row = list.Table.NewRow();
            list.Table.Rows.Add(row);
            for (int i = list.Count - 1; i >= 0; i--)
                if (list[i].Row == row) { SetFocus(i, focusedColumn, false); break; }
        }

        // Mono's grid keeps only its current cell selected when a row goes; the real grid's selection
        // stays with its rows, whose handles below the deleted one move up by one.
        public void DeleteRow(int rowHandle)
        {
            CloseEditor();
            if (!IsDataRow(rowHandle)) return;
            var kept = OptionsSelection.MultiSelect ? Grid?.SelectedCells.Cast<DataGridViewCell>().Where(c => c.RowIndex != rowHandle)
                .Select(c => (c.ColumnIndex, Row: c.RowIndex > rowHandle ? c.RowIndex - 1 : c.RowIndex)).ToList() : null;
            list[rowHandle].Delete();
            if (kept == null) return;
            Grid.ClearSelection();
            foreach (var (column, row) in kept) if (row < Grid.Rows.Count) Grid[column, row].Selected = true;
        }

        // Only with OptionsSelection.MultiSelect; otherwise the focused row is the selection.
        public void SelectAll()
        {
            if (OptionsSelection.MultiSelect) Grid?.SelectAll();
        }

        public void SelectRow(int rowHandle)
        {
            if (!OptionsSelection.MultiSelect || !IsDataRow(rowHandle) || rowHandle >= Grid.Rows.Count) return;
            if (Grid.SelectionMode == DataGridViewSelectionMode.FullRowSelect) Grid.Rows[rowHandle].Selected = true;
            else foreach (DataGridViewCell c in Grid.Rows[rowHandle].Cells) if (c.Visible) c.Selected = true;
        }

        public void ClearSelection() => Grid?.ClearSelection();

        public int[] GetSelectedRows()
        {
            if (!OptionsSelection.MultiSelect) return IsDataRow(focusedRow) ? new[] { focusedRow } : new int[0];
            return Grid.Rows.Cast<DataGridViewRow>()
                .Where(r => r.Selected || r.Cells.Cast<DataGridViewCell>().Any(c => c.Selected))
                .Select(r => r.Index).ToArray();
        }

        public void DeleteSelectedRows()
        {
            CloseEditor();
            foreach (var drv in GetSelectedRows().Where(IsDataRow).Select(i => list[i]).ToList()) drv.Delete();
        }

        public void BeginInit() { }
        public void EndInit() { }

        // Before code changes the rows, the open cell editor closes as the real grid's does: a typed
        // value is kept, an untouched editor is left without writing (Mono's grid would write its
        // text later into whichever row then stands there). Not while the grid itself commits.
        void CloseEditor()
        {
            var g = Grid;
            if (g == null || committing || !g.IsCurrentCellInEditMode) return;
            if ((g.EditingControl as IDataGridViewEditingControl)?.EditingControlValueChanged == true) g.EndEdit(); else g.CancelEdit();
        }

        bool IsDataRow(int rowHandle) => list != null && rowHandle >= 0 && rowHandle < list.Count;

        void Attach()
        {
            var g = Grid;
            foreach (var c in Columns) if (c.Column.DataGridView == null) g.Columns.Add(c.Column);
            ApplySelectionMode();
            g.DefaultCellStyle.SelectionBackColor = Appearance.SelectedRow.BackColor.IsEmpty ? g.DefaultCellStyle.SelectionBackColor : Appearance.SelectedRow.BackColor;
            g.CurrentCellChanged += (s, e) =>
            {
                if (!syncing && g.CurrentCell != null) SetFocus(g.CurrentCell.RowIndex, ColumnOf(g.CurrentCell.ColumnIndex), true);
            };
            g.CellValueChanged += (s, e) =>
            {
                if (setting || e.RowIndex < 0 || e.ColumnIndex < 0) return;
                committing = true;
                try { CellValueChanged?.Invoke(this, new CellValueChangedEventArgs(e.RowIndex, ColumnOf(e.ColumnIndex), g[e.ColumnIndex, e.RowIndex].Value)); }
                finally { committing = false; }
            };
            // A value typed into a cell reaches the bound table at once; Mono's grid would keep the
            // row in edit (its values only proposed) until another row is focused.
            g.CellEndEdit += (s, e) => { if (IsDataRow(e.RowIndex)) list[e.RowIndex].EndEdit(); };
            g.CellFormatting += (s, e) =>
            {
                if (e.RowIndex < 0 || RowCellStyle == null) return;
                var a = new AppearanceObject();
                RowCellStyle(this, new RowCellStyleEventArgs(e.RowIndex, ColumnOf(e.ColumnIndex), a));
                if (!a.BackColor.IsEmpty) e.CellStyle.BackColor = a.BackColor;
                if (!a.ForeColor.IsEmpty) e.CellStyle.ForeColor = a.ForeColor;
                if (a.Font != null) e.CellStyle.Font = a.Font;
            };
            g.CellClick += (s, e) =>
            {
                if (e.RowIndex >= 0 && e.ColumnIndex >= 0) RowCellClick?.Invoke(this, new RowCellClickEventArgs(e.RowIndex, ColumnOf(e.ColumnIndex)));
            };
            // Button-edit cells: a button at the cell's right edge raises the item's ButtonClick.
            g.CellPainting += (s, e) =>
            {
                if (e.RowIndex < 0 || e.ColumnIndex < 0 || !(ColumnOf(e.ColumnIndex)?.ColumnEdit is RepositoryItemButtonEdit)) return;
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All);
                var b = new Rectangle(e.CellBounds.Right - 18, e.CellBounds.Top + 1, 17, e.CellBounds.Height - 2);
                ControlPaint.DrawButton(e.Graphics, b, ButtonState.Normal);
                TextRenderer.DrawText(e.Graphics, "…", g.Font, b, Color.Black);
                e.Handled = true;
            };
            g.CellMouseClick += (s, e) =>
            {
                if (e.RowIndex >= 0 && e.ColumnIndex >= 0 && ColumnOf(e.ColumnIndex)?.ColumnEdit is RepositoryItemButtonEdit be
                    && e.X >= g.Columns[e.ColumnIndex].Width - 18) be.OnButtonClick(this);
            };
            // Ctrl+click adds the cell to the selection or takes it out, as in the real grid. Mono's
            // grid, bound to a list, first moves the list's position, which selects the new current
            // cell alone, and then switches the clicked cell: the rest of the selection was lost.
            List<DataGridViewCell> kept = null;
            g.MouseDown += (s, e) => kept = (Control.ModifierKeys & Keys.Control) != 0 && g.MultiSelect ? g.SelectedCells.Cast<DataGridViewCell>().ToList() : null;
            g.CellMouseDown += (s, e) =>
            {
                if (kept == null) return;
                g.ClearSelection();
                foreach (var c in kept) c.Selected = true;
                kept = null;
            };
            g.KeyDown += (s, e) => KeyDown?.Invoke(this, e);
            g.Click += (s, e) => Click?.Invoke(this, e);
            g.DoubleClick += (s, e) => DoubleClick?.Invoke(this, e);
            Bind();
        }

        // Binds the grid to GridControl.DataSource; with no columns defined, one column per field.
        internal void Bind()
        {
            if (list != null) list.ListChanged -= ListChanged;
            var ds = gridControl?.DataSource;
            list = ds is DataTable t ? t.DefaultView : ds as DataView;
            if (list != null && Columns.Count == 0)
                foreach (DataColumn c in list.Table.Columns) Columns.AddVisible(c.ColumnName, c.ColumnName);
            if (Grid == null) return;
            syncing = true;
            try { Grid.DataSource = list; }
            finally { syncing = false; }
            if (list != null) list.ListChanged += ListChanged;
            RowHeight = rowHeight;
            SetFocus(focusedRow, focusedColumn, false);
        }

        // The grid may still be updating its rows here, so only the view's focus is clamped. A row
        // deleted above the focused one moves the focus up with its row, as in the real grid (Mono's
        // grid moves its current cell to the row below before it removes the focused row).
        void ListChanged(object sender, ListChangedEventArgs e) =>
            SetFocus(e.ListChangedType == ListChangedType.ItemDeleted && e.NewIndex < focusedRow ? focusedRow - 1 : focusedRow, focusedColumn, true);

        GridColumn ColumnOf(int columnIndex) => columnIndex < 0 ? null : Columns.FirstOrDefault(c => c.Column.Index == columnIndex && c.Column.DataGridView == Grid);

        void ApplySelectionMode()
        {
            if (Grid == null) return;
            Grid.MultiSelect = OptionsSelection.MultiSelect;
            Grid.SelectionMode = OptionsSelection.MultiSelect && OptionsSelection.MultiSelectMode == GridMultiSelectMode.CellSelect
                ? DataGridViewSelectionMode.CellSelect : DataGridViewSelectionMode.FullRowSelect;
        }

        void SetFocus(int row, GridColumn column, bool fromGrid)
        {
            int n = RowCount;
            row = n == 0 ? GridControl.InvalidRowHandle : Math.Max(0, Math.Min(row, n - 1));
            int prevRow = focusedRow;
            var prevColumn = focusedColumn;
            focusedRow = row;
            focusedColumn = column;
            var g = Grid;
            if (!fromGrid && g != null && row >= 0 && row < g.Rows.Count)
            {
                var c = column != null && column.Visible && column.Column.DataGridView == g ? column.Column : g.Columns.Cast<DataGridViewColumn>().Where(x => x.Visible).OrderBy(x => x.DisplayIndex).FirstOrDefault();
                if (c != null && (g.CurrentCell == null || g.CurrentCell.RowIndex != row || g.CurrentCell.ColumnIndex != c.Index))
                {
                    syncing = true;
                    try { g.CurrentCell = g[c.Index, row]; }
                    finally { syncing = false; }
                }
            }
            if (prevRow != row) FocusedRowChanged?.Invoke(this, new FocusedRowChangedEventArgs(prevRow, row));
            if (prevColumn != column) FocusedColumnChanged?.Invoke(this, new FocusedColumnChangedEventArgs(prevColumn, column));
        }
    }
}
