// Stand-in for DevExpress XtraGrid, the grid that cannot be had: a GridControl over a Windows Forms
// DataGridView, whose GridView shows the rows of its data source sorted by its sort info, the first
// GroupCount sort columns as groups named in a first column, lookups by their display member and
// check editors as check boxes, both edited by a click. Row handles are the rows' places in the grid;
// the focus stays on its data row when the source is refiltered or a row removed, and a new data
// source raises the focus event for its focused row.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid
{
    public class GridControl : UserControl, ISupportInitialize
    {
        internal readonly DataGridView Grid = new DataGridView();
        BaseView mainView;
        object dataSource;

        public GridControl()
        {
            Grid.Dock = DockStyle.Fill;
            Grid.AutoGenerateColumns = false;
            Grid.AllowUserToAddRows = false;
            Grid.AllowUserToDeleteRows = false;
            Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            Grid.BackgroundColor = SystemColors.Window;
            Grid.Click += delegate { OnClick(EventArgs.Empty); };
            Grid.DoubleClick += delegate { OnDoubleClick(EventArgs.Empty); };
            // A click takes the keyboard focus, which Mono's grid leaves where it was.
            Grid.MouseDown += delegate { Grid.Focus(); };
            Controls.Add(Grid);
        }

        public List<RepositoryItem> RepositoryItems { get; } = new List<RepositoryItem>();
        public List<BaseView> ViewCollection { get; } = new List<BaseView>();
        public GridNavigator EmbeddedNavigator { get; } = new GridNavigator();

        public BaseView MainView
        {
            get { return mainView; }
            set
            {
                mainView = value;
                value.GridControl = this;
            }
        }

        public object DataSource
        {
            get { return dataSource; }
            set
            {
                dataSource = value;
                if (mainView != null) mainView.Bind();
            }
        }

        public override ContextMenuStrip ContextMenuStrip
        {
            get { return base.ContextMenuStrip; }
            set { base.ContextMenuStrip = Grid.ContextMenuStrip = value; }
        }

        public void BeginInit() { }
        /// <summary>
        /// BeginInit and EndInit do nothing in this stub, whereas DevExpress uses them to hold back
        /// layout and data updates until initialization ends.
        /// </summary>
        public void EndInit() { }
    }

    public class GridNavigator
    {
        public string Name { get; set; }
    }
}

namespace DevExpress.XtraGrid.Views.Base
{
    public abstract class BaseView : Component, ISupportInitialize
    {
        GridControl gridControl;

        public string Name { get; set; }

        public GridControl GridControl
        {
            get { return gridControl; }
            set
            {
                if (gridControl == value) return;
                gridControl = value;
                Attach(value.Grid);
            }
        }

        internal abstract void Attach(DataGridView grid);
        internal abstract void Bind();

        public void BeginInit() { }

        public void EndInit()
        {
            if (gridControl != null) Bind();
        }
    }

    public class FocusedRowChangedEventArgs : EventArgs
    {
        public FocusedRowChangedEventArgs(int prevFocusedRowHandle, int focusedRowHandle)
        {
            PrevFocusedRowHandle = prevFocusedRowHandle;
            FocusedRowHandle = focusedRowHandle;
        }

        public int PrevFocusedRowHandle { get; private set; }
        public int FocusedRowHandle { get; private set; }
    }

    public delegate void FocusedRowChangedEventHandler(object sender, FocusedRowChangedEventArgs e);

    public class RowCellCustomDrawEventArgs : EventArgs
    {
        public RowCellCustomDrawEventArgs(int rowHandle, GridColumn column)
        {
            RowHandle = rowHandle;
            Column = column;
        }

        public int RowHandle { get; private set; }
        public GridColumn Column { get; private set; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }

