namespace FireFormData.Forms2020
{
    // The data classes of 1099-INT, 1099-DIV and 1099-B name these in their DataOperationClass
    // attribute; nothing else in the program uses them. Their siblings' SQL Server operations
    // can't run here (no SQL Server), so they stay names only.
    public class _1099_INT_DatabaseOperations { }
    public class _1099_DIV_DatabaseOperations { }
    public class _1099_B_DatabaseOperations { }
}
