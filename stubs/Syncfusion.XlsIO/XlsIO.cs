// Stands in for the paid spreadsheet library the reports write their workbooks with. It hands the
// work on to NPOI: workbooks, sheets, cells, number formats, fonts, borders and merges are real.
// A chart sheet is written as a plain sheet that lists the chart's title and series.
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;
using NPOI.XSSF.UserModel;

namespace Syncfusion.XlsIO
{
    public enum ExcelVersion { Excel97to2003, Excel2007 }
    public enum ExcelHAlign { HAlignGeneral, HAlignLeft, HAlignCenter, HAlignRight }
    public enum ExcelBordersIndex { EdgeLeft, EdgeTop, EdgeBottom, EdgeRight }
    public enum ExcelLineStyle { None, Thin }
    public enum WorksheetVisibility { Visible, Hidden }
    public enum ExcelChartType { Scatter_Markers }
    public enum ExcelTrendLineType { Linear }
    public enum ExcelTickLabelPosition { TickLabelPosition_Low }

    public partial class ExcelEngine : IDisposable
    {
        public ExcelEngine() { Excel = new IApplication(); }
        public IApplication Excel { get; private set; }
        /// <summary>
        /// Stored but never read: Dispose below does nothing, so an unsaved workbook raises no
        /// error, unlike the real engine when this is set.
        /// </summary>
        public bool ThrowNotSavedOnDestroy { get; set; }
        public void Dispose() { }
    }

    public partial class IApplication
    {
        public IApplication() { Workbooks = new IWorkbooks(); }
        public IWorkbooks Workbooks { get; private set; }
    }

    public partial class IWorkbooks
    {
        /// <summary>A new workbook with the given number of sheets, named Sheet1, Sheet2...</summary>
        public IWorkbook Create(int sheets)
        {
            IWorkbook book = new IWorkbook();
            for (int i = 1; i <= sheets; i++) book.Worksheets.Create("Sheet" + i);
            return book;
        }
    }

    public partial class IWorkbook
    {
        internal NPOI.SS.UserModel.IWorkbook Book = new HSSFWorkbook();
        internal readonly List<IWorksheet> Sheets = new List<IWorksheet>();
        internal readonly Dictionary<string, ICellStyle> Styles = new Dictionary<string, ICellStyle>();
        private ExcelVersion _version;

        public IWorkbook()
        {
            Worksheets = new IWorksheets(this);
            Charts = new ICharts(this);
        }

        public IWorksheets Worksheets { get; private set; }
        public ICharts Charts { get; private set; }

        /// <summary>Set before the sheets are filled: the sheets are made again in the new format.</summary>
        public ExcelVersion Version
        {
            get { return _version; }
            set
            {
                // Swapping the NPOI workbook drops every cell value, style and merge already
                // written, while the real library keeps the content and only changes the save
                // format.
                if (value == _version) return;
                _version = value;
                Book = value == ExcelVersion.Excel2007 ? (NPOI.SS.UserModel.IWorkbook)new XSSFWorkbook() : new HSSFWorkbook();
                Styles.Clear();
                foreach (IWorksheet s in Sheets) s.Sheet = Book.CreateSheet(s.Name);
            }
        }

        public void SaveAs(Stream stream)
        {
            foreach (IWorksheet s in Sheets)
                if (s is IChart) ((IChart)s).WriteSeries();
            Book.Write(stream, true);
        }

        /// <summary>
        /// Does nothing here; the real call releases the workbook.
        /// </summary>
        public void Close() { }

        internal T Add<T>(T sheet, string name) where T : IWorksheet
        {
            sheet.Book = this;
            sheet.Sheet = Book.CreateSheet(name);
            Sheets.Add(sheet);
            return sheet;
        }
    }

    public partial class IWorksheets
    {
        private readonly IWorkbook _book;
        internal IWorksheets(IWorkbook book) { _book = book; }

        private List<IWorksheet> List { get { return _book.Sheets.FindAll(s => !(s is IChart)); } }

        public IWorksheet this[int index] { get { return List[index]; } }
        public int Count { get { return List.Count; } }

