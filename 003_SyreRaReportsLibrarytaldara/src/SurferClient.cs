/*
 * Builds the parameters for an isopleth report, checks them, queries result rows for one analyte
 * over a date range and a set of stations, and hands those rows with axis, grid and palette
 * settings to a SurferServer instance. Reading Parameters the first time calls initReport, which
 * picks the SQL dialect from the connection type and fills the parameters with defaults read from
 * the database, so Connection must be set before that first read. Execute runs checkGivenParams,
 * swapInvertedParams and SendToSurfer in that order. SendToSurfer gets its SQL from prepareQuery,
 * which calls fillMyLocs to put station tables into m_results. Failures are reported through
 * Message rather than thrown.
 */
using System;
using System.ComponentModel;
using System.IO;
using System.Text;
using System.Data;
using System.Collections.Generic;
using System.Reflection;
using System.Text.RegularExpressions;
using SyreRa.Common;
using SyreRa.Common.Data;
using SyreRa.Common.Reports;

namespace SyreRa.Reports.Library._taldara
{
    /// <summary>
    /// GetReportInfo casts the first custom attribute of the type to DescriptionAttribute, so this
    /// attribute must stay the first one the type reports.
    /// </summary>
    [Description("Surfer Isopleth")]
    public class SurferClient : IReportEvent, IUserReport
    {
        /// <summary>
        /// Oracle is chosen only when the connection's type is exactly OracleConnection. Every
        /// other connection gets Microsoft, which decides between GETDATE/SYSDATE, TOP/ROWNUM and
        /// the date literal form.
        /// </summary>
        private enum connectionTypes { Microsoft, Oracle }
        
        protected Connection m_connection;
        protected ReportInfo m_reportInfo;
        protected UserReportInfo m_userReportInfo;
        protected ReportEventInfo m_reportEventInfo;
        protected ParameterCollection m_parameters;
        protected Output m_output;
        protected string m_message;
        /// <summary>
        /// Created anew by each SendToSurfer call. It holds the tables surfer_results,
        /// location_groups and sys_loc_code, and fillMyLocs and selectDistinct read and fill it, so
        /// it must exist before prepareQuery runs.
        /// </summary>
        private DataSet m_results;
        /// <summary>
        /// Holds Microsoft, the first enum member, until initReport sets it.
        /// </summary>
        private connectionTypes m_connType;

        public ReportEventInfo ReportEventInfo
        {
            get { return m_reportEventInfo; }
            set { m_reportEventInfo = value; }
        }
        public IReport IReport
        {
            get { return this; }
        }
        public IReportEvent IReportEvent
        {
            get { return this; }
        }
        public IUserReport IUserReport
        {
            get { return this; }
        }
        public Connection Connection
        {
            get { return m_connection; }
            set { m_connection = value; }
        }
        private connectionTypes ConnectionType
        {
            get { return m_connType; }
            set { m_connType = value; }
        }
        public string Message
        {
            get { return m_message; }
            set { m_message = value; }
        }
        public Output Output
        {
            get { return m_output; }
            set { m_output = value; }
        }
        public ParameterCollection Parameters
        {
            get
            {
                // Building the collection runs database queries through Connection. If initParams
                // fails partway, the partly filled collection is kept and is not rebuilt on later
                // reads, because the field is then non-null.
                if (m_parameters == null)
                    initReport();
                return m_parameters;
            }
            set { m_parameters = value; }
        }
        public ReportInfo ReportInfo
        {
            get
            {
                // Built lazily on the first read, unless a value was assigned first.
                if (m_reportInfo == null)
                    m_reportInfo = GetReportInfo();
                return m_reportInfo;
            }
            set { m_reportInfo = value; }
        }
        public UserReportInfo UserReportInfo
        {
            get { return m_userReportInfo; }
            set { m_userReportInfo = value; }
        }

        public SurferClient() 
        {
        }

