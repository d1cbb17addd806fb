// Stands in for the report window of the outside report library: it shows a report's visible parameters
// (one row each: a text box, a drop-down list, or a checked list for a multiple choice), runs the report
// for the current facility, and shows its table in the grid or writes its output file to the working
// folder and opens it. The result or the error is written under the grid, not in a message box.
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using SyreRa.Common.Data;
using SyreRa.Common.Reports;

namespace SyreRa.Reports
{
    public partial class ReportExecutable : Forms.GridForm
    {
        readonly Connection connection;
        readonly IUserReport report;

        public ReportExecutable(Connection connection, IUserReport report) : base("Run")
        {
            this.connection = connection;
            this.report = report;
            Text = report.ReportInfo?.DisplayName;
            AddParameters(report.Parameters);
        }

        /// <summary>Runs the report with the parameter values shown (what the Run button does).</summary>
        public void Run()
        {
            ultraGrid.DataSource = RunReport(report, connection);
        }

        protected override void OnToolClick(Infragistics.Win.UltraWinToolbars.ToolBase tool)
        {
            if (tool.Key == "Run") Run(); else base.OnToolClick(tool);
        }
    }

    /// <summary>One row per visible parameter; an edit goes straight into the parameter's Value. A multiple
    /// choice is kept as the chosen values joined with "|".</summary>
    internal class ParameterPanel : TableLayoutPanel
    {
        class Item
        {
            public object Value;
            public string Text;
            public override string ToString() => Text;
        }

        public ParameterPanel(ParameterCollection parameters)
        {
            Dock = DockStyle.Top;
            AutoScroll = true;
            ColumnCount = 2;
            ColumnStyles.Add(new ColumnStyle(SizeType.AutoSize));
            ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100));
            int height = 0;
            foreach (Parameter p in parameters ?? new ParameterCollection())
            {
                if (p.IsVisible == Parameter.Visibility.Hidden || p.IsVisible == Parameter.Visibility.Never) continue;
                if (p.IsVisible == Parameter.Visibility.ShowButClear) p.Value = string.Empty;
                Control editor = Editor(p);
                editor.Dock = DockStyle.Fill;
                Controls.Add(new Label { Text = p.Caption, AutoSize = true, Anchor = AnchorStyles.Left });
                Controls.Add(editor);
                height += editor.Height + 6;
            }
            Height = Math.Min(height + 4, 300);
        }

        static Control Editor(Parameter p)
        {
            ListParameter list = p as ListParameter;
            if (list == null)
            {
                TextBox box = new TextBox { Text = p.Value is DateTime d ? d.ToShortDateString() : Convert.ToString(p.Value) };
                box.TextChanged += (s, e) => p.Value = box.Text;
                return box;
            }
            DataTable table = list.GetList();
            Item[] items = table.Rows.Cast<DataRow>().Select(r => new Item { Value = r[0], Text = Convert.ToString(r[table.Columns.Count > 1 ? 1 : 0]) }).ToArray();
            string[] chosen = Convert.ToString(p.Value).Split('|');
            if (p.DisplayType == Parameter.DisplayTypes.ComboBox || p.DisplayType == Parameter.DisplayTypes.SingleLine)
            {
                ComboBox combo = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList };
                combo.Items.AddRange(items);
                combo.SelectedIndex = Array.FindIndex(items, i => chosen.Contains(Convert.ToString(i.Value)));
                combo.SelectedIndexChanged += (s, e) => p.Value = ((Item)combo.SelectedItem).Value;
                return combo;
            }
            CheckedListBox checks = new CheckedListBox { CheckOnClick = true, Height = 80, IntegralHeight = false };
            foreach (Item i in items) checks.Items.Add(i, chosen.Contains(Convert.ToString(i.Value)));
            checks.ItemCheck += (s, e) => p.Value = string.Join("|", items.Where((item, n) =>
                n == e.Index ? e.NewValue == CheckState.Checked : checks.GetItemChecked(n)).Select(item => Convert.ToString(item.Value)));
            return checks;
        }
    }
}