        public IWorksheet Create(string name) { return _book.Add(new IWorksheet(), name); }

        public void Remove(string name)
        {
            IWorksheet sheet = List.Find(s => s.Name == name);
            if (sheet == null) return;
            _book.Book.RemoveSheetAt(_book.Book.GetSheetIndex(sheet.Sheet));
            _book.Sheets.Remove(sheet);
        }
    }

    public partial class ICharts
    {
        private readonly IWorkbook _book;
        internal ICharts(IWorkbook book) { _book = book; }

        public IChart this[int index] { get { return (IChart)_book.Sheets.FindAll(s => s is IChart)[index]; } }

        public IChart Add(string name) { return _book.Add(new IChart(), name); }
    }

    public partial interface ITabSheet
    {
        string Name { get; set; }
    }

    public partial class IWorksheet : ITabSheet
    {
        internal IWorkbook Book;
        internal ISheet Sheet;

        public string Name
        {
            get { return Sheet.SheetName; }
            set { Book.Book.SetSheetName(Book.Book.GetSheetIndex(Sheet), value); }
        }

        public WorksheetVisibility Visibility
        {
            get { return Book.Book.IsSheetHidden(Book.Book.GetSheetIndex(Sheet)) ? WorksheetVisibility.Hidden : WorksheetVisibility.Visible; }
            set { Book.Book.SetSheetHidden(Book.Book.GetSheetIndex(Sheet), value == WorksheetVisibility.Hidden ? SheetState.Hidden : SheetState.Visible); }
        }

        /// <summary>The used range; its indexers give the range of a cell, of two corners or of
        /// an address such as "'report'!$B12:$B14".</summary>
        public IRange Range
        {
            get { return new IRange(this, Sheet.FirstRowNum + 1, 1, Math.Max(Sheet.LastRowNum + 1, 1), 1); }
        }

        public void Activate() { Book.Book.SetActiveSheet(Book.Book.GetSheetIndex(Sheet)); }

        public void SetColumnWidth(int column, double width) { Sheet.SetColumnWidth(column - 1, (int)(width * 256)); }

        public void ImportDataTable(DataTable table, bool columnHeaders, int row, int column)
        {
            if (columnHeaders)
            {
                for (int c = 0; c < table.Columns.Count; c++) new IRange(this, row, column + c, row, column + c).Text = table.Columns[c].ColumnName;
                row++;
            }
            foreach (DataRow r in table.Rows)
            {
                for (int c = 0; c < table.Columns.Count; c++)
                {
                    IRange cell = new IRange(this, row, column + c, row, column + c);
                    object v = r[c];
                    if (v is DateTime) cell.DateTime = (DateTime)v;
                    else if (v is string) cell.Text = (string)v;
                    else if (v != DBNull.Value) cell.Value = Convert.ToString(v, CultureInfo.CurrentCulture);
                }
                row++;
            }
        }

        internal ICell Cell(int row, int column)
        {
            IRow r = Sheet.GetRow(row - 1) ?? Sheet.CreateRow(row - 1);
            return r.GetCell(column - 1) ?? r.CreateCell(column - 1);
        }
    }

    /// <summary>Cells from (Row, Column) to (LastRow, LastColumn), counted from 1.</summary>
    public partial class IRange
    {
        private readonly IWorksheet _sheet;
        public readonly int Row, Column, LastRow, LastColumn;

        internal IRange(IWorksheet sheet, int row, int column, int lastRow, int lastColumn)
        {
            _sheet = sheet; Row = row; Column = column; LastRow = lastRow; LastColumn = lastColumn;
        }

        public IRange this[int row, int column] { get { return new IRange(_sheet, row, column, row, column); } }
        public IRange this[int row, int column, int lastRow, int lastColumn] { get { return new IRange(_sheet, row, column, lastRow, lastColumn); } }
        public IRange this[string address]
        {
            get
            {
                CellRangeAddress a = CellRangeAddress.ValueOf(address.Substring(address.LastIndexOf('!') + 1).Replace("$", ""));
                return new IRange(_sheet, a.FirstRow + 1, a.FirstColumn + 1, a.LastRow + 1, a.LastColumn + 1);
            }
        }

