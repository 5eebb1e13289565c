namespace FireFormData.Forms2020
{
    // The data classes of 1099-INT, 1099-DIV and 1099-B name these in their DataOperationClass
    // attribute; nothing else in the program uses them. Their siblings' SQL Server operations
    // can't run here (no SQL Server), so they stay names only.
    public class _1099_INT_DatabaseOperations { }
    public class _1099_DIV_DatabaseOperations { }
    public class _1099_B_DatabaseOperations { }

    // The table-valued parameters hold every value as text, so numbers and dates go in as
    // invariant text whatever the process culture.
    static class InvariantText
    {
        public static void Attach(System.Data.DataTable table) =>
            table.ColumnChanging += (sender, e) => { if (e.ProposedValue is System.IFormattable value) e.ProposedValue = value.ToString(null, System.Globalization.CultureInfo.InvariantCulture); };
    }
}