    public delegate void RowCellCustomDrawEventHandler(object sender, RowCellCustomDrawEventArgs e);
}

namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridView : BaseView
    {
        const int InvalidRowHandle = int.MinValue;
        DataGridView grid;
        DataView source, shown;
        int focused = InvalidRowHandle;
        DataRow focusedRow;
        bool busy;

        public GridView()
        {
            Columns = new GridColumnCollection(this);
            OptionsBehavior = new GridOptionsBehavior(this);
        }

        public GridColumnCollection Columns { get; private set; }
        public List<GridColumnSortInfo> SortInfo { get; } = new List<GridColumnSortInfo>();
        public int GroupCount { get; set; }
        public GridOptionsView OptionsView { get; } = new GridOptionsView();
        public GridOptionsBehavior OptionsBehavior { get; private set; }
        public GridOptionsSelection OptionsSelection { get; } = new GridOptionsSelection();

        public event EventHandler Click;
        public event EventHandler DoubleClick;
        public event FocusedRowChangedEventHandler FocusedRowChanged;
        public event RowCellCustomDrawEventHandler CustomDrawCell;

        public object DataSource
        {
            get { return GridControl == null ? null : GridControl.DataSource; }
        }

        public int RowCount
        {
            get { return shown == null ? 0 : shown.Count; }
        }

        public int FocusedRowHandle
        {
            get { return grid == null || grid.CurrentCell == null ? InvalidRowHandle : grid.CurrentCell.RowIndex; }
        }

        public DataRow GetDataRow(int rowHandle)
        {
            return rowHandle >= 0 && rowHandle < RowCount ? shown[rowHandle].Row : null;
        }

        /// <summary>
        /// The selected rows in order, or the focused one when none is selected.
        /// </summary>
        public int[] GetSelectedRows()
        {
            int[] rows = grid.SelectedRows.Cast<DataGridViewRow>().Select(r => r.Index).OrderBy(i => i).ToArray();
            return rows.Length > 0 || FocusedRowHandle < 0 ? rows : new[] { FocusedRowHandle };
        }

        public void MoveLast()
        {
            Focus(RowCount - 1);
        }

        void Focus(int rowHandle)
        {
            DataGridViewCell cell = rowHandle < 0 || rowHandle >= grid.Rows.Count ? null : grid.Rows[rowHandle].Cells.Cast<DataGridViewCell>().FirstOrDefault(c => c.Visible);
            if (cell != null) grid.CurrentCell = cell;
        }

        /// <summary>
        /// Groups here always show their rows.
        /// </summary>
        public void ExpandAllGroups()
        {
        }

        GridColumn GroupColumn
        {
            // Only the first sort column becomes the group column, whatever GroupCount is above
            // zero, while DevExpress groups by each of the first GroupCount sorted columns and
            // nests the groups.
            get { return GroupCount > 0 && SortInfo.Count > 0 ? SortInfo[0].Column : null; }
        }

        internal override void Attach(DataGridView grid)
        {
            this.grid = grid;
            grid.MouseClick += (sender, e) =>
            {
                if (e.Button == MouseButtons.Left) Click?.Invoke(this, EventArgs.Empty);
            };
            grid.DoubleClick += delegate { DoubleClick?.Invoke(this, EventArgs.Empty); };
            grid.CurrentCellChanged += delegate { if (!busy) FocusChanged(); };
            grid.CellFormatting += Format;
            grid.CellPainting += Paint;
            grid.CellClick += CellClicked;
            grid.CellMouseDown += (sender, e) =>
            {
                if (e.Button == MouseButtons.Right && e.RowIndex >= 0 && e.ColumnIndex >= 0) grid.CurrentCell = grid[e.ColumnIndex, e.RowIndex];
            };
            grid.DataError += (sender, e) => e.ThrowException = false;
        }

        /// <summary>
        /// Shows the grid control's data source, through a view of its own that follows the
        /// source's filter.
        /// </summary>
        internal override void Bind()
        {
            if (grid == null) return;
            if (source != null) source.ListChanged -= SourceChanged;
            // Only a DataView or DataTable is shown here; any other source, such as a list, leaves
            // the grid empty, while DevExpress also binds IList sources.
            source = GridControl.DataSource as DataView ?? (GridControl.DataSource as DataTable)?.DefaultView;
            shown = source == null ? null : new DataView(source.Table);
            if (source != null) source.ListChanged += SourceChanged;
            busy = true;
            Follow();
            grid.DataSource = shown;
            busy = false;
            if (shown != null) shown.ListChanged += RowsChanged;
            focused = InvalidRowHandle;
            Layout();
        }

        /// <summary>
        /// A row that comes into an empty view takes the focus, as a view with rows always has one
        /// focused. Once a row is removed, the focus is the row the grid now shows focused (during
        /// the removal it names the focused row by its old place).
        /// </summary>
        void RowsChanged(object sender, ListChangedEventArgs e)
        {
            if (sender != shown) return;
            if (e.ListChangedType == ListChangedType.ItemDeleted) FocusChanged();
            if (e.ListChangedType == ListChangedType.ItemAdded && grid.CurrentCell == null) Focus(0);
        }

        void SourceChanged(object sender, ListChangedEventArgs e)
        {
            if (e.ListChangedType != ListChangedType.Reset) return;
            DataRow row = GetDataRow(FocusedRowHandle);
            busy = true;
            Follow();
            Focus(shown.Cast<DataRowView>().ToList().FindIndex(r => r.Row == row));
            busy = false;
            FocusChanged();
        }

        void Follow()
        {
            if (shown == null) return;
            shown.RowStateFilter = source.RowStateFilter;
            shown.RowFilter = source.RowFilter;
            string[] sort = SortInfo.Where(s => shown.Table.Columns.Contains(s.Column.FieldName))
                .Select(s => "[" + s.Column.FieldName + "]" + (s.SortOrder == ColumnSortOrder.Descending ? " DESC" : "")).ToArray();
            shown.Sort = sort.Length > 0 ? string.Join(",", sort) : source.Sort;
        }

        /// <summary>
        /// Makes the grid's columns: the group column, then the visible columns by VisibleIndex.
        /// </summary>
        internal void Layout()
        {
            if (grid == null) return;
            busy = true;
            grid.Columns.Clear();
            if (GroupColumn != null)
                grid.Columns.Add(new DataGridViewTextBoxColumn { HeaderText = GroupColumn.Caption, ReadOnly = true, SortMode = DataGridViewColumnSortMode.NotSortable });
            foreach (GridColumn c in Columns.Where(c => c.Visible).OrderBy(c => c.VisibleIndex))
            {
                DataGridViewColumn column = new DataGridViewTextBoxColumn();
                if (shown != null && shown.Table.Columns.Contains(c.FieldName)) column.DataPropertyName = c.FieldName;
                column.HeaderText = c.Caption ?? c.FieldName;
                column.Width = c.Width;
                column.Tag = c;
                // Header clicks never sort in this stub, while DevExpress sorts by a column when
                // its header is clicked unless sorting is turned off.
                column.SortMode = DataGridViewColumnSortMode.NotSortable;
                column.ReadOnly = !OptionsBehavior.Editable || !c.OptionsColumn.AllowEdit || c.ColumnEdit != null;
                column.DefaultCellStyle.Format = c.DisplayFormat.FormatString;
                grid.Columns.Add(column);
            }
            grid.AutoSizeColumnsMode = OptionsView.ColumnAutoWidth ? DataGridViewAutoSizeColumnsMode.Fill : DataGridViewAutoSizeColumnsMode.None;
            grid.RowHeadersVisible = OptionsView.ShowIndicator;
            grid.MultiSelect = OptionsSelection.MultiSelect;
            busy = false;
            FocusChanged();
        }

        void FocusChanged()
        {
            int now = FocusedRowHandle;
            if (now == focused && GetDataRow(now) == focusedRow) return;
            FocusedRowChangedEventArgs e = new FocusedRowChangedEventArgs(focused, now);
            focused = now;
            focusedRow = GetDataRow(now);
            FocusedRowChanged?.Invoke(this, e);
        }

        object Value(int rowHandle, GridColumn c)
        {
            return shown.Table.Columns.Contains(c.FieldName) ? shown[rowHandle][c.FieldName] : null;
        }

        void Format(object sender, DataGridViewCellFormattingEventArgs e)
        {
            if (e.RowIndex < 0 || e.RowIndex >= RowCount || e.ColumnIndex < 0) return;
            GridColumn c = grid.Columns[e.ColumnIndex].Tag as GridColumn;
            if (c == null)
            {
                // The group column names the group on its first row.
                object value = Value(e.RowIndex, GroupColumn);
                e.Value = e.RowIndex > 0 && Equals(value, Value(e.RowIndex - 1, GroupColumn)) ? "" : DisplayText(GroupColumn, value);
                e.FormattingApplied = true;
                return;
            }
            if (c.ColumnEdit is RepositoryItemLookUpEdit)
            {
                e.Value = ((RepositoryItemLookUpEdit)c.ColumnEdit).GetDisplayText(e.Value);
                e.FormattingApplied = true;
            }
            if (CustomDrawCell == null) return;
            RowCellCustomDrawEventArgs draw = new RowCellCustomDrawEventArgs(e.RowIndex, c);
            CustomDrawCell(this, draw);
            if (!draw.Appearance.ForeColor.IsEmpty) e.CellStyle.ForeColor = e.CellStyle.SelectionForeColor = draw.Appearance.ForeColor;
        }

        static string DisplayText(GridColumn c, object value)
        {
            RepositoryItemLookUpEdit lookUp = c.ColumnEdit as RepositoryItemLookUpEdit;
            return lookUp != null ? lookUp.GetDisplayText(value) : Convert.ToString(value);
        }

        /// <summary>
        /// Check editors draw a check box for their value.
        /// </summary>
        void Paint(object sender, DataGridViewCellPaintingEventArgs e)
        {
            RepositoryItemCheckEdit check = e.RowIndex >= 0 && e.ColumnIndex >= 0 ? (grid.Columns[e.ColumnIndex].Tag as GridColumn)?.ColumnEdit as RepositoryItemCheckEdit : null;
            if (check == null) return;
            e.PaintBackground(e.ClipBounds, (e.State & DataGridViewElementStates.Selected) != 0);
            Rectangle box = new Rectangle(e.CellBounds.X + (e.CellBounds.Width - 13) / 2, e.CellBounds.Y + (e.CellBounds.Height - 13) / 2, 13, 13);
            ControlPaint.DrawCheckBox(e.Graphics, box, check.IsChecked(e.Value) ? ButtonState.Checked | ButtonState.Flat : ButtonState.Flat);
            e.Handled = true;
        }

        /// <summary>
        /// A click on an editable cell of a check editor turns its value over; on one of a lookup it
        /// offers the lookup's rows, and choosing one writes its value.
        /// </summary>
        void CellClicked(object sender, DataGridViewCellEventArgs e)
        {
            GridColumn c = e.ColumnIndex >= 0 ? grid.Columns[e.ColumnIndex].Tag as GridColumn : null;
            if (c == null || e.RowIndex < 0 || !OptionsBehavior.Editable || !c.OptionsColumn.AllowEdit || !shown.Table.Columns.Contains(c.FieldName)) return;
            DataRow row = GetDataRow(e.RowIndex);
            RepositoryItemCheckEdit check = c.ColumnEdit as RepositoryItemCheckEdit;
            if (check != null) row[c.FieldName] = check.IsChecked(row[c.FieldName]) ? check.ValueUnchecked : check.ValueChecked;
            RepositoryItemLookUpEdit lookUp = c.ColumnEdit as RepositoryItemLookUpEdit;
            if (lookUp == null) return;
            // A menu of display texts stands in for the DevExpress drop-down, whose popup shows
            // the lookup's Columns; here those Columns are not shown, and each non-Combo button
            // becomes an item named "...".
            ContextMenuStrip menu = new ContextMenuStrip();
            foreach (KeyValuePair<object, string> item in lookUp.Items())
            {
                object value = item.Key;
                menu.Items.Add(item.Value, null, delegate { row[c.FieldName] = value; });
            }
            foreach (EditorButton button in lookUp.Buttons.Where(b => b.Kind != ButtonPredefines.Combo))
                menu.Items.Add("...", null, delegate { lookUp.PressButton(button); });
            Rectangle cell = grid.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, false);
            menu.Show(grid, cell.Left, cell.Bottom);
        }
    }

    public class GridOptionsView
    {
        public bool ColumnAutoWidth { get; set; } = true;
        /// <summary>
        /// ShowFooter and ShowGroupPanel are only stored and nothing reads them here, whereas
        /// DevExpress draws a footer and a group panel when they are on.
        /// </summary>
        public bool ShowFooter { get; set; }
        public bool ShowGroupPanel { get; set; } = true;
        public bool ShowIndicator { get; set; } = true;
    }

    public class GridOptionsBehavior
    {
        readonly GridView view;
        bool editable = true;

        internal GridOptionsBehavior(GridView view)
        {
            this.view = view;
        }

        public bool Editable
        {
            get { return editable; }
            set
            {
                editable = value;
                view.Layout();
            }
        }
    }

    public class GridOptionsSelection
    {
        public bool MultiSelect { get; set; }
    }
}

