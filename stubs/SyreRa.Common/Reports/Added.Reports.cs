// Members of the common library's DataSet helpers that the map reports call (see DataSetHelper.cs).
using System.Data;
using System.Linq;

namespace SyreRa.Common.Data
{
    public partial class DataSetHelper
    {
        /// <summary>A table of the column's distinct values over the view's rows, sorted.</summary>
        public DataTable SelectDistinct(string tableName, DataView sourceView, string fieldName)
        {
            return SelectDistinct(tableName, sourceView.ToTable(false, fieldName), fieldName);
        }
    }
}
