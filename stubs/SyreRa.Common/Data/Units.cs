// Stands in for the common library's unit converter: converts a value between units with the
// factors of the database table rt_unit_conversion_factor (value * multiply_by + add_to, or the
// inverse when only the opposite direction is stored).
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;

namespace SyreRa.Common.Data
{
    public partial class Units
    {
        private readonly Connection _connection;
        private DataTable _factors;

        /// <summary>Without a connection only a value already in the wanted unit converts.</summary>
        public Units(Connection connection)
        {
            _connection = connection;
        }

        /// <summary>The value in the wanted unit; NaN when the value is not a number or no
        /// conversion between the units is known. Unit names compare without case.</summary>
        public double ConvertValue_ToDouble(string value, string fromUnit, string toUnit)
        {
            double v;
            if (!double.TryParse(value, NumberStyles.Float, CultureInfo.CurrentCulture, out v)) return double.NaN;
            string from = (fromUnit ?? string.Empty).Trim(), to = (toUnit ?? string.Empty).Trim();
            if (string.Equals(from, to, StringComparison.OrdinalIgnoreCase)) return v;
            if (_connection == null) return double.NaN;
            if (_factors == null)
            {
                DataSet ds = new DataSet();
                _connection.Fill(ds, "rt_unit_conversion_factor", "SELECT unit_from, unit_to, multiply_by, add_to FROM rt_unit_conversion_factor");
                _factors = ds.Tables[0];
            }
            foreach (DataRow r in _factors.Rows)
            {
                double m = Convert.ToDouble(r["multiply_by"]), a = Convert.ToDouble(r["add_to"]);
                if (Is(r["unit_from"], from) && Is(r["unit_to"], to)) return v * m + a;
                if (Is(r["unit_from"], to) && Is(r["unit_to"], from) && m != 0) return (v - a) / m;
            }
            return double.NaN;
        }

        /// <summary>As ConvertValue_ToDouble, as text; empty when it can't convert.</summary>
        public string ConvertValue_ToString(string value, string fromUnit, string toUnit)
        {
            double v = ConvertValue_ToDouble(value, fromUnit, toUnit);
            return double.IsNaN(v) ? string.Empty : v.ToString(CultureInfo.CurrentCulture);
        }

        private static bool Is(object unit, string name)
        {
            return string.Equals(Convert.ToString(unit).Trim(), name, StringComparison.OrdinalIgnoreCase);
        }
    }
}
