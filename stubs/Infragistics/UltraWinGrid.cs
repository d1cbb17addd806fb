// Stand-in for the grid controls of the outside control library (UltraWinGrid): UltraGrid shows its DataSource
// in a DataGridView, writes edits into the bound rows and raises its layout, row and cell events; UltraCombo lists
// the bound rows that pass its column filters in a ComboBox. Settings that only style are kept as plain values.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    /// <summary>
    /// UltraGridBase binds through the form's CurrencyManager and rebuilds band 0 from the list's
    /// item properties, reusing the designer's template columns by key. Each subclass then fills
    /// its own WinForms control in Attach and refreshes it in OnListChanged. For UltraGrid, each
    /// UltraGridColumn is tied to a DataGridViewColumn (Col) and a PropertyDescriptor (Prop). Rows
    /// and cells are wrapper objects created on demand and cached per list item, so a cell's
    /// Appearance and Activation last only until the next rebind clears the cache. UltraCombo keeps
    /// a list of first-column values beside its ComboBox text items, and its syncing flag keeps
    /// refills and code-set values from raising ValueChanged.
    /// </summary>
    public enum CellClickAction { Default, Edit, EditAndSelectText }
    public enum HeaderClickAction { Default, SortSingle, SortMulti }
    public enum ScrollBounds { ScrollToLastItem, ScrollToFill }
    public enum ScrollStyle { Deferred, Immediate }
    public enum ViewStyleBand { Vertical, OutlookGroupBy }
    public enum UltraComboStyle { DropDown, DropDownList }
    public enum FilterComparisionOperator { Equals, Match }
    public enum Activation { AllowEdit, ActivateOnly, NoEdit, Disabled }

    public partial class InitializeLayoutEventArgs : EventArgs
    {
        public InitializeLayoutEventArgs(UltraGridLayout layout) { Layout = layout; }
        public UltraGridLayout Layout { get; }
    }

    public partial class InitializeRowEventArgs : EventArgs
    {
        public InitializeRowEventArgs(UltraGridRow row) { Row = row; }
        public UltraGridRow Row { get; }
    }

    public partial class CellEventArgs : EventArgs
    {
        public CellEventArgs(UltraGridCell cell) { Cell = cell; }
        public UltraGridCell Cell { get; }
    }

    public partial class GroupByBox
    {
        public Appearance Appearance { get; set; }
        public Appearance BandLabelAppearance { get; set; }
        public Appearance PromptAppearance { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public bool Hidden { get; set; }
    }

    public partial class UltraGridOverride
    {
        public Appearance ActiveCellAppearance { get; set; }
        public Appearance ActiveRowAppearance { get; set; }
        public Appearance CardAreaAppearance { get; set; }
        public Appearance CellAppearance { get; set; }
        public Appearance GroupByRowAppearance { get; set; }
        public Appearance HeaderAppearance { get; set; }
        public Appearance RowAppearance { get; set; }
        public Appearance TemplateAddRowAppearance { get; set; }
        public UIElementBorderStyle BorderStyleCell { get; set; }
        public UIElementBorderStyle BorderStyleRow { get; set; }
        public CellClickAction CellClickAction { get; set; }
        public int CellPadding { get; set; }
        public HeaderClickAction HeaderClickAction { get; set; }
        public HeaderStyle HeaderStyle { get; set; }
        public DefaultableBoolean RowSelectors { get; set; }
    }

    public partial class UltraGridLayout
    {
        internal UltraGridLayout(UltraGridBase grid) { Grid = grid; }
        public UltraGridBase Grid { get; }
        public List<UltraGridBand> Bands { get; } = new List<UltraGridBand>();
        // Bands the designer describes; their columns keep their settings when the data is bound.
        public List<UltraGridBand> BandsSerializer { get; } = new List<UltraGridBand>();
        public UltraGridOverride Override { get; } = new UltraGridOverride();
        public GroupByBox GroupByBox { get; } = new GroupByBox();
        public Appearance Appearance { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public DefaultableBoolean CaptionVisible { get; set; }
        public int MaxColScrollRegions { get; set; }
        public int MaxRowScrollRegions { get; set; }
        public ScrollBounds ScrollBounds { get; set; }
        public ScrollStyle ScrollStyle { get; set; }
        public ViewStyleBand ViewStyleBand { get; set; }
        public bool UseFixedHeaders { get; set; }
    }

    public partial class UltraGridBand
    {
        public UltraGridBand(string key, int parentIndex) { Key = key; }
        public string Key { get; }
        public ColumnsCollection Columns { get; } = new ColumnsCollection();
        public ColumnFiltersCollection ColumnFilters { get; } = new ColumnFiltersCollection();
        public int ColHeaderLines { get; set; } = 1;
    }

    public partial class ColumnsCollection : Collection<UltraGridColumn>
    {
        public UltraGridColumn this[string key]
        {
            get
            {
                foreach (var column in this)
                    if (string.Equals(column.Key, key, StringComparison.OrdinalIgnoreCase)) return column;
                throw new KeyNotFoundException(key);
            }
        }

        public void AddRange(object[] columns) { foreach (UltraGridColumn column in columns) Add(column); }
    }

    public partial class ColumnFiltersCollection
    {
        internal readonly Dictionary<string, ColumnFilter> Filters = new Dictionary<string, ColumnFilter>(StringComparer.OrdinalIgnoreCase);
        public ColumnFilter this[string key] => Filters.TryGetValue(key, out var f) ? f : Filters[key] = new ColumnFilter();

        // True when the list item passes every condition of every column filter.
        internal bool Passes(UltraGridBand band, object item)
        {
            foreach (var f in Filters)
                if (!f.Value.FilterConditions.Passes(Convert.ToString(band.Columns[f.Key].Prop.GetValue(item)))) return false;
            return true;
        }
    }

    public partial class ColumnFilter
    {
        public FilterConditionsCollection FilterConditions { get; } = new FilterConditionsCollection();
    }

    public partial class FilterConditionsCollection
    {
        readonly List<KeyValuePair<FilterComparisionOperator, string>> conditions = new List<KeyValuePair<FilterComparisionOperator, string>>();
        public void Add(FilterComparisionOperator op, object value) => conditions.Add(new KeyValuePair<FilterComparisionOperator, string>(op, Convert.ToString(value)));

        internal bool Passes(string text) =>
            conditions.TrueForAll(c => c.Key == FilterComparisionOperator.Match ? Regex.IsMatch(text, c.Value) : text == c.Value);
    }

    public partial class ColumnHeader
    {
        readonly UltraGridColumn column;
        internal string caption;
        bool fix;
        internal ColumnHeader(UltraGridColumn column) { this.column = column; }
        public string Caption { get => caption ?? column.Key; set { caption = value; column.Apply(); } }
        public bool Fixed { get => fix; set { fix = value; column.Apply(); } }
        public int VisiblePosition { get; set; }
        public Appearance Appearance { get; } = new Appearance();
    }

    public partial class UltraGridColumn
    {
        bool hidden;
        int width;
        string format;
        Activation activation;
        internal PropertyDescriptor Prop;
        internal DataGridViewColumn Col;

        public UltraGridColumn(string key) { Key = key; Header = new ColumnHeader(this); }
        public string Key { get; }
        public ColumnHeader Header { get; }
        public Type DataType => Prop?.PropertyType;
        public bool Hidden { get => hidden; set { hidden = value; Apply(); } }
        public int Width { get => Col?.Width ?? width; set { width = value; Apply(); } }
        public string Format { get => format; set { format = value; Apply(); } }
        public Activation CellActivation { get => activation; set { activation = value; Apply(); } }
        public CellClickAction CellClickAction { get; set; }
        public AutoCompleteMode AutoCompleteMode { get; set; }

        // Shows the settings in the grid's view column, once the column is bound.
        internal void Apply()
        {
            if (Col?.DataGridView == null) return;
            Col.HeaderText = Header.Caption;
            var view = Col.DataGridView;
            // The header row height only grows. A two-line caption needs 2 × font height + 8, and
            // shorter captions leave any taller height in place.
            int height = Header.Caption.Split('\n').Length * view.Font.Height + 8;
            if (height > view.ColumnHeadersHeight) view.ColumnHeadersHeight = height;
            Col.Visible = !hidden;
            if (width > 0) Col.Width = width;
            Col.DefaultCellStyle.Format = format ?? "";
            // Any Activation other than AllowEdit, or a read-only property, makes the whole view
            // column read-only. Per-cell Activation is checked separately, when an edit begins.
            Col.ReadOnly = activation != Activation.AllowEdit || Prop.IsReadOnly;
            Col.Frozen = Header.Fixed;
        }
    }

    public partial class UltraGridRow
    {
        readonly Dictionary<UltraGridColumn, UltraGridCell> cells = new Dictionary<UltraGridColumn, UltraGridCell>();
        internal readonly UltraGrid Grid;

        internal UltraGridRow(UltraGrid grid, object listObject) { Grid = grid; ListObject = listObject; Cells = new CellsCollection(this); }
        public object ListObject { get; }
        public CellsCollection Cells { get; }
        public int Index => Grid.List.IndexOf(ListObject);
        public UltraGridBand Band => Grid.DisplayLayout.Bands[0];
        public bool Hidden { get => !Grid.View.Rows[Index].Visible; set => Grid.View.Rows[Index].Visible = !value; }

        internal UltraGridCell Cell(UltraGridColumn column, bool create = true)
        {
            if (!cells.TryGetValue(column, out var cell) && create) cells[column] = cell = new UltraGridCell(this, column);
            return cell;
        }
    }

    public partial class CellsCollection : IEnumerable<UltraGridCell>
    {
        readonly UltraGridRow row;
        internal CellsCollection(UltraGridRow row) { this.row = row; }
        public int Count => row.Band.Columns.Count;
        public UltraGridCell this[string key] => row.Cell(row.Band.Columns[key]);
        public UltraGridCell this[int index] => row.Cell(row.Band.Columns[index]);
        public IEnumerator<UltraGridCell> GetEnumerator() { foreach (var c in row.Band.Columns) yield return row.Cell(c); }
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public partial class UltraGridCell
    {
        Appearance appearance;
        internal UltraGridCell(UltraGridRow row, UltraGridColumn column) { Row = row; Column = column; }
        public UltraGridRow Row { get; }
        public UltraGridColumn Column { get; }
        public Activation Activation { get; set; }
        public Appearance Appearance => appearance ?? (appearance = new Appearance());
        internal Appearance AppearanceIfSet => appearance;

        public object Value
        {
            get => Column.Prop.GetValue(Row.ListObject);
            set
            {
                // A null value is stored as DBNull. AfterCellUpdate is raised here as well as from
                // the view's CellValueChanged.
                Column.Prop.SetValue(Row.ListObject, value ?? DBNull.Value);
                Row.Grid.View.InvalidateRow(Row.Index);
                Row.Grid.OnAfterCellUpdate(this);
            }
        }

        public string Text => Value is IFormattable f && !string.IsNullOrEmpty(Column.Format) ? f.ToString(Column.Format, null) : Convert.ToString(Value);
        public bool IsInEditMode => Row.Grid.View.IsCurrentCellInEditMode && Row.Grid.ActiveCell == this;
    }

    public partial class RowsCollection : IEnumerable<UltraGridRow>
    {
        readonly UltraGrid grid;
        internal RowsCollection(UltraGrid grid) { this.grid = grid; }
        public int Count => grid.List?.Count ?? 0;
        public UltraGridRow this[int index] => grid.Row(index);
        public IEnumerator<UltraGridRow> GetEnumerator() { for (int i = 0; i < Count; i++) yield return grid.Row(i); }
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public partial class SelectedItems
    {
        internal SelectedItems(UltraGrid grid)
        {
            foreach (DataGridViewCell c in grid.View.SelectedCells)
            {
                var cell = grid.CellAt(c.RowIndex, c.ColumnIndex);
                Cells.Add(cell);
                if (!Rows.Contains(cell.Row)) Rows.Add(cell.Row);
            }
        }

        public List<UltraGridRow> Rows { get; } = new List<UltraGridRow>();
        public List<UltraGridCell> Cells { get; } = new List<UltraGridCell>();
    }

    // What the grid and the combo share: the layout, the data source and InitializeLayout.
    public abstract partial class UltraGridBase : Control, ISupportInitialize
    {
        object dataSource;
        string dataMember = "";
        bool initializing;
        internal CurrencyManager Bound;

        protected UltraGridBase() { DisplayLayout = new UltraGridLayout(this); }
        public UltraGridLayout DisplayLayout { get; }
        public object DataSource { get => dataSource; set { dataSource = value; Rebind(true); } }
        public string DataMember { get => dataMember; set { dataMember = value ?? ""; Rebind(true); } }
        public event EventHandler<InitializeLayoutEventArgs> InitializeLayout;
        // Binds on first use when the grid got no binding-context notice yet (e.g. its form was never shown).
        internal IList List
        {
            get
            {
                if (Bound == null) Rebind(false);
                return Bound?.List;
            }
        }

        void ISupportInitialize.BeginInit() => initializing = true;
        void ISupportInitialize.EndInit() { initializing = false; Rebind(true); }

        protected override void OnBindingContextChanged(EventArgs e)
        {
            base.OnBindingContextChanged(e);
            Rebind(false);
        }

        // Binds to the current list of DataSource/DataMember (through the form's binding context, so edits share the
        // form's current row), builds band 0 from the list's properties and raises InitializeLayout.
        void Rebind(bool force)
        {
            if (initializing) return;
            // With no data source, or no binding context yet, Bound stays null and Attach(null)
            // empties the control.
            var cm = dataSource == null || BindingContext == null ? null : BindingContext[dataSource, dataMember] as CurrencyManager;
            if (cm == Bound && !force) return;
            if (Bound?.List is IBindingList old) old.ListChanged -= OnListChanged;
            Bound = cm;
            if (cm == null) { Attach(null); return; }

            var template = DisplayLayout.BandsSerializer.Count > 0 ? DisplayLayout.BandsSerializer[0] : null;
            var table = (cm.List as DataView)?.Table;
            var band = template ?? new UltraGridBand(table?.TableName ?? dataMember, -1);
            var columns = new List<UltraGridColumn>();
            foreach (PropertyDescriptor p in cm.GetItemProperties())
            {
                // List-typed properties, such as child relations, get no column. Only band 0 is
                // built, so child bands are not shown.
                if (typeof(IList).IsAssignableFrom(p.PropertyType)) continue;
                UltraGridColumn column = null;
                if (template != null) foreach (var c in template.Columns) if (c.Key == p.Name) column = c;
                column = column ?? new UltraGridColumn(p.Name);
                column.Prop = p;
                column.Col = null;
                if (column.Header.caption == null) column.Header.caption = table?.Columns[p.Name]?.Caption;
                columns.Add(column);
            }
            band.Columns.Clear();
            columns.ForEach(band.Columns.Add);
            DisplayLayout.Bands.Clear();
            DisplayLayout.Bands.Add(band);

            Attach(band);
            InitializeLayout?.Invoke(this, new InitializeLayoutEventArgs(DisplayLayout));
            if (cm.List is IBindingList list) list.ListChanged += OnListChanged;
            OnListChanged(this, new ListChangedEventArgs(ListChangedType.Reset, -1));
        }

        internal abstract void Attach(UltraGridBand band);
        internal abstract void OnListChanged(object sender, ListChangedEventArgs e);
    }

    public partial class UltraGrid : UltraGridBase
    {
        internal readonly DataGridView View = new DataGridView
        {
            Dock = DockStyle.Fill,
            AutoGenerateColumns = false,
            AllowUserToAddRows = false,
            AllowUserToDeleteRows = false,
            RowHeadersVisible = false,
        };
        readonly Dictionary<object, UltraGridRow> rows = new Dictionary<object, UltraGridRow>();
        Font strikeout;

        public UltraGrid()
        {
            View.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True;
            View.CellValueChanged += (s, e) => { if (e.RowIndex >= 0) OnAfterCellUpdate(CellAt(e.RowIndex, e.ColumnIndex)); };
            // Only cells that already exist are checked, so a cell never touched by code keeps its
            // column's rule. An Activation above AllowEdit cancels the edit.
            View.CellBeginEdit += (s, e) => e.Cancel = CellAt(e.RowIndex, e.ColumnIndex, false)?.Activation > Activation.AllowEdit;
            View.CellFormatting += View_CellFormatting;
            Controls.Add(View);
        }

        public event EventHandler<InitializeRowEventArgs> InitializeRow;
        public event EventHandler<CellEventArgs> AfterCellUpdate;
        public RowsCollection Rows => new RowsCollection(this);
        public UltraGridRow ActiveRow => View.CurrentCell == null ? null : Row(View.CurrentCell.RowIndex);
        public SelectedItems Selected => new SelectedItems(this);

        public UltraGridCell ActiveCell
        {
            get => View.CurrentCell == null ? null : CellAt(View.CurrentCell.RowIndex, View.CurrentCell.ColumnIndex);
            set => View.CurrentCell = value == null ? null : View[value.Column.Col.Index, value.Row.Index];
        }

        public void UpdateData()
        {
            View.EndEdit();
            Bound?.EndCurrentEdit();
        }

        public void BeginUpdate() => SuspendLayout();
        public void EndUpdate() => ResumeLayout();

        internal void OnAfterCellUpdate(UltraGridCell cell) => AfterCellUpdate?.Invoke(this, new CellEventArgs(cell));

        internal UltraGridRow Row(int index)
        {
            var item = List[index];
            if (!rows.TryGetValue(item, out var row)) rows[item] = row = new UltraGridRow(this, item);
            return row;
        }

        internal UltraGridCell CellAt(int row, int column, bool create = true) =>
            create || rows.ContainsKey(List[row]) ? Row(row).Cell((UltraGridColumn)View.Columns[column].Tag, create) : null;

        internal override void Attach(UltraGridBand band)
        {
            rows.Clear();
            View.DataSource = null;
            View.Columns.Clear();
            if (band == null) return;
            foreach (var c in band.Columns)
            {
                var col = c.DataType == typeof(bool) ? (DataGridViewColumn)new DataGridViewCheckBoxColumn() : new DataGridViewTextBoxColumn();
                col.Name = col.DataPropertyName = c.Key;
                col.SortMode = DataGridViewColumnSortMode.Automatic;
                col.Tag = c;
                View.Columns.Add(col);
                c.Col = col;
                c.Apply();
            }
            View.DataSource = DataSource;
            View.DataMember = DataMember;
        }

        internal override void OnListChanged(object sender, ListChangedEventArgs e)
        {
            if (e.ListChangedType == ListChangedType.Reset)
                foreach (var row in Rows) InitializeRow?.Invoke(this, new InitializeRowEventArgs(row));
            else if (e.ListChangedType == ListChangedType.ItemAdded)
                InitializeRow?.Invoke(this, new InitializeRowEventArgs(Row(e.NewIndex)));
        }

        // Cells given an appearance (e.g. struck out by InitializeRow) are drawn with it.
        void View_CellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            var a = e.RowIndex < 0 || e.RowIndex >= List.Count ? null : CellAt(e.RowIndex, e.ColumnIndex, false)?.AppearanceIfSet;
            if (a == null) return;
            if (a.FontData.Strikeout == DefaultableBoolean.True)
            {
                // Mono draws no strikeout line, so the struck-out text is greyed as well.
                e.CellStyle.Font = strikeout ?? (strikeout = new Font(View.Font, FontStyle.Strikeout));
                e.CellStyle.ForeColor = SystemColors.GrayText;
            }
            if (!a.ForeColor.IsEmpty) e.CellStyle.ForeColor = a.ForeColor;
            if (!a.BackColor.IsEmpty) e.CellStyle.BackColor = a.BackColor;
        }
    }

    public partial class CheckedListSettings
    {
        public string CheckStateMember { get; set; }
    }

    // A drop-down of the bound rows: the first column gives both the value and the text shown.
    public partial class UltraCombo : UltraGridBase
    {
        readonly ComboBox box = new ComboBox { Dock = DockStyle.Fill, DropDownStyle = ComboBoxStyle.DropDownList };
        readonly List<object> values = new List<object>();
        object value;
        bool syncing;

        public UltraCombo()
        {
            box.SelectedIndexChanged += (s, e) =>
            {
                if (syncing) return;
                value = box.SelectedIndex < 0 ? null : values[box.SelectedIndex];
                ValueChanged?.Invoke(this, e);
            };
            box.DropDownClosed += (s, e) =>
            {
                UltraWinEditors.Editing.Commit(this);
                AfterCloseUp?.Invoke(this, e);
            };
            Controls.Add(box);
        }

        public event EventHandler ValueChanged;
        public event EventHandler AfterCloseUp;
        public CheckedListSettings CheckedListSettings { get; } = new CheckedListSettings();
        public UltraComboStyle DropDownStyle { get; set; }
        public object Value { get => value; set { this.value = value; Pick(); } }
        public override string Text { get => box.Text; set => base.Text = value; }
        protected override Size DefaultSize => new Size(120, 21);

        internal override void Attach(UltraGridBand band) => Fill();
        internal override void OnListChanged(object sender, ListChangedEventArgs e) => Fill();

        void Fill()
        {
            syncing = true;
            values.Clear();
            box.Items.Clear();
            var band = Bound == null ? null : DisplayLayout.Bands[0];
            if (band != null)
                foreach (var item in Bound.List)
                {
                    // Rows that fail any column filter are left out of both values and the box
                    // items, so the two lists keep the same indices.
                    if (!band.ColumnFilters.Passes(band, item)) continue;
                    var v = band.Columns[0].Prop.GetValue(item);
                    values.Add(v);
                    box.Items.Add(Convert.ToString(v));
                }
            syncing = false;
            Pick();
        }

        void Pick()
        {
            syncing = true;
            // A Value that is not among the listed values gives index -1, which clears the
            // selection without raising ValueChanged.
            box.SelectedIndex = values.FindIndex(v => Equals(v, value));
            syncing = false;
        }
    }
}
