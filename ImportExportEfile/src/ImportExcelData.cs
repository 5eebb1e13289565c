/*
 * Reads an Excel workbook, opened read-only from a path or a stream, and turns sheet rows into
 * objects by reflection. For each interface type in the supplied map, ReadData finds the sheet
 * named by that type's tab data and maps header-row text to property names. It then builds one
 * concrete instance per data row, using SetItemValue to convert and validate each cell. Enum
 * properties are read instead from a group of "Property.Member" columns that hold TRUE flags.
 * Validation messages collect in the exceptions field, which each Import call clears first and
 * ImportExceptions returns afterwards, so it belongs to the most recent Import only.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Globalization;
using System.Reflection;
using DocumentFormat.OpenXml;
using DocumentFormat.OpenXml.Packaging;
using DocumentFormat.OpenXml.Spreadsheet;
using System.Net;

namespace ImportExport.Efile
{
    public class ImportExcelData
    {
        /// <summary>
        /// Keyed by "TypeName|n", where n is the zero-based position of the kept item among that
        /// type's results, e.g. "Person|0"; only kept rows that produced messages get an entry.
        /// </summary>
        Dictionary<string, List<ImportException>> exceptions = new Dictionary<string, List<ImportException>>();
        public Dictionary<string, List<ImportException>> ImportExceptions()
        {
            return this.exceptions;
        }

        public List<Object> Import(string fileNameAndPath, Dictionary<Type, Type> interfaceToConcreteTypes)
        {
            this.exceptions.Clear();
            SpreadsheetDocument document = LoadExcelFile(fileNameAndPath);
            List<Object> results;
            try
            {
                results = ReadData(document.WorkbookPart, interfaceToConcreteTypes);
            }
            finally
            {
                // Closing in finally releases the package even when ReadData throws partway
                // through a sheet.
                document.Close();
            }
            return results;
        }

        public List<Object> Import(Stream fileStream, Dictionary<Type, Type> interfaceToConcreteTypes)
        {
            this.exceptions.Clear();
            SpreadsheetDocument document = LoadExcelFile(fileStream);
            List<Object> results;
            try
            {
                results = ReadData(document.WorkbookPart, interfaceToConcreteTypes);
            }
            finally
            {
                document.Close();
            }
            return results;
        }

        private SpreadsheetDocument LoadExcelFile(string fileNameAndPath)
        {
            // The false argument opens the package read-only, so nothing is written back to the
            // file.
            return SpreadsheetDocument.Open(fileNameAndPath, false);
        }

        private SpreadsheetDocument LoadExcelFile(Stream fileStream)
        {
            return SpreadsheetDocument.Open(fileStream, false);
        }

        private static Worksheet GetWorkSheetFromSheet(WorkbookPart workbookpart, Sheet sheet)
        {
            // A Sheet element holds only a relationship id; the worksheet content lives in the
            // part that id points to.
            return ((WorksheetPart)workbookpart.GetPartById(sheet.Id)).Worksheet;
        }

        private static Dictionary<string, Worksheet> GetNamedWorksheets(WorkbookPart workbookpart)
        {
            // Keys are the sheet tab names, which ReadData matches against each type's
            // DisplayName.
            return workbookpart.Workbook.Sheets.Elements<Sheet>().Select((Sheet sheet) => new KeyValuePair<string, Worksheet>(sheet.Name, GetWorkSheetFromSheet(workbookpart, sheet))).ToDictionary(kvp => kvp.Key, kvp => kvp.Value);
        }

        /// <summary>
        /// Converts a 1-based column number to letters in bijective base 26: for 28, modulo is 1,
        /// giving "B", and dividend becomes 1; then modulo 0 prepends "A", giving "AB". Zero or
        /// negative input returns an empty string.
        /// </summary>
        private string GetExcelColumnName(int columnNumber)
        {
            int dividend = columnNumber;
            string columnName = String.Empty;
            while (dividend > 0)
            {
                int modulo = (dividend - 1) % 26;
                columnName = Convert.ToChar(65 + modulo).ToString() + columnName;
                dividend = (dividend - modulo) / 26;
            }
            return columnName;
        }

        private List<Object> ReadData(WorkbookPart workbookpart, Dictionary<Type, Type> interfaceToConcreteTypes)
        {
            List<Object> results = new List<Object>();
            Dictionary<string, Worksheet> namedSheets = GetNamedWorksheets(workbookpart);
            // May be null when the workbook has no shared string table; GetCellValue then returns
            // the raw index text for shared-string cells.
            SharedStringTablePart shareStringPart = workbookpart.GetPartsOfType<SharedStringTablePart>().FirstOrDefault();

            // Only the keys are iterated; each key is the interface whose properties supply the
            // attributes, and its mapped value is the type actually instantiated. Types whose
            // sheet is absent are skipped.
            foreach (Type type in interfaceToConcreteTypes.Select((KeyValuePair<Type, Type> q) => { return q.Key; }).ToList())
            {
                TabData tabData = TypeToTabData.Extract(type);

                if (namedSheets.ContainsKey(tabData.DisplayName))
                {
                    Worksheet worksheet = namedSheets[tabData.DisplayName];
                    SheetData sheetData = worksheet.GetFirstChild<SheetData>();

                    // The sheet must contain a row numbered ImportConstants.ColumnNameRow,
                    // otherwise the chained Elements call runs on null. Header cells with empty
                    // text are dropped, so blank columns never match a property.
                    List<Cell> headerRowCells = sheetData.Elements<Row>().FirstOrDefault(r => r.RowIndex == ImportConstants.ColumnNameRow).Elements<Cell>().Where(q => GetCellValue(q, shareStringPart) != "").ToList();
                    List<string> headerCellValues = headerRowCells.Select((Cell q) => { return GetCellValue(q, shareStringPart); }).ToList();
                    // Header text must be unique within the row, because ToDictionary throws on a
                    // repeated key.
                    Dictionary<string, Cell> headerDictionary = headerRowCells.ToDictionary((Cell q) => { return GetCellValue(q, shareStringPart); }, (Cell q) => { return q; });

                    // Only rows numbered after DataDividerRow are treated as data.
                    List<Row> dataRows = sheetData.Elements<Row>().Where(q => q.RowIndex > ImportConstants.DataDividerRow).ToList();

                    // rowIndex is taken from each data row's own index, so gaps between rows
                    // are handled.
                    UInt32 rowIndex = ImportConstants.DataStartRow;

                    Type concreteType = interfaceToConcreteTypes[type];
                    PropertyInfo[] concreteProperties = concreteType.GetProperties();
                    // Attributes are read from these interface properties, not from the concrete
                    // ones; any concrete property that matches a header must also exist here, or
                    // the later lookup by name throws.
                    Dictionary<string, PropertyInfo> interfaceProperties = type.GetProperties().ToDictionary((PropertyInfo q) => { return q.Name;}, (PropertyInfo q) => { return q; });

                    // Counts only kept rows, so it numbers results per type and forms the second
                    // half of the exceptions key.
                    int Counter = 0;
                    foreach (Row dataRow in dataRows)
                    {
                        rowIndex = dataRow.RowIndex.Value;
                        List<ImportException> cellExceptions = new List<ImportException>();
                        object item = Activator.CreateInstance(concreteType);
                        // Set only when a string column holds non-blank text; a row whose filled
                        // cells are all numbers, dates or enum flags is dropped along with its
                        // messages.
                        bool AreFieldsPopulated = false;

                        foreach (PropertyInfo info in concreteProperties)
                        {
                            if (!info.PropertyType.IsEnum)
                            {
                                if (headerDictionary.ContainsKey(info.Name))
                                {
                                    Cell headerCell = headerDictionary[info.Name];
                                    string columnLetters = GetColumnFromReference(headerCell.CellReference);
                                    // Cells are matched by reference built from the header's
                                    // column letters and the data row's own number.
                                    Cell dataCell = dataRow.Elements<Cell>().Where(q => q.CellReference.Equals(string.Concat(columnLetters, rowIndex))).FirstOrDefault();

                                    PropertyInfo prop = interfaceProperties[info.Name];
                                    int MaxLength = 0;
                                    string DefaultValue = "";

                                    // Attributes are matched by class name only, so a
                                    // MaxLengthAttribute from any namespace counts, and its first
                                    // constructor argument must be an int.
                                    CustomAttributeData maxLengthAttr = prop.CustomAttributes.FirstOrDefault((CustomAttributeData q) => q.AttributeType.Name.Equals("MaxLengthAttribute"));
                                    if (maxLengthAttr != null)
                                    {
                                        MaxLength = (int)maxLengthAttr.ConstructorArguments[0].Value;
                                    }

                                    bool ForceUppercase = (prop.CustomAttributes.FirstOrDefault((CustomAttributeData q) => q.AttributeType.Name.Equals("ForceUppercaseAttribute")) != null);

                                    CustomAttributeData defaultValueAttr = prop.CustomAttributes.FirstOrDefault((CustomAttributeData q) => q.AttributeType.Name.Equals("DefaultValueAttribute"));
                                    if (defaultValueAttr != null)
                                    {
                                        // The first constructor argument must be a string for this
                                        // cast to succeed.
                                        DefaultValue = (string)defaultValueAttr.ConstructorArguments[0].Value;
                                    }

                                    
                                    if (SetItemValue(item, info, dataCell, shareStringPart, MaxLength, cellExceptions, type, ForceUppercase, DefaultValue) && !AreFieldsPopulated)
                                    {
                                        AreFieldsPopulated = true;
                                    }
                                }
                            }
                            else
                            {
                                // An enum property has no single header; it takes every header
                                // column whose text starts with the property name followed by a
                                // dot.
                                List<Cell> columnsToExamine = headerRowCells.Where(q => GetCellValue(q, shareStringPart).StartsWith(string.Concat(info.Name, "."))).ToList();

                                if (columnsToExamine.Count > 0)
                                {
                                    List<string> optionCellReferences = columnsToExamine.Select((Cell q) => { return string.Concat(GetColumnFromReference(q.CellReference), rowIndex); }).ToList();

                                    // Only cells that read TRUE count; GetCellValue also reports
                                    // Boolean cells as "TRUE".
                                    List<Cell> optionsToConsider = dataRow.Elements<Cell>().Where(q => optionCellReferences.Contains(q.CellReference)).Where(q => GetCellValue(q, shareStringPart).Equals("TRUE")).ToList();
                                    // Exactly one flag chooses the member. With headers
                                    // "Status.Open" and "Status.Closed" and TRUE only under
                                    // Closed, the property becomes Closed. Zero or several TRUE
                                    // flags go to the else branch, which stores 0.
                                    if (optionsToConsider.Count == 1)
                                    {
                                        // Looks up the header cell in the same column on row 1 to
                                        // recover the enum member name from its "Property.Member"
                                        // header text.
                                        string headerReference = string.Concat(GetColumnFromReference(optionsToConsider[0].CellReference), ImportConstants.ColumnNameRow);
                                        // Split('.')[1] takes the text between the first and
                                        // second dots, and Enum.Parse throws if that text is not a
                                        // member name.
                                        string selectionValue = headerRowCells.Where((Cell q) => { return q.CellReference.Equals(headerReference); }).Select((Cell q) => { return GetCellValue(q, shareStringPart); }).FirstOrDefault().Split('.')[1];
                                        info.SetValue(item, Enum.Parse(info.PropertyType, selectionValue));
                                    }
                                    else
                                    {
                                        info.SetValue(item, 0);
                                    }
                                }

                            }
                        }
                        if (AreFieldsPopulated)
                        {
                            if (cellExceptions.Count() > 0)
                            {
                                exceptions.Add(String.Format("{0}|{1}", type.Name, Counter), cellExceptions);
                            }
                            Counter++;
                            results.Add(item);
                        }
                        rowIndex++;
                    }
                }
            }
            return results;
        }



        /// <summary>
        /// Converts one cell's text to the property's type and assigns it, adding a user-facing
        /// ImportException for bad input instead of throwing. It returns true only for a string
        /// property that is non-blank after trimming, which decides whether ReadData keeps the row.
        /// </summary>
        private bool SetItemValue(object item, PropertyInfo info, Cell cell, SharedStringTablePart sharedStringTablePart, int maxLength, List<ImportException> exceptionList, Type type, bool forceUppercase, string defaultValue)
        {
            string itemType = info.PropertyType.ToString();
            // Nullable properties switch on their underlying type, so int? is handled like int.
            if (info.PropertyType.Name.Equals("Nullable`1"))
            {
                itemType = Nullable.GetUnderlyingType(info.PropertyType).ToString();
            }

            bool areFieldsPopulated = false;

            string columnValue = (cell != null) ? this.GetCellValue(cell, sharedStringTablePart) : null;
            // A missing or blank cell leaves a non-string property at the value the new instance
            // already holds; a string property gets the default value or an empty string.
            if (String.IsNullOrWhiteSpace(columnValue))
            {
                if (itemType.Equals("System.String"))
                {
                    if (!String.IsNullOrWhiteSpace(defaultValue))
                    {
                        info.SetValue(item, defaultValue);
                    }
                    else
                    {
                        info.SetValue(item, String.Empty);
                    }
                }
                return false;
            }

            switch (itemType)
            {
                case "System.String":
                    columnValue = columnValue.Trim();

                    if (forceUppercase)
                    {
                        // Uppercasing runs before the length check, so any truncation cuts the
                        // uppercased text.
                        columnValue = columnValue.ToUpper();
                    }

                    areFieldsPopulated = !String.IsNullOrWhiteSpace(columnValue);

                    // With MaxLength 5, "abcdefg" records a message and stores "abcde".
                    if (maxLength > 0 && columnValue.Length > maxLength)
                    {
                        exceptionList.Add(new ImportException(type.Name, info.Name, string.Format("You can only enter up to {0} characters in this field.", maxLength)));
                        columnValue = columnValue.Substring(0, maxLength);
                    }

                    info.SetValue(item, Encode(columnValue));
                    break;
                case "System.Int32":
                    int int32Value;
                    // Int32 and Int64 parsing use the current culture with integer style, so text
                    // such as "1,000" or "1.5" is rejected.
                    if (Int32.TryParse(columnValue, out int32Value))
                    {
                        info.SetValue(item, int32Value);
                    }
                    else
                    {
                        exceptionList.Add(new ImportException(type.Name, info.Name, "Please enter a valid number."));
                    }
                    break;
                case "System.Int64":
                    long int64Value;
                    if (Int64.TryParse(columnValue, out int64Value))
                    {
                        info.SetValue(item, int64Value);
                    }
                    else
                    {
                        exceptionList.Add(new ImportException(type.Name, info.Name, "Please enter a valid number."));
                    }
                    break;
                case "System.Boolean":
                    bool boolValue;
                    // Boolean.TryParse ignores case, so the "TRUE" produced for Boolean cells and
                    // typed "true" both parse.
                    if (Boolean.TryParse(columnValue, out boolValue))
                    {
                        info.SetValue(item, boolValue);
                    }
                    else
                    {
                        exceptionList.Add(new ImportException(type.Name, info.Name, "Please enter a valid value - true or false."));
                    }
                    break;
                case "System.Decimal":
                    decimal decimalValue;
                    // Invariant culture with NumberStyles.Number accepts a sign, thousands commas
                    // and a period as the decimal point. The value is then rounded away from zero
                    // to two places, e.g. 2.345 becomes 2.35 and -2.345 becomes -2.35.
                    if (decimal.TryParse(columnValue, NumberStyles.Number, CultureInfo.InvariantCulture, out decimalValue))
                    {
                        info.SetValue(item, decimal.Round(decimalValue, 2, MidpointRounding.AwayFromZero));
                    }
                    else
                    {
                        exceptionList.Add(new ImportException(type.Name, info.Name, "Please enter a valid amount."));
                    }
                    break;
                case "System.DateTime":
                    try
                    {
                       DateTime dateTimeValue;
                       // Text dates are parsed in the current culture. Otherwise the text is
                       // treated as a whole-number OLE Automation serial such as 45000; only the
                       // date part is kept either way.
                       if (DateTime.TryParse(columnValue, out dateTimeValue))
                       {
                          info.SetValue(item, dateTimeValue.Date);
                       }
                       else
                       {
                          // long.Parse throws on text such as "45000.5" or "abc", and the catch
                          // below turns that into the same date message.
                          long oadateValue = long.Parse(columnValue);
                          DateTime dateCheck = DateTime.FromOADate(oadateValue);
                          dateCheck = dateCheck.Date;
                          if(DateTime.TryParse(dateCheck.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture), CultureInfo.InvariantCulture, DateTimeStyles.None, out dateTimeValue))
                          {
                             info.SetValue(item, dateTimeValue.Date);
                          }
                          else
                          {
                             exceptionList.Add(new ImportException(type.Name, info.Name, "Please enter a valid date."));
                          }
                       }
                    }
                    catch (Exception)
                    {
                       exceptionList.Add(new ImportException(type.Name, info.Name, "Please enter a valid date."));
                    }
                    break;
                case "System.Guid":
                    // Malformed text is recorded as a row error.
                    Guid guidValue;
                    if (Guid.TryParse(columnValue, out guidValue))
                    {
                        info.SetValue(item, guidValue);
                    }
                    else
                    {
                        exceptionList.Add(new ImportException(type.Name, info.Name, "Please enter a valid value."));
                    }
                    break;
            }
            return areFieldsPopulated;
        }

        /// <summary>
        /// Returns null for a missing cell and otherwise the cell's text. Shared-string indexes are
        /// resolved through the table, and Boolean cells become "TRUE" or "FALSE", so enum flags
        /// and bool parsing see one spelling.
        /// </summary>
        private string GetCellValue(Cell cell, SharedStringTablePart sharedStringTablePart)
        {
            string result = null;
            if (cell != null)
            {
                result = cell.InnerText;
                if (cell.DataType != null)
                {
                    switch (cell.DataType.Value)
                    {
                        case CellValues.SharedString:
                            if (sharedStringTablePart != null)
                            {
                                // The stored text is a zero-based index into the shared string
                                // table, e.g. "3" selects the fourth entry.
                                result = sharedStringTablePart.SharedStringTable.ElementAt(Int32.Parse(result)).InnerText;
                            }
                            break;
                        case CellValues.Boolean:
                            // Any stored value other than "0" reads as TRUE.
                            result = result == "0" ? "FALSE" : "TRUE";
                            break;
                    }

                }
            }
            return result;
        }

        private string GetColumnFromReference(string columnReference)
        {
            // Keeps only the letters, e.g. "AB12" becomes "AB".
            return new string(columnReference.Where(Char.IsLetter).ToArray());
        }


        /// <summary>
        /// HTML-encodes the text, then restores commas, periods and apostrophes, so "Tom's
        /// &lt;b&gt;" is stored as "Tom's &amp;lt;b&amp;gt;".
        /// </summary>
        private string Encode(string value)
        {
            value = WebUtility.HtmlEncode(value);
            value = value.Replace("&#44;", ",");
            value = value.Replace("&#46;", ".");
            value = value.Replace("&#39;", "'");
            // Ampersands end up unescaped: "&#38;" and "&amp;" both become "&".
            value = value.Replace("&#38;", "&amp;");
            value = value.Replace("&amp;", "&");
            return value;
        }

    }
}
