// STAND-IN for the Infragistics grid (UltraWinGrid) and data source (UltraWinDataSource), written
// from what the Failed Deposit Manager uses: a DataGridView shows the bound DataTable's rows, with a
// check box in Boolean columns, each column's Format, and a filter row of text boxes in which the
// user types a condition (=, <>, <, <=, >, >= and a value of the column's type).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinDataSource
{
    /// <summary>
    /// Imitates the grid and its data source on a DataGridView. Binding copies a DataTable's
    /// columns into band 0 and wraps each DataRow as a grid row. Cells read and write that DataRow
    /// and redraw their view cell. Text typed in the filter row becomes FilterConditions, and these
    /// decide which rows stay visible. VisibleTable yields the shown columns and rows.
    /// </summary>
    public class UltraDataColumn
    {
        public UltraDataColumn(string key) { Key = key; DataType = typeof(string); }
        public string Key { get; private set; }
        public Type DataType { get; set; }
    }

    public class UltraDataBand
    {
        readonly List<UltraDataColumn> m_columns = new List<UltraDataColumn>();
        public UltraDataColumnsCollection Columns { get { return new UltraDataColumnsCollection(m_columns); } }
        internal IEnumerable<UltraDataColumn> All { get { return m_columns; } }
    }

    public class UltraDataColumnsCollection
    {
        readonly List<UltraDataColumn> m_list;
        internal UltraDataColumnsCollection(List<UltraDataColumn> list) { m_list = list; }
        public void AddRange(object[] columns) { m_list.AddRange(columns.Cast<UltraDataColumn>()); }
    }

    public class UltraDataSource : Component, ISupportInitialize
    {
        readonly UltraDataBand m_band = new UltraDataBand();

        public UltraDataSource() { }
        public UltraDataSource(IContainer container) { container.Add(this); }

        public UltraDataBand Band { get { return m_band; } }

        /// <summary>
        /// An empty table with the band's columns, which is what a grid shows of this source.
        /// </summary>
        internal DataTable ToTable()
        {
            // Only the band's columns are copied, so a grid bound to this source shows no rows.
            // Infragistics's UltraDataSource also holds rows of its own.
            DataTable table = new DataTable();
            foreach (UltraDataColumn column in m_band.All) table.Columns.Add(column.Key, column.DataType);
            return table;
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace Infragistics.Win.UltraWinGrid
{
    using Infragistics.Win.UltraWinDataSource;

    public enum ColumnAutoSizeMode { Default, AllRowsInBand }
    public enum CellClickAction { Default, Edit, EditAndSelectText }
    public enum ExcludeFromColumnChooser { Default, True, False }
    public enum AutoFitStyle { None, ExtendLastColumn, ResizeAllColumns }
    public enum ScrollBounds { Default, ScrollToFill }
    public enum ScrollStyle { Default, Immediate }
    public enum ViewStyleBand { Default, OutlookGroupBy }
    public enum RowSelectorHeaderStyle { Default, ColumnChooserButton }
    public enum HeaderClickAction { Default, SortMulti }
    public enum FilterUIType { Default, FilterRow }
    public enum AllowColSwapping { Default, NotAllowed }
    public enum UltraGridAction { ToggleCellSel }
    /// <summary>
    /// Only six comparisons exist here. The Infragistics enum has more, such as Like and
    /// StartsWith.
    /// </summary>
    public enum FilterComparisionOperator { Equals, NotEquals, LessThan, LessThanOrEqualTo, GreaterThan, GreaterThanOrEqualTo }

    public class ColumnHeader
    {
        public int VisiblePosition { get; set; }
    }

    public class UltraGridColumn
    {
        readonly ColumnHeader m_header = new ColumnHeader();

        public UltraGridColumn(string key) { Key = key; Width = 100; DataType = typeof(string); }

        public string Key { get; private set; }
        public ColumnHeader Header { get { return m_header; } }
        public bool Hidden { get; set; }
        public int Width { get; set; }
        public string Format { get; set; }
        public Type DataType { get; set; }
        public AutoCompleteMode AutoCompleteMode { get; set; }
        public ColumnAutoSizeMode AutoSizeMode { get; set; }
        public CellClickAction CellClickAction { get; set; }
        public ExcludeFromColumnChooser ExcludeFromColumnChooser { get; set; }
    }

    public class ColumnsCollection : IEnumerable<UltraGridColumn>
    {
        readonly List<UltraGridColumn> m_list = new List<UltraGridColumn>();

        /// <summary>
        /// A key that is not in the collection gives null in this stub, while Infragistics throws.
        /// </summary>
        public UltraGridColumn this[string key] { get { return m_list.Find(c => c.Key == key); } }
        public UltraGridColumn this[int index] { get { return m_list[index]; } }
        public int Count { get { return m_list.Count; } }
        public void Add(UltraGridColumn column) { m_list.Add(column); }
        public void AddRange(object[] columns) { m_list.AddRange(columns.Cast<UltraGridColumn>()); }
        public IEnumerator<UltraGridColumn> GetEnumerator() { return m_list.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return m_list.GetEnumerator(); }
    }

    public class UltraGridBand
    {
        readonly ColumnsCollection m_columns = new ColumnsCollection();
        /// <summary>
        /// parentIndex is ignored, so every band here is a root band. Infragistics takes it as the
        /// index of the parent band.
        /// </summary>
        public UltraGridBand(string key, int parentIndex) { Key = key; }
        public string Key { get; private set; }
        public ColumnsCollection Columns { get { return m_columns; } }
    }

    public class BandsCollection : List<UltraGridBand>
    {
    }

    public class GroupByBox
    {
        public Appearance Appearance { get; set; }
        public Appearance BandLabelAppearance { get; set; }
        public Appearance PromptAppearance { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public bool Hidden { get; set; }
    }

    public class UltraGridOverride
    {
        /// <summary>
        /// These appearances and the settings below are only stored. Fill reads just FilterUIType,
        /// AllowRowFiltering and RowSelectors, so the rest change nothing on screen, unlike
        /// Infragistics, which draws the grid by them.
        /// </summary>
        public Appearance ActiveCellAppearance { get; set; }
        public Appearance ActiveRowAppearance { get; set; }
        public Appearance CardAreaAppearance { get; set; }
        public Appearance CellAppearance { get; set; }
        public Appearance GroupByRowAppearance { get; set; }
        public Appearance HeaderAppearance { get; set; }
        public Appearance RowAppearance { get; set; }
        public Appearance TemplateAddRowAppearance { get; set; }
        public AllowColSwapping AllowColSwapping { get; set; }
        public DefaultableBoolean AllowDelete { get; set; }
        public DefaultableBoolean AllowRowFiltering { get; set; }
        public DefaultableBoolean RowSelectors { get; set; }
        public UIElementBorderStyle BorderStyleCell { get; set; }
        public UIElementBorderStyle BorderStyleRow { get; set; }
        public CellClickAction CellClickAction { get; set; }
        public int CellPadding { get; set; }
        public FilterUIType FilterUIType { get; set; }
        public HeaderClickAction HeaderClickAction { get; set; }
        public HeaderStyle HeaderStyle { get; set; }
        public RowSelectorHeaderStyle RowSelectorHeaderStyle { get; set; }
    }

    public class UltraGridLayout
    {
        readonly BandsCollection m_bands = new BandsCollection();
        readonly GroupByBox m_groupbybox = new GroupByBox();
        readonly UltraGridOverride m_override = new UltraGridOverride();

        public UltraGridBand Bands(int index) { return m_bands[index]; }
        public BandsCollection BandsSerializer { get { return m_bands; } }
        public GroupByBox GroupByBox { get { return m_groupbybox; } }
        public UltraGridOverride Override { get { return m_override; } }
        public Appearance Appearance { get; set; }
        public AutoFitStyle AutoFitStyle { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public DefaultableBoolean CaptionVisible { get; set; }
        public int MaxColScrollRegions { get; set; }
        public int MaxRowScrollRegions { get; set; }
        public ScrollBounds ScrollBounds { get; set; }
        public ScrollStyle ScrollStyle { get; set; }
        public ViewStyleBand ViewStyleBand { get; set; }
    }

    public class UltraGridCell
    {
        readonly UltraGridRow m_row;
        readonly UltraGridColumn m_column;

        internal UltraGridCell(UltraGridRow row, UltraGridColumn column) { m_row = row; m_column = column; }

        public UltraGridColumn Column { get { return m_column; } }

        public object Value
        {
            get { return m_row.DataRow[m_column.Key]; }
            set
            {
                m_row.DataRow[m_column.Key] = value ?? DBNull.Value;
                m_row.Grid.ShowValue(m_row, m_column);
            }
        }

        /// <summary>
        /// The value as the grid shows it: in the column's Format, a Boolean as "True" or "False".
        /// </summary>
        public string Text
        {
            get
            {
                object value = Value;
                IFormattable formattable = value as IFormattable;
                if (formattable != null && !string.IsNullOrEmpty(m_column.Format)) return formattable.ToString(m_column.Format, CultureInfo.CurrentCulture);
                return Convert.ToString(value, CultureInfo.CurrentCulture);
            }
        }
    }

    public class CellsCollection
    {
        readonly UltraGridRow m_row;
        internal CellsCollection(UltraGridRow row) { m_row = row; }
        public UltraGridCell this[string key] { get { return new UltraGridCell(m_row, m_row.Grid.Column(key)); } }
        public UltraGridCell this[UltraGridColumn column] { get { return new UltraGridCell(m_row, column); } }
    }

    public class UltraGridRow
    {
        readonly UltraGrid m_grid;
        readonly DataRow m_datarow;
        bool m_hidden;

        internal UltraGridRow(UltraGrid grid, DataRow datarow, int index) { m_grid = grid; m_datarow = datarow; Index = index; }

        internal UltraGrid Grid { get { return m_grid; } }
        internal DataRow DataRow { get { return m_datarow; } }
        internal bool FilteredOut { get { return !m_grid.MeetsFilters(this); } }
        internal int Index { get; private set; }

        public CellsCollection Cells { get { return new CellsCollection(this); } }
        public bool Hidden { get { return m_hidden; } set { m_hidden = value; m_grid.ShowRow(this); } }
        public bool Selected { get { return m_grid.IsSelected(this); } set { m_grid.Select(this, value); } }
    }

    public class RowsCollection : List<UltraGridRow>
    {
    }

    public class FilterCondition
    {
        public FilterCondition(UltraGridColumn column, FilterComparisionOperator comparisionOperator, object compareValue)
        {
            Column = column;
            ComparisionOperator = comparisionOperator;
            CompareValue = compareValue;
        }

        public UltraGridColumn Column { get; private set; }
        public FilterComparisionOperator ComparisionOperator { get; private set; }
        public object CompareValue { get; private set; }

        /// <summary>
        /// Compares the row's cell (left) with CompareValue (right); text ignores case.
        /// </summary>
        public virtual bool MeetsCriteria(UltraGridRow row)
        {
            object value = row.Cells[Column].Value;
            if (value == null || value is DBNull) return ComparisionOperator == FilterComparisionOperator.NotEquals;
            int c = value is string ? string.Compare((string)value, Convert.ToString(CompareValue), StringComparison.CurrentCultureIgnoreCase)
                                    : Comparer.Default.Compare(value, CompareValue);
            switch (ComparisionOperator)
            {
                case FilterComparisionOperator.NotEquals: return c != 0;
                case FilterComparisionOperator.LessThan: return c < 0;
                case FilterComparisionOperator.LessThanOrEqualTo: return c <= 0;
                case FilterComparisionOperator.GreaterThan: return c > 0;
                case FilterComparisionOperator.GreaterThanOrEqualTo: return c >= 0;
                default: return c == 0;
            }
        }
    }

    public class FilterConditionsCollection
    {
        readonly List<FilterCondition> m_list = new List<FilterCondition>();
        public object[] All { get { return m_list.ToArray(); } }
        public void Add(FilterCondition condition) { m_list.Add(condition); }
        public void Clear() { m_list.Clear(); }
        internal bool Meets(UltraGridRow row) { return m_list.All(c => c.MeetsCriteria(row)); }
    }

    public class ColumnFilter
    {
        readonly FilterConditionsCollection m_conditions = new FilterConditionsCollection();
        internal ColumnFilter(UltraGridColumn column) { Column = column; }
        public UltraGridColumn Column { get; private set; }
        public FilterConditionsCollection FilterConditions { get { return m_conditions; } }
    }

    public class BeforeRowFilterChangedEventArgs : CancelEventArgs
    {
        internal BeforeRowFilterChangedEventArgs(ColumnFilter filter) { NewColumnFilter = filter; }
        public ColumnFilter NewColumnFilter { get; private set; }
    }

    public class CellEventArgs : EventArgs
    {
        internal CellEventArgs(UltraGridCell cell) { Cell = cell; }
        public UltraGridCell Cell { get; private set; }
    }

    /// <summary>
    /// The view's cells are read-only and Enter is left to the grid's KeyUp handlers, so the view neither
    /// moves to the next row on Enter nor toggles a tick box on Space.
    /// </summary>
    class GridView : DataGridView
    {
        protected override bool ProcessDataGridViewKey(KeyEventArgs e)
        {
            return e.KeyCode != Keys.Enter && base.ProcessDataGridViewKey(e);
        }
    }

    public class UltraGrid : UserControl, ISupportInitialize
    {
        static readonly string[] Operators = { "<>", "<=", ">=", "=", "<", ">" };
        static readonly FilterComparisionOperator[] OperatorValues = {
            FilterComparisionOperator.NotEquals, FilterComparisionOperator.LessThanOrEqualTo, FilterComparisionOperator.GreaterThanOrEqualTo,
            FilterComparisionOperator.Equals, FilterComparisionOperator.LessThan, FilterComparisionOperator.GreaterThan };

        readonly UltraGridLayout m_layout = new UltraGridLayout();
        readonly RowsCollection m_rows = new RowsCollection();
        readonly Dictionary<string, ColumnFilter> m_filters = new Dictionary<string, ColumnFilter>();
        readonly DataGridView m_view = new GridView();
        readonly Panel m_filterrow = new Panel();
        object m_datasource;
        bool m_initializing;

        public event EventHandler<CellEventArgs> CellChange;
        public event EventHandler<BeforeRowFilterChangedEventArgs> BeforeRowFilterChanged;

        public UltraGrid()
        {
            m_view.Dock = DockStyle.Fill;
            m_view.AllowUserToAddRows = false;
            m_view.AllowUserToDeleteRows = false;
            m_view.AllowUserToOrderColumns = false;
            m_view.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            m_view.CellMouseClick += View_CellMouseClick;
            m_view.ColumnWidthChanged += delegate(object sender, DataGridViewColumnEventArgs e) { Column(e.Column.Name).Width = e.Column.Width; PlaceFilterBoxes(); };
            m_view.Scroll += delegate { PlaceFilterBoxes(); };
            m_view.KeyUp += delegate(object sender, KeyEventArgs e) { OnKeyUp(e); };
            m_filterrow.Dock = DockStyle.Top;
            m_filterrow.Height = 22;
            m_filterrow.Visible = false;
            Controls.Add(m_view);
            Controls.Add(m_filterrow);
        }

        public UltraGridLayout DisplayLayout { get { return m_layout; } }
        public RowsCollection Rows { get { return m_rows; } }

        /// <summary>
        /// A DataTable, or an UltraDataSource whose columns show with no rows.
        /// </summary>
        public object DataSource
        {
            get { return m_datasource; }
            set { m_datasource = value; if (!m_initializing) Bind(); }
        }

        public void PerformAction(UltraGridAction action)
        {
            if (action == UltraGridAction.ToggleCellSel && m_view.CurrentCell != null)
                m_view.CurrentCell.Selected = !m_view.CurrentCell.Selected;
        }

        public void BeginInit() { m_initializing = true; }
        public void EndInit() { m_initializing = false; Bind(); }

        /// <summary>
        /// Runs after new data is bound and before the grid shows it.
        /// </summary>
        protected virtual void OnDataBound() { }

        internal UltraGridColumn Column(string key)
        {
            return Band.Columns[key];
        }

        UltraGridBand Band
        {
            get
            {
                if (m_layout.BandsSerializer.Count == 0) m_layout.BandsSerializer.Add(new UltraGridBand("Band 0", -1));
                return m_layout.Bands(0);
            }
        }

        IEnumerable<UltraGridColumn> ShownColumns
        {
            get { return Band.Columns.Where(c => !c.Hidden).OrderBy(c => c.Header.VisiblePosition); }
        }

        void Bind()
        {
            DataTable table = m_datasource as DataTable;
            if (table == null && m_datasource is UltraDataSource) table = ((UltraDataSource)m_datasource).ToTable();
            m_rows.Clear();
            if (table != null)
            {
                foreach (DataColumn dc in table.Columns)
                {
                    UltraGridColumn column = Column(dc.ColumnName);
                    if (column == null)
                    {
                        column = new UltraGridColumn(dc.ColumnName);
                        column.Header.VisiblePosition = Band.Columns.Count;
                        Band.Columns.Add(column);
                    }
                    column.DataType = dc.DataType;
                }
                foreach (DataRow row in table.Rows) m_rows.Add(new UltraGridRow(this, row, m_rows.Count));
            }
            OnDataBound();
            Fill();
        }

        /// <summary>
        /// Builds the view's columns and one view row a grid row, in the same order.
        /// </summary>
        void Fill()
        {
            m_view.Rows.Clear();
            m_view.Columns.Clear();
            m_filterrow.Controls.Clear();
            bool filterrow = m_layout.Override.FilterUIType == FilterUIType.FilterRow && m_layout.Override.AllowRowFiltering == DefaultableBoolean.True;
            m_filterrow.Visible = filterrow;
            m_view.RowHeadersVisible = m_layout.Override.RowSelectors != DefaultableBoolean.False;
            List<UltraGridColumn> shown = ShownColumns.ToList();
            foreach (UltraGridColumn column in shown)
            {
                DataGridViewColumn view = column.DataType == typeof(bool) ? (DataGridViewColumn)new DataGridViewCheckBoxColumn() : new DataGridViewTextBoxColumn();
                view.Name = column.Key;
                view.HeaderText = column.Key;
                view.Width = column.Width;
                // Every cell is read-only whatever CellClickAction says. Only check-box cells
                // change, through View_CellMouseClick.
                view.ReadOnly = true;
                // Columns never sort here. Infragistics sorts on a header click when
                // HeaderClickAction is SortMulti.
                view.SortMode = DataGridViewColumnSortMode.NotSortable;
                m_view.Columns.Add(view);
                if (filterrow) m_filterrow.Controls.Add(FilterBox(column));
            }
            foreach (UltraGridRow row in m_rows)
            {
                m_view.Rows.Add();
                foreach (UltraGridColumn column in shown) ShowValue(row, column);
                ShowRow(row);
            }
            m_view.ClearSelection();
            PlaceFilterBoxes();
        }

        TextBox FilterBox(UltraGridColumn column)
        {
            TextBox box = new TextBox { Name = column.Key };
            ColumnFilter filter;
            if (m_filters.TryGetValue(column.Key, out filter) && filter.FilterConditions.All.Length > 0)
                box.Text = FilterText((FilterCondition)filter.FilterConditions.All[0]);
            box.TextChanged += delegate { FilterTextChanged(column, box.Text.Trim()); };
            return box;
        }

        static string FilterText(FilterCondition condition)
        {
            return Operators[Array.IndexOf(OperatorValues, condition.ComparisionOperator)] + Convert.ToString(condition.CompareValue, CultureInfo.CurrentCulture);
        }

        /// <summary>
        /// Parses the typed condition; text that isn't one yet (half a date) changes nothing.
        /// </summary>
        void FilterTextChanged(UltraGridColumn column, string text)
        {
            ColumnFilter filter = new ColumnFilter(column);
            if (text != "")
            {
                int op = Array.FindIndex(Operators, o => text.StartsWith(o));
                object value;
                try
                {
                    string operand = op < 0 ? text : text.Substring(Operators[op].Length).Trim();
                    value = Convert.ChangeType(operand, column.DataType, CultureInfo.CurrentCulture);
                }
                catch (Exception)
                {
                    return;
                }
                filter.FilterConditions.Add(new FilterCondition(column, op < 0 ? FilterComparisionOperator.Equals : OperatorValues[op], value));
                BeforeRowFilterChangedEventArgs e = new BeforeRowFilterChangedEventArgs(filter);
                if (BeforeRowFilterChanged != null) BeforeRowFilterChanged(this, e);
                if (e.Cancel) return;
            }
            m_filters[column.Key] = filter;
            foreach (UltraGridRow row in m_rows) ShowRow(row);
        }

        void PlaceFilterBoxes()
        {
            foreach (Control box in m_filterrow.Controls)
            {
                Rectangle r = m_view.GetColumnDisplayRectangle(m_view.Columns[box.Name].Index, false);
                box.SetBounds(r.Left, 0, r.Width, m_filterrow.Height);
                box.Visible = r.Width > 0;
            }
        }

        internal void ShowValue(UltraGridRow row, UltraGridColumn column)
        {
            if (!m_view.Columns.Contains(column.Key)) return;
            UltraGridCell cell = row.Cells[column];
            DataGridViewCell view = m_view.Rows[row.Index].Cells[column.Key];
            view.Value = column.DataType == typeof(bool) ? cell.Value is bool && (bool)cell.Value : (object)cell.Text;
        }

        internal void ShowRow(UltraGridRow row)
        {
            DataGridViewRow view = m_view.Rows[row.Index];
            bool visible = !row.Hidden && !row.FilteredOut;
            if (view.Visible == visible) return;
            if (!visible && view.Cells.Cast<DataGridViewCell>().Contains(m_view.CurrentCell)) m_view.CurrentCell = null;
            view.Visible = visible;
        }

        internal bool MeetsFilters(UltraGridRow row) { return m_filters.Values.All(f => f.FilterConditions.Meets(row)); }
        internal bool IsSelected(UltraGridRow row) { return m_view.Rows[row.Index].Selected; }
        internal void Select(UltraGridRow row, bool selected) { m_view.Rows[row.Index].Selected = selected; }

        /// <summary>
        /// A click on a tick box toggles the cell's value at once.
        /// </summary>
        void View_CellMouseClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            if (e.RowIndex < 0 || e.ColumnIndex < 0 || !(m_view.Columns[e.ColumnIndex] is DataGridViewCheckBoxColumn)) return;
            UltraGridCell cell = m_rows[e.RowIndex].Cells[m_view.Columns[e.ColumnIndex].Name];
            cell.Value = !(cell.Value is bool && (bool)cell.Value);
            if (CellChange != null) CellChange(this, new CellEventArgs(cell));
        }

        /// <summary>
        /// The rows and columns the user sees, for the exporters: header keys, then each row's texts.
        /// </summary>
        internal IEnumerable<string[]> VisibleTable()
        {
            List<UltraGridColumn> columns = ShownColumns.ToList();
            yield return columns.Select(c => c.Key).ToArray();
            foreach (UltraGridRow row in m_rows.Where(r => !r.Hidden && !r.FilteredOut))
                yield return columns.Select(c => row.Cells[c].Text).ToArray();
        }
    }
}