        public string AddressLocal
        {
            get { return new CellRangeAddress(Row - 1, LastRow - 1, Column - 1, LastColumn - 1).FormatAsString(); }
        }

        internal ICell First { get { return _sheet.Cell(Row, Column); } }

        private IEnumerable<ICell> Cells()
        {
            for (int r = Row; r <= LastRow; r++)
                for (int c = Column; c <= LastColumn; c++)
                    yield return _sheet.Cell(r, c);
        }

        /// <summary>The shown text of the first cell.</summary>
        public string Text
        {
            get { return new DataFormatter(CultureInfo.CurrentCulture).FormatCellValue(First); }
            set { foreach (ICell c in Cells()) c.SetCellValue(value); }
        }

        /// <summary>Text that reads as a number is stored as a number, "=..." as a formula.</summary>
        public string Value
        {
            get
            {
                ICell c = First;
                switch (c.CellType)
                {
                    case CellType.Numeric: return c.NumericCellValue.ToString(CultureInfo.CurrentCulture);
                    case CellType.Boolean: return c.BooleanCellValue.ToString();
                    case CellType.Formula: return "=" + c.CellFormula;
                    default: return c.StringCellValue;
                }
            }
            set
            {
                double number;
                foreach (ICell c in Cells())
                {
                    if (value == null) c.SetBlank();
                    else if (value.StartsWith("=")) c.SetCellFormula(value.Substring(1));
                    else if (double.TryParse(value, NumberStyles.Float, CultureInfo.CurrentCulture, out number)) c.SetCellValue(number);
                    else c.SetCellValue(value);
                }
            }
        }

        public DateTime DateTime
        {
            get
            {
                ICell c = First;
                DateTime date;
                if (c.CellType == CellType.Numeric) return DateUtil.GetJavaDate(c.NumericCellValue);
                return DateTime.TryParse(c.CellType == CellType.String ? c.StringCellValue : string.Empty, out date) ? date : DateTime.MinValue;
            }
            set
            {
                foreach (ICell c in Cells()) c.SetCellValue(value);
                if (StyleOf(First).Format == "General") NumberFormat = "m/d/yyyy";
            }
        }

        public string NumberFormat
        {
            get { return StyleOf(First).Format; }
            set { Restyle(k => k.Format = value); }
        }

        public ExcelHAlign HorizontalAlignment
        {
            get { return StyleOf(First).Align; }
            set { Restyle(k => k.Align = value); }
        }

        public IStyle CellStyle { get { return new IStyle(this); } }

        public IBorder Borders(ExcelBordersIndex index) { return new IBorder(this, index); }

        public void Merge()
        {
            if (LastRow > Row || LastColumn > Column)
                _sheet.Sheet.AddMergedRegion(new CellRangeAddress(Row - 1, LastRow - 1, Column - 1, LastColumn - 1));
        }

        /// <summary>
        /// Every used column of the whole sheet is fitted, starting at column A, whatever columns
        /// this range spans; the real call fits only the range's own columns.
        /// </summary>
        public void AutofitColumns()
        {
            int last = 0;
            for (int r = _sheet.Sheet.FirstRowNum; r <= _sheet.Sheet.LastRowNum; r++)
                if (_sheet.Sheet.GetRow(r) != null) last = Math.Max(last, _sheet.Sheet.GetRow(r).LastCellNum);
            for (int c = 0; c < last; c++) _sheet.Sheet.AutoSizeColumn(c);
        }

        internal void SetBorder(ExcelBordersIndex index, ExcelLineStyle style)
        {
            for (int r = Row; r <= LastRow; r++)
                for (int c = Column; c <= LastColumn; c++)
                {
                    bool edge = index == ExcelBordersIndex.EdgeTop ? r == Row : index == ExcelBordersIndex.EdgeBottom ? r == LastRow
                              : index == ExcelBordersIndex.EdgeLeft ? c == Column : c == LastColumn;
                    if (edge) new IRange(_sheet, r, c, r, c).Restyle(k => k.Borders[(int)index] = style);
                }
        }