        protected virtual ReportInfo GetReportInfo()
        {
            // Uses -1 for both ids and the literal "class" as type. The locator string is the
            // executing assembly's name, a comma, then the full type name, e.g.
            // "Asm,SyreRa.Reports.Library._taldara.SurferClient".
            return new ReportInfo(-1, GetType().Name, "class", string.Empty, -1,
                                  Assembly.GetExecutingAssembly().GetName().Name + "," + GetType().FullName,
                                  ((DescriptionAttribute)GetType().GetCustomAttributes(false)[0]).Description);
        }

        /// <summary>
        /// Returns the first error message found, or null when every check passes. Checks run in
        /// this order: Y bounds and scale, palette bounds, grid sizes, then distinct X and Y
        /// columns.
        /// </summary>
        private string checkGivenParams()
        {
            // Accepts an optional sign, digits, then optionally one '.' or ',' followed by any
            // digits. "-12,5" and "3." match, while ".5", "1e3" and an empty value do not.
            string numberPattern = @"(^[-+]?\d+([\.\,]\d*)?$)";
            Regex numberRegex = new Regex(numberPattern, RegexOptions.IgnoreCase | RegexOptions.IgnorePatternWhitespace | RegexOptions.Compiled);
            string sVal;
            bool result;

            // A missing parameter or a null Value throws here. The catch turns that into one
            // message for the whole group.
            try
            {
                sVal = Parameters.FindParameter("y_min").Value.ToString();
                result = numberRegex.IsMatch(sVal);
                if (!result)
                    return "Parameter 'Results\\Y\\Min': Invalid numeric argument supplied.";

                sVal = Parameters.FindParameter("y_max").Value.ToString();
                result = numberRegex.IsMatch(sVal);
                if (!result)
                    return "Parameter 'Results\\Y\\Max': Invalid numeric argument supplied.";

                sVal = Parameters.FindParameter("y_scale").Value.ToString();
                result = numberRegex.IsMatch(sVal);
                if (!result)
                    return "Parameter 'Results\\Y\\Scale': Invalid numeric argument supplied.";
            }
            catch { return "Results\\Y: Invalid numeric argument(s) supplied."; }

            try
            {
                sVal = Parameters.FindParameter("palette_min").Value.ToString();
                result = numberRegex.IsMatch(sVal);
                if (!result)
                    return "Parameter 'Palette\\Steps\\Min': Invalid numeric argument supplied.";

                sVal = Parameters.FindParameter("palette_max").Value.ToString();
                result = numberRegex.IsMatch(sVal);
                if (!result)
                    return "Parameter 'Palette\\Steps\\Max': Invalid numeric argument supplied.";
            }
            catch { return "Palette: Invalid numeric argument(s) supplied."; }
            
            // Accepts only integers from 1 upward with no sign and no leading zero. "100" passes,
            // while "0", "010" and "+5" fail.
            string positiveIntegerPattern = @"(^[1-9]\d*$)";
            Regex positiveIntegerRegex = new Regex(positiveIntegerPattern, RegexOptions.IgnoreCase | RegexOptions.IgnorePatternWhitespace | RegexOptions.Compiled);
            try
            {
                sVal = Parameters.FindParameter("x_grid").Value.ToString();
                result = positiveIntegerRegex.IsMatch(sVal);
                if (!result)
                    return "Parameter 'Interpolation\\Grid\\X': Invalid numeric argument supplied.";

                sVal = Parameters.FindParameter("y_grid").Value.ToString();
                result = positiveIntegerRegex.IsMatch(sVal);
                if (!result)
                    return "Parameter 'Interpolation\\Grid\\Y': Invalid numeric argument supplied.";
            }
            catch { return "Interpolation\\Grid: Invalid numeric argument(s) supplied."; }

            try
            {
                string xCol = Parameters.FindParameter("x_column").Value.ToString().ToLower();
                string yCol = Parameters.FindParameter("y_column").Value.ToString().ToLower();
                // Compared after lowercasing, so "Result_Date" and "result_date" count as the same
                // column.
                result = !xCol.Equals(yCol);
                if (!result)
                    return "Columns 'Results\\X\\Column' and 'Results\\Y\\Column' must be different.";
            }
            catch { return "Interpolation\\Grid: Invalid numeric argument(s) supplied."; }

            return null;
        }

