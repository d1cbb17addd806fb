// Stands in for the common library's database connection, over PostgreSQL through Npgsql.
// SQL given by the parts goes to the server as written, except for the SQL Server idioms
// PostgreSQL can't parse, which Rewrite turns into PostgreSQL before Npgsql gets them:
//   SELECT [DISTINCT] TOP n ...      ->  SELECT [DISTINCT] ... LIMIT n
//   CONVERT(varchar, x, 101)         ->  to_char(x, 'MM/DD/YYYY')
// GETDATE(), ISNUMERIC() and YEAR() are functions of the database (db/schema.sql).
// Parameters are written @name, which Npgsql takes as they are.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;
using Npgsql;
using NpgsqlTypes;
using SyreRa.Common.Reports;

namespace SyreRa.Common.Data
{
    public partial class Connection : IDisposable
    {
        public enum SecurityModes { Edit, Portal }

        /// <summary>All and Report read the rows of the selected facility where the table has a
        /// facility_id column; Lookup and Reference read every row.</summary>
        public enum FillModes { All, Lookup, Reference, Report }

        [Flags]
        public enum UpdateModes { SaveParent = 1, SaveChild = 2 }

        public enum Ids { Facility }

        private static readonly Regex TopN = new Regex(@"^\s*SELECT\s+(DISTINCT\s+)?TOP\s+(\d+)\s+", RegexOptions.IgnoreCase);
        private static readonly Regex Convert101 = new Regex(@"CONVERT\s*\(\s*varchar\s*,\s*((?:[^,()]|\([^()]*\))+?)\s*,\s*101\s*\)", RegexOptions.IgnoreCase);

        private readonly NpgsqlConnection _connection;
        private readonly Dictionary<string, DataTable> _columns = new Dictionary<string, DataTable>();

        protected Connection() { }

        public Connection(string server, int port, string user, string password, string database)
        {
            Server = server;
            Port = port;
            User = user;
            Password = password;
            Database = database;
            NpgsqlConnectionStringBuilder b = new NpgsqlConnectionStringBuilder();
            b.Host = server;
            b.Port = port;
            b.Username = user;
            b.Password = password;
            b.Database = database;
            _connection = new NpgsqlConnection(b.ConnectionString);
        }

        /// <summary>A connection with the same server and account to another database.</summary>
        public Connection(Connection other, string database)
            : this(other.Server, other.Port, other.User, other.Password, database)
        {
        }

        public string Server { get; private set; }
        private int Port { get; set; }
        public string User { get; private set; }
        private string Password { get; set; }
        public string Database { get; private set; }
        public SecurityModes SecurityMode { get { return SecurityModes.Edit; } }

        /// <summary>-1 while no facility is selected.</summary>
        public int FacilityId { get; private set; } = -1;
        public Facility SelectedFacility { get; private set; }

        public void SelectFacility(int facilityId)
        {
            DataTable t = Query("SELECT facility_id, facility_code, facility_name, coord_type_code FROM dt_facility WHERE facility_id = @id", "@id", facilityId);
            if (t.Rows.Count == 0) throw new ArgumentException("No facility with id " + facilityId + " in " + Database);
            SelectedFacility = new Facility(t.Rows[0]);
            FacilityId = facilityId;
        }

        public void Close()
        {
            _connection.Close();
        }

        public void Dispose()
        {
            _connection.Dispose();
        }

        public IDbCommand CreateCommand(string sql)
        {
            return new NpgsqlCommand(Rewrite(sql), _connection);
        }

        public IDbDataParameter CreateDataParameter(string name, object value)
        {
            return new NpgsqlParameter(name, value ?? DBNull.Value);
        }

        public IDbDataParameter CreateDataParameter(string name, object value, DbType type)
        {
            NpgsqlParameter p = new NpgsqlParameter(name, type);
            p.Value = value ?? DBNull.Value;
            return p;
        }

