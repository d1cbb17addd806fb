/*
 * Builds a Google Earth KMZ from the rows of a grid report that it fetches by name through
 * ReportData, with one colored point per result, grouped by analyte and then by day. Execute runs
 * that grid report and passes its default view to prepareOutput, which writes KML into a rewound
 * memory stream. The stream is then zipped under the name from AttachmentName and stored in
 * Output, while Message holds either a success note or the exception text. ReportData is created
 * from the Connection on first use and then cached, so the connection must be set before
 * BasicResults or Parameters is touched. Subclasses change the source report and the depth column
 * through basic_results and depth_field.
 */
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.IO;
using System.Reflection;
using System.Threading;
using System.Xml;
using SyreRa.Common.Data;
using SyreRa.Common.Reports;
using SyreRa.Common.Utilities;
using SyreRa.Interfaces.Google;
using File = SyreRa.Common.Utilities.File;
using String = System.String;

namespace SyreRa.Reports.Library._taldara
{
    /// <summary>
    /// Basic Result Isopleth
    /// </summary>
    [Description("Google Earth: Basic Result Isopleth")]
    public class BasicResultsIsopleth : IReportEvent, SyreRa.Common.Reports.IUserReport, IReportService, IExecutableReport, IReport
    {
        private SyreRa.Common.Data.Connection _Connection;
        private ReportInfo _reportInfo;
        private UserReportInfo _userReportInfo;
        private ReportEventInfo _reportEventInfo;
        /// <summary>
        /// Set by Execute; it is null after a failed run, so callers should check it rather than
        /// rely on an exception.
        /// </summary>
        private SyreRa.Common.Reports.Output _output;
        private string _message;

        public UserReportInfo UserReportInfo
        {
            get { return _userReportInfo; }
            set { _userReportInfo = value; }
        }

        public string Message
        {
            get { return _message; }
        }

        /// <summary>
        /// Executes the report and saves the results to an output member.
        /// </summary>
        /// <param name="facilityId"></param>
        /// <param name="ebatch">ebatch specifies the version of data returned</param>
        public void Execute(int facilityId, int ebatch)
        {
            try
            {
                // Depth-to-altitude multiplier: a depth of 3 is drawn 15 units below the lift
                // computed in prepareOutput.
                double depthScale = 5;
                // Runs the grid report with the collection exposed through Parameters, which is
                // the grid report's own collection, so the user's values reach it.
                BasicResults.Execute(facilityId, ebatch);

                DataTable dataTable = BasicResults.DataTable;
                MemoryStream kmlStream = prepareOutput(dataTable.DefaultView, depthScale);

                // The zip entry keeps the .kml name, and the outer file gets the same base name
                // with .kmz, e.g. "Site.kml" inside "Site.kmz".
                string basename = AttachmentName() + ".kml";

                ListDictionary attachments = new ListDictionary();
                attachments.Add(basename, kmlStream);

                // zip up the attachments
                MemoryStream zipStream = new MemoryStream();
                // prepareOutput returns its stream rewound to position 0, so the zip reads the
                // whole KML.
                File.ZipStreams(zipStream, attachments);
                _output = new Output(Path.ChangeExtension(basename, ".kmz"), zipStream, "application/vnd.google-earth.kmz kmz");
                _message = _output.Name + " attached.";
            }
            catch (Exception ex)
            {
                // Any failure, including one rethrown from prepareOutput, is kept here instead of
                // propagating, and the full exception text becomes the message.
                _output = null;
                _message = ex.ToString();
            }
        }

        /// <summary>
        /// Returns a sensible default when ebatch isn't available.
        /// </summary>
        /// <param name="facilityId"></param>
        void IExecutableReport.Execute(int facilityId)
        {
            // With no ebatch supplied, -1 is passed to the underlying grid report.
            Execute(facilityId, -1);
        }

        #region IReportService

        public SyreRa.Common.Data.Connection Connection
        {
            get { return _Connection; }
            set { _Connection = value; }
        }

        #endregion

        #region IExecutableReport Members

        public SyreRa.Common.Reports.Output Output
        {
            get { return _output; }
        }

        #endregion

        #region IReport Members