        /// <summary>
        /// Swaps the two dates so that start never lies after end. A missing parameter or a value
        /// that is not a DateTime throws inside the try and is ignored, which leaves both values as
        /// they were.
        /// </summary>
        private void swapInvertedParams() 
        {
            ParameterCollection params_ = Parameters;
            if (params_ == null) return;

            try
            {
                DateParameter param1 = (DateParameter)params_.FindParameter("start_date");
                DateParameter param2 = (DateParameter)params_.FindParameter("end_date");
                DateTime dStart = (DateTime)param1.Value;
                DateTime dEnd = (DateTime)param2.Value;
                if (dStart > dEnd)
                {
                    object oTemp = param1.Value;
                    param1.Value = param2.Value;
                    param2.Value = oTemp;
                }
            }
            catch { }
        }
        /// <summary>
        /// Replaces the default value with the earliest ("MIN") or latest ("MAX") result_date for
        /// the connection's facility. Any other selector, in any case, returns without a change.
        /// When the facility has no results, COALESCE yields the database's current date.
        /// </summary>
        private void setDateParam(ref DateParameter p_dateParam, string p_dateSel) 
        {
            string sDateSel = p_dateSel.ToUpper();
            if (!sDateSel.Equals("MIN") && !sDateSel.Equals("MAX")) return;

            string sFacId = Connection.FacilityId.ToString();
            string dateSql = string.Format("SELECT COALESCE({0}(RESULT_DATE),GETDATE()) FROM dt_basic_result WHERE facility_id={1}",
                                            sDateSel, sFacId);
            // The text is written for SQL Server, and Oracle only needs the current-date function
            // swapped.
            if (ConnectionType == connectionTypes.Oracle)
                dateSql = dateSql.Replace("GETDATE()", "SYSDATE");
            p_dateParam.Value = Connection.ExecuteScalar(dateSql);
        }
        /// <summary>
        /// Copies the named parameters into a new collection in the given order. It is all or
        /// nothing: the first missing name makes it return null.
        /// </summary>
        private ParameterCollection fetchParams(ref string[] p_paramNames)
        {
            ParameterCollection newColl = new ParameterCollection();
            foreach (string sName in p_paramNames)
            {
                Parameter cPar = Parameters.FindParameter(sName);
                if (cPar == null) return null;
                newColl.Add(cPar);
            }
            return newColl;
        }

