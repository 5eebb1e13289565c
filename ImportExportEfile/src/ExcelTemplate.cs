/*
 * Builds an Excel import template workbook from a list of interface types and writes it to the
 * given path with the Open XML SDK. CreateTemplate orders the types, turns each into a TabData
 * through TypeToTabData.Extract, and drops excluded columns. CreateExcelFile then adds one
 * worksheet per tab and one per supplemental tab. Each data tab gets a header block of
 * column-name, friendly-name, example and divider rows. Each supplemental tab gets a title row,
 * its data rows and a merged block. The Columns definitions and the three per-column header rows
 * must walk the tab's columns by the same rules so that their cells line up.
 */
using DocumentFormat.OpenXml;
using DocumentFormat.OpenXml.Packaging;
using DocumentFormat.OpenXml.Spreadsheet;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;


namespace ImportExport.Efile {
    public partial class ExcelTemplate {

        /// <summary>
        /// Tabs follow the DisplayOrder value of each type's DisplayOrderAttribute, or 0 when the
        /// type has none; OrderBy is stable, so tied types keep their input order. For example, an
        /// unmarked type sorts ahead of one marked 2. A null excluded list leaves every column in
        /// place, but supplementalTabs may also be null.
        /// </summary>
        public void CreateTemplate(List<System.Type> interfaces, string fileNameAndPath, List<string> excluded, List<SupplementalTab> supplementalTabs) {
            var tabs = new List<TabData>();
            // The attribute is matched only by its class name, and its DisplayOrder property is
            // read by reflection and unboxed to int.
            foreach (var i in interfaces.Select(q => new { Interface = q, DisplayOrderAttribute = q.GetCustomAttributes().FirstOrDefault(a => a.GetType().Name.Equals("DisplayOrderAttribute")) }).OrderBy(o => o.DisplayOrderAttribute == null ? 0 : (int)o.DisplayOrderAttribute.GetType().GetProperty("DisplayOrder").GetValue(o.DisplayOrderAttribute)).Select(q => q.Interface).ToList()) {
                var tab = TypeToTabData.Extract(i);
                // Removes every column whose Name exactly equals an excluded entry, so one entry
                // drops all duplicates of that name.
                excluded?.ForEach(delegate (string columnName) { tab.Columns.RemoveAll(q => q.Name.Equals(columnName)); });
                tabs.Add(tab);
            }
            CreateExcelFile(fileNameAndPath, tabs, supplementalTabs);
        }

        /// <summary>
        /// Turns underscores into spaces and trims the ends, so "_Not_Started" becomes "Not
        /// Started".
        /// </summary>
        private string MakeNameFriendly(string value) {
            value = value.Replace("_", " ").Trim();
            return value;
        }

