// Stands in for the common library's text helpers.
namespace SyreRa.Common.Utilities
{
    public static partial class String
    {
        /// <summary>The spreadsheet column letters of a 1-based column number: 1 is "A", 28 is "AB".</summary>
        public static string GetExcelColumnName(int column)
        {
            string name = string.Empty;
            for (; column > 0; column = (column - 1) / 26)
                name = (char)('A' + (column - 1) % 26) + name;
            return name;
        }
    }
}