        #region my code
        /// <summary>
        /// Returns a comma-separated list of quoted station codes for an SQL IN clause. The list
        /// merges the members of the selected groups with the selected stations, or with all
        /// facility stations when neither selection gives anything. E.g. group G1 with members A
        /// and B plus station C gives "'A','B','C'".
        /// </summary>
        private string fillMyLocs() 
        {
            string sqlStr;
            object val;

            val = Parameters.FindParameter("location_groups").Value;
            if (val != null && val != DBNull.Value) 
            {
                string str = val.ToString();
                if (!string.IsNullOrEmpty(str))
                {
                    // Multi-selections arrive pipe-separated. Quotes are doubled before splitting,
                    // so "G1|O'N" becomes "'G1','O''N'".
                    str = "'" + str.Replace("'", "''").Replace("|", "','") + "'";
                    sqlStr = string.Format("SELECT member_code AS sys_loc_code FROM rt_group_member WHERE group_code IN ({0})", str);
                    Connection.Fill(m_results, "location_groups", sqlStr);
                }
            }

            // Returns an empty map when the groups table was never filled, so the station branch
            // below can test for an empty group result.
            var dictLoc = selectDistinct("location_groups", "sys_loc_code");
            val = Parameters.FindParameter("sys_loc_code").Value;
            if (val != null && val != DBNull.Value)
            {
                string facId = Connection.FacilityId.ToString();
                string str = val.ToString();
                // Only when no station is chosen and the groups gave no members are all stations
                // of the facility taken. With groups but no stations, the else branch builds IN
                // (''), which adds only codes that are empty strings.
                if (string.IsNullOrEmpty(str) && dictLoc.Count == 0 )
                {
                    sqlStr = string.Format("SELECT sys_loc_code FROM dt_location WHERE facility_id = {0}", facId);
                }
                else 
                {
                    str = "'" + str.Replace("'", "''").Replace("|", "','") + "'";
                    sqlStr = string.Format("SELECT sys_loc_code FROM dt_location WHERE sys_loc_code IN ({0}) AND facility_id = {1}",
                                           str, facId);
                }
                // Runs only when the station parameter has a non-null value; otherwise no
                // sys_loc_code table is filled and the station map below stays empty.
                Connection.Fill(m_results, "sys_loc_code", sqlStr);
            }
            var dictStations = selectDistinct("sys_loc_code", "sys_loc_code");
            // Adds each station code the groups did not already supply, so every code appears
            // once. The SortedDictionary keeps the final list in code order.
            foreach (object key in dictStations.Keys)
            {
                if(!dictLoc.ContainsKey(key)) dictLoc[key] = "'" + key.ToString().Replace("'", "''") + "'";
            }

            string sLocs = joinValues(ref dictLoc);
            dictLoc.Clear();
            dictLoc = null;
            dictStations.Clear();
            dictStations = null;
            return sLocs;
        }
        /// <summary>
        /// Maps each distinct non-null value of the column to its quoted SQL literal, with inner
        /// quotes doubled. The map is sorted by the default comparer for object keys, which works
        /// while all values have one comparable type, such as strings. A missing table gives an
        /// empty map.
        /// </summary>
        private SortedDictionary<object, string> selectDistinct(string p_whichTable, string p_colName) 
        {
            DataTable tab = m_results.Tables[p_whichTable];
            var dictIds = new SortedDictionary<object, string>();
            if (tab == null) return dictIds;

            object val;
            foreach (DataRow r in tab.Rows)
            {
                val = r[p_colName];
                if(val!=null && val!=DBNull.Value && !dictIds.ContainsKey(val)) 
                    dictIds[val] = "'" + val.ToString().Replace("'", "''") + "'";
            }
            return dictIds;
        }
        /// <summary>
        /// Joins the literals in key order with commas between them and none at the end. E.g. with
        /// three values, nCount is 2, so commas follow only n=0 and n=1, giving "'A','B','C'". A
        /// null or empty map gives an empty string.
        /// </summary>
        private string joinValues(ref SortedDictionary<object, string> p_values)
        {
            if (p_values == null || p_values.Count == 0) return string.Empty;

            StringBuilder builder = new StringBuilder();
            int n,nCount;
            n = 0;
            nCount = p_values.Count - 1;
            foreach (string val in p_values.Values)
            {
                builder.Append(val);
                if(n<nCount)
                    builder.Append(',');
                n++;
            }
            return builder.ToString();
        }
        #endregion