        /// <summary>
        /// Every sheet shares one sheetIndex counter, so data tabs get SheetIds 1..n and
        /// supplemental tabs continue from n+1.
        /// </summary>
        private void CreateExcelFile(string fileNameAndPath, List<TabData> tabs, List<SupplementalTab> supplementalTabs) {
            var sd = SpreadsheetDocument.Create(fileNameAndPath, SpreadsheetDocumentType.Workbook);

            var workbookPart = sd.AddWorkbookPart();
            workbookPart.Workbook = new Workbook();

            var stylesPart = workbookPart.AddNewPart<WorkbookStylesPart>();
            stylesPart.Stylesheet = new Stylesheet();
            stylesPart.Stylesheet = GenerateStylesheet();

            // Sheet entries are appended here in the same order their worksheet parts are created,
            // and that order decides the workbook's tab order.
            var sheets = sd.WorkbookPart.Workbook.AppendChild(new Sheets());

            uint sheetIndex = 1;
            foreach (var tab in tabs) {
                var worksheetPart = workbookPart.AddNewPart<WorksheetPart>();
                var worksheet = new Worksheet();
                var sheetData = new SheetData();

                var columns = new Columns();
                uint columnIndex = 1;
                // Column layout rule shared with the three Generate*Row methods: read-only columns
                // are skipped, a plain column takes one slot, and an enum column takes one slot
                // per value except "NoSelection". An enum with values NoSelection, Open and Closed
                // therefore takes two columns.
                foreach (var col in tab.Columns) {
                    if (!col.ReadOnly) {
                        if (!col.IsEnum) {
                            columns.Append(AddColumn(col, columnIndex));
                            ++columnIndex;
                        } else {
                            foreach (var value in col.EnumerationValues.Where(q => !q.Equals("NoSelection"))) {
                                columns.Append(AddColumn(col, columnIndex));
                                ++columnIndex;
                            }
                        }
                    }
                }

                // Columns is appended before SheetData because the worksheet schema requires cols
                // to come before sheetData.
                worksheet.AppendChild(columns);
                worksheetPart.Worksheet = worksheet;
                worksheet.AppendChild(sheetData);

                Sheet sheet = new Sheet() { Id = sd.WorkbookPart.GetIdOfPart(worksheetPart), SheetId = sheetIndex, Name = tab.DisplayName };
                sheets.Append(sheet);
                sheetIndex++;

                // The four header rows get their RowIndex values from ImportConstants, and cell
                // references are built from those same values.
                sheetData.AppendChild(GenerateColumnNameRow(tab));
                sheetData.AppendChild(GenerateFriendlyNameRow(tab));
                sheetData.AppendChild(GenerateExampleDataRow(tab));
                sheetData.AppendChild(GenerateDividerRow());
            }

            if (supplementalTabs != null) {
                foreach (var stab in supplementalTabs) {
                    var worksheetPart = workbookPart.AddNewPart<WorksheetPart>();
                    var worksheet = new Worksheet();
                    var sheetData = new SheetData();

                    var columns = new Columns();
                    uint columnIndex = 1;

                    var sheetProperties = new SheetProperties();

                    // A negative Tint darkens the chosen theme colour for the supplemental tab's
                    // label.
                    var tabColor = new TabColor() { Theme = (UInt32Value)5U, Tint = -0.249977111117893D };
                    sheetProperties.Append(tabColor);

                    // SheetProperties is appended first because sheetPr must be the first child of
                    // a worksheet.
                    worksheet.Append(sheetProperties);

                    var mergeCells = new MergeCells() { Count = 1U };
                    // The merged block sits to the right of the data headers. It spans column
                    // indexes DataHeader.Length+2 through DataHeader.Length+9 and rows 2 through
                    // 11. With three headers, that is indexes 5 to 12, which leaves one empty
                    // column between it.
                    string endMergeRef = GetExcelColumnName((uint)(stab.DataHeader.Length + 2)) + "2" + ":" + GetExcelColumnName((uint)(stab.DataHeader.Length + 9)) + "11";
                    MergeCell mergeCell = new MergeCell() { Reference = endMergeRef };
                    mergeCells.Append(mergeCell);
                    for (int headerIndex = 0; headerIndex < stab.DataHeader.Length; headerIndex++) {
                        // ColumnWidths is read with the same index as DataHeader, so it needs at
                        // least as many entries as there are headers.
                        columns.Append(AddColumn(stab.DataHeader[headerIndex], columnIndex, stab.ColumnWidths[headerIndex]));
                        ++columnIndex;
                    }

                    worksheet.AppendChild(columns);
                    worksheetPart.Worksheet = worksheet;
                    worksheet.AppendChild(sheetData);
                    // MergeCells goes after SheetData, which the worksheet schema requires.
                    worksheet.Append(mergeCells);

                    Sheet sheet = new Sheet() { Id = sd.WorkbookPart.GetIdOfPart(worksheetPart), SheetId = sheetIndex, Name = stab.TabName };
                    sheets.Append(sheet);
                    sheetIndex++;

                    sheetData.AppendChild(GenerateSuppDataTitle(stab));
                    GenerateSuppDataRows(stab, sheetData);
                }
            }

            // Saves the workbook part and then closes the package, which flushes all parts to
            // fileNameAndPath.
            workbookPart.Workbook.Save();
            sd.Close();
        }

        /// <summary>
        /// Writes the human-readable header. Enum slots are labelled "DisplayName: Value", with
        /// underscores turned into spaces, so "Status: Not Started". Required columns get a
        /// separate style.
        /// </summary>
        private Row GenerateFriendlyNameRow(TabData tab) {
            Row friendlyNameRow = new Row();
            friendlyNameRow.RowIndex = ImportConstants.ColumnFriendlyNameRow;
            uint columnIndex = 1;

            foreach (var col in tab.Columns) {
                if (!col.ReadOnly) {
                    if (!col.IsEnum) {
                        var cell = new Cell() { DataType = CellValues.String, CellValue = new CellValue(col.DisplayName), StyleIndex = (col.Required) ? FriendlyNameRequiredStyleId : FriendlyNameStyleId, CellReference = GetExcelColumnName(columnIndex) + friendlyNameRow.RowIndex };
                        friendlyNameRow.AppendChild(cell);
                        columnIndex++;
                    } else {
                        foreach (var value in col.EnumerationValues.Where(q => !q.Equals("NoSelection"))) {
                            var cell = new Cell() { DataType = CellValues.String, CellValue = new CellValue(col.DisplayName + ": " + MakeNameFriendly(value)), StyleIndex = (col.Required) ? FriendlyNameRequiredStyleId : FriendlyNameStyleId, CellReference = GetExcelColumnName(columnIndex) + friendlyNameRow.RowIndex };
                            friendlyNameRow.AppendChild(cell);
                            columnIndex++;
                        }
                    }
                }
            }
            return friendlyNameRow;
        }

