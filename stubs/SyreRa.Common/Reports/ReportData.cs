// Stands in for the report store of the outside common library: reports registered in st_report,
// their stored parameters (st_report_parameter), saved user values (st_user_report_parameter),
// and the report objects they name: a class loaded by assembly and type name, or a database
// function shown as a grid (DatabaseReport).
using System;
using System.Data;
using System.Reflection;
using SyreRa.Common.Data;

namespace SyreRa.Common.Reports
{
    public class ReportData
    {
        private readonly Connection _connection;

        public ReportData(Connection connection)
        {
            _connection = connection;
        }

        /// <summary>The report of a registered name, e.g. "basic_results".</summary>
        public object GetExecutableReport(string name)
        {
            DataTable rows = Query("SELECT report_id, report_name, report_type, assembly_name, object_name, display_name FROM st_report WHERE report_name = @name", "@name", name);
            if (rows.Rows.Count == 0) throw new ArgumentException("No report named " + name);
            DataRow r = rows.Rows[0];
            return GetExecutableReport(new ReportInfo(Convert.ToInt32(r["report_id"]), r["report_name"].ToString(), r["report_type"].ToString(),
                r["assembly_name"].ToString(), -1, r["object_name"].ToString(), r["display_name"].ToString()));
        }

        /// <summary>A database function ("func", "proc") becomes a DatabaseReport; any other
        /// type names a class, created by its assembly and type name.</summary>
        public object GetExecutableReport(ReportInfo reportInfo)
        {
            string type = (reportInfo.ReportType ?? string.Empty).ToLower();
            if (type == "func" || type == "proc")
                return new DatabaseReport(_connection, reportInfo, GetReportParameters(reportInfo));
            object report = Assembly.Load(reportInfo.AssemblyName).GetType(reportInfo.ObjectName, true).GetConstructor(Type.EmptyTypes).Invoke(null);
            if (report is IReport) ((IReport)report).Connection = _connection;
            return report;
        }

        /// <summary>The parameters stored for a report, in the order of its function's arguments,
        /// with the value of a "$" default query; empty for a report that stores none.</summary>
        public ParameterCollection GetReportParameters(ReportInfo reportInfo)
        {
            ParameterCollection parameters = new ParameterCollection();
            DataTable rows = Query("SELECT param_name, param_type, caption, description, default_value, list_source FROM st_report_parameter WHERE report_id = @id ORDER BY param_order", "@id", reportInfo.Id);
            foreach (DataRow r in rows.Rows)
            {
                string name = r["param_name"].ToString(), caption = r["caption"].ToString(), description = r["description"].ToString(), value = r["default_value"].ToString();
                Parameter p;
                switch (r["param_type"].ToString().ToLower())
                {
                    case "date": p = new DateParameter(name, caption, description, value, string.Empty); break;
                    case "list":
                        ListParameter lp = new ListParameter(name, caption, description, value, string.Empty);
                        string source = r["list_source"].ToString();
                        if (source.StartsWith("!")) lp.SetListSource(source); else lp.SetListSource(_connection, source);
                        p = lp;
                        break;
                    case "hidden":
                        p = new Parameter(name, caption, description, value, string.Empty);
                        p.IsVisible = Parameter.Visibility.Hidden;
                        break;
                    default: p = new TextParameter(name, caption, description, value, string.Empty); break;
                }
                if (p.Name.TrimStart('@') == "facility_id") p.Value = _connection.FacilityId;
                else if (value.StartsWith("$")) p.Value = Query(value.Substring(1), "@facility_id", _connection.FacilityId).Rows[0][0];
                parameters.Add(p);
            }
            return parameters;
        }

        /// <summary>Puts the values saved for a user report into the given parameters.</summary>
        public void GetUserReportParameters(int userReportId, ParameterCollection parameters)
        {
            foreach (DataRow r in Query("SELECT param_name, param_value FROM st_user_report_parameter WHERE user_report_id = @id", "@id", userReportId).Rows)
            {
                Parameter p = parameters.FindParameter(r["param_name"].ToString());
                if (p != null) p.Value = r["param_value"] is DBNull ? string.Empty : r["param_value"].ToString();
            }
        }

        private DataTable Query(string sql, string name, object value)
        {
            return Query(_connection, sql, name, value);
        }

        /// <summary>The rows of a query with one named parameter, when the query holds it.</summary>
        internal static DataTable Query(Connection connection, string sql, string name, object value)
        {
            IDbCommand command = connection.CreateCommand(sql);
            if (sql.Contains(name)) command.Parameters.Add(connection.CreateDataParameter(name, value));
            connection.PrepareTextCommand(command);
            IDbDataAdapter adapter = connection.CreateDataAdapter();
            adapter.SelectCommand = command;
            DataSet rows = new DataSet();
            adapter.Fill(rows);
            return rows.Tables[0];
        }
    }

    /// <summary>A report that is a database function: its rows are the function's result for
    /// the report's parameters.</summary>
    public class DatabaseReport : IGridReport
    {
        private DataTable _table;
        private string _message;
        private Output _output;

        public DatabaseReport(Connection connection, ReportInfo reportInfo, ParameterCollection parameters)
        {
            Connection = connection;
            ReportInfo = reportInfo;
            Parameters = parameters;
        }

        public ReportInfo ReportInfo { get; set; }
        public ParameterCollection Parameters { get; set; }
        public Connection Connection { get; set; }
        public IReport IReport { get { return this; } }
        public IReportEvent IReportEvent { get { return null; } }
        public IUserReport IUserReport { get { return null; } }
        public string Message { get { return _message; } }
        public Output Output { get { return _output; } }
        public DataTable DataTable { get { return _table; } }

        public void Execute(int facilityId)
        {
            Execute(facilityId, -1);
        }

        public void Execute(int facilityId, int ebatch)
        {
            _message = null;
            _table = Connection.ExecuteFunction(ReportInfo.Name, Parameters);
            _table.TableName = ReportInfo.Name;
        }
    }
}
