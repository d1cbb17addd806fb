// Stands in for the common library's DataSet helpers: distinct values of a column, removing a
// table with its relations, and the spreadsheet format the exports write.
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;

namespace SyreRa.Common.Data
{
    public partial class DataSetHelper
    {
        public static partial class Exporter
        {
            public enum ExcelVersions { Excel97, OfficeXp, Excel2007 }

            public static ExcelVersions ExcelVersion { get; set; } = ExcelVersions.Excel97;
        }

        /// <summary>Removes a table from its DataSet together with the relations and foreign
        /// keys that tie it to other tables.</summary>
        public static void RemoveTable(DataSet dataSet, DataTable table)
        {
            foreach (DataRelation r in dataSet.Relations.Cast<DataRelation>().Where(r => r.ParentTable == table || r.ChildTable == table).ToList())
                dataSet.Relations.Remove(r);
            foreach (DataTable t in dataSet.Tables)
                foreach (ForeignKeyConstraint fk in t.Constraints.OfType<ForeignKeyConstraint>().Where(c => c.RelatedTable == table || c.Table == table).ToList())
                    t.Constraints.Remove(fk);
            dataSet.Tables.Remove(table);
        }

        /// <summary>A table of the column's distinct values, sorted; a null value counts once.</summary>
        public DataTable SelectDistinct(string tableName, DataTable sourceTable, string fieldName)
        {
            DataTable result = new DataTable(tableName);
            result.Columns.Add(fieldName, sourceTable.Columns[fieldName].DataType);
            foreach (object v in sourceTable.Select(string.Empty, fieldName).Select(r => r[fieldName]).Distinct())
                result.Rows.Add(v);
            return result;
        }

        /// <summary>A table of the distinct calendar days of a date column over the view's rows,
        /// sorted.</summary>
        public DataTable SelectDistinctDate(string tableName, DataView sourceView, string fieldName)
        {
            DataTable result = new DataTable(tableName);
            result.Columns.Add(fieldName, typeof(DateTime));
            IEnumerable<object> days = sourceView.Cast<DataRowView>().Select(r => r[fieldName])
                .Select(v => v is DateTime ? (object)((DateTime)v).Date : DBNull.Value).Distinct()
                .OrderBy(v => v is DateTime ? (DateTime)v : DateTime.MinValue);
            foreach (object v in days) result.Rows.Add(v);
            return result;
        }
    }
}