        /// <summary>
        /// Writes the machine-readable header: the column Name, or "Name.Value" for each enum slot,
        /// such as "Status.Open". It follows the same slot rules as the Columns built in
        /// CreateExcelFile.
        /// </summary>
        private Row GenerateColumnNameRow(TabData tab) {
            Row columnNameRow = new Row();
            columnNameRow.RowIndex = ImportConstants.ColumnNameRow;
            uint columnIndex = 1;

            foreach (var col in tab.Columns) {
                if (!col.ReadOnly) {
                    if (!col.IsEnum) {
                        var cell = new Cell() { DataType = CellValues.String, CellValue = new CellValue(col.Name), CellReference = GetExcelColumnName(columnIndex) + columnNameRow.RowIndex, StyleIndex = DataColumnRowStyleId };
                        columnNameRow.AppendChild(cell);
                        columnIndex++;
                    } else {
                        foreach (var value in col.EnumerationValues.Where(q => !q.Equals("NoSelection"))) {
                            var cell = new Cell() { DataType = CellValues.String, CellValue = new CellValue(col.Name + "." + value), CellReference = GetExcelColumnName(columnIndex) + columnNameRow.RowIndex, StyleIndex = DataColumnRowStyleId };
                            columnNameRow.AppendChild(cell);
                            columnIndex++;
                        }
                    }
                }
            }
            return columnNameRow;
        }

        /// <summary>
        /// Every slot of an enum column repeats the same ExampleData text, because the example
        /// belongs to the column rather than to each value.
        /// </summary>
        private Row GenerateExampleDataRow(TabData tab) {
            Row exampleDataRow = new Row();
            exampleDataRow.RowIndex = ImportConstants.ColumnExampleDataRow;

            uint columnIndex = 1;

            foreach (var col in tab.Columns) {
                if (!col.ReadOnly) {
                    if (!col.IsEnum) {
                        var cell = new Cell() { DataType = CellValues.String, CellValue = new CellValue(col.ExampleData), CellReference = GetExcelColumnName(columnIndex) + exampleDataRow.RowIndex, StyleIndex = ExampleDataRowStyleId };
                        exampleDataRow.AppendChild(cell);
                        columnIndex++;
                    } else {
                        foreach (var value in col.EnumerationValues.Where(q => !q.Equals("NoSelection"))) {
                            var cell = new Cell() { DataType = CellValues.String, CellValue = new CellValue(col.ExampleData), CellReference = GetExcelColumnName(columnIndex) + exampleDataRow.RowIndex, StyleIndex = ExampleDataRowStyleId };
                            exampleDataRow.AppendChild(cell);
                            columnIndex++;
                        }
                    }
                }
            }
            return exampleDataRow;
        }

        /// <summary>
        /// Puts a single instruction cell in the first column of the divider row, and no cell in
        /// any other column.
        /// </summary>
        private Row GenerateDividerRow() {
            Row dataDividerRow = new Row();
            dataDividerRow.RowIndex = ImportConstants.DataDividerRow;

            uint columnIndex = 1;

            var cell = new Cell() { DataType = CellValues.String, CellValue = new CellValue("ENTER YOUR DATA BELOW Please do not make any changes in Rows above. Also, please do not change the name of this tab"), StyleIndex = DataDividerRowStyleId, CellReference = GetExcelColumnName(columnIndex) + dataDividerRow.RowIndex };
            dataDividerRow.AppendChild(cell);

            return dataDividerRow;
        }

        /// <summary>
        /// Always uses row 1 and writes one styled cell per DataHeader entry, starting at the first
        /// column. GenerateSuppDataRows fills the rows after it.
        /// </summary>
        private Row GenerateSuppDataTitle(SupplementalTab tab) {

            Row titleRow = new Row();
            titleRow.RowIndex = 1;
            uint columnIndex = 1;

            foreach (var header in tab.DataHeader) {
                var cell = new Cell() { DataType = CellValues.String, CellValue = new CellValue(header), CellReference = GetExcelColumnName(columnIndex) + titleRow.RowIndex, StyleIndex = SuppDataHeaderStyleId };
                titleRow.AppendChild(cell);
                columnIndex++;
            }
            return titleRow;
        }
    }
}
