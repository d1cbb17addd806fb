/*
 * Produces a KMZ with one Google Earth placemark per location, and each placemark's description
 * embeds a line-chart image URL built from param_value over time. Execute first chooses a rollup
 * unit from the start and end dates and runs the location_parameters_rollup grid report. It then
 * names the result table after this class, writes KML through prepareOutput, and zips it into
 * Output, with success or exception text in Message. The parameter collection is the grid report's
 * own object, adjusted for display on first read, so changes made through either side are shared.
 */
using System;
using System.Collections;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Data;
using System.IO;
using System.Xml;
using SyreRa.Common.Data;
using SyreRa.Common.Reports;
using SyreRa.Common.Utilities;
using SyreRa.Interfaces.Google;
using GoogleChartSharp;
using File = SyreRa.Common.Utilities.File;

namespace SyreRa.Reports.Library._taldara
{
    /// <summary>
    /// Lat. and Long. Coordinates for All Locations with Parameter Time Series
    /// </summary>
    [Description("Google Earth: Location Parameter Time Series")]
    public class LocationParametersTimeSeries : IReportEvent, SyreRa.Common.Reports.IUserReport, IReportService, IExecutableReport, IReport
    {
        private SyreRa.Common.Data.Connection _Connection;
        private ReportInfo _reportInfo;
        private UserReportInfo _userReportInfo;
        private ReportEventInfo _reportEventInfo;
        /// <summary>
        /// After InitializeParameters this is the same collection object as the grid report's
        /// parameters.
        /// </summary>
        private ParameterCollection _parameters;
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
                // start_date and end_date must hold DateTime values or the cast throws, which ends
                // up in Message. Rollup is set before the grid report runs so it sees the chosen
                // unit.
                Parameters.FindParameter("rollup").Value = computeRollup((DateTime)Parameters.FindParameter("start_date").Value, (DateTime)Parameters.FindParameter("end_date").Value);
                LocationParameters.Execute(facilityId, ebatch);

                DataTable dataTable = LocationParameters.DataTable;
                // The table name becomes the folder name and the first line of its description.
                dataTable.TableName = GetType().Name;
                MemoryStream kmlStream = prepareOutput(dataTable.DefaultView);

                string basename = AttachmentName() + ".kml";

                ListDictionary attachments = new ListDictionary();
                attachments.Add(basename, kmlStream);

                // zip up the attachments
                MemoryStream zipStream = new MemoryStream();
                File.ZipStreams(zipStream, attachments);
                // The zip entry keeps the .kml name, and the outer file name swaps it for .kmz.
                _output = new Output(Path.ChangeExtension(basename, ".kmz"), zipStream, "application/vnd.google-earth.kmz kmz");
                _message = _output.Name + " attached.";
            }
            catch (Exception ex)
            {
                // On any failure there is no output, and the full exception text is reported
                // instead.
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
            // Returns only what was assigned; nothing builds a default here.
            get { return _reportInfo; }
            set { _reportInfo = value; }
        }

