namespace ImportExport.Efile
{
    using DocumentFormat.OpenXml;
    using DocumentFormat.OpenXml.Packaging;
    using DocumentFormat.OpenXml.Spreadsheet;
    using Color = DocumentFormat.OpenXml.Spreadsheet.Color;
    using Run = DocumentFormat.OpenXml.Drawing.Run;
    using RunProperties = DocumentFormat.OpenXml.Drawing.RunProperties;
    using Text = DocumentFormat.OpenXml.Drawing.Text;

    public partial class ExcelTemplate
    {
        /// <summary>
        /// Style indexes into the template's stylesheet; each must point at an existing cell format
        /// or the written cells render with the wrong format.
        /// </summary>
        private uint DataColumnRowStyleId = 4;
        private uint FriendlyNameStyleId = 28;
        private uint FriendlyNameRequiredStyleId = 26;
        private uint ExampleDataRowStyleId = 13;
        private uint DataDividerRowStyleId = 2;
        private uint SuppDataHeaderStyleId = 19;
        private uint SuppDataRowStyleId = 17;
        private uint SuppNotesStyleId = 31;
    }
}
