// Stands in for the common library's spreadsheet export: writes a table or a grid's header and
// rows into a worksheet of the Syncfusion.XlsIO stand-in, or a grid into a workbook file.
using System;
using System.Data;
using System.Globalization;
using System.IO;
using System.Linq;
using Infragistics.Win.UltraWinGrid;
using Syncfusion.XlsIO;

namespace SyreRa.Common.Forms
{
    public static partial class XlsIO
    {
        /// <summary>Writes the column captions from (row, column) on, one header row per
        /// "|"-separated part ("Analyte|Unit" takes two rows; a shorter caption sits in the lower
        /// rows), bold with thin borders. Returns the row after the header.</summary>
        public static int GridHeaderToWorksheet(DataTable grid, IWorksheet sheet, int row, int column, bool includeHidden)
        {
            string[][] captions = Columns(grid, includeHidden).Select(c => c.Caption.Split('|')).ToArray();
            int rows = captions.Length == 0 ? 0 : captions.Max(c => c.Length);
            for (int i = 0; i < captions.Length; i++)
                for (int j = 0; j < captions[i].Length; j++)
                    sheet.Range[row + rows - captions[i].Length + j, column + i].Text = captions[i][j];
            if (rows > 0) Frame(sheet.Range[row, column, row + rows - 1, column + captions.Length - 1]).CellStyle.Font.Bold = true;
            return row + rows;
        }

        /// <summary>Writes the rows from (row, column) on with thin borders: dates as dates, the
        /// rest as values (text that reads as a number becomes a number). Returns the row after
        /// the last one written.</summary>
        public static int GridRowsToWorksheet(DataTable grid, IWorksheet sheet, int row, int column, bool includeHidden, bool autoFit)
        {
            DataColumn[] columns = Columns(grid, includeHidden);
            int first = row;
            foreach (DataRow r in grid.Rows)
            {
                if (r.RowState == DataRowState.Deleted) continue;
                for (int i = 0; i < columns.Length; i++) Write(sheet.Range[row, column + i], r[columns[i]]);
                row++;
            }
            if (row > first && columns.Length > 0)
            {
                IRange all = Frame(sheet.Range[first, column, row - 1, column + columns.Length - 1]);
                if (autoFit) all.AutofitColumns();
            }
            return row;
        }

        /// <summary>Saves the grid's columns (the hidden ones too when asked) and rows as a
        /// workbook: .xlsx in the 2007 format, else 97-2003.</summary>
        public static void ExportToExcel(UltraGrid grid, string fileName, bool includeHidden)
        {
            using (ExcelEngine engine = new ExcelEngine())
            {
                IWorkbook book = engine.Excel.Workbooks.Create(1);
                if (Path.GetExtension(fileName).ToLower() == ".xlsx") book.Version = ExcelVersion.Excel2007;
                IWorksheet sheet = book.Worksheets[0];
                sheet.Name = grid.Name;
                UltraGridColumn[] columns = grid.DisplayLayout.Bands[0].Columns.Where(c => includeHidden || !c.Hidden).ToArray();
                for (int i = 0; i < columns.Length; i++) sheet.Range[1, i + 1].Text = columns[i].Header.Caption;
                int row = 2;
                foreach (UltraGridRow r in grid.Rows)
                {
                    for (int i = 0; i < columns.Length; i++) Write(sheet.Range[row, i + 1], r.Cells[columns[i].Key].Value);
                    row++;
                }
                if (columns.Length > 0)
                {
                    sheet.Range[1, 1, 1, columns.Length].CellStyle.Font.Bold = true;
                    sheet.Range[1, 1, row - 1, columns.Length].AutofitColumns();
                }
                using (FileStream file = File.Create(fileName)) book.SaveAs(file);
                book.Close();
            }
        }

        private static DataColumn[] Columns(DataTable table, bool includeHidden)
        {
            return table.Columns.Cast<DataColumn>().Where(c => includeHidden || c.ColumnMapping != MappingType.Hidden).ToArray();
        }

        private static void Write(IRange cell, object value)
        {
            if (value == null || value is DBNull) return;
            if (value is DateTime) cell.DateTime = (DateTime)value;
            else cell.Value = Convert.ToString(value, CultureInfo.CurrentCulture);
        }

        private static IRange Frame(IRange range)
        {
            foreach (ExcelBordersIndex edge in new[] { ExcelBordersIndex.EdgeLeft, ExcelBordersIndex.EdgeTop, ExcelBordersIndex.EdgeRight, ExcelBordersIndex.EdgeBottom })
                range.Borders(edge).LineStyle = ExcelLineStyle.Thin;
            return range;
        }
    }
}
