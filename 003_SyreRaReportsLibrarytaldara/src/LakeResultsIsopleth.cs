/*
 * Builds a Google Earth KMZ from lake sampling results. Execute runs an inner grid report for a
 * facility and event batch and hands that report's table to prepareOutput, which writes KML with
 * one folder per analyte, a subfolder per sample date, and a colored placemark per result, raised
 * or lowered by its depth. The KML is then zipped into a single-entry KMZ and exposed as Output.
 * Parameters and LakeResults share one lazily created inner report built from Connection at first
 * access, so Connection should be set before either is touched. Any failure in Execute leaves
 * Output null and puts the exception text in Message.
 */
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Drawing;
using System.Reflection;
using System.Xml;
using SyreRa.Common.Data;
using SyreRa.Common.Reports;
using SyreRa.Common.Utilities;
using SyreRa.Interfaces.Google;
using SyreRa.BelvaTro.Reports;
using System.ComponentModel;
using System.Data;
using System.IO;
using System.Threading;
using File = SyreRa.Common.Utilities.File;
namespace SyreRa.Reports.Library._taldara
{
	[Description("Google Earth: Lake Results Isopleth")]
	public class LakeResultsIsopleth : IReportEvent, IUserReport
	{
		private Connection _Connection;
		private ReportInfo _reportInfo;
		private UserReportInfo _userReportInfo;
		private ReportEventInfo _reportEventInfo;
		private Output _output;
		private string _message;
		/// <summary>
		/// Built on first read of LakeResults with the Connection held at that moment. A later
		/// change to Connection does not reach it.
		/// </summary>
		private IGridReport m_lakeReport;

		#region IUserReport implementation
		public UserReportInfo UserReportInfo
		{
			get
			{
				return _userReportInfo;
			}
			set
			{
                _userReportInfo = value;
			}
		}
		public string Message
		{
			get
			{ 
				return _message;
			}
		}
        public IGridReport LakeResults
        {
            get
            {
                if (m_lakeReport == null)
                {
                    m_lakeReport = new SyreRa.BelvaTro.Reports.LakeResults(Connection);
                }
                return m_lakeReport;
            }
        }
		/// <summary>
		/// Scales depth by 5, so each unit of result_depth becomes five units of altitude. The KML
		/// goes into a one-entry dictionary for the zip. On success Message names the attachment;
		/// on any exception Output becomes null and Message holds the full exception text.
		/// </summary>
		public void Execute(int facilityId, int ebatch)
		{
			try
			{
                double depthScale = 5.0;
				LakeResults.Execute(facilityId, ebatch);
                DataTable data = LakeResults.DataTable;
                MemoryStream kml = this.prepareOutput(data.DefaultView, depthScale);
                string kmlName = AttachmentName() + ".kml";
                ListDictionary files = new ListDictionary();
                files.Add(kmlName, kml);
                MemoryStream stream = new MemoryStream();
                File.ZipStreams(stream, files);
                // ChangeExtension swaps the suffix, so an entry named "Lake.kml" yields an
                // attachment named "Lake.kmz". The stream passed here is the one the zip was
                // written into.
                _output = new Output(
                    Path.ChangeExtension(kmlName, ".kmz"),
                    stream,
                    "application/vnd.google-earth.kmz kmz");
				_message = _output.Name + " attached.";
			}
			catch (Exception e)
			{
				_output = null;
				_message = e.ToString();
			}
		}
		#endregion

		#region IExecutableReport implementation
		void IExecutableReport.Execute(int facilityId)
		{
			// The single-argument interface call has no event batch, so -1 is passed in its place.
			Execute(facilityId, -1);
		}
		#endregion

		#region IReport implementation
		public Connection Connection
		{
			get
			{
				return _Connection;
			}
			set
			{
				_Connection = value;
			}
		}
		public Output Output
		{
			get
			{
				return _output;
			}
		}
		public ReportInfo ReportInfo
		{
			get
			{
				// Built by reflection on the first read unless a value was assigned before.
				if (_reportInfo == null) _reportInfo = this.getReportInfo();
				return _reportInfo;
			}
			set
			{
				_reportInfo = value;
			}
		}
		protected virtual ReportInfo getReportInfo()
		{
			// Ids are -1, and the class string is "assembly name,full type name". The description
			// comes from casting the runtime type's first custom attribute to
			// DescriptionAttribute, so the type must carry that attribute first.
			return new ReportInfo(-1,
				this.GetType().Name,
				"class",
				string.Empty,
				-1,
				Assembly.GetExecutingAssembly().GetName().Name + "," + this.GetType().FullName,
				((DescriptionAttribute)this.GetType().GetCustomAttributes(false)[0]).Description);
		}

