// Stands in for the data processor's file loaders. Each line, sheet row or record becomes a row
// of a format table; text and sheet fields go to the columns by position, XML and Access records
// by column name. A blank field of a text file is empty text, as the handlers of text formats
// read it; a blank field of the other files, and a field a line or record lacks, is null. Every
// added row is checked (EddTable.Check). A file that can't be read gives false.
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.IO;
using System.Linq;
using System.Text;
using NPOI.SS.UserModel;

namespace SyreRa.EDP.IO
{
    internal static class TableRows
    {
        public static void Add(DataTable table, IList<object> fields, bool blankIsText = false)
        {
            var row = table.NewRow();
            for (int i = 0; i < table.Columns.Count; i++)
                row[i] = i >= fields.Count || fields[i] == null || ("".Equals(fields[i]) && !blankIsText) ? DBNull.Value : fields[i];
            table.Rows.Add(row);
            (table as EddTable)?.Check(row);
        }

        public static void Add(DataTable table, DataRow source)
        {
            Add(table, table.Columns.Cast<DataColumn>().Select(c => source.Table.Columns.Contains(c.ColumnName) ? source[c.ColumnName] : null).ToList());
        }
    }

    public static class TextFile
    {
        public static bool LoadFile(string file, DataTable table, char delimiter = '\t', char qualifier = '"')
        {
            if (!File.Exists(file)) return false;
            LoadLines(File.ReadAllLines(file), table, delimiter, qualifier);
            return true;
        }

        internal static void LoadLines(IEnumerable<string> lines, DataTable table, char delimiter, char qualifier)
        {
            foreach (var line in lines.Where(l => l.Trim().Length > 0)) TableRows.Add(table, Split(line, delimiter, qualifier), true);
        }

        // A qualified field may hold the delimiter; a doubled qualifier inside it is one character.
        private static List<object> Split(string line, char delimiter, char qualifier)
        {
            var fields = new List<object>();
            var field = new StringBuilder();
            bool quoted = false;
            for (int i = 0; i < line.Length; i++)
            {
                char ch = line[i];
                if (ch == qualifier && quoted && i + 1 < line.Length && line[i + 1] == qualifier) { field.Append(ch); i++; }
                else if (ch == qualifier) quoted = !quoted;
                else if (ch == delimiter && !quoted) { fields.Add(field.ToString()); field.Clear(); }
                else field.Append(ch);
            }
            fields.Add(field.ToString());
            return fields;
        }
    }

    // Field widths come from the format definition (column property "Width"); fields are trimmed.
    public static class FixedFile
    {
        public static bool LoadFile(string file, EddTable table)
        {
            if (!File.Exists(file)) return false;
            foreach (var line in File.ReadAllLines(file).Where(l => l.Trim().Length > 0))
            {
                var fields = new List<object>();
                int at = 0;
                foreach (DataColumn c in table.Columns)
                {
                    int width = c.ExtendedProperties.ContainsKey("Width") ? (int)c.ExtendedProperties["Width"] : 0;
                    fields.Add(at < line.Length ? line.Substring(at, Math.Min(width, line.Length - at)).Trim() : "");
                    at += width;
                }
                TableRows.Add(table, fields);
            }
            return true;
        }
    }

    // An XML file of the format's DataSet: elements named after the tables, children after columns.
    public static class XmlFile
    {
        public static bool LoadFile(string file, EddFormatDefinition efd)
        {
            if (!File.Exists(file)) return false;
            var ds = new DataSet();
            ds.ReadXml(file);
            foreach (DataTable t in ds.Tables)
                if (efd.Tables.Contains(t.TableName))
                    foreach (DataRow r in t.Rows) TableRows.Add(efd.Tables[t.TableName], r);
            return true;
        }
    }

    // A zip (.zip or .edd) of text files named after the tables: .csv comma-separated, others tab.
    public static class ZipFile
    {
        public static bool LoadFile(string file, EddFormatDefinition efd)
        {
            if (!File.Exists(file)) return false;
            using (var zip = System.IO.Compression.ZipFile.OpenRead(file))
                foreach (var entry in zip.Entries)
                {
                    var name = Path.GetFileNameWithoutExtension(entry.Name);
                    if (!efd.Tables.Contains(name)) continue;
                    var lines = new List<string>();
                    using (var reader = new StreamReader(entry.Open()))
                        while (!reader.EndOfStream) lines.Add(reader.ReadLine());
                    var delimiter = Path.GetExtension(entry.Name).ToLower() == ".csv" ? ',' : '\t';
                    TextFile.LoadLines(lines, efd.Tables[name], delimiter, '"');
                }
            return true;
        }
    }

    // A workbook (.xls or .xlsx, read with NPOI) whose sheets are named after the tables.
    public static class ExcelFile
    {
        public static bool LoadWorkbook(string file, EddFormatDefinition efd)
        {
            if (!File.Exists(file)) return false;
            var format = new DataFormatter();
            using (var stream = File.OpenRead(file))
            {
                var book = WorkbookFactory.Create(stream);
                for (int s = 0; s < book.NumberOfSheets; s++)
                {
                    var sheet = book.GetSheetAt(s);
                    if (!efd.Tables.Contains(sheet.SheetName)) continue;
                    for (int r = sheet.FirstRowNum; r <= sheet.LastRowNum; r++)
                    {
                        var row = sheet.GetRow(r);
                        if (row == null || row.LastCellNum < 0) continue;
                        var fields = Enumerable.Range(0, row.LastCellNum).Select(i => (object)format.FormatCellValue(row.GetCell(i))).ToList();
                        TableRows.Add(efd.Tables[sheet.SheetName], fields);
                    }
                }
            }
            return true;
        }
    }

    // An Access database whose tables are named after the format's tables (needs the Jet OLE DB
    // provider, which only Windows has).
    public static class MdbFile
    {
        public static bool LoadDatabase(string file, EddFormatDefinition efd)
        {
            if (!File.Exists(file)) return false;
            using (var mdb = new OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + file))
                foreach (DataTable table in efd.Tables)
                {
                    var source = new DataTable();
                    try { new OleDbDataAdapter("SELECT * FROM [" + table.TableName + "]", mdb).Fill(source); }
                    catch (OleDbException) { continue; }
                    foreach (DataRow r in source.Rows) TableRows.Add(table, r);
                }
            return true;
        }
    }
}