        /// <summary>Readies a command made by CreateCommand to run: text SQL on the open connection.</summary>
        public void PrepareTextCommand(IDbCommand command)
        {
            command.CommandType = CommandType.Text;
            command.CommandText = Rewrite(command.CommandText);
            command.Connection = Open();
        }

        public IDbDataAdapter CreateDataAdapter()
        {
            return new NpgsqlDataAdapter();
        }

        public object ExecuteScalar(string sql)
        {
            using (NpgsqlCommand cmd = new NpgsqlCommand(Rewrite(sql), Open()))
                return cmd.ExecuteScalar();
        }

        /// <summary>The rows of a database function called with the parameters' values in order.
        /// Each value goes untyped, so the server casts it to the argument's type; an empty
        /// value goes as NULL.</summary>
        public DataTable ExecuteFunction(string name, ParameterCollection parameters)
        {
            using (NpgsqlCommand cmd = new NpgsqlCommand())
            {
                List<string> args = new List<string>();
                for (int i = 0; i < parameters.Count; i++)
                {
                    object v = parameters[i].Value;
                    string text = v is DateTime ? ((DateTime)v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                                                : Convert.ToString(v, CultureInfo.InvariantCulture);
                    NpgsqlParameter p = cmd.Parameters.Add("@p" + i, NpgsqlDbType.Unknown);
                    p.Value = string.IsNullOrEmpty(text) ? (object)DBNull.Value : text;
                    args.Add("@p" + i);
                }
                cmd.CommandText = string.Format("SELECT * FROM {0}({1})", name, string.Join(", ", args));
                cmd.Connection = Open();
                DataTable table = new DataTable(name);
                new NpgsqlDataAdapter(cmd).Fill(table);
                return table;
            }
        }

        public void Fill(DataSet dataSet, string tableName, FillModes mode)
        {
            string sql = "SELECT * FROM " + tableName;
            bool byFacility = (mode == FillModes.All || mode == FillModes.Report) && FacilityId >= 0
                && Columns(tableName).Select("name = 'facility_id'").Length > 0;
            using (NpgsqlCommand cmd = new NpgsqlCommand(byFacility ? sql + " WHERE facility_id = @facility_id" : sql, Open()))
            {
                if (byFacility) cmd.Parameters.AddWithValue("@facility_id", FacilityId);
                new NpgsqlDataAdapter(cmd).Fill(dataSet, tableName);
            }
        }

        public void Fill(DataSet dataSet, string tableName, string sql)
        {
            using (NpgsqlCommand cmd = new NpgsqlCommand(Rewrite(sql), Open()))
                new NpgsqlDataAdapter(cmd).Fill(dataSet, tableName);
        }

        /// <summary>Writes the table's added, changed and deleted rows to the database table of
        /// the same name, matched by its primary key, then accepts them.</summary>
        public void Save(DataTable table, IDbTransaction transaction)
        {
            InTransaction(transaction, tx =>
            {
                List<DataRow> done = new List<DataRow>();
                foreach (DataRow row in table.Rows)
                {
                    if (row.RowState == DataRowState.Added) Insert(row, tx);
                    else if (row.RowState == DataRowState.Modified) Update(row, tx);
                    else if (row.RowState == DataRowState.Deleted) Delete(row, tx);
                    else continue;
                    done.Add(row);
                }
                return done;
            });
        }

        /// <summary>Writes the rows in the given state: each updates its database row, or is
        /// inserted when there is none. SaveParent and SaveChild also write the rows in that
        /// state of the tables related to this one in its DataSet.</summary>
        public void Insert(DataTable table, DataViewRowState state, IDbTransaction transaction, UpdateModes modes)
        {
            InTransaction(transaction, tx =>
            {
                List<DataRow> done = new List<DataRow>();
                Upsert(table, state, tx, modes, done);
                return done;
            });
        }

        public int NewId(Ids id)
        {
            return Convert.ToInt32(ExecuteScalar("SELECT COALESCE(MAX(facility_id), 0) + 1 FROM dt_facility"));
        }

        /// <summary>The database's tables, each after the tables its foreign keys point to.</summary>
        public ArrayList GetTableOrder()
        {
            DataTable tables = Query("SELECT table_name FROM information_schema.tables WHERE table_schema = 'public' AND table_type = 'BASE TABLE' ORDER BY table_name", null, null);
            DataTable refs = Query("SELECT c.conrelid::regclass::text AS child, c.confrelid::regclass::text AS parent FROM pg_constraint c WHERE c.contype = 'f'", null, null);
            ArrayList order = new ArrayList();
            List<string> left = tables.Rows.Cast<DataRow>().Select(r => r[0].ToString()).ToList();
            while (left.Count > 0)
            {
                string next = left.FirstOrDefault(t => !refs.Rows.Cast<DataRow>().Any(r => r["child"].ToString() == t && r["parent"].ToString() != t && left.Contains(r["parent"].ToString()))) ?? left[0];
                order.Add(next);
                left.Remove(next);
            }
            return order;
        }

        private static string Rewrite(string sql)
        {
            sql = Convert101.Replace(sql, "to_char($1, 'MM/DD/YYYY')");
            Match m = TopN.Match(sql);
            if (m.Success)
                sql = "SELECT " + m.Groups[1].Value + sql.Substring(m.Length).TrimEnd().TrimEnd(';') + " LIMIT " + m.Groups[2].Value;
            return sql;
        }

        private NpgsqlConnection Open()
        {
            if (_connection.State != ConnectionState.Open) _connection.Open();
            return _connection;
        }

        private DataTable Query(string sql, string name, object value)
        {
            using (NpgsqlCommand cmd = new NpgsqlCommand(sql, Open()))
            {
                if (name != null) cmd.Parameters.AddWithValue(name, value);
                DataTable t = new DataTable();
                new NpgsqlDataAdapter(cmd).Fill(t);
                return t;
            }
        }

        /// <summary>The columns of a database table: name, type (without length) and whether it
        /// is part of the primary key.</summary>
        private DataTable Columns(string table)
        {
            DataTable t;
            if (!_columns.TryGetValue(table.ToLower(), out t))
            {
                t = Query("SELECT a.attname::text AS name, format_type(a.atttypid, NULL) AS type, " +
                          "COALESCE(a.attnum = ANY (i.indkey), false) AS key FROM pg_attribute a " +
                          "LEFT JOIN pg_index i ON i.indrelid = a.attrelid AND i.indisprimary " +
                          "WHERE a.attrelid = @t::regclass AND a.attnum > 0 AND NOT a.attisdropped ORDER BY a.attnum", "@t", table.ToLower());
                _columns[table.ToLower()] = t;
            }
            return t;
        }

        private void InTransaction(IDbTransaction transaction, Func<NpgsqlTransaction, List<DataRow>> work)
        {
            NpgsqlTransaction tx = (NpgsqlTransaction)transaction ?? Open().BeginTransaction();
            List<DataRow> done;
            try
            {
                done = work(tx);
                if (transaction == null) tx.Commit();
            }
            catch
            {
                if (transaction == null) tx.Rollback();
                throw;
            }
            foreach (DataRow row in done) row.AcceptChanges();
        }

        private void Upsert(DataTable table, DataViewRowState state, NpgsqlTransaction tx, UpdateModes modes, List<DataRow> done)
        {
            if ((modes & UpdateModes.SaveParent) != 0)
                foreach (DataRelation r in table.ParentRelations) Upsert(r.ParentTable, state, tx, UpdateModes.SaveParent, done);
            foreach (DataRow row in table.Select(null, null, state))
            {
                if (done.Contains(row)) continue;
                if (row.RowState == DataRowState.Deleted) Delete(row, tx);
                else if (row.RowState == DataRowState.Added || Update(row, tx) == 0) Insert(row, tx);
                done.Add(row);
            }
            if ((modes & UpdateModes.SaveChild) != 0)
                foreach (DataRelation r in table.ChildRelations) Upsert(r.ChildTable, state, tx, UpdateModes.SaveChild, done);
        }

        private void Insert(DataRow row, NpgsqlTransaction tx)
        {
            NpgsqlCommand cmd = new NpgsqlCommand { Connection = tx.Connection, Transaction = tx };
            List<string> names = new List<string>(), values = new List<string>();
            foreach (DataRow c in Columns(row.Table.TableName).Rows)
            {
                string name = c["name"].ToString();
                if (!row.Table.Columns.Contains(name) || row.IsNull(name)) continue;
                names.Add(name);
                values.Add(Value(cmd, c, row[name]));
            }
            cmd.CommandText = string.Format("INSERT INTO {0} ({1}) VALUES ({2})", row.Table.TableName, string.Join(", ", names), string.Join(", ", values));
            cmd.ExecuteNonQuery();
        }

        private int Update(DataRow row, NpgsqlTransaction tx)
        {
            NpgsqlCommand cmd = new NpgsqlCommand { Connection = tx.Connection, Transaction = tx };
            List<string> sets = new List<string>();
            foreach (DataRow c in Columns(row.Table.TableName).Rows)
            {
                string name = c["name"].ToString();
                if (row.Table.Columns.Contains(name)) sets.Add(name + " = " + Value(cmd, c, row[name]));
            }
            cmd.CommandText = string.Format("UPDATE {0} SET {1} WHERE {2}", row.Table.TableName, string.Join(", ", sets), KeyFilter(cmd, row));
            return cmd.ExecuteNonQuery();
        }

        private void Delete(DataRow row, NpgsqlTransaction tx)
        {
            NpgsqlCommand cmd = new NpgsqlCommand { Connection = tx.Connection, Transaction = tx };
            cmd.CommandText = string.Format("DELETE FROM {0} WHERE {1}", row.Table.TableName, KeyFilter(cmd, row));
            cmd.ExecuteNonQuery();
        }

        /// <summary>The primary key test for a row, on the key values it was read with.</summary>
        private string KeyFilter(NpgsqlCommand cmd, DataRow row)
        {
            DataRowVersion version = row.HasVersion(DataRowVersion.Original) ? DataRowVersion.Original : DataRowVersion.Current;
            DataRow[] keys = Columns(row.Table.TableName).Select("key = true");
            if (keys.Length == 0) throw new InvalidOperationException("Table " + row.Table.TableName + " has no primary key.");
            return string.Join(" AND ", keys.Select(c => c["name"] + " = " + Value(cmd, c, row[c["name"].ToString(), version])));
        }

        /// <summary>Adds a value as a parameter and returns it cast to the column's type.</summary>
        private static string Value(NpgsqlCommand cmd, DataRow column, object value)
        {
            string name = "@p" + cmd.Parameters.Count;
            cmd.Parameters.AddWithValue(name, value ?? DBNull.Value);
            return string.Format("CAST({0} AS {1})", name, column["type"]);
        }
    }

    /// <summary>The parts tell an Oracle connection apart by this type; the stand-in connects
    /// to PostgreSQL only, so none is ever made.</summary>
    public partial class OracleConnection : Connection
    {
        private OracleConnection() { }
    }

    /// <summary>A row of dt_facility.</summary>
    public partial class Facility
    {
        public Facility(DataRow row)
        {
            Id = Convert.ToInt32(row["facility_id"]);
            Code = row["facility_code"] as string;
            Name = row["facility_name"] as string;
            CoordTypeCode = row["coord_type_code"] as string ?? string.Empty;
        }

        public int Id { get; private set; }
        public string Code { get; private set; }
        public string Name { get; private set; }
        public string CoordTypeCode { get; private set; }
    }
}
