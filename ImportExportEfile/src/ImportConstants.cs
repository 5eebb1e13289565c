/*
 * Fixed 1-based sheet rows: the exporter reads headers from row 1 and writes data from row 6.
 */
namespace ImportExport.Efile
{
    public static class ImportConstants
    {
        public static uint ColumnNameRow = 1;
        public static uint ColumnFriendlyNameRow = 2;
        public static uint ColumnExampleDataRow = 4;
        public static uint DataDividerRow = 5;
        public static uint DataStartRow = 6;
    }
}
