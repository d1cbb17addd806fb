// Stands in for the report parameter classes of the outside common library, written from the
// reports that build them and the screens that show them.
using System;
using System.Collections.Generic;
using System.Data;
using SyreRa.Common.Data;

namespace SyreRa.Common.Reports
{
    public class Parameter
    {
        /// <summary>None: shown as usual. Hidden: not shown, value still used. Never: not shown
        /// and not saved. ShowButClear: shown with its value cleared.</summary>
        public enum Visibility { None, Hidden, Never, ShowButClear }

        public enum DisplayTypes { SingleLine, MultiLine, ComboBox, ListControl, DualListBox, Multiple }

        private object _value;

        /// <summary>A default starting with "$" is a query that gives the value when the report
        /// opens; the value is left empty until then.</summary>
        public Parameter(string name, string caption, string description, string defaultValue, string format)
        {
            Name = name;
            Caption = caption;
            Description = description;
            DefaultValue = defaultValue ?? string.Empty;
            Value = DefaultValue.StartsWith("$") ? string.Empty : DefaultValue;
        }

        /// <summary>The name as the report gives it, e.g. "@start_date".</summary>
        public string Name { get; set; }
        public string Caption { get; set; }
        public string Description { get; set; }
        public string DefaultValue { get; set; }
        public Visibility IsVisible { get; set; }
        public DisplayTypes DisplayType { get; set; }

        public virtual object Value
        {
            get { return _value; }
            set { _value = value; }
        }
    }

    public class TextParameter : Parameter
    {
        public TextParameter(string name, string caption, string description, string defaultValue, string format)
            : base(name, caption, description, defaultValue, format) { }
    }

    /// <summary>Holds a DateTime; text that reads as a date is stored as one.</summary>
    public class DateParameter : Parameter
    {
        public DateParameter(string name, string caption, string description, string defaultValue, string format)
            : base(name, caption, description, defaultValue, format) { }

        public override object Value
        {
            get { return base.Value; }
            set
            {
                DateTime date;
                if (value is string && DateTime.TryParse((string)value, out date))
                    base.Value = date;
                else
                    base.Value = value;
            }
        }
    }

    /// <summary>A choice from a list given by a query, or by "!Title!a|b|c". Several chosen
    /// values are joined with "|".</summary>
    public class ListParameter : Parameter
    {
        private Connection _connection;
        private string _source;

        public ListParameter(string name, string caption, string description, string defaultValue, string format)
            : base(name, caption, description, defaultValue, format)
        {
            DisplayType = DisplayTypes.ComboBox;
        }

        public void SetListSource(Connection connection, string sql)
        {
            _connection = connection;
            _source = sql;
        }

        public void SetListSource(string list)
        {
            _connection = null;
            _source = list;
        }

        /// <summary>The choices: the first column holds the value, a second one its text.
        /// "@facility_id" in the query is the connection's facility.</summary>
        public DataTable GetList()
        {
            if (string.IsNullOrEmpty(_source)) return new DataTable("list");
            if (_connection == null)
            {
                string[] parts = _source.Split(new[] { '!' }, 3);
                DataTable table = new DataTable("list");
                table.Columns.Add(parts.Length == 3 ? parts[1] : Caption, typeof(string));
                foreach (string item in (parts.Length == 3 ? parts[2] : _source).Split('|'))
                    table.Rows.Add(item);
                return table;
            }
            return ReportData.Query(_connection, _source, "@facility_id", _connection.FacilityId);
        }
    }

    public class ParameterCollection : List<Parameter>
    {
        /// <summary>Finds a parameter by name, with or without the leading "@", in any case;
        /// null when there is none.</summary>
        public Parameter FindParameter(string name)
        {
            string key = name.TrimStart('@');
            return Find(p => string.Equals(p.Name.TrimStart('@'), key, StringComparison.OrdinalIgnoreCase));
        }
    }
}
