using System.Collections.Generic;

namespace ImportExport.Efile
{
    /// <summary>
    /// One tab of an import template: its sheet name and its columns.
    /// </summary>
    public class TabData
    {
        public string DisplayName { get; set; }

        public List<ColumnInfo> Columns { get; set; } = new List<ColumnInfo>();
    }
}