        internal StyleKey StyleOf(ICell cell)
        {
            StyleKey key = new StyleKey();
            ICellStyle s = cell.CellStyle;
            NPOI.SS.UserModel.IWorkbook book = _sheet.Book.Book;
            key.Format = s.GetDataFormatString() ?? "General";
            key.Align = s.Alignment == NPOI.SS.UserModel.HorizontalAlignment.Left ? ExcelHAlign.HAlignLeft
                      : s.Alignment == NPOI.SS.UserModel.HorizontalAlignment.Center ? ExcelHAlign.HAlignCenter
                      : s.Alignment == NPOI.SS.UserModel.HorizontalAlignment.Right ? ExcelHAlign.HAlignRight : ExcelHAlign.HAlignGeneral;
            IFont font = s.GetFont(book);
            key.Bold = font.IsBold;
            key.Size = font.FontHeightInPoints;
            key.Borders[(int)ExcelBordersIndex.EdgeLeft] = s.BorderLeft == BorderStyle.None ? ExcelLineStyle.None : ExcelLineStyle.Thin;
            key.Borders[(int)ExcelBordersIndex.EdgeTop] = s.BorderTop == BorderStyle.None ? ExcelLineStyle.None : ExcelLineStyle.Thin;
            key.Borders[(int)ExcelBordersIndex.EdgeBottom] = s.BorderBottom == BorderStyle.None ? ExcelLineStyle.None : ExcelLineStyle.Thin;
            key.Borders[(int)ExcelBordersIndex.EdgeRight] = s.BorderRight == BorderStyle.None ? ExcelLineStyle.None : ExcelLineStyle.Thin;
            return key;
        }

        /// <summary>Gives each cell the style of its current settings changed by change; equal
        /// settings share one workbook style.</summary>
        internal void Restyle(Action<StyleKey> change)
        {
            NPOI.SS.UserModel.IWorkbook book = _sheet.Book.Book;
            foreach (ICell cell in Cells())
            {
                StyleKey key = StyleOf(cell);
                change(key);
                ICellStyle style;
                if (!_sheet.Book.Styles.TryGetValue(key.ToString(), out style))
                {
                    style = book.CreateCellStyle();
                    style.DataFormat = book.CreateDataFormat().GetFormat(key.Format);
                    style.Alignment = key.Align == ExcelHAlign.HAlignLeft ? NPOI.SS.UserModel.HorizontalAlignment.Left
                                    : key.Align == ExcelHAlign.HAlignCenter ? NPOI.SS.UserModel.HorizontalAlignment.Center
                                    : key.Align == ExcelHAlign.HAlignRight ? NPOI.SS.UserModel.HorizontalAlignment.Right : NPOI.SS.UserModel.HorizontalAlignment.General;
                    IFont font = book.CreateFont();
                    font.IsBold = key.Bold;
                    font.FontHeightInPoints = key.Size;
                    style.SetFont(font);
                    style.BorderLeft = key.Borders[0] == ExcelLineStyle.Thin ? BorderStyle.Thin : BorderStyle.None;
                    style.BorderTop = key.Borders[1] == ExcelLineStyle.Thin ? BorderStyle.Thin : BorderStyle.None;
                    style.BorderBottom = key.Borders[2] == ExcelLineStyle.Thin ? BorderStyle.Thin : BorderStyle.None;
                    style.BorderRight = key.Borders[3] == ExcelLineStyle.Thin ? BorderStyle.Thin : BorderStyle.None;
                    _sheet.Book.Styles[key.ToString()] = style;
                }
                cell.CellStyle = style;
            }
        }
    }

    internal class StyleKey
    {
        public string Format;
        public ExcelHAlign Align;
        public bool Bold;
        public double Size;
        public ExcelLineStyle[] Borders = new ExcelLineStyle[4];

        public override string ToString()
        {
            return string.Join("|", Format, Align, Bold, Size, string.Join(",", Borders));
        }
    }

