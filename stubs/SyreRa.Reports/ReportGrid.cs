// Stands in for the table window of the outside report library: a grid of a table of the workspace DataSet,
// filled from the database table or view of that name, whose edits Save writes back (tables only); or the
// grid of a grid report, with the report's parameters and a Run button, its result kept in the workspace
// under the window's name.
using System;
using System.Data;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinToolbars;
using SyreRa.Common;
using SyreRa.Common.Data;
using SyreRa.Common.Reports;

namespace SyreRa.Reports
{
    public partial class ReportGrid : Forms.GridForm
    {
        public event OpenDialog.OpenWorkspaceItemEventHandler OpenWorkspaceItem;

        readonly Connection connection;
        readonly DataSet workspace;
        readonly string tableName;
        readonly OpenDialog.Category category;
        readonly Connection.FillModes fillMode;
        readonly IGridReport report;
        DataTable table;

        /// <summary>A table or view of the database (category: an OpenDialog.Category). A view's rows go into
        /// the table the caller has just added to the workspace for it (named after its display name).</summary>
        public ReportGrid(Connection connection, DataSet workspace, string tableName, int category, Connection.FillModes fillMode) : base("Save")
        {
            this.connection = connection;
            this.workspace = workspace;
            this.tableName = tableName;
            this.category = (OpenDialog.Category)category;
            this.fillMode = fillMode;
            table = this.category == OpenDialog.Category.View ? workspace.Tables[workspace.Tables.Count - 1]
                : workspace.Tables.Contains(tableName) ? workspace.Tables[tableName] : workspace.Tables.Add(tableName);
            Text = tableName;
            LoadTableViewBackground();
        }

        /// <summary>A table read from a workspace file; its name tells a data, reference or system table
        /// (saved back) from a view.</summary>
        public ReportGrid(Connection connection, DataTable table) : base("Save")
        {
            this.connection = connection;
            this.table = table;
            tableName = table.TableName;
            workspace = table.DataSet;
            string prefix = tableName.Length > 3 ? tableName.Substring(0, 3).ToLower() : string.Empty;
            category = prefix == "dt_" ? OpenDialog.Category.DataTable : prefix == "rt_" ? OpenDialog.Category.ReferenceTable
                : prefix == "st_" ? OpenDialog.Category.SystemTable : OpenDialog.Category.View;
            Text = tableName;
            Bind();
        }

        public ReportGrid(Connection connection, IGridReport report, DataSet workspace) : base("Run")
        {
            this.connection = connection;
            this.report = report;
            this.workspace = workspace;
            Text = report.ReportInfo?.DisplayName;
            AddParameters(report.Parameters);
        }

        bool IsTable => report == null && category != OpenDialog.Category.View;

        /// <summary>Reads the rows of the table or view from the database.</summary>
        public void LoadTableViewBackground()
        {
            if (report != null) return;
            ultraGrid.DataSource = null;
            if (category == OpenDialog.Category.View)
                connection.Fill(table.DataSet, table.TableName, "SELECT * FROM " + tableName);
            else
                connection.Fill(table.DataSet, tableName, fillMode);
            Bind();
        }

        /// <summary>Writes the table's edits to the database; views and reports are not written.</summary>
        public void SaveChanges()
        {
            if (!IsTable) return;
            ultraGrid.UpdateData();
            if (table.GetChanges() != null) connection.Save(table, null);
        }

        /// <summary>Runs the report with the parameter values shown (what the Run button does).</summary>
        public void Run()
        {
            DataTable result = RunReport(report, connection);
            if (table != null && table.DataSet == workspace) workspace.Tables.Remove(table);
            table = result?.Copy();
            if (table != null)
            {
                table.TableName = Name;
                workspace.Tables.Add(table);
            }
            Bind();
        }

        void Bind() => ultraGrid.DataSource = table;

        protected override void OnGridLayout()
        {
            base.OnGridLayout();
            if (!IsTable) foreach (UltraGridColumn c in ultraGrid.DisplayLayout.Bands[0].Columns) c.CellActivation = Activation.NoEdit;
        }

        protected override void OnToolClick(ToolBase tool)
        {
            try
            {
                if (tool.Key == "Save") SaveChanges();
                else if (tool.Key == "Run") Run();
                else base.OnToolClick(tool);
            }
            catch (Exception ex)
            {
                Message.Show(ex);
            }
        }
    }
}
