// Plain stand-in for the report engine's report class: a report runs (raising ReportStart, where
// it gathers its data) and then holds its rows in DataSource for a viewer to show. Nothing is
// laid out or printed.
using System;

namespace DataDynamics.ActiveReports
{
    public partial class ActiveReport3
    {
        public event EventHandler ReportStart;

        public object DataSource { get; set; }

        public void Run()
        {
            if (ReportStart != null) ReportStart(this, EventArgs.Empty);
        }
    }
}