        private void initReport()
        {
            // An exact type test, so a type derived from OracleConnection counts as Microsoft.
            if (Connection.GetType() == typeof(OracleConnection))
            {
                ConnectionType = connectionTypes.Oracle;
            }
            else
            {
                ConnectionType = connectionTypes.Microsoft;
            }
            initParams();
        }
        private void initParams() 
        {
            // m_parameters is assigned before any Add. The Parameters getter used below therefore
            // returns it instead of calling initReport again, and later calls return at once.
            if (m_parameters == null)
                m_parameters = new ParameterCollection();
            else return;

            // The first exception stops the setup. Its message goes to Message, and the parameters
            // added up to that point stay in place.
            try
            {
                // make facility selection
                string sFacId = m_connection.FacilityId.ToString();
                // Hidden facility parameter. prepareQuery reads the facility id from here rather
                // than from Connection.
                Parameter param = new Parameter("@facility_id", "facility_id", string.Empty,
                                                sFacId, string.Empty);
                param.IsVisible = Parameter.Visibility.None;
                Parameters.Add(param);

                // variants: list of locations, or groups (model-> sys_loc_code), and date range fields
                param = new ListParameter("@sys_loc_code", @"Filters\Station (Location)\Individual(s):",
                                                            "Select one or more stations (i.e. locations).",
                                                            string.Empty, string.Empty);
                ((ListParameter)param).SetListSource(m_connection,
                                                     string.Format(
                                                        @"SELECT sys_loc_code, loc_name FROM dt_location WHERE facility_id = {0} ORDER BY loc_name", sFacId));
                // The station list shows only stations of the current facility. Multi-selection
                // yields the pipe-separated value that fillMyLocs splits.
                param.DisplayType = Parameter.DisplayTypes.MultiLine;
                Parameters.Add(param);

                param = new ListParameter("@location_groups", @"Filters\Station (Location)\Group(s):",
                                                               "Select one or more station groups.",
                                                               string.Empty, string.Empty);
                ((ListParameter)param).SetListSource(m_connection,
                                                     string.Format(
                                                        @"SELECT group_code FROM rt_group WHERE group_type = 'sys_loc_code' AND (facility_id = {0} OR facility_id IS null)", sFacId));
                param.DisplayType = Parameter.DisplayTypes.MultiLine;
                Parameters.Add(param);

                DateParameter dPar;
                // The constructor default is one year back. setDateParam replaces it with the
                // earliest result date, or with the current database date when the facility has
                // none.
                dPar = new DateParameter("@start_date", @"Filters\Date Range\Start:",
                                         "Select Start Date.", DateTime.Now.AddYears(-1).ToString(), string.Empty);
                setDateParam(ref dPar, "MIN");
                Parameters.Add(dPar);
                dPar = new DateParameter("@end_date", @"Filters\Date Range\End:",
                                         "Select End Date.", DateTime.Now.ToString(), string.Empty);
                // The default of now is replaced by the latest result date in the same way.
                setDateParam(ref dPar, "MAX");
                Parameters.Add(dPar);


                // additional rendering parameters
                param = new ListParameter("@x_column", @"Results\X\Column:",
                                          "Select Result Column (X).", "result_date", string.Empty);
                ((ListParameter)param).SetListSource("!Column!result_date|result_depth|stream_mile");
                param.DisplayType = Parameter.DisplayTypes.SingleLine;
                Parameters.Add(param);
                param = new ListParameter("@y_column", @"Results\Y\Column:",
                                          "Select Result Column (Y).", "result_depth", string.Empty);
                ((ListParameter)param).SetListSource("!Column!result_date|result_depth|stream_mile");
                param.DisplayType = Parameter.DisplayTypes.SingleLine;
                Parameters.Add(param);
                param = new TextParameter("@y_min", @"Results\Y\Min:",
                                          "Select Minimum Value for Y.", string.Empty, string.Empty);
                // Defaults to the smallest depth, else the smallest end_depth, else 0, over
                // reportable rows of the facility.
                param.Value = Connection.ExecuteScalar(
                    string.Format(
                        @"SELECT COALESCE(MIN(depth), MIN(end_depth), 0) FROM dt_basic_result WHERE (reportable_yn='Y') AND (facility_id={0})", sFacId));
                Parameters.Add(param);
                param = new TextParameter("@y_max", @"Results\Y\Max:",
                                          "Select Maximum Value for Y.", string.Empty, string.Empty);
                // Defaults to the largest end_depth, else the largest depth, else 100.
                param.Value = Connection.ExecuteScalar(
                    string.Format(
                        @"SELECT COALESCE(MAX(end_depth), MAX(depth), 100) FROM dt_basic_result WHERE (reportable_yn='Y') AND (facility_id={0})", sFacId));
                Parameters.Add(param);
                param = new TextParameter("@y_scale", @"Results\Y\Scale:",
                                          "Select scale factor for X-axis.", string.Empty, string.Empty);
                // SendToSurfer passes this value to iso.xScale.
                param.Value = "1.0";
                Parameters.Add(param);
                string parQry;
                // Picks one analyte for the default selection with the dialect's own row limit.
                // This query is not filtered by facility or reportable flag.
                switch (ConnectionType)
                {
                    case connectionTypes.Oracle: parQry = "SELECT cas_rn AS Analyte FROM dt_basic_result WHERE ROWNUM <= 1"; break;
                    case connectionTypes.Microsoft: parQry = "SELECT TOP 1 cas_rn AS Analyte FROM dt_basic_result"; break;
                    default: parQry = "SELECT TOP 1 cas_rn AS Analyte FROM dt_basic_result"; break;
                }
                param = new ListParameter("@result_analyte", @"Results\Z\Analyte:",
                                          "Select analyte to surf.", string.Empty, string.Empty);
                ((ListParameter)param).SetListSource(m_connection, 
                    string.Format(
                        @"SELECT DISTINCT cas_rn AS Analyte FROM dt_basic_result WHERE (reportable_yn='Y') AND (facility_id={0}) ORDER BY cas_rn", sFacId));
                object oVal = Connection.ExecuteScalar(parQry);
                // Keeps the empty default when the table has no rows.
                if (oVal != null && oVal != DBNull.Value)
                    param.Value = oVal;
                param.DisplayType = Parameter.DisplayTypes.SingleLine;
                Parameters.Add(param);
                param = new TextParameter("@x_grid", @"Interpolation\Grid\X:",
                                          "Select Interpolation X value.", string.Empty, string.Empty);
                // The default grid sizes of 100 pass the positive-integer check in
                // checkGivenParams.
                param.Value = 100;
                Parameters.Add(param);
                param = new TextParameter("@y_grid", @"Interpolation\Grid\Y:",
                                          "Select Interpolation Y value.", string.Empty, string.Empty);
                param.Value = 100;
                Parameters.Add(param);
                param = new ListParameter("@interpolate_method", @"Interpolation\Fill Method:",
                                          "Select Interpolation Method.", "Kriging", string.Empty);
                // @interpolate_method requirements: any of the SurferServer.interpolateType
                ((ListParameter)param).SetListSource("!Method!Kriging|Inverse_Distance_to_a_Power|Minimum_Curvature|Modified_Shepherds_Method|Natural_Neighbor|Nearest_Neighbor|Polynomial_Regression|Radial_Basis_Function|Triangulation_with_Linear_Interpolation|Moving_Average|Data_Metrics|Local_Polynomial");
                Parameters.Add(param);
                param = new TextParameter("@palette_min", @"Palette\Steps\Min:",
                                          "Select Minimum Value for Palette.", string.Empty, string.Empty);
                // Default palette bounds are -9999 and 9999. Both pass the number check.
                param.Value = -9999;
                Parameters.Add(param);
                param = new TextParameter("@palette_max", @"Palette\Steps\Max:",
                                          "Select Maximum Value for Palette.", string.Empty, string.Empty);
                param.Value = 9999;
                Parameters.Add(param);
                param = new ListParameter("@palette_steps", @"Palette\Steps\Number:",
                                          "Select Palette steps.", "Normal", string.Empty);
                ((ListParameter)param).SetListSource("!Steps!Least|Less|Normal|More|Most");
                Parameters.Add(param);
                param = new ListParameter("@palette_method", @"Palette\Rendering Method:",
                                          "Select palette rendering method.", "Rainbow", string.Empty);
                // @palette_method requirements: any of the SurferServer.paletteType
                ((ListParameter)param).SetListSource("!Palette!Contour|Greyscale|Magma|Flora|Terra|Rainbow");
                Parameters.Add(param);
            }
            catch (Exception e)
            {
                Message = e.Message;
            }
        }