		public ParameterCollection Parameters
		{
			get
			{
				// Reading or writing this creates the inner report if needed, and so captures the
				// current Connection.
				return LakeResults.Parameters;
			}
			set
			{
				LakeResults.Parameters = value;
			}
		}
		#endregion
		#region IReportEvent, IUserReport implementation
		public ReportEventInfo ReportEventInfo
		{
			get
			{
				return _reportEventInfo;
			}
			set
			{
                _reportEventInfo = value;
			}
		}
		#endregion

		#region ISelfReference implementation
		public IReport IReport
		{
			get
			{
				return this;
			}
		}
		public IUserReport IUserReport
		{
			get
			{
				return this;
			}
		}
		public IReportEvent IReportEvent
		{
			get
			{
				return this;
			}
		}
		#endregion
		private ReportData ReportData
		{
			get
			{
				if (_ReportData == null) _ReportData = new ReportData(_Connection);
				return _ReportData;
			}
		}
		/// <summary>
		/// When both names are set, the event name overrides the user report name. If neither gives
		/// any text, the name falls back to the type name, an underscore, and today's date as eight
		/// digits. The result then goes through CleanFileName.
		/// </summary>
		private string AttachmentName()
		{
			string fileName = string.Empty;
			if (_userReportInfo != null)
			{
				fileName = _userReportInfo.Name;
			}
			if (_reportEventInfo != null)
			{
				fileName = _reportEventInfo.Name;
			}
			if (string.IsNullOrEmpty(fileName))
			{
				fileName = string.Format("{0}_{1:yyyyMMdd}", this.GetType().Name, DateTime.Now);
			}
			return File.CleanFileName(fileName);
		}
        /// <summary>
        /// Reads the columns analyte_name, result_value, result_depth, result_date, result_unit and
        /// facility_id, plus the coordinate columns chosen by Earth.setCoordColumns. Filters are
        /// applied to data.Table, so any filter already on the incoming view is ignored. The
        /// returned stream is rewound to its start.
        /// </summary>
        public MemoryStream prepareOutput(DataView data, double depthScale)
        {
            MemoryStream buffer = new MemoryStream();
            try
            {
                DataSetHelper helper = new DataSetHelper();
                //lat lon columns
                Earth.setCoordColumns(data);

                XmlElement element;
                XmlDocument xmlDoc = new XmlDocument();
                XmlDeclaration xmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "UTF-8", null);
                XmlElement root = xmlDoc.CreateElement("kml", Earth.XMLNS);
                // DocumentElement is still null here, so InsertBefore makes the declaration the
                // first child, ahead of the root appended next.
                xmlDoc.InsertBefore(xmlDeclaration, xmlDoc.DocumentElement);
                xmlDoc.AppendChild(root);
                XmlElement eventFolder = xmlDoc.CreateElement("Document", Earth.XMLNS);
                xmlDoc.DocumentElement.AppendChild(eventFolder);

                element = xmlDoc.CreateElement("name", Earth.XMLNS);
                element.InnerText = this.GetType().Name;
                eventFolder.AppendChild(element);

                element = xmlDoc.CreateElement("open", Earth.XMLNS);
                element.InnerText = "1";
                eventFolder.AppendChild(element);

                element = xmlDoc.CreateElement("Snippet", Earth.XMLNS);
                element.SetAttribute("maxLines", "0");
                eventFolder.AppendChild(element);

                element = xmlDoc.CreateElement("description", Earth.XMLNS);
                // The CDATA section keeps the HTML markup and the generation time intact inside
                // the description.
                element.AppendChild(xmlDoc.CreateCDataSection(string.Format("Generated by <a href='http://www.reportvendor.example'>EQuIS</a><br>Date: {0}", DateTime.Now)));
                eventFolder.AppendChild(element);
                //folder-display of one
                eventFolder.AppendChild(Earth.CreateRadioFolderStyle(xmlDoc));

                //data
                //  analytes Folders
                XmlElement analyte_folder = null;

                //  unique analytes
                DataTable analytes = helper.SelectDistinct("analytes", data, "analyte_name");
                foreach (DataRow analyte in analytes.Rows)
                {
                    DataView analyte_view = new DataView(data.Table);
                    // Single quotes in the analyte name are doubled so the filter expression stays
                    // valid. Rows without a depth are excluded because depth sets each point's
                    // altitude.
                    analyte_view.RowFilter = string.Format("analyte_name = '{0}' AND result_depth IS NOT NULL", analyte["analyte_name"].ToString().Replace("'", "''"));
                    if (analyte_view.Count == 0) { continue; }

                    // Sorting by value lets the first and last rows give the minimum and maximum,
                    // which set the palette range. Re-sorting by depth then gives the depth range
                    // in the same way.
                    analyte_view.Sort = "result_value";
                    double result_min, result_max;
                    result_min = Convert.ToDouble(analyte_view[0]["result_value"]);
                    result_max = Convert.ToDouble(analyte_view[analyte_view.Count - 1]["result_value"]);
                    analyte_view.Sort = "result_depth";
                    double depth_min, depth_max;
                    depth_min = Convert.ToDouble(analyte_view[0]["result_depth"]);
                    depth_max = Convert.ToDouble(analyte_view[analyte_view.Count - 1]["result_depth"]);

                    //analyte folder
                    analyte_folder = xmlDoc.CreateElement("Folder", Earth.XMLNS);
                    element = xmlDoc.CreateElement("name", Earth.XMLNS);
                    element.InnerText = analyte_view[0]["analyte_name"].ToString();
                    analyte_folder.AppendChild(element);

                    //create a color palette for the analyte
                    SortedDictionary<double, System.Drawing.Color> palette = Earth.CreatePalette(result_min, result_max, 10);

                    //create new color style for each palette color
                    //to be used like #p[analyte name][color key]
                    foreach (KeyValuePair<double, System.Drawing.Color> KV in palette)
                    {
                        // Each style id is "p", then the analyte name, then the palette key. For
                        // example, analyte Iron with key 2.5 gives "pIron2.5". The placemarks
                        // build the same text with the same current-culture formatting, so their
                        // references match. The styles sit at document level, beside the analyte
                        // folders.
                        eventFolder.AppendChild(Earth.CreateShadedDotStyle(xmlDoc, "p" + analyte["analyte_name"].ToString() + KV.Key.ToString(), KV.Value, 0.4));
                    }

                    //pad the analyte_view depths
                    int height_abs = (int)Math.Ceiling(Math.Abs(depth_max * depthScale));

                    //create date leaf folders
                    DataTable dates = helper.SelectDistinctDate("dates", analyte_view, "result_date");
                    // Each distinct result_date of this analyte becomes one date folder. A null
                    // date gets no folder.
                    for (int i = 0; i < dates.Rows.Count; i++)
                    {
                        DataRow date = dates.Rows[i];
                        if (date.IsNull("result_date")) { continue; }

                        //date folder
                        XmlElement date_folder = xmlDoc.CreateElement("Folder", Earth.XMLNS);

                        //build out the date folder content
                        DataView date_view = new DataView(data.Table, analyte_view.RowFilter, "facility_id, result_date", analyte_view.RowStateFilter);
                        // Adds a whole-day range to the analyte filter. date_view then holds this
                        // analyte's rows that have a depth on that calendar day, ordered by
                        // facility and then by time.
                        date_view.RowFilter += string.Format(@" and result_date >= '{0:yyyy-MM-dd} 00:00:00' and result_date <= '{0:yyyy-MM-dd} 23:59:59'", date["result_date"]);
                        // A day that matches no rows is skipped before its folder gets any
                        // content.
                        if (date_view.Count == 0) { continue; }
                        element = xmlDoc.CreateElement("name", Earth.XMLNS);
                        // The folder is named with the current culture's short date pattern.
                        element.InnerText = Convert.ToDateTime(date_view[0]["result_date"]).ToString("d");
                        date_folder.AppendChild(element);

                        //add placemarks to date folder
                        for (int r = 0; r < date_view.Count; r++)
                        {
                            //choose point color style - based on palette
                            double result_value = Convert.ToDouble(date_view[r]["result_value"]);
                            // Walks the sorted palette and keeps the largest key not above the
                            // value. With keys 0, 10 and 20, a value of 15 picks 10 and a value of
                            // 25 picks 20. If the value is below every key, the pair stays
                            // default, with key 0.
                            KeyValuePair<double, System.Drawing.Color> color = new KeyValuePair<double, System.Drawing.Color>();
                            foreach (KeyValuePair<double, System.Drawing.Color> KV in palette)
                            {
                                if (KV.Key > result_value) { break; }
                                color = KV;
                            }


                            //create placemark
                            XmlElement placemark = xmlDoc.CreateElement("Placemark", Earth.XMLNS);
                            //styleUrl from color style list
                            element = xmlDoc.CreateElement("styleUrl", Earth.XMLNS);
                            element.InnerText = string.Format("#p{0}{1}", analyte["analyte_name"], color.Key);
                            placemark.AppendChild(element);
                            element = xmlDoc.CreateElement("description", Earth.XMLNS);
                            element.InnerText = string.Format("Depth: {0}", date_view[r]["result_depth"]);
                            // A null unit is written as empty text.
                            element.InnerText += string.Format("<br/>{0}: {1} {2}", analyte["analyte_name"], result_value, (date_view[r].Row.IsNull("result_unit") ? string.Empty : date_view[r]["result_unit"].ToString()));
                            placemark.AppendChild(element);

                            XmlElement point = xmlDoc.CreateElement("Point", Earth.XMLNS);
                            element = xmlDoc.CreateElement("altitudeMode", Earth.XMLNS);
                            element.InnerText = "relativeToGround";
                            point.AppendChild(element);
                            element = xmlDoc.CreateElement("coordinates", Earth.XMLNS);
                            // Altitude is height_abs minus depth times scale, with height_abs the
                            // ceiling of the absolute value of depth_max times scale. With
                            // depth_max 12.3 and scale 5, height_abs is 62. A result at depth 0
                            // then sits at 62 and one at 12.3 at 0.5, so deeper results appear
                            // lower. Invariant culture keeps the decimal points as dots.
                            element.InnerText = string.Format(System.Globalization.CultureInfo.InvariantCulture, "{0},{1},{2}", date_view[r][Earth.longitude], date_view[r][Earth.latitude],
                                height_abs - (depthScale * Convert.ToDouble(date_view[r]["result_depth"])));
                            point.AppendChild(element);
                            placemark.AppendChild(point);

                            //insert date range
                            XmlElement date_range = null;
                            // The time span covers the result's whole local calendar day. The time
                            // of day is removed, and begin is that midnight converted to UTC. End
                            // is the next midnight, also in UTC, and both are written in sortable
                            // form with a Z suffix.
                            if (!date_view[r].Row.IsNull("result_date"))
                            {
                                DateTime result_date = Convert.ToDateTime(date_view[r]["result_date"]);
                                date_range = xmlDoc.CreateElement("TimeSpan", Earth.XMLNS);
                                result_date = result_date.Subtract(result_date.TimeOfDay);
                                element = xmlDoc.CreateElement("begin", Earth.XMLNS);
                                element.InnerText = string.Format(@"{0:s}Z", result_date.ToUniversalTime());
                                date_range.AppendChild(element);
                                result_date = result_date.AddDays(1);
                                element = xmlDoc.CreateElement("end", Earth.XMLNS);
                                element.InnerText = string.Format(@"{0:s}Z", result_date.ToUniversalTime());
                                date_range.AppendChild(element);
                            }
                            if (date_range != null) placemark.AppendChild(date_range);

                            date_folder.AppendChild(placemark);
                        }

                        analyte_folder.AppendChild(date_folder);
                    }

                    //add the analyte folder
                    eventFolder.AppendChild(analyte_folder);

                }
                // eventFolder is already the root's child. Appending a node that is already in the
                // tree moves it, so it remains the root's only child.
                xmlDoc.DocumentElement.AppendChild(eventFolder);

                // Writes the declaration and the whole tree into the buffer.
                xmlDoc.Save(buffer);
            }
            catch (Exception ex)
            {
                throw ex;
            }
 
            buffer.Flush();
            Thread.Sleep(500);
            // Rewinding lets the zip step read the KML from its first byte.
            buffer.Seek(0, SeekOrigin.Begin);
            return buffer;
        }

        //the private data member
        ReportData _ReportData = null;

	}
}