    public partial class IStyle
    {
        private readonly IRange _range;
        internal IStyle(IRange range) { _range = range; }
        public IFontStyle Font { get { return new IFontStyle(_range); } }
    }

    public partial class IFontStyle
    {
        private readonly IRange _range;
        internal IFontStyle(IRange range) { _range = range; }

        public bool Bold
        {
            get { return _range.StyleOf(_range.First).Bold; }
            set { _range.Restyle(k => k.Bold = value); }
        }

        public double Size
        {
            get { return _range.StyleOf(_range.First).Size; }
            set { _range.Restyle(k => k.Size = value); }
        }
    }

    public partial class IBorder
    {
        private readonly IRange _range;
        private readonly ExcelBordersIndex _index;
        internal IBorder(IRange range, ExcelBordersIndex index) { _range = range; _index = index; }

        public ExcelLineStyle LineStyle
        {
            // Always None here, whatever border the cells carry.
            get { return ExcelLineStyle.None; }
            set { _range.SetBorder(_index, value); }
        }
    }

    /// <summary>A chart sheet: title, series and trend lines, written out as a plain sheet.</summary>
    public partial class IChart : IWorksheet
    {
        public IChart()
        {
            Series = new IChartSeries();
            ChartTitleArea = new IChartTextArea();
            PrimaryCategoryAxis = new IChartAxis();
        }

        public string ChartTitle { get; set; }
        public IChartTextArea ChartTitleArea { get; private set; }
        public IChartSeries Series { get; private set; }
        public IChartAxis PrimaryCategoryAxis { get; private set; }

        internal void WriteSeries()
        {
            Range[1, 1].Text = ChartTitleArea.Text ?? ChartTitle;
            string[] head = { "Series", "Categories", "Values", "Trend line" };
            for (int c = 0; c < head.Length; c++) Range[3, c + 1].Text = head[c];
            int row = 4;
            foreach (IChartSerie s in Series.Items)
            {
                Range[row, 1].Text = s.Name;
                Range[row, 2].Text = s.CategoryLabels == null ? string.Empty : s.CategoryLabels.AddressLocal;
                Range[row, 3].Text = s.Values == null ? string.Empty : s.Values.AddressLocal;
                Range[row, 4].Text = string.Join(", ", s.TrendLines.Items.ConvertAll(t => t.Name + " (" + t.Type + ")"));
                row++;
            }
        }
    }

    public partial class IChartTextArea
    {
        public string Text { get; set; }
    }

    public partial class IChartAxis
    {
        /// <summary>
        /// Only stored; WriteSeries writes nothing about the axis.
        /// </summary>
        public ExcelTickLabelPosition TickLabelPosition { get; set; }
    }

    public partial class IChartSeries
    {
        internal readonly List<IChartSerie> Items = new List<IChartSerie>();

        public IChartSerie Add(ExcelChartType type)
        {
            IChartSerie serie = new IChartSerie { Type = type };
            Items.Add(serie);
            return serie;
        }
    }

    public partial class IChartSerie
    {
        public IChartSerie() { TrendLines = new IChartTrendLines(); }
        public ExcelChartType Type { get; set; }
        public string Name { get; set; }
        public IRange CategoryLabels { get; set; }
        public IRange Values { get; set; }
        public IChartTrendLines TrendLines { get; private set; }
    }

    public partial class IChartTrendLines
    {
        internal readonly List<IChartTrendLine> Items = new List<IChartTrendLine>();

        public IChartTrendLine Add(ExcelTrendLineType type)
        {
            IChartTrendLine line = new IChartTrendLine { Type = type };
            Items.Add(line);
            return line;
        }
    }

    public partial class IChartTrendLine
    {
        public ExcelTrendLineType Type { get; set; }
        public string Name { get; set; }
        /// <summary>
        /// These two flags are only stored; WriteSeries lists each trend line by name and type
        /// alone.
        /// </summary>
        public bool DisplayEquation { get; set; }
        public bool DisplayRSquared { get; set; }
    }
}
