// Stands in for the common library's grid list and its find/replace dialog, which searches the
// cells of a listed grid and replaces text in them.
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;

namespace SyreRa.Common.Forms
{
    /// <summary>The open grids by name; the grid it was made with is the one searched when a
    /// name is not listed.</summary>
    public partial class UltraGrids
    {
        private readonly Dictionary<string, UltraGrid> _grids = new Dictionary<string, UltraGrid>();

        public UltraGrids(UltraGrid grid)
        {
            First = grid;
        }

        internal UltraGrid First { get; private set; }

        public void Add(string key, UltraGrid grid) { _grids[key] = grid; }
        public void Remove(string key) { _grids.Remove(key); }
        public bool Contains(string key) { return _grids.ContainsKey(key); }
        public void Clear() { _grids.Clear(); }

        /// <summary>The grid listed under the name, else the listed grid with that control name,
        /// else the first grid.</summary>
        internal UltraGrid Find(string name)
        {
            UltraGrid grid;
            return _grids.TryGetValue(name, out grid) ? grid : _grids.Values.FirstOrDefault(g => g.Name == name) ?? First;
        }
    }

    public partial class FindReplace : System.Windows.Forms.Form
    {
        private readonly UltraGrids _grids;
        private readonly TextBox _find = new TextBox { Width = 220 }, _replace = new TextBox { Width = 220 };
        private readonly CheckBox _case = new CheckBox { Text = "Match case", AutoSize = true };
        private readonly Label _status = new Label { AutoSize = true };
        private UltraGrid _grid;

        public FindReplace(UltraGrids grids, DataSet workspace, Data.Connection connection)
        {
            _grids = grids;
            Text = "Find and Replace";
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            AutoSize = true;
            AutoSizeMode = AutoSizeMode.GrowAndShrink;
            TableLayoutPanel panel = new TableLayoutPanel { ColumnCount = 2, AutoSize = true, Dock = DockStyle.Fill };
            Button next = new Button { Text = "Find Next", AutoSize = true }, replace = new Button { Text = "Replace", AutoSize = true };
            Button all = new Button { Text = "Replace All", AutoSize = true }, close = new Button { Text = "Close", AutoSize = true };
            FlowLayoutPanel buttons = new FlowLayoutPanel { AutoSize = true };
            buttons.Controls.AddRange(new Control[] { next, replace, all, close });
            panel.Controls.AddRange(new Control[] { new Label { Text = "Find:", AutoSize = true }, _find,
                new Label { Text = "Replace with:", AutoSize = true }, _replace, new Label(), _case, new Label(), buttons, new Label(), _status });
            Controls.Add(panel);
            AcceptButton = next;
            next.Click += (s, e) => FindNext();
            replace.Click += (s, e) => { ReplaceActive(); FindNext(); };
            all.Click += (s, e) => _status.Text = ReplaceAll() + " cell(s) replaced.";
            close.Click += (s, e) => Hide();
            FormClosing += (s, e) => { if (e.CloseReason == CloseReason.UserClosing) { e.Cancel = true; Hide(); } };
        }

        /// <summary>Shows the dialog for the named grid.</summary>
        public void View(string gridName)
        {
            _grid = _grids.Find(gridName);
            _status.Text = string.Empty;
            if (!Visible) Show(_grid == null ? null : _grid.FindForm());
            Activate();
        }

        private StringComparison Comparison
        {
            get { return _case.Checked ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase; }
        }

        private IEnumerable<UltraGridCell> Cells()
        {
            return _grid.Rows.SelectMany(r => r.Cells).Where(c => !c.Column.Hidden);
        }

        /// <summary>Makes the next cell after the active one that holds the text active.</summary>
        private void FindNext()
        {
            if (_grid == null || _find.Text.Length == 0) return;
            List<UltraGridCell> cells = Cells().ToList();
            UltraGridCell active = _grid.ActiveCell;
            int start = active == null ? 0 : cells.FindIndex(c => c.Row.Index == active.Row.Index && c.Column == active.Column) + 1;
            UltraGridCell found = cells.Skip(start).Concat(cells.Take(start)).FirstOrDefault(c => c.Text.IndexOf(_find.Text, Comparison) >= 0);
            if (found != null) _grid.ActiveCell = found;
            _status.Text = found == null ? "Not found." : string.Empty;
        }

        private void ReplaceActive()
        {
            UltraGridCell cell = _grid == null ? null : _grid.ActiveCell;
            if (cell != null && _find.Text.Length > 0 && cell.Text.IndexOf(_find.Text, Comparison) >= 0) Replace(cell);
        }

        private int ReplaceAll()
        {
            if (_grid == null || _find.Text.Length == 0) return 0;
            List<UltraGridCell> cells = Cells().Where(c => c.Text.IndexOf(_find.Text, Comparison) >= 0).ToList();
            cells.ForEach(Replace);
            return cells.Count;
        }

        private void Replace(UltraGridCell cell)
        {
            string text = cell.Text;
            for (int i = text.IndexOf(_find.Text, Comparison); i >= 0; i = text.IndexOf(_find.Text, i + _replace.Text.Length, Comparison))
                text = text.Substring(0, i) + _replace.Text + text.Substring(i + _find.Text.Length);
            cell.Value = text;
        }
    }
}
