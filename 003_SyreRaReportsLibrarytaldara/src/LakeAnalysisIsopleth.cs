/*
 * Reuses the isopleth KML builder on the lake_analysis grid report, reads depth from start_depth,
 * and takes its report id from that source report.
 */
using System.ComponentModel;
using System.Reflection;
using SyreRa.Common.Data;
using SyreRa.Common.Reports;
using SyreRa.Common.Utilities;
using SyreRa.Interfaces.Google;

namespace SyreRa.Reports.Library._taldara
{
    /// <summary>
    /// Lake Analysis Isopleth
    /// </summary>
    [Description("Google Earth: Lake Analysis Isopleth")]
    public class LakeAnalysisIsopleth : BasicResultsIsopleth
    {
        /// <summary>
        /// Reading the source report's Id creates BasicResults, so the connection must already be
        /// set.
        /// </summary>
        protected override ReportInfo getReportInfo()
        {
            return new ReportInfo(
                BasicResults.ReportInfo.Id,
                this.GetType().Name,
                "class",
                string.Empty,
                -1,
                Assembly.GetExecutingAssembly().GetName().Name + "," + this.GetType().FullName,
                ((System.ComponentModel.DescriptionAttribute)this.GetType().GetCustomAttributes(false)[0]).Description
            );
        }

        protected override string basic_results { get { return "lake_analysis"; } }
        protected override string depth_field { get { return "start_depth"; } }
    }
}