        public ReportInfo ReportInfo
        {
            get
            {
                // Built lazily on first read; a value assigned through the setter is kept instead.
                if (_reportInfo == null)
                    _reportInfo = getReportInfo();
                return _reportInfo;
            }
            set { _reportInfo = value; }
        }
        /// <summary>
        /// Uses the runtime type, so a subclass gets its own name, class path and Description text.
        /// With inherit false, the DescriptionAttribute must be the first attribute declared on
        /// that exact class.
        /// </summary>
        protected virtual ReportInfo getReportInfo()
        {
            return new ReportInfo(
                -1,
                this.GetType().Name,
                "class",
                string.Empty,
                -1,
                Assembly.GetExecutingAssembly().GetName().Name + "," + this.GetType().FullName,
                ((System.ComponentModel.DescriptionAttribute)this.GetType().GetCustomAttributes(false)[0]).Description
            );
        }

        public ParameterCollection Parameters
        {
            // Reading or writing this property creates BasicResults, and ReportData with it, from
            // the current connection.
            get { return BasicResults.Parameters; }
            set { BasicResults.Parameters = value; }
        }

        #endregion

        #region IUserReport Members

        public ReportEventInfo ReportEventInfo
        {
            get { return _reportEventInfo; }
            set { _reportEventInfo = value; }
        }

        #endregion

        #region interfaces
        public IReport IReport
        {
            get { return this; }
        }

        public IUserReport IUserReport
        {
            get { return this; }
        }

        public IReportEvent IReportEvent
        {
            get { return this; }
        }

        #endregion
        #region private data and procedures
        private ReportData _ReportData = null;
        private ReportData ReportData
        {
            get
            {
                // Created once from whatever connection is set at first access; later Connection
                // changes do not reach it.
                if (_ReportData == null)
                    _ReportData = new ReportData(_Connection);
                return _ReportData;
            }
        }

        protected virtual string basic_results { get { return "basic_results"; } }
        private IGridReport _basicResults = null;
        protected IGridReport BasicResults
        {
            get
            {
                if (_basicResults == null)
                    _basicResults = (IGridReport)ReportData.GetExecutableReport(basic_results);
                return _basicResults;
            }
        }

        /// <summary>
        /// An event name overrides a user report name. If both are missing or empty, the type name
        /// plus the current date as yyyyMMdd is used, and then it is cleaned for use as a file
        /// name.
        /// </summary>
        private string AttachmentName()
        {
            string name = string.Empty;

            if (_userReportInfo != null)
            {
                name = _userReportInfo.Name;
            }

            if (_reportEventInfo != null)
            {
                name = _reportEventInfo.Name;
            }

            if (string.IsNullOrEmpty(name))
            {
                name = string.Format("{0}_{1:yyyyMMdd}", GetType().Name, DateTime.Now);
            }
            return File.CleanFileName(name);
        }

        protected virtual string depth_field { get { return "depth"; } }

