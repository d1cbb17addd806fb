// Stands in for the report descriptions of the outside common library (ReportInfo, UserReportInfo,
// ReportEventInfo) and a report's file output (Output).
using System.IO;

namespace SyreRa.Common.Reports
{
    public class ReportInfo
    {
        public ReportInfo(int id, string name, string reportType, string assemblyName, int parentId, string objectName, string displayName)
        {
            Id = id;
            Name = name;
            ReportType = reportType;
            DisplayName = displayName;
            AssemblyName = assemblyName ?? string.Empty;
            ObjectName = objectName ?? string.Empty;
            // Callers pass "Assembly,Type" as the object name when no assembly is given.
            int comma = ObjectName.IndexOf(',');
            if (AssemblyName.Length == 0 && comma > 0)
            {
                AssemblyName = ObjectName.Substring(0, comma).Trim();
                ObjectName = ObjectName.Substring(comma + 1).Trim();
            }
        }

        public int Id { get; set; }
        public string Name { get; set; }
        public string ReportType { get; set; }
        public string AssemblyName { get; set; }
        public string ObjectName { get; set; }
        public string DisplayName { get; set; }
        /// <summary>The stored layout of an "rpx" report.</summary>
        public Stream ObjectStream { get; set; }
    }

    /// <summary>A saved set of parameter values of a report (st_user_report).</summary>
    public class UserReportInfo
    {
        public UserReportInfo(int id, string name)
        {
            Id = id;
            Name = name;
        }

        public int Id { get; set; }
        public string Name { get; set; }
    }

    /// <summary>A scheduled run of a report; its name names the output.</summary>
    public class ReportEventInfo
    {
        public ReportEventInfo(string name)
        {
            Name = name;
        }

        public string Name { get; set; }
    }

    /// <summary>A file a report produced: its name, its bytes and their MIME type.</summary>
    public class Output
    {
        public Output(string name, MemoryStream stream, string mimeType)
        {
            Name = name;
            Stream = stream;
            MimeType = mimeType;
        }

        public string Name { get; private set; }
        public MemoryStream Stream { get; private set; }
        public string MimeType { get; private set; }
    }
}