        public void Execute(int p_facilityId)
        {
            // Passes -1 as the batch number.
            Execute(p_facilityId, -1);
        }
        public void Execute(int p_facilityId, int p_eBatch)
        {
            try
            {
                // Clearing both first means a non-null Message afterwards always comes from this
                // run. Output stays null on any failure.
                Message = null;
                Output = null;

                // check parameters' integrity
                string errMsg = checkGivenParams();
                if (errMsg != null)
                {
                    Message = errMsg;
                    // Stops before touching the dates or the database when any parameter fails
                    // validation.
                    return;
                }

                // organise date range from smaller to greater
                swapInvertedParams();

                // fill and send data to Surfer
                SendToSurfer();
                // SendToSurfer catches its own exceptions and signals failure only by setting
                // Message.
                if (Message != null)
                {
                    return;
                }

                // prepare dummy output for IsoSurfer
                // Surfer can spawn a MS-window, but no automated stream is provided
                Output = new Output(string.Empty, new MemoryStream(), string.Empty);
            }
            catch (Exception e)
            {
                Message = e.Message;
            }
        }

        private void SendToSurfer()
        {
            try
            {
                // A new dataset per run, so tables from an earlier run are not reused. It must
                // come before prepareQuery, whose fillMyLocs call fills station tables into it.
                m_results = new DataSet("surfer_dataSet");
                string query = prepareQuery();
                Connection.Fill(m_results, "surfer_results", query);

                SyreRa.BelvaTro.Reports.SurferServer iso = new SyreRa.BelvaTro.Reports.SurferServer();

                string sParam;

                #region setup X-axis
                // The "result_depth" choice reads the query's depth column. An unknown value falls
                // back to time on result_date. The Y axis below uses the same mapping.
                sParam = Parameters.FindParameter("x_column").Value.ToString().ToLower();
                switch (sParam)
                {
                    case "result_date": iso.xUnit = SyreRa.BelvaTro.Reports.SurferServer.unitType.Time; iso.xCol = "result_date"; break;
                    case "result_depth": iso.xUnit = SyreRa.BelvaTro.Reports.SurferServer.unitType.Distance_Depth; iso.xCol = "depth"; break;
                    case "stream_mile": iso.xUnit = SyreRa.BelvaTro.Reports.SurferServer.unitType.Distance_StreamMile; iso.xCol = "stream_mile"; break;
                    default: iso.xUnit = SyreRa.BelvaTro.Reports.SurferServer.unitType.Time; iso.xCol = "result_date"; break;
                }
                #endregion

                #region setup Y-axis
                sParam = Parameters.FindParameter("y_column").Value.ToString().ToLower();
                switch (sParam)
                {
                    case "result_date": iso.yUnit = SyreRa.BelvaTro.Reports.SurferServer.unitType.Time; iso.yCol = "result_date"; break;
                    case "result_depth": iso.yUnit = SyreRa.BelvaTro.Reports.SurferServer.unitType.Distance_Depth; iso.yCol = "depth"; break;
                    case "stream_mile": iso.yUnit = SyreRa.BelvaTro.Reports.SurferServer.unitType.Distance_StreamMile; iso.yCol = "stream_mile"; break;
                    default: iso.yUnit = SyreRa.BelvaTro.Reports.SurferServer.unitType.Time; iso.yCol = "result_date"; break;
                }
                #endregion

                #region setup iso palette steps
                sParam = Parameters.FindParameter("palette_steps").Value.ToString().ToLower();
                // Maps least, less, more and most to 16, 31, 131 and 256. Anything else, including
                // "normal", gives 66.
                switch (sParam)
                {
                    case "least": iso.zGrid = 16; break;
                    case "less": iso.zGrid = 31; break;
                    case "more": iso.zGrid = 131; break;
                    case "most": iso.zGrid = 256; break;
                    default: iso.zGrid = 66; break;
                }
                #endregion

                double dVal;
                int nVal;

                sParam = Parameters.FindParameter("y_scale").Value.ToString();
                // TryParse uses the current culture and leaves dVal at 0 when parsing fails, so an
                // unparsable value reaches the server as 0. The bounds below behave the same.
                double.TryParse(sParam, out dVal); iso.xScale = dVal;

                // Each point's Z value comes from result_value in the surfer_results table.
                iso.zCol = "result_value";
                sParam = Parameters.FindParameter("y_min").Value.ToString();
                double.TryParse(sParam, out dVal); iso.yMin = dVal;
                sParam = Parameters.FindParameter("y_max").Value.ToString();
                double.TryParse(sParam, out dVal); iso.yMax = dVal;
                sParam = Parameters.FindParameter("palette_min").Value.ToString();
                double.TryParse(sParam, out dVal); iso.zMin = dVal;
                sParam = Parameters.FindParameter("palette_max").Value.ToString();
                double.TryParse(sParam, out dVal); iso.zMax = dVal;

                sParam = Parameters.FindParameter("interpolate_method").Value.ToString();
                // Parsing ignores case. An unknown name throws ArgumentException, which the catch
                // below turns into Message.
                iso.InterpolateMethod = (SyreRa.BelvaTro.Reports.SurferServer.interpolateType)Enum.Parse(typeof(SyreRa.BelvaTro.Reports.SurferServer.interpolateType), sParam, true);
                sParam = Parameters.FindParameter("palette_method").Value.ToString();
                iso.Palette = (SyreRa.BelvaTro.Reports.SurferServer.paletteType)Enum.Parse(typeof(SyreRa.BelvaTro.Reports.SurferServer.paletteType), sParam, true);

                sParam = Parameters.FindParameter("x_grid").Value.ToString();
                // A failed parse leaves 0 in nVal, so the grid size becomes 0.
                Int32.TryParse(sParam, out nVal); iso.xGrid = nVal;
                sParam = Parameters.FindParameter("y_grid").Value.ToString();
                Int32.TryParse(sParam, out nVal); iso.yGrid = nVal;

                iso.Title = Parameters.FindParameter("result_analyte").Value.ToString();
                iso.Results = m_results.Tables["surfer_results"];

                iso.datFile = Settings.GetLocalWorkingFolder(Connection) + "IsoSurfer.dat";
                // The data file starts as IsoSurfer.dat in the local working folder of the
                // connection. The name is then passed through GetAvailableFileName before it is
                // given to the server.
                iso.datFile = SyreRa.Common.Utilities.File.GetAvailableFileName(iso.datFile);

                iso.SendToSurfer();
                // Copies the server's error so that Execute sees the failure through Message.
                if (iso.Message != null)
                {
                    Message = iso.Message;
                }

            }
            catch (Exception e)
            {
                Message = e.Message;
            }
        }

