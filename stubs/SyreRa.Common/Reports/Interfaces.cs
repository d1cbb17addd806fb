// Stands in for the report contracts of the outside common library: the interfaces every report
// class implements, written from the reports' own Implements clauses and their callers.
using System.Data;
using SyreRa.Common.Data;

namespace SyreRa.Common.Reports
{
    public interface IReportEvent
    {
        ReportEventInfo ReportEventInfo { get; set; }
    }

    public interface IReport
    {
        ReportInfo ReportInfo { get; set; }
        ParameterCollection Parameters { get; set; }
        Connection Connection { get; set; }
        IReport IReport { get; }
        IReportEvent IReportEvent { get; }
        IUserReport IUserReport { get; }
    }

    public interface IExecutableReport : IReport
    {
        string Message { get; }
        Output Output { get; }
        void Execute(int facilityId);
        void Execute(int facilityId, int ebatch);
    }

    public interface IReportService : IReport, IReportEvent
    {
        UserReportInfo UserReportInfo { get; set; }
    }

    public interface IUserReport : IExecutableReport, IReportService
    {
    }

    /// <summary>A report whose result is a table shown in a grid.</summary>
    public interface IGridReport : IExecutableReport
    {
        DataTable DataTable { get; }
    }
}
