/*
 * Tests for the Excel path of ImportExport.Efile: templates from ExcelTemplate, workbooks written
 * by ExportExcelData, workbooks read back by ImportExcelData through a map from interface type to
 * concrete type, and sheet copies by CopyWorkSheets. xUnit builds a new instance for each test, so
 * each test writes into its own temp folder, which is created in the constructor and deleted in
 * Dispose. Results are opened with the Open XML SDK. A sheet is found by the tab's DisplayName
 * through GetNamedWorksheets, and rows are read at the ImportConstants row indexes. Some tests
 * edit the saved file before importing it, to act out hand edits made in a spreadsheet.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using DocumentFormat.OpenXml.Packaging;
using DocumentFormat.OpenXml.Spreadsheet;
using FireFormData.Forms2020;
using FireFormInterfaces.Forms2020;
using ImportExport.Efile;
using Xunit;

namespace ImportExport.Tests
{
    public class ImportExportTests : IDisposable
    {
        /// <summary>
        /// The GUID in the path keeps parallel tests and repeated runs from sharing files.
        /// </summary>
        private readonly string folder = Path.Combine(Path.GetTempPath(), "ImportExportTests", Guid.NewGuid().ToString("N"));

        public ImportExportTests()
        {
            Directory.CreateDirectory(folder);
        }

        public void Dispose()
        {
            // The recursive delete removes every workbook the test wrote.
            Directory.Delete(folder, true);
        }

        /// <summary>
        /// Returns the cell texts of one row in document order, with null for a cell that has no
        /// value. First throws when the row index is absent.
        /// </summary>
        private static List<string> RowTexts(SpreadsheetDocument document, string sheetName, uint rowIndex)
        {
            var sheet = ExportExcelData.GetNamedWorksheets(document.WorkbookPart)[sheetName];
            return sheet.GetFirstChild<SheetData>().Elements<Row>().First(r => r.RowIndex == rowIndex).Elements<Cell>().Select(c => c.CellValue?.Text).ToList();
        }

        /// <summary>
        /// Holds decimal, text and nullable-bool values, so a round trip covers each kind. Passing
        /// null for fatca leaves that column empty.
        /// </summary>
        private static _1099_MISC Form(string recipient, decimal rents, bool? fatca)
        {
            return new _1099_MISC
            {
                PAYERS_TIN_ = "12-3456789", PAYERS_name_1_ = "Acme Supply", PAYERS_state_ = "NY",
                RECIPIENTS_TIN_ = "123-45-6789", RECIPIENTS_name_1_ = recipient, RECIPIENTS_city_ = "Albany",
                Rents_ = rents, Other_income_ = 10.25m, FATCA_filing_requirement_ = fatca, Account_number_ = "A-1"
            };
        }

        [Fact]
        public void CreateTemplate_WritesOneColumnPerWritableInterfaceProperty()
        {
            string path = Path.Combine(folder, "template.xlsx");
            // Account_number_ is passed as an excluded column. The expected header is every
            // writable interface property except that one, in GetProperties order.
            new ExcelTemplate().CreateTemplate(new List<Type> { typeof(I_1099_MISC) }, path, new List<string> { "Account_number_" }, null);

            string tabName = TypeToTabData.Extract(typeof(I_1099_MISC)).DisplayName;
            var expected = typeof(I_1099_MISC).GetProperties().Where(p => p.CanWrite && p.Name != "Account_number_").Select(p => p.Name).ToList();
            using (var document = SpreadsheetDocument.Open(path, false))
            {
                Assert.Equal(expected, RowTexts(document, tabName, ImportConstants.ColumnNameRow));
                Assert.Contains("PAYERS name 1", RowTexts(document, tabName, ImportConstants.ColumnFriendlyNameRow));
                // The divider row must hold exactly one cell, and its text marks where data entry
                // starts.
                Assert.StartsWith("ENTER YOUR DATA BELOW", RowTexts(document, tabName, ImportConstants.DataDividerRow).Single());
            }
        }

        [Fact]
        public void ExportThenImport_GivesTheSameValuesBack()
        {
            string path = Path.Combine(folder, "export.xlsx");
            // One record has FATCA true and the other null, and only properties that are non-null
            // on the original are compared.
            var forms = new List<object> { Form("Jane Roe", 1200.50m, true), Form("John Doe", 75m, null) };
            new ExportExcelData().Export(forms, path, null, null);

            var importer = new ImportExcelData();
            var imported = importer.Import(path, new Dictionary<Type, Type> { { typeof(I_1099_MISC), typeof(_1099_MISC) } }).Cast<_1099_MISC>().ToList();

            Assert.Empty(importer.ImportExceptions());
            Assert.Equal(2, imported.Count);
            for (int i = 0; i < 2; i++)
            {
                var original = (_1099_MISC)forms[i];
                foreach (var property in typeof(I_1099_MISC).GetProperties().Where(p => p.CanWrite && p.GetValue(original) != null))
                {
                    // Record i is compared with import result i, so the import must return rows in
                    // the order they were written.
                    Assert.Equal(property.GetValue(original), property.GetValue(imported[i]));
                }
            }
        }

        [Fact]
        public void ExportThenImport_OnACommaDecimalMachine_WritesDotNumbersAndReadsThemBack()
        {
            string path = Path.Combine(folder, "comma.xlsx");
            CultureInfo machineCulture = CultureInfo.CurrentCulture;
            // de-DE uses a comma as its decimal separator. The export must still store "1200.50",
            // and the import must still read it as 1200.50m. The finally block restores the
            // culture for other tests.
            CultureInfo.CurrentCulture = new CultureInfo("de-DE");
            try
            {
                new ExportExcelData().Export(new List<object> { Form("Jane Roe", 1200.50m, null) }, path, null, null);
                string tabName = TypeToTabData.Extract(typeof(I_1099_MISC)).DisplayName;
                using (var document = SpreadsheetDocument.Open(path, false))
                {
                    Assert.Contains("1200.50", RowTexts(document, tabName, ImportConstants.DataStartRow));
                }

                var imported = (_1099_MISC)new ImportExcelData().Import(path, new Dictionary<Type, Type> { { typeof(I_1099_MISC), typeof(_1099_MISC) } }).Single();

                Assert.Equal(1200.50m, imported.Rents_);
            }
            finally
            {
                CultureInfo.CurrentCulture = machineCulture;
            }
        }

        [Fact]
        public void Import_EmptyRowBetweenDataRows_KeepsTheRowsAfterIt()
        {
            string path = Path.Combine(folder, "gap.xlsx");
            new ExportExcelData().Export(new List<object> { Form("Jane Roe", 1m, null), Form("John Doe", 2m, null) }, path, null, null);
            string tabName = TypeToTabData.Extract(typeof(I_1099_MISC)).DisplayName;
            // The file is opened for editing, and the changes are saved when the document is
            // disposed.
            using (var document = SpreadsheetDocument.Open(path, true))
            {
                // Spreadsheets leave empty rows out of the file, so the second record moves down one row.
                Row second = ExportExcelData.GetNamedWorksheets(document.WorkbookPart)[tabName].GetFirstChild<SheetData>().Elements<Row>().First(r => r.RowIndex == ImportConstants.DataStartRow + 1);
                // The second record moves from DataStartRow + 1 to DataStartRow + 2, leaving an
                // empty row between the two records.
                second.RowIndex = ImportConstants.DataStartRow + 2;
                foreach (Cell cell in second.Elements<Cell>())
                {
                    // Each cell keeps its column letters and takes the new row number, so a cell
                    // at column A of DataStartRow + 1 becomes column A of DataStartRow + 2.
                    cell.CellReference = new string(cell.CellReference.Value.Where(char.IsLetter).ToArray()) + second.RowIndex;
                }
            }

            var imported = new ImportExcelData().Import(path, new Dictionary<Type, Type> { { typeof(I_1099_MISC), typeof(_1099_MISC) } }).Cast<_1099_MISC>();

            // Both names coming back in order shows that an empty row does not end the data.
            Assert.Equal(new[] { "Jane Roe", "John Doe" }, imported.Select(f => f.RECIPIENTS_name_1_));
        }

        [Fact]
        public void Import_TooLongText_IsCutAndReported()
        {
            string path = Path.Combine(folder, "long.xlsx");
            new ExportExcelData().Export(new List<object> { Form("Jane Roe", 1m, null) }, path, null, null);
            string tabName = TypeToTabData.Extract(typeof(I_1099_MISC)).DisplayName;
            using (var document = SpreadsheetDocument.Open(path, true))
            {
                var rows = ExportExcelData.GetNamedWorksheets(document.WorkbookPart)[tabName].GetFirstChild<SheetData>().Elements<Row>().ToList();
                // Finds the column letters of the PAYERS_name_1_ header, then overwrites that
                // column's first data cell with 60 characters.
                string column = new string(rows.First(r => r.RowIndex == ImportConstants.ColumnNameRow).Elements<Cell>().First(c => c.CellValue.Text == "PAYERS_name_1_").CellReference.Value.Where(char.IsLetter).ToArray());
                rows.First(r => r.RowIndex == ImportConstants.DataStartRow).Elements<Cell>().First(c => c.CellReference == column + ImportConstants.DataStartRow).CellValue = new CellValue(new string('N', 60));
            }

            var importer = new ImportExcelData();
            var imported = (_1099_MISC)importer.Import(path, new Dictionary<Type, Type> { { typeof(I_1099_MISC), typeof(_1099_MISC) } }).Single();

            // The import keeps the first 40 characters and records one error. The error is listed
            // under the interface name followed by "|0".
            Assert.Equal(new string('N', 40), imported.PAYERS_name_1_);
            var error = importer.ImportExceptions()[typeof(I_1099_MISC).Name + "|0"].Single();
            Assert.Equal("PAYERS_name_1_", error.PropertyName);
            Assert.Equal("You can only enter up to 40 characters in this field.", error.Message);
        }

        /// <summary>
        /// NoSelection comes first, so Pick holds it when nothing is set.
        /// </summary>
        public enum Choice { NoSelection, First, Second }

        public class ChoiceRecord
        {
            public string Name { get; set; }
            public Choice Pick { get; set; }
        }

        [Fact]
        public void ExportThenImport_EnumColumnWithOneTrue_GivesTheOption()
        {
            string path = Path.Combine(folder, "enum.xlsx");
            new ExportExcelData().Export(new List<object> { new ChoiceRecord { Name = "a", Pick = Choice.Second } }, path, null, null);

            // ChoiceRecord has no interface, so the map sends the type to itself.
            var imported = new ImportExcelData().Import(path, new Dictionary<Type, Type> { { typeof(ChoiceRecord), typeof(ChoiceRecord) } });

            Assert.Equal(Choice.Second, ((ChoiceRecord)imported.Single()).Pick);
        }

        [Fact]
        public void CopySheet_CopiesTheSheetIntoANewWorkbook()
        {
            string source = Path.Combine(folder, "source.xlsx");
            string copy = Path.Combine(folder, "copy.xlsx");
            // A supplemental tab with a header, column widths, one data row and a notes text.
            var supplemental = new SupplementalTab { TabName = "States", DataHeader = new[] { "Code", "Name" }, ColumnWidths = new[] { 8d, 20d }, Data = new List<string[]> { new[] { "NY", "New York" } }, Notes = "Use the codes." };
            new ExcelTemplate().CreateTemplate(new List<Type> { typeof(I_1099_MISC) }, source, null, new List<SupplementalTab> { supplemental });

            // The sheet is copied out under a new name into a workbook of its own.
            new CopyWorkSheets().CopySheet(source, "States", "Copied", copy);

            using (var document = SpreadsheetDocument.Open(copy, false))
            {
                // The copy holds only the one sheet, under its new name.
                Assert.Equal(new[] { "Copied" }, document.WorkbookPart.Workbook.Sheets.Elements<Sheet>().Select(s => s.Name.Value));
                Assert.Equal(new[] { "Code", "Name" }, RowTexts(document, "Copied", 1));
                // Row 2 holds the data followed by the notes text; null cells are left out before
                // comparing.
                Assert.Equal(new[] { "NY", "New York", "Use the codes." }, RowTexts(document, "Copied", 2).Where(t => t != null));
            }
        }
    }
}
