// Stands in for the grid-form contract of the outside report library (IGridForm, through which the main window
// finds a workspace window's grid and shares its Pin and Filter state), with the grid window both report
// windows are built on: a toolbar with Find, Pin and Filter over an UltraGrid, and for a report its
// parameters, its run and a status line.
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using SyreRa.Common;
using SyreRa.Common.Data;
using SyreRa.Common.Reports;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinToolbars;

namespace SyreRa.Reports.Forms
{
    public delegate void FindReplaceEventHandler(UltraGrid grid);
    public delegate void AddFormEventHandler(System.Windows.Forms.Form form);
    public delegate void GetItemNameEventHandler(ref string proposedName);

    public interface IGridForm
    {
        UltraGrid Grid { get; }
        /// <summary>True hides the columns that hold no value in any row.</summary>
        bool FilteredColumns { get; set; }
        /// <summary>True keeps the first column in view while the grid scrolls sideways.</summary>
        bool FixedColumns { get; set; }
        event FindReplaceEventHandler FindReplace;
        event AddFormEventHandler AddForm;
        event GetItemNameEventHandler GetItemName;
    }

    public abstract partial class GridForm : SyreRa.Common.Forms.Form, IGridForm
    {
        public UltraToolbarsManager toolbarManager;
        public UltraGrid ultraGrid;
        readonly Label status = new Label { Dock = DockStyle.Bottom, AutoSize = false, Height = 36 };
        bool filtered, pinned;

        public event FindReplaceEventHandler FindReplace;
        public event AddFormEventHandler AddForm;
        public event GetItemNameEventHandler GetItemName;

        /// <summary>buttons are the keys of the window's own buttons, placed before Find, Pin and Filter.</summary>
        protected GridForm(params string[] buttons)
        {
            ShowInTaskbar = false;
            ultraGrid = new UltraGrid { Name = "ultraGrid", Dock = DockStyle.Fill };
            ultraGrid.InitializeLayout += (s, e) => OnGridLayout();
            Controls.Add(ultraGrid);
            toolbarManager = new UltraToolbarsManager { DockWithinContainer = this };
            // The toolbar holds instances of the manager's tools, as the designer code builds them.
            Func<ToolBase[]> tools = () => buttons.Concat(new[] { "Find" }).Select(k => (ToolBase)new ButtonTool(k))
                .Concat(new[] { new StateButtonTool("Pin", ""), new StateButtonTool("Filter", "") }).ToArray();
            toolbarManager.Tools.AddRange(tools());
            UltraToolbar toolbar = new UltraToolbar("Grid");
            toolbar.Tools.AddRange(tools());
            toolbarManager.Toolbars.AddRange(new[] { toolbar });
            toolbarManager.ToolClick += (s, e) => OnToolClick(e.Tool);
        }

        public UltraGrid Grid => ultraGrid;

        public bool FilteredColumns
        {
            get => filtered;
            set
            {
                filtered = value;
                ((StateButtonTool)toolbarManager.Tools["Filter"]).Checked = value;
                toolbarManager.Tools["Filter"].SharedProps.Tag = value;
                DataTable table = (ultraGrid.DataSource as DataView)?.Table ?? ultraGrid.DataSource as DataTable;
                if (table == null || table.Rows.Count == 0 || ultraGrid.DisplayLayout.Bands.Count == 0) return;
                foreach (UltraGridColumn c in ultraGrid.DisplayLayout.Bands[0].Columns)
                    c.Hidden = value && table.Columns.Contains(c.Key) && table.Rows.Cast<DataRow>().All(r => r.IsNull(c.Key) || r[c.Key].ToString().Length == 0);
            }
        }

        public bool FixedColumns
        {
            get => pinned;
            set
            {
                pinned = value;
                ((StateButtonTool)toolbarManager.Tools["Pin"]).Checked = value;
                ultraGrid.DisplayLayout.UseFixedHeaders = value;
                if (ultraGrid.DisplayLayout.Bands.Count > 0 && ultraGrid.DisplayLayout.Bands[0].Columns.Count > 0)
                    ultraGrid.DisplayLayout.Bands[0].Columns[0].Header.Fixed = value;
            }
        }

        /// <summary>The file the last run wrote, or null.</summary>
        public string OutputFileName { get; private set; }

        /// <summary>Shows the report's parameters above the grid and the status line under it.</summary>
        protected void AddParameters(ParameterCollection parameters)
        {
            ParameterPanel panel = new ParameterPanel(parameters);
            Controls.Add(panel);
            Controls.SetChildIndex(panel, 1); // docked after the toolbar, before the grid
            Controls.Add(status);
        }

        /// <summary>Runs the report for the connection's facility; writes its output file, if any, to the
        /// working folder and opens it. Returns the report's table (null when it has none); the message,
        /// the file written or the error goes to the status line.</summary>
        protected DataTable RunReport(IExecutableReport report, Connection connection)
        {
            OutputFileName = null;
            try
            {
                Cursor.Current = Cursors.WaitCursor;
                report.Execute(connection.FacilityId);
                if (report.Output != null && report.Output.Stream != null && !string.IsNullOrEmpty(report.Output.Name))
                {
                    OutputFileName = Path.Combine(Settings.GetLocalWorkingFolder(connection), report.Output.Name);
                    File.WriteAllBytes(OutputFileName, report.Output.Stream.ToArray());
                }
                status.Text = string.IsNullOrEmpty(report.Message) ? OutputFileName : report.Message;
                if (OutputFileName != null) SyreRa.Common.Utilities.File.ProcessStart(OutputFileName, false);
            }
            catch (Exception ex)
            {
                status.Text = OutputFileName == null ? ex.Message : string.Format("{0} (not opened: {1})", OutputFileName, ex.Message);
            }
            finally
            {
                Cursor.Current = Cursors.Default;
            }
            return (report as IGridReport)?.DataTable;
        }

        /// <summary>Applies the Pin and Filter state to the columns of newly bound data.</summary>
        protected virtual void OnGridLayout()
        {
            FilteredColumns = filtered;
            FixedColumns = pinned;
        }

        protected virtual void OnToolClick(ToolBase tool)
        {
            switch (tool.Key)
            {
                case "Find": FindReplace?.Invoke(ultraGrid); break;
                case "Pin": FixedColumns = ((StateButtonTool)tool).Checked; break;
                case "Filter": FilteredColumns = ((StateButtonTool)tool).Checked; break;
            }
        }
    }
}