        /// <summary>
        /// Builds the result query from the parameters. fillMyLocs runs first and fills station
        /// tables into m_results, so m_results must already exist.
        /// </summary>
        private string prepareQuery()
        {
            string str_facId = Parameters.FindParameter("facility_id").Value.ToString();

            string sLocs = fillMyLocs();

            // Quotes in the analyte code are doubled so that it fits inside the quoted literal.
            string analyte = Parameters.FindParameter("result_analyte").Value.ToString().Replace("'", "''");
            // Both dates are formatted as short dates in the current culture. A Value that is not
            // a DateTime throws here, and SendToSurfer catches the error.
            string startDate = ((DateTime)Parameters.FindParameter("start_date").Value).ToShortDateString();
            string endDate = ((DateTime)Parameters.FindParameter("end_date").Value).ToShortDateString();
            string dateFormat;
            switch (ConnectionType)
            {
                case connectionTypes.Oracle:
                    // Builds a month-day-year mask with the culture's date separator, e.g.
                    // "mm.dd.yyyy" when the separator is ".". In an Oracle mask, mm is the month.
                    dateFormat = string.Format(
                        "mm{0}dd{0}yyyy", 
                        Resources.CurrentCulture.DateTimeFormat.DateSeparator
                    );
                    startDate = string.Format("TO_DATE('{0}', '{1}')", startDate, dateFormat); 
                    endDate = string.Format("TO_DATE('{0}', '{1}')", endDate, dateFormat); 
                    break;
                case connectionTypes.Microsoft:
                default:
                    // For SQL Server the short date string is only quoted and is left to the
                    // server to parse.
                    startDate = string.Format("'{0}'", startDate);
                    endDate = string.Format("'{0}'", endDate);
                    break;
            }

            // Joins results to locations on facility and station. The query keeps reportable rows
            // of the chosen analyte, facility and stations with result_date inside the inclusive
            // BETWEEN range, and turns a missing stream_mile into 0. Rows are sorted by facility,
            // station, date and depth.
            return string.Format("SELECT br.result_date, br.result_value, br.result_unit, br.depth, br.end_depth, COALESCE(l.stream_mile, 0) AS stream_mile FROM dt_basic_result br INNER JOIN dt_location l ON (br.facility_id = l.facility_id AND br.sys_loc_code = l.sys_loc_code) WHERE (br.cas_rn='{0}') AND (br.reportable_yn='Y') AND (br.result_date BETWEEN {1} AND {2}) AND br.sys_loc_code IN ({3}) AND br.facility_id={4} ORDER BY br.facility_id, br.sys_loc_code, br.result_date, br.depth",
                                   analyte, startDate, endDate, sLocs, str_facId);
        }
    }
}
