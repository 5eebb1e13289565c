/*
 * Holds settable properties describing one column: its names, example data, data type, required
 * and read-only flags, allowed enumeration values, maximum length and uppercase forcing.
 */
using System.Collections.Generic;

namespace ImportExport.Efile
{
    public class ColumnInfo
    {
        public string Name { get; set; }

        public string DisplayName { get; set; }

        public string ExampleData { get; set; }

        public bool Required { get; set; }

        public System.Type DataType   { get; set; }

        public bool ReadOnly { get; set; }

        /// <summary>
        /// Starts as an empty list rather than null, so values can be added straight away.
        /// </summary>
        public List<string> EnumerationValues { get; set; } = new List<string>();

        public bool IsEnum { get; set; }

        public int MaxLength { get; set; }

        public bool ForceUppercase { get; set; }
    }
}
