/*
 * Exports a list of objects into a spreadsheet. It first has ExcelTemplate create the workbook
 * file, then reopens that file and fills in rows. The objects are grouped by type, and each object
 * type becomes its own sheet. Where a class implements an interface carrying an attribute named
 * DataInterfaceAttribute, that interface stands in for the class. For each type, the column order
 * comes from the property names the template put in row ColumnNameRow. Each object becomes one row
 * from DataStartRow down, read by reflection and converted by ValueToString and CellValueForType.
 */
namespace ImportExport.Efile
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using DocumentFormat.OpenXml.Packaging;
    using DocumentFormat.OpenXml.Spreadsheet;
    using DocumentFormat.OpenXml.Drawing;
    using DocumentFormat.OpenXml;
    using System.Reflection;
    using System.Globalization;

    public class ExportExcelData
    {
        /// <summary>
        /// CreateTemplate must run before the file is opened, since it writes the file that
        /// LoadExcelFile reads. Every item in data must be non-null, because GetTypes calls GetType
        /// on each. The excluded and supplementalTabs lists pass straight to the template.
        /// </summary>
        public void Export(List<object> data, string fileNameAndPath, List<string> excluded, List<SupplementalTab> supplementalTabs)
        {
            List<Type> types = GetTypes(data);
            var template = new ExcelTemplate();
            template.CreateTemplate(types, fileNameAndPath, excluded, supplementalTabs);

            // Opened for editing, because rows are appended to the existing sheets.
            SpreadsheetDocument document = LoadExcelFile(fileNameAndPath);

            try
            {
                WriteData(document.WorkbookPart, types, data);

                document.WorkbookPart.Workbook.Save();
            }
            finally
            {
                // Runs even when writing throws, so the document is always closed.
                document.Close();
            }
        }

        /// <summary>
        /// The dictionary acts as a set: repeated types collapse to one entry. An empty data list
        /// yields no types, so no rows are written.
        /// </summary>
        private List<Type> GetTypes(List<object> data)
        {
            var processedTypes = new Dictionary<Type, Type>();

            foreach (var d in data)
            {
                // For example, two classes implementing the same marked interface map to that
                // interface and share one sheet.
                Type type = GetDataInterfaceType(d.GetType());
                if (!processedTypes.ContainsKey(type))
                {
                    processedTypes.Add(type, type);
                }
            }

            return processedTypes.Select(q => q.Key).ToList();
        }

        private Type GetDataInterfaceType(Type type)
        {
            Type retval = type;
            Type iface = null;

            // The attribute is matched by simple name only, so one with that name from any
            // namespace counts. It must sit on the interface itself, and the first matching
            // interface wins.
            iface = type.GetInterfaces().FirstOrDefault(q => q.CustomAttributes.Where(r => r.AttributeType.Name.Equals("DataInterfaceAttribute")).Any());

            if (iface != null)
            {
                return iface;
            }

            return retval;
        }

        private SpreadsheetDocument LoadExcelFile(string fileNameAndPath)
        {
            return SpreadsheetDocument.Open(fileNameAndPath, true);
        }

        /// <summary>
        /// Items are picked with IsInstanceOfType, so an item lands on every sheet whose type it is
        /// an instance of. Items keep their order from data.
        /// </summary>
        private void WriteData(WorkbookPart workbookpart, List<Type> types, List<object> data)
        {
            Dictionary<string, Worksheet> workSheets = GetNamedWorksheets(workbookpart);

            foreach (var t in types)
            {
                List<object> items = data.Where(q => t.IsInstanceOfType(q)).ToList();

                TabData tabData = TypeToTabData.Extract(t);

                // The type's display name must equal a sheet name the template created; otherwise
                // the dictionary lookup throws.
                SheetData sheetData = workSheets[tabData.DisplayName].GetFirstChild<SheetData>();

                // The template must have written row ColumnNameRow; these cells hold property
                // names and set the column order.
                List<Cell> cellHeaders = sheetData.Elements<Row>().FirstOrDefault(r => r.RowIndex == ImportConstants.ColumnNameRow).Elements<Cell>().ToList();

                // With the constants as defined, data starts at row 6, below the friendly-name,
                // example and divider rows.
                uint currentRow = ImportConstants.DataStartRow;

                foreach (var item in items)
                {
                    Row newDataRow = new Row();
                    newDataRow.RowIndex = currentRow;
                    // 1-based column number, turned into the letter part of each cell reference.
                    uint cellColumn = 1;

                    foreach (Cell header in cellHeaders)
                    {
                        bool flagged = false;
                        string cellValue = header.CellValue.InnerText;
                        string enumValue = string.Empty;

                        // A header such as "Family.Child" splits into property "Family" and enum
                        // member "Child". Only the first two tokens are used.
                        if (cellValue.Contains('.')) //Support Flags for Families
                        {
                            string[] tokens = cellValue.Split('.');
                            cellValue = tokens[0];
                            enumValue = tokens[1];
                            flagged = true;
                        }

                        // The name is looked up among the public properties of the item's runtime
                        // type. A header that matches no property writes no cell.
                        PropertyInfo mprop = item.GetType().GetProperty(cellValue); //Need to write each property to the correct column
                        if (mprop != null)
                        {
                            Type pt = mprop.PropertyType;
                            var value = mprop.GetValue(item);

                            if (!flagged)
                            {
                                Cell dataCell = new Cell();
                                // A null value still produces a cell with a reference but no
                                // content.
                                if (value != null)
                                {
                                    dataCell.CellValue = new CellValue(ValueToString(value));
                                    dataCell.DataType = CellValueForType(value);
                                }

                                dataCell.CellReference = GetExcelColumnName(cellColumn) + newDataRow.RowIndex;
                                cellColumn++;

                                newDataRow.AppendChild(dataCell);
                            }
                            else //Support Flags for Families
                            {
                                // The enum member name is parsed and compared as an int. The cell
                                // gets "TRUE" only when the property equals exactly that member;
                                // otherwise the cell stays empty. Since an enum's type name falls
                                // outside CellValueForType's cases, "TRUE" is stored as a string.
                                bool flaggedValue = (int)Enum.Parse(pt, enumValue) == (int)value;

                                Cell dataCell = new Cell();
                                if (flaggedValue)
                                {
                                    dataCell.CellValue = new CellValue("TRUE");
                                    dataCell.DataType = CellValueForType(value);
                                }
                                dataCell.CellReference = GetExcelColumnName(cellColumn) + newDataRow.RowIndex;
                                cellColumn++;

                                newDataRow.AppendChild(dataCell);
                            }
                        }
                    }

                    sheetData.AppendChild(newDataRow);
                    currentRow++;
                }
            }
        }

        /// <summary>
        /// Only Int32, Int64 and Decimal give Number. Every other type, including Boolean,
        /// DateTime, Guid and enums, falls to String. The value must be non-null.
        /// </summary>
        private CellValues CellValueForType(object obj)
        {
            CellValues retvalue = CellValues.String;

            switch (obj.GetType().Name)
            {
                case "Int32":
                    retvalue = CellValues.Number;
                    break;
                case "Int64":
                    retvalue = CellValues.Number;
                    break;
                case "Boolean":
                    retvalue = CellValues.String;
                    break;
                case "Decimal":
                    retvalue = CellValues.Number;
                    break;
                case "DateTime":
                    retvalue = CellValues.String;
                    break;
                case "String":
                    retvalue = CellValues.String;
                    break;
            }

            return retvalue;
        }

        /// <summary>
        /// Types not listed here, such as Double or enums, return an empty string. DateTime uses
        /// the current culture's short date pattern.
        /// </summary>
        private string ValueToString(object obj)
        {
            string retvalue = string.Empty;

            switch (obj.GetType().Name)
            {
                case "Int32":
                    retvalue = ((int)obj).ToString();
                    break;
                case "Int64":
                    retvalue = ((Int64)obj).ToString();
                    break;
                case "Boolean":
                    retvalue = ((bool)obj) ? "TRUE" : "FALSE";
                    break;
                case "Decimal":
                    // Invariant culture keeps a dot decimal separator, which a Number cell
                    // reads as a number.
                    retvalue = ((decimal)obj).ToString(CultureInfo.InvariantCulture);
                    break;
                case "DateTime":
                    retvalue = ((DateTime)obj).ToShortDateString();
                    break;
                case "Guid":
                    retvalue = obj.ToString();
                    break;
                case "String":
                    retvalue = (string)obj;
                    break;
            }

            return retvalue;
        }

        #region Named Worksheets

        /// <summary>
        /// Resolves the sheet's relationship id to its worksheet part.
        /// </summary>
        public static Worksheet GetWorkSheetFromSheet(WorkbookPart workbookpart, Sheet sheet)
        {
            return ((WorksheetPart)workbookpart.GetPartById(sheet.Id)).Worksheet;
        }

        /// <summary>
        /// Keys the worksheets by their tab names, which ToDictionary requires to be distinct.
        /// </summary>
        public static Dictionary<string, Worksheet> GetNamedWorksheets(WorkbookPart workbookpart)
        {
            return workbookpart.Workbook.Sheets.Elements<Sheet>()
                .Select(sheet => new KeyValuePair<string, Worksheet>(sheet.Name, GetWorkSheetFromSheet(workbookpart, sheet)))
                .ToDictionary(kvp => kvp.Key, kvp => kvp.Value);
        }

        #endregion

        #region Excel Utils

        /// <summary>
        /// Converts a 1-based number to a bijective base-26 column name. For example, 28 gives
        /// modulo 1 ('B') and dividend 1, then modulo 0 ('A'), so the result is "AB". An input of 0
        /// returns an empty string.
        /// </summary>
        private string GetExcelColumnName(uint columnNumber)
        {
            uint dividend = columnNumber;
            string columnName = String.Empty;
            uint modulo;

            while (dividend > 0)
            {
                modulo = (dividend - 1) % 26;
                columnName = Convert.ToChar(65 + modulo).ToString() + columnName;
                dividend = (dividend - modulo) / 26;
            }

            return columnName;
        }

        #endregion
    }
}
