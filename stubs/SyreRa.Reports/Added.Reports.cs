// Stands in for the crosstab and the regression helpers of the outside report library, as the
// report classes call them: Crosstab pivots a table (row headers x column headers -> tabbed data),
// Graphs.Regression fits a least-squares line, Graphs.Calculations words its equation.
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using MathNet.Numerics.Distributions;

namespace SyreRa.Reports
{
    public partial class Crosstab : IDisposable
    {
        /// <summary>Separate: one column per tabbed item. Join: the tabbed items, and values that
        /// fall in the same cell, are joined in one cell.</summary>
        public enum TabbedDataModes { Separate = 0, Join = 1 }

        private readonly DataView _view;
        private readonly DataTable _output;

        public Crosstab(DataView view, DataTable table, DataTable output)
        {
            _view = view;
            _output = output;
            RowHeadersTable = Headers("column", "caption", "sort", "format");
            ColumnHeadersTable = Headers("column", "caption", "sort", "format");
            TabbedDataTable = Headers("column", "caption", "function", "format", "total");
        }

        private static DataTable Headers(params string[] columns)
        {
            DataTable table = new DataTable();
            foreach (string c in columns) table.Columns.Add(c, typeof(string));
            return table;
        }

        /// <summary>Rows: column, caption, "Asc"/"Desc", format.</summary>
        public DataTable RowHeadersTable { get; private set; }
        public DataTable ColumnHeadersTable { get; private set; }
        /// <summary>Rows: column, caption, function, format, total.</summary>
        public DataTable TabbedDataTable { get; private set; }
        public TabbedDataModes TabbedDataMode { get; set; }

        /// <summary>The pivoted table (the output), for the grid exporters.</summary>
        public DataTable Grid { get { return _output; } }

        /// <summary>Fills the output: one row per distinct row-header values, in their sort order;
        /// one column per distinct column-header values, captioned "value1|value2".</summary>
        public void Go()
        {
            string[] rowCols = RowHeadersTable.Rows.Cast<DataRow>().Select(r => r[0].ToString()).ToArray();
            string[] colCols = ColumnHeadersTable.Rows.Cast<DataRow>().Select(r => r[0].ToString()).ToArray();
            string[] dataCols = TabbedDataTable.Rows.Cast<DataRow>().Select(r => r[0].ToString()).ToArray();
            string sort = string.Join(",", RowHeadersTable.Rows.Cast<DataRow>().Concat(ColumnHeadersTable.Rows.Cast<DataRow>())
                .Select(r => r[0] + (r[2].ToString() == "Desc" ? " DESC" : " ASC")));
            DataView view = new DataView(_view.Table, _view.RowFilter, sort, DataViewRowState.CurrentRows);
            bool join = TabbedDataMode == TabbedDataModes.Join;

            _output.Clear();
            _output.Columns.Clear();
            foreach (DataRow h in RowHeadersTable.Rows)
                _output.Columns.Add(h[0].ToString(), view.Table.Columns[h[0].ToString()].DataType).Caption = h[1].ToString();

            List<string> keys = view.Cast<DataRowView>().Select(r => string.Join("|", colCols.Select(c => r[c].ToString()))).Distinct()
                .OrderBy(k => k, StringComparer.CurrentCulture).ToList();
            foreach (string key in keys)
                for (int d = 0; d < (join ? 1 : dataCols.Length); d++)
                {
                    Type type = join && dataCols.Length > 1 ? typeof(string) : view.Table.Columns[dataCols[d]].DataType;
                    DataColumn column = _output.Columns.Add(key + (join || dataCols.Length == 1 ? "" : "|" + dataCols[d]), join ? typeof(string) : type);
                    column.Caption = column.ColumnName;
                }

            DataRow row = null;
            string last = null;
            foreach (DataRowView r in view)
            {
                string rowKey = string.Join("\u0001", rowCols.Select(c => r[c].ToString()));
                if (rowKey != last)
                {
                    row = _output.NewRow();
                    foreach (string c in rowCols) row[c] = r[c];
                    _output.Rows.Add(row);
                    last = rowKey;
                }
                string key = string.Join("|", colCols.Select(c => r[c].ToString()));
                if (join)
                {
                    string value = string.Join(" ", dataCols.Select(c => r[c].ToString()));
                    row[key] = row.IsNull(key) ? value : row[key] + ", " + value;
                }
                else
                    foreach (string c in dataCols)
                    {
                        string name = dataCols.Length == 1 ? key : key + "|" + c;
                        if (row.IsNull(name)) row[name] = r[c];
                    }
            }
        }

        public void Dispose() { }
    }
}

namespace SyreRa.Reports.Graphs
{
    /// <summary>Least-squares line y = m x + B of two columns of rows.</summary>
    public partial class Regression
    {
        public double m, B, R, PValue;

        /// <summary>Dates (isDate) are counted in days. Rows with a missing x or y are left out.</summary>
        public void GetRegressionValuesFromData(DataRow[] rows, string xColumn, string yColumn, bool isDate)
        {
            List<double> x = new List<double>(), y = new List<double>();
            foreach (DataRow row in rows)
            {
                double yv;
                if (row.IsNull(xColumn) || row.IsNull(yColumn) || !double.TryParse(row[yColumn].ToString(), out yv)) continue;
                x.Add(isDate ? Convert.ToDateTime(row[xColumn]).ToOADate() : Convert.ToDouble(row[xColumn]));
                y.Add(yv);
            }
            int n = x.Count;
            double mx = x.Average(), my = y.Average(), sxx = 0, sxy = 0, syy = 0;
            for (int i = 0; i < n; i++)
            {
                sxx += (x[i] - mx) * (x[i] - mx);
                sxy += (x[i] - mx) * (y[i] - my);
                syy += (y[i] - my) * (y[i] - my);
            }
            m = sxx == 0 ? 0 : sxy / sxx;
            B = my - m * mx;
            R = sxx == 0 || syy == 0 ? 0 : sxy / Math.Sqrt(sxx * syy);
            // Two-sided test of the slope: t = r sqrt((n - 2) / (1 - r^2)) with n - 2 degrees of freedom.
            if (n < 3) PValue = double.NaN;
            else if (Math.Abs(R) >= 1) PValue = 0;
            else PValue = 2 * (1 - StudentT.CDF(0, 1, n - 2, Math.Abs(R * Math.Sqrt((n - 2) / (1 - R * R)))));
        }
    }

    public static partial class Calculations
    {
        /// <summary>e.g. "HVOD Regression: y = 0.0500x + 1.2000, R² = 0.9500, p = 0.0010".</summary>
        public static string SetEquationText(string title, double b, double m, double r, double p)
        {
            return string.Format("{0} y = {1:0.0000}x {2} {3:0.0000}, R\u00b2 = {4:0.0000}, p = {5:0.0000}", title, m, b < 0 ? "-" : "+", Math.Abs(b), r * r, p);
        }
    }
}
