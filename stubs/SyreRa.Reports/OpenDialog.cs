// Stands in for the open dialog of the outside report library. It lists the database's tables (data tables
// dt_*, reference tables rt_*, the other tables as system tables) and views, and the reports and forms
// registered in st_report (report_type 'form' is a form), by category. Open hands the chosen item on as a
// ReportInfo with the chosen fill mode (OpenWorkspaceItem); Add to Favorites hands it on to the favorites.
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using SyreRa.Common.Data;
using SyreRa.Common.Reports;

namespace SyreRa.Reports
{
    public partial class OpenDialog : Form
    {
        /// <summary>None (negative) opens no dialog; DatabaseObjects to Forms are the dialog's lists;
        /// DataTable to View are the ReportType of a table or a view.</summary>
        public enum Category { None = -1, DatabaseObjects, DataTables, ReferenceTables, Reports, Forms, DataTable, ReferenceTable, SystemTable, View }

        public delegate void OpenWorkspaceItemEventHandler(ReportInfo reportInfo, Connection.FillModes fillMode);
        public delegate void OpenFormEventHandler(Form form);

        public event OpenWorkspaceItemEventHandler OpenWorkspaceItem;
        public event OpenWorkspaceItemEventHandler AddFavorite;
        public event OpenFormEventHandler OpenForm;

        // The images of the main window's 16x16 list, in this order; another report type takes "class".
        static readonly string[] ImageTypes = { "datatable", "referencetable", "systemtable", "view", "func", "proc", "class", "rpx", "form" };

        readonly Connection connection;
        readonly ListBox categories = new ListBox { Dock = DockStyle.Left, Width = 150, IntegralHeight = false };
        readonly ListView items = new ListView { Dock = DockStyle.Fill, View = View.Details, FullRowSelect = true, MultiSelect = false, HideSelection = false };
        readonly ComboBox fillModes = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Width = 120 };
        List<ReportInfo> objects;

        public OpenDialog(Connection connection, DataSet workspace)
        {
            this.connection = connection;
            Text = "Open";
            Width = 640;
            Height = 480;
            StartPosition = FormStartPosition.CenterParent;
            categories.Items.AddRange(new object[] { "Database Objects", "Data Tables", "Reference Tables", "Reports", "Forms" });
            categories.SelectedIndexChanged += (s, e) => ShowCategory();
            items.Columns.Add("Name", 300);
            items.Columns.Add("Type", 120);
            items.DoubleClick += (s, e) => OpenSelected();
            fillModes.Items.AddRange(Enum.GetNames(typeof(Connection.FillModes)));
            fillModes.SelectedIndex = 0;

            Button open = new Button { Text = "Open" }, favorite = new Button { Text = "Add to Favorites", Width = 120 }, cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel };
            open.Click += (s, e) => OpenSelected();
            favorite.Click += (s, e) => { if (Selected != null) AddFavorite?.Invoke(Selected, SelectedFillMode); };
            FlowLayoutPanel buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, Height = 34, FlowDirection = FlowDirection.RightToLeft };
            buttons.Controls.AddRange(new Control[] { cancel, open, favorite, fillModes, new Label { Text = "Rows:", AutoSize = true, Padding = new Padding(0, 6, 0, 0) } });
            Controls.AddRange(new Control[] { items, categories, buttons });
            AcceptButton = open;
            CancelButton = cancel;
        }

        public Category SelectedCategory
        {
            get => (Category)Math.Max(categories.SelectedIndex, 0);
            set => categories.SelectedIndex = (int)value;
        }

        public Connection.FillModes SelectedFillMode => (Connection.FillModes)Enum.Parse(typeof(Connection.FillModes), (string)fillModes.SelectedItem);

        /// <summary>Every table, view, report and form of the database, read on first use.</summary>
        public List<ReportInfo> DatabaseObjects
        {
            get
            {
                if (objects == null)
                {
                    DataSet ds = new DataSet();
                    connection.Fill(ds, "objects", "SELECT table_name, table_type FROM information_schema.tables WHERE table_schema = current_schema() ORDER BY table_name");
                    connection.Fill(ds, "reports", "SELECT report_id, report_name, report_type, assembly_name, object_name, display_name FROM st_report ORDER BY display_name");
                    objects = ds.Tables["objects"].Rows.Cast<DataRow>().Select(r => TableInfo(r[0].ToString(), r[1].ToString()))
                        .Concat(ds.Tables["reports"].Rows.Cast<DataRow>().Select(r => new ReportInfo(Convert.ToInt32(r["report_id"]), r["report_name"].ToString(),
                            r["report_type"].ToString(), r["assembly_name"] as string, -1, r["object_name"] as string, r["display_name"] as string ?? r["report_name"].ToString())))
                        .ToList();
                }
                return objects;
            }
        }

        static ReportInfo TableInfo(string name, string tableType)
        {
            string type = tableType == "VIEW" ? "View" : name.StartsWith("dt_") ? "DataTable" : name.StartsWith("rt_") ? "ReferenceTable" : "SystemTable";
            return new ReportInfo(-1, name, type, string.Empty, -1, string.Empty, name);
        }

        public static int GetImageIndex(string reportType)
        {
            int i = Array.IndexOf(ImageTypes, (reportType ?? string.Empty).ToLower());
            return i < 0 ? Array.IndexOf(ImageTypes, "class") : i;
        }

        /// <summary>Hands the item on as the Open button does: OpenWorkspaceItem with the chosen fill mode.</summary>
        public void Open(ReportInfo reportInfo)
        {
            DialogResult = DialogResult.OK;
            OpenWorkspaceItem?.Invoke(reportInfo, SelectedFillMode);
        }

        ReportInfo Selected => items.SelectedItems.Count == 0 ? null : (ReportInfo)items.SelectedItems[0].Tag;

        void OpenSelected()
        {
            if (Selected != null) Open(Selected);
        }

        void ShowCategory()
        {
            Category c = SelectedCategory;
            items.BeginUpdate();
            items.Items.Clear();
            foreach (ReportInfo info in DatabaseObjects)
            {
                Category type;
                bool isTable = Enum.TryParse(info.ReportType, out type) && type >= Category.DataTable;
                bool isForm = string.Equals(info.ReportType, "form", StringComparison.OrdinalIgnoreCase);
                if (c == Category.DatabaseObjects ? isTable : c == Category.DataTables ? type == Category.DataTable && isTable
                    : c == Category.ReferenceTables ? type == Category.ReferenceTable && isTable : c == Category.Forms ? isForm : !isTable && !isForm)
                    items.Items.Add(new ListViewItem(new[] { info.DisplayName, info.ReportType }) { Tag = info });
            }
            items.EndUpdate();
        }
    }
}
