// Plain stand-ins for two maker screens of the outside report library: the trend analysis screen and the
// crosstab report builder. They open as empty workspace windows.
using System.Windows.Forms;
using SyreRa.Common.Data;

// The main window reaches the trend analysis screen through its SyreRa.Common import.
namespace SyreRa.Common
{
    public partial class TrendAnalysis : Form
    {
        public TrendAnalysis(Connection connection)
        {
            Text = "Trend Analysis";
            ShowInTaskbar = false;
            Controls.Add(new Label { Dock = DockStyle.Fill, Text = "Trend analysis is not part of this build." });
        }
    }
}

namespace SyreRa.Reports
{
    public partial class CrosstabReport : Form
    {
        public CrosstabReport()
        {
            Text = "Crosstab Report";
            Controls.Add(new Label { Dock = DockStyle.Fill, Text = "The crosstab report builder is not part of this build." });
        }
    }
}
