// Stands in for the maker's sign-in library: a login to a PostgreSQL server, its databases
// (pg_database, without templates) and their facilities (dt_facility), and the user's role.
using System;
using System.Collections.ObjectModel;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using SyreRa.Common.Data;

namespace SyreRa.EQuIS
{
    public partial class Login
    {
        private static readonly global::log4net.ILog Log = Common.log4net.GetLogger(typeof(Login));

        public Login()
        {
            Databases = new DatabaseCollection();
        }

        public bool Success { get; private set; }
        public Connection Connection { get; private set; }
        public DatabaseCollection Databases { get; private set; }
        public string DefaultDatabase { get; private set; }
        public bool IsSystemAdministrator { get; private set; }
        public bool IsDatabaseCreator { get; private set; }
        public SqlManager.SqlLogin.LoginType Type { get; private set; }
        public string Edition { get; private set; }

        public bool HasConnection { get { return Connection != null; } }
        public string Name { get { return Connection == null ? string.Empty : Connection.User; } }
        public string DataSource { get { return Connection == null ? string.Empty : Connection.Server; } }

        /// <summary>Signs in with the connection: reads the user's role and the server's
        /// databases, and keeps databaseName as the default. False when the server can't be
        /// reached or refuses the account.</summary>
        public bool Connect(Connection connection, string databaseName)
        {
            try
            {
                DataSet ds = new DataSet();
                connection.Fill(ds, "role", "SELECT r.rolsuper, r.rolcreatedb, version() AS version, " +
                    "CASE WHEN to_regclass('dt_basic_result') IS NULL THEN true ELSE has_table_privilege('dt_basic_result', 'INSERT') END AS can_edit " +
                    "FROM pg_roles r WHERE r.rolname = current_user");
                connection.Fill(ds, "databases", "SELECT datname FROM pg_database WHERE NOT datistemplate AND datallowconn ORDER BY datname");
                DataRow role = ds.Tables["role"].Rows[0];
                IsSystemAdministrator = (bool)role["rolsuper"];
                IsDatabaseCreator = IsSystemAdministrator || (bool)role["rolcreatedb"];
                Type = IsSystemAdministrator ? SqlManager.SqlLogin.LoginType.Admin
                    : (bool)role["can_edit"] ? SqlManager.SqlLogin.LoginType.LimitedData : SqlManager.SqlLogin.LoginType.Browse;
                Edition = role["version"].ToString().Split(' ').Take(2).Aggregate((a, b) => a + " " + b);
                Databases = new DatabaseCollection();
                foreach (DataRow r in ds.Tables["databases"].Rows)
                    Databases.Add(new Database(r[0].ToString(), connection));
                Connection = connection;
                DefaultDatabase = databaseName;
                Success = true;
            }
            catch (Exception ex)
            {
                Log.Error(ex.Message, ex);
                Success = false;
            }
            return Success;
        }
    }

    public partial class DatabaseCollection : KeyedCollection<string, Database>
    {
        protected override string GetKeyForItem(Database item)
        {
            return item.Name;
        }
    }

    /// <summary>A database of the login's server.</summary>
    public partial class Database
    {
        private readonly Connection _login;
        private Connection _connection;

        public Database(string name, Connection login)
        {
            Name = name;
            _login = login;
        }

        public string Name { get; private set; }

        /// <summary>A connection to this database with the login's account.</summary>
        public Connection Connection
        {
            get { return _connection ?? (_connection = new Connection(_login, Name)); }
        }

        /// <summary>The facilities of dt_facility, by name.</summary>
        public List<Facility> Facilities
        {
            get
            {
                DataSet ds = new DataSet();
                Connection.Fill(ds, "dt_facility", "SELECT facility_id, facility_code, facility_name, coord_type_code FROM dt_facility ORDER BY facility_name, facility_id");
                Connection.Close();
                return ds.Tables[0].Rows.Cast<DataRow>().Select(r => new Facility(r)).ToList();
            }
        }
    }
}

namespace SyreRa.EQuIS.SqlManager
{
    public partial class SqlLogin
    {
        public enum LoginType { Admin, LimitedData, Browse }
    }
}