        public ParameterCollection Parameters
        {
            get
            {
                if (_parameters == null)
                {
                    InitializeParameters();
                }
                return _parameters;
            }
            set
            {
                _parameters = value;
                // Also pushes the collection to the grid report so both keep using the same
                // object.
                LocationParameters.Parameters = value;
            }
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
                if (_ReportData == null)
                    _ReportData = new ReportData(_Connection);
                return _ReportData;
            }
        }

        private IGridReport _locationParameters = null;
        private IGridReport LocationParameters
        {
            get
            {
                if (_locationParameters == null)
                    _locationParameters = (IGridReport)ReportData.GetExecutableReport("location_parameters_rollup");
                return _locationParameters;
            }
        }

        private void InitializeParameters()
        {
            // Adopts the grid report's collection directly, so these display overrides change that
            // report's parameters too.
            _parameters = LocationParameters.Parameters;

            // override some defaults
            _parameters.FindParameter("param_groups").IsVisible = Parameter.Visibility.ShowButClear;
            _parameters.FindParameter("param_codes").DisplayType = Parameter.DisplayTypes.Multiple;
            _parameters.FindParameter("rollup").IsVisible = Parameter.Visibility.ShowButClear;
        }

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

        /// <summary>
        /// Picks the unit whose count over the span is closest to 20, with ties going to hour, then
        /// day, then week. For 90 days: hours 2160 (off 2140), days 90 (off 70), weeks 12.86 (off
        /// 7.14), months 3 (off 17), so "week" wins.
        /// </summary>
        private string computeRollup(DateTime startDate, DateTime endDate)
        {
            TimeSpan span = endDate.Subtract(startDate);
            double hourCount = span.TotalHours;
            double dayCount = span.TotalDays;
            double weekCount = span.TotalDays / 7;
            double monthCount = span.TotalDays / 30;

            double hourVicinity = Math.Abs(hourCount - 20);
            double dayVicinity = Math.Abs(dayCount - 20);
            double weekVicinity = Math.Abs(weekCount - 20);
            double monthVicinity = Math.Abs(monthCount - 20);

            double min = Math.Min(Math.Min(hourVicinity, dayVicinity), Math.Min(weekVicinity, monthVicinity));

            if (min == hourVicinity)
                return "hour";
            else if (min == dayVicinity)
                return "day";
            else if (min == weekVicinity)
                return "week";
            else
                return "month";
        }

        /// <summary>
        /// Reuses the caller's view, so its filter is saved and restored. Each location's rows are
        /// selected by adding a sys_loc_code test to that filter.
        /// </summary>
        public MemoryStream prepareOutput(DataView dataView)
        {
            // cache off the user's filter
            string userFilter = dataView.RowFilter;

            MemoryStream stream = new MemoryStream();
            try
            {
                Earth.setCoordColumns(dataView);

                XmlElement element;

                XmlDocument document = new XmlDocument();

                // create declaration
                XmlDeclaration xmldecl = document.CreateXmlDeclaration("1.0", "UTF-8", null);

                // create root node
                XmlElement root = document.CreateElement("kml", Earth.XMLNS);
                document.InsertBefore(xmldecl, document.DocumentElement);
                document.AppendChild(root);

                // A single Folder holds every location placemark, described by table name and date
                // range.
                XmlElement folder = document.CreateElement("Folder", Earth.XMLNS);
                element = document.CreateElement("description", Earth.XMLNS);
                element.InnerText =
                    dataView.Table.TableName
                    + Environment.NewLine
                    + string.Format("Dates: {0:d} to {1:d}", Parameters.FindParameter("start_date").Value, Parameters.FindParameter("end_date").Value);
                folder.AppendChild(element);
                element = document.CreateElement("name", Earth.XMLNS);
                element.InnerText = dataView.Table.TableName;
                folder.AppendChild(element);

                XmlElement placemark, point;
                DataSetHelper dsHelper = new DataSetHelper();

                // Distinct locations come from the whole table rather than the filtered view.
                // Locations with no rows under the combined filter are dropped by the Count check
                // below.
                DataTable locations = dsHelper.SelectDistinct("locations", dataView.Table, "sys_loc_code");

                foreach (DataRow location in locations.Rows)
                {
                    placemark = document.CreateElement("Placemark", Earth.XMLNS);
                    element = document.CreateElement("name", Earth.XMLNS);
                    element.InnerText = location.IsNull("sys_loc_code") ? string.Empty : location["sys_loc_code"].ToString();
                    placemark.AppendChild(element);

                    // With a user filter "x > 1" and location A, this gives "x > 1 and
                    // sys_loc_code='A'". With no filter, only the location test remains, and
                    // quotes are doubled in the value.
                    dataView.RowFilter = string.Format("{0}{1} sys_loc_code='{2}'", userFilter, (userFilter.Length > 0 ? " and " : ""), location["sys_loc_code"].ToString().Replace("'", "''"));
                    // Date order makes the chart chronological, and row 0 is the earliest reading,
                    // used for the position.
                    dataView.Sort = "measurement_date";

                    if (dataView.Count > 0)
                    {
                        element = document.CreateElement("description", Earth.XMLNS);
                        // buildChart reads row 0, which the Count check guarantees exists.
                        element.InnerText = string.Format("<img src='{0}' />", buildChart(dataView));
                        placemark.AppendChild(element);

                        // make it always visible
                        element = document.CreateElement("visibility", Earth.XMLNS);
                        element.InnerText = "1";
                        placemark.AppendChild(element);

                        point = document.CreateElement("Point", Earth.XMLNS);
                        element = document.CreateElement("coordinates", Earth.XMLNS);
                        // Invariant culture keeps decimal points in the longitude,latitude pair
                        // regardless of the machine's locale.
                        element.InnerText = string.Format(System.Globalization.CultureInfo.InvariantCulture, "{0},{1}", dataView[0][Earth.longitude], dataView[0][Earth.latitude]);
                        point.AppendChild(element);

                        placemark.AppendChild(point);

                        folder.AppendChild(placemark);
                    }
                }

                // restore the user's filter, not sure if this is absolutely necessary
                dataView.RowFilter = userFilter;
                document.DocumentElement.AppendChild(folder);
                document.Save(stream);
            }
            catch (Exception ex)
            {
                // The filter is restored on failure too before the error goes back to Execute.
                dataView.RowFilter = userFilter;
                throw ex;
            }

            stream.Flush();
            // Rewinds so the zip step reads the KML from the start.
            stream.Seek(0, System.IO.SeekOrigin.Begin);
            return stream;
        }

        /// <summary>
        /// Scales each param_value to a percentage of the largest one, so 2, 5 and 10 become 20, 50
        /// and 100. It titles the 200 by 100 single-series line chart with the first row's
        /// param_code and returns the chart's image URL.
        /// </summary>
        private string buildChart(DataView data)
        {
            // create a chart and add the labels
            LineChart chart = new LineChart(200, 100, LineChartType.SingleDataSet);

            // add the values and keep track of the max value for scaling
            ArrayList values = new ArrayList();
            // Starting at negative infinity makes the first value always become the max.
            float max = float.NegativeInfinity;
            for (int i = 0; i < data.Count; ++i)
            {
                float value = (float)Convert.ToDouble(data[i]["param_value"]);
                values.Add(value);
                if (max < value)
                    max = value;
            }

            // scale each value by the max to get a percentage
            for (int i = 0; i < values.Count; ++i)
            {
                values[i] = (float)Math.Round(100 * (float)values[i] / max, 1);
            }

            // Both loops store only float values, so the typed array conversion succeeds.
            chart.SetData((float[])values.ToArray(typeof(float)));
            chart.SetTitle(data[0]["param_code"].ToString());
            return chart.GetUrl();
        }
        #endregion
    }
}
