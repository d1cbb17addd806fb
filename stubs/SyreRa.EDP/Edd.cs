// Stands in for the data processor's library: the handler base class, the format definition
// (a DataSet of the format's tables, read from a definition file shipped beside its handler),
// its tables and the error codes. Written from what the handlers call.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using SyreRa.Common.Data;

namespace SyreRa.EDP
{
    public enum EddErrors { IS_REQUIRED = 1, CUSTOM_ERROR_START = 1000 }

    // The codes of a cell are kept as the column error text of the row ("1004;1005"), so that
    // DataRow.ClearErrors drops them too.
    public class EddError
    {
        public enum ErrorStatus { Error, Suppress }
        private readonly Dictionary<EddErrors, ErrorStatus> _status = new Dictionary<EddErrors, ErrorStatus>();

        public void SetStatus(EddErrors code, ErrorStatus status) { _status[code] = status; }
        public ErrorStatus GetStatus(EddErrors code) { return _status.TryGetValue(code, out var s) ? s : ErrorStatus.Error; }

        internal static List<EddErrors> Codes(DataRow row, DataColumn column)
        {
            return row.GetColumnError(column).Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries).Select(c => (EddErrors)int.Parse(c)).ToList();
        }

        internal static void Set(DataRow row, DataColumn column, EddErrors code, bool on)
        {
            var codes = Codes(row, column);
            codes.Remove(code);
            if (on) codes.Add(code);
            row.SetColumnError(column, string.Join(";", codes.Select(c => ((int)c).ToString())));
        }
    }

    public abstract class EddCustomHandler
    {
        protected EddError _Err;

        public virtual EddError Err { get { return _Err; } set { _Err = value; } }

        public virtual void AddDataHandlers(ref EddFormatDefinition Efd) { }

        public abstract bool Open(string filename, ref EddFormatDefinition Efd, string ActiveTable = "");

        public virtual void SetupOpenFileDialog(object dialog, string FormatName) { }

        public virtual void Grid_AfterCellUpdate(object sender, object e, object edp) { }

        public virtual string ErrorMessage(EddErrors err)
        {
            switch (err)
            {
                case EddErrors.IS_REQUIRED: return "Error: A value is required.";
                default: return "Error " + (int)err + ".";
            }
        }

        public void AddError(DataRow row, DataColumn column, EddErrors code) { EddError.Set(row, column, code, true); }
        public void RemoveError(DataRow row, DataColumn column, EddErrors code) { EddError.Set(row, column, code, false); }
    }

    // The database tables a handler reads or maps into, filled from the connection.
    public class EddPackage : DataSet
    {
        public Connection Connection { get; set; }
    }

    public class EddTable : DataTable
    {
        private int _loadStart;

        public EddTable(string name) : base(name) { }

        private EddFormatDefinition Definition { get { return DataSet as EddFormatDefinition; } }

        public void InitializeLoad()
        {
            if (Definition.LoadMode == EddFormatDefinition.EddLoadModes.Replace) Rows.Clear();
            _loadStart = Rows.Count;
        }

        public void FinalizeLoad()
        {
            for (int i = _loadStart; i < Rows.Count; i++) Check(Rows[i]);
            _loadStart = Rows.Count;
        }

        private bool IsComment(DataRow row)
        {
            var marks = Definition.CommentIndicator ?? new string[0];
            return !row.IsNull(0) && marks.Any(m => row[0].ToString().StartsWith(m));
        }

        // Runs the checks on a row added by a load: required values (comment rows have none), then
        // the column-changed event of each cell, so that a handler's column checks see the row.
        internal void Check(DataRow row)
        {
            if (!IsComment(row))
                foreach (DataColumn c in Columns)
                    if (c.ExtendedProperties.ContainsKey("Required")) EddError.Set(row, c, EddErrors.IS_REQUIRED, row.IsNull(c) || row[c].ToString().Length == 0);
            foreach (DataColumn c in Columns) OnColumnChanged(new DataColumnChangeEventArgs(row, c, row[c]));
        }
    }

    // A format definition file names the format, its handler class and assembly, the comment
    // marks, the package tables, and each table with its columns (all text; Required names the
    // columns that need a value, Widths the field widths of a fixed-width file).
    public class EddFormatDefinition : DataSet
    {
        public enum EddLoadModes { Replace, NewTables, Bulk }

        public EddLoadModes LoadMode { get; set; }
        public string[] CommentIndicator { get; set; }
        public EddPackage package { get; private set; }
        internal string Handler { get; private set; }
        internal string HandlerAssembly { get; private set; }

        public EddFormatDefinition(string file, Connection connection)
        {
            var x = XElement.Load(file);
            DataSetName = (string)x.Attribute("Name");
            Handler = (string)x.Attribute("Handler");
            HandlerAssembly = (string)x.Attribute("Assembly");
            CommentIndicator = List(x, "CommentIndicator");
            foreach (var t in x.Elements("Table"))
            {
                var table = new EddTable((string)t.Attribute("Name"));
                var widths = List(t, "Widths");
                foreach (var name in List(t, "Columns"))
                {
                    var c = table.Columns.Add(name, typeof(string));
                    c.DefaultValue = ""; // a field a handler leaves unset in a row it adds is empty text
                    if (widths.Length > 0) c.ExtendedProperties["Width"] = int.Parse(widths[c.Ordinal]);
                }
                foreach (var name in List(t, "Required")) table.Columns[name].ExtendedProperties["Required"] = true;
                Tables.Add(table);
            }
            package = new EddPackage { Connection = connection };
            foreach (var name in List(x, "Package"))
                connection.Fill(package, name, Connection.FillModes.Reference);
        }

        private static string[] List(XElement x, string attribute)
        {
            return ((string)x.Attribute(attribute) ?? "").Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
        }

        public EddTable GetTable(string name) { return (EddTable)Tables[name]; }
    }
}
