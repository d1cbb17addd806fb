// Plain stand-ins for the report viewer and the report designer of the outside report library. The viewer
// runs a report of the report engine's stand-in and shows the rows it computed (its DataSource) in a grid;
// a stored layout (.rpx stream) is not laid out. The designer only names what it would edit.
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using DataDynamics.ActiveReports;
using SyreRa.Common.Data;
using SyreRa.Common.Reports;

namespace SyreRa.Reports.Active
{
    public partial class ReportViewer : SyreRa.Common.Forms.Form
    {
        public DataGridView Grid = new DataGridView { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false };

        /// <summary>report is an ActiveReport3 (run here) or the Stream of a stored layout.</summary>
        public ReportViewer(Connection connection, string name, object report)
        {
            Text = name;
            ShowInTaskbar = false;
            if (report is ActiveReport3 rpt)
            {
                rpt.Run();
                object data = rpt.DataSource;
                Grid.DataSource = data is DataSet ds && ds.Tables.Count > 0 ? ds.Tables[0] : data;
                Controls.Add(Grid);
            }
            else
                Controls.Add(new Label { Dock = DockStyle.Fill, Text = "Stored report layouts are not shown by this build." });
        }
    }

    public partial class Designer : Form
    {
        public Designer(Connection connection, List<ReportInfo> databaseObjects)
        {
            Text = "Report Designer";
            Controls.Add(new Label { Dock = DockStyle.Fill, Text = string.Format("The report designer is not part of this build ({0} database objects).", databaseObjects.Count) });
        }
    }
}