namespace DevExpress.XtraGrid.Columns
{
    public class GridColumn
    {
        bool visible;
        internal Views.Grid.GridView View;

        public string Name { get; set; }
        public string Caption { get; set; }
        public string FieldName { get; set; } = "";
        public RepositoryItem ColumnEdit { get; set; }
        public int VisibleIndex { get; set; } = -1;
        public int Width { get; set; } = 75;
        public OptionsColumn OptionsColumn { get; } = new OptionsColumn();
        public FormatInfo DisplayFormat { get; } = new FormatInfo();

        public bool Visible
        {
            get { return visible; }
            set
            {
                // Unlike DevExpress, which gives a column made visible a VisibleIndex at the end,
                // this stub keeps VisibleIndex as set, so a visible column left at -1 comes first
                // in Layout.
                visible = value;
                if (View != null) View.Layout();
            }
        }
    }

    public class OptionsColumn
    {
        public bool AllowEdit { get; set; } = true;
    }

    public class GridColumnSortInfo
    {
        public GridColumnSortInfo(GridColumn column, ColumnSortOrder sortOrder)
        {
            Column = column;
            SortOrder = sortOrder;
        }

        public GridColumn Column { get; private set; }
        public ColumnSortOrder SortOrder { get; private set; }
    }

    public class GridColumnCollection : Collection<GridColumn>
    {
        readonly Views.Grid.GridView view;

        internal GridColumnCollection(Views.Grid.GridView view)
        {
            this.view = view;
        }

        public void AddRange(GridColumn[] columns)
        {
            foreach (GridColumn c in columns) Add(c);
        }

        protected override void InsertItem(int index, GridColumn item)
        {
            item.View = view;
            base.InsertItem(index, item);
        }
    }
}
