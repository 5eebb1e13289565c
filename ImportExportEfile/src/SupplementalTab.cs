using System.Collections.Generic;

namespace ImportExport.Efile
{
    /// <summary>
    /// An extra sheet of reference data written after the record tabs, with a notes block beside
    /// it.
    /// </summary>
    public class SupplementalTab
    {
        public string TabName { get; set; }

        public string[] DataHeader { get; set; }

        public double[] ColumnWidths { get; set; }

        public List<string[]> Data { get; set; } = new List<string[]>();

        public string Notes { get; set; }
    }
}