        /// <summary>
        /// Walks the rows per distinct cas_rn and then per distinct result day, adding a Placemark
        /// for each row. The placemark's style is picked from a palette spread over that analyte's
        /// result range, and its altitude is lifted so the deepest point sits at ground level.
        /// </summary>
        public MemoryStream prepareOutput(DataView data, double depthScale)
        {
            MemoryStream stream = new MemoryStream();
            try
            {
                DataSetHelper dsHelper = new DataSetHelper();

                // Must run before Earth.longitude and Earth.latitude are read from rows below.
                Earth.setCoordColumns(data);

                XmlElement element;

                XmlDocument document = new XmlDocument();

                // create declaration
                XmlDeclaration xmldecl = document.CreateXmlDeclaration("1.0", "UTF-8", null);

                // create root node
                XmlElement root = document.CreateElement("kml", Earth.XMLNS);
                // DocumentElement is still null here, so the declaration is simply added, and the
                // root appended next follows it.
                document.InsertBefore(xmldecl, document.DocumentElement);
                document.AppendChild(root);

                // The KML Document element holds the shared styles and one Folder per analyte.
                XmlElement folder = document.CreateElement("Document", Earth.XMLNS);
                document.DocumentElement.AppendChild(folder);

                element = document.CreateElement("name", Earth.XMLNS);
                element.InnerText = GetType().Name;
                folder.AppendChild(element);

                element = document.CreateElement("open", Earth.XMLNS);
                element.InnerText = "1";
                folder.AppendChild(element);

                element = document.CreateElement("Snippet", Earth.XMLNS);
                element.SetAttribute("maxLines", "0");
                // A zero line count keeps the description from showing as a preview under the name
                // in the places list.
                folder.AppendChild(element);

                element = document.CreateElement("description", Earth.XMLNS);
                element.AppendChild(document.CreateCDataSection(string.Format("Generated by <a href='http://www.vendor.example'>EQuIS</a><br>Date: {0}", DateTime.Now)));
                folder.AppendChild(element);

                folder.AppendChild(Earth.CreateRadioFolderStyle(document));

                XmlElement placemark = null;
                XmlElement analyteFolder;
                XmlElement point;
                DataView analyteView;
                DataView dayView;
                // time script folder
                XmlElement timeFolder = null;

                // One row per distinct cas_rn in the view; each drives an analyte folder.
                DataTable analytes = dsHelper.SelectDistinct("analytes", data, "cas_rn");

                foreach (DataRow analyte in analytes.Rows)
                {
                    // getting the data
                    analyteView = new DataView(data.Table);
                    // Single quotes are doubled so a value containing an apostrophe stays inside
                    // the filter literal.
                    analyteView.RowFilter =
                        string.Format(
                            "cas_rn = '{0}'",
                            analyte["cas_rn"].ToString().Replace("'", "''"));

                    if (analyteView.Count == 0) continue;
                    // After an ascending sort, the first and last rows give the minimum and
                    // maximum values that bound the color palette.
                    analyteView.Sort = "report_result_value";

                    // get the result range
                    double minResult = Convert.ToDouble(analyteView[0]["report_result_value"]);
                    double maxResult = Convert.ToDouble(analyteView[analyteView.Count - 1]["report_result_value"]);

                    // get the depth range
                    analyteView.Sort = depth_field;
                    // The same first/last trick on the depth column; the bottom depth sets the
                    // lift applied to every point of this analyte.
                    double topDepth = Convert.ToDouble(analyteView[0][depth_field]);
                    double bottomDepth = Convert.ToDouble(analyteView[analyteView.Count - 1][depth_field]);

                    // parent folder with child folders per analyte
                    analyteFolder = document.CreateElement("Folder", Earth.XMLNS);
                    element = document.CreateElement("name", Earth.XMLNS);
                    // The analyte folder is named by its cas_rn.
                    element.InnerText = analyteView[0]["cas_rn"].ToString();
                    analyteFolder.AppendChild(element);

                    // create the color palette
                    SortedDictionary<double, System.Drawing.Color> palette = Earth.CreatePalette(minResult, maxResult, 10);

                    // create a style for each color
                    foreach (KeyValuePair<double, System.Drawing.Color> entry in palette)
                    {
                        // this one isn't alpha blended just yet and if it is you'll need to reverse how bounce time colors are chosen by using >= instead of >
                        folder.AppendChild(Earth.CreateShadedDotStyle(document, "p" + analyte["cas_rn"].ToString() + entry.Key.ToString(), entry.Value, .4));
                    }

                    // adjust the depth of the bottom-most point
                    int lift = (int)Math.Ceiling(Math.Abs(bottomDepth * depthScale));

                    // get the dates for this set of results
                    DataTable days = dsHelper.SelectDistinctDate("dates", analyteView, "result_date");
                    // iterate through each time script timeframe
                    for (int t = 0; t < days.Rows.Count; t++)
                    {
                        // Each distinct result_date becomes one day folder; rows with a null date
                        // get no folder.
                        DataRow dateRow = days.Rows[t];
                        if (dateRow.IsNull("result_date")) continue;

                        // filter again by the timescript min and max
                        dayView = new DataView(data.Table, analyteView.RowFilter, "facility_id, result_date", analyteView.RowStateFilter);
                        // Adds a whole-calendar-day window to the analyte filter, so rows from any
                        // time on that date are kept, sorted by facility and date.
                        dayView.RowFilter += String.Format(" and result_date >= '{0:yyyy-MM-dd} 00:00:00' and result_date <= '{0:yyyy-MM-dd} 23:59:59'", dateRow["result_date"]);

                        if (dayView.Count == 0) continue;

                        // Each non-empty day folder is later attached under the analyte folder.
                        timeFolder = document.CreateElement("Folder", Earth.XMLNS);
                        // try to make a sensible name, takes too long with a range of months
                        element = document.CreateElement("name", Earth.XMLNS);
                        // Uses the short date pattern of the current culture.
                        element.InnerText = Convert.ToDateTime(dayView[0]["result_date"]).ToString("d");
                        timeFolder.AppendChild(element);

                        // create the points for this set
                        for (int p = 0; p < dayView.Count; p++)
                        {
                            // look up the right color
                            double result = Convert.ToDouble(dayView[p]["report_result_value"]);
                            // Walking the ascending palette keys, the bin becomes the last entry
                            // whose key is not above the result. With keys 0, 10 and 20, a result
                            // of 15 lands on 10 and a result of 20 lands on 20.
                            KeyValuePair<double, System.Drawing.Color> bin = new KeyValuePair<double, Color>();
                            foreach (KeyValuePair<double, System.Drawing.Color> entry in palette)
                            {
                                if (entry.Key > result)
                                    break;
                                else
                                    bin = entry;
                            }

                            // add it to the document
                            placemark = document.CreateElement("Placemark", Earth.XMLNS);
                            element = document.CreateElement("styleUrl", Earth.XMLNS);
                            // Rebuilds the style id that was made for the palette entries, "p"
                            // plus cas_rn plus key, using the same default number text so the
                            // reference matches.
                            element.InnerText = string.Format("#p{0}{1}", analyte["cas_rn"], bin.Key);
                            placemark.AppendChild(element);

                            element = document.CreateElement("description", Earth.XMLNS);
                            element.InnerText = string.Format("Depth: {0}", dayView[p][depth_field]);
                            // A null unit is left blank, so the line ends with the value.
                            element.InnerText += string.Format("<br/>{0}: {1} {2}", analyte["cas_rn"], result, dayView[p].Row.IsNull("report_result_unit") ? string.Empty : dayView[p]["report_result_unit"].ToString());
                            placemark.AppendChild(element);

                            point = document.CreateElement("Point", Earth.XMLNS);
                            element = document.CreateElement("altitudeMode", Earth.XMLNS);
                            element.InnerText = "relativeToGround";
                            point.AppendChild(element);

                            // The altitude is lift minus depthScale times depth. With a bottom
                            // depth of 12 and a scale of 5, the lift is 60, so a depth of 4 sits
                            // at 40 and the deepest point sits at 0, relative to the ground.
                            element = document.CreateElement("coordinates", Earth.XMLNS);
                            // adjusting height to be above the minimum height
                            element.InnerText = string.Format(System.Globalization.CultureInfo.InvariantCulture, "{0},{1},{2}", dayView[p][Earth.longitude], dayView[p][Earth.latitude], lift - depthScale * Convert.ToDouble(dayView[p][depth_field]));
                            point.AppendChild(element);

                            placemark.AppendChild(point);

                            // if times are provided then create that, otherwise just keep what we have

                            XmlElement ts = null;
                            // The span runs from local midnight of the result's day to the next
                            // midnight, written in UTC with a Z suffix, so the time slider shows
                            // each point for one day.
                            if (!dayView[p].Row.IsNull("result_date"))
                            {
                                DateTime date = Convert.ToDateTime(dayView[p]["result_date"]);
                                ts = document.CreateElement("TimeSpan", Earth.XMLNS);

                                date = date.Subtract(date.TimeOfDay);
                                element = document.CreateElement("begin", Earth.XMLNS);
                                element.InnerText = string.Format("{0:s}Z", date.ToUniversalTime());
                                ts.AppendChild(element);

                                date = date.AddDays(1);
                                element = document.CreateElement("end", Earth.XMLNS);
                                element.InnerText = string.Format("{0:s}Z", date.ToUniversalTime());
                                ts.AppendChild(element);
                            }
                            if (ts != null)
                                placemark.AppendChild(ts);

                            timeFolder.AppendChild(placemark);
                        }
                        // Day folders are attached only after they have points, since empty days
                        // were skipped earlier.
                        analyteFolder.AppendChild(timeFolder);

                    }
                    folder.AppendChild(analyteFolder);
                }

                document.DocumentElement.AppendChild(folder);
                // Writes the finished document, with its UTF-8 declaration, into the memory
                // stream.
                document.Save(stream);
            }
            catch (Exception ex)
            {
                // Errors go back to Execute, which records them in Message.
                throw ex;
            }

            stream.Flush();
            // let the stream finish up so that partial data isn't returned
            Thread.Sleep(500);
            // Rewinds so the caller reads the KML from the start.
            stream.Seek(0, System.IO.SeekOrigin.Begin);
            return stream;
        }

        #endregion
    }
}
