/*
 * Builds the worksheet content for a supplemental tab. GenerateSuppDataRows turns each string
 * array in tab.Data into a row, starting at row 2. On rows 2 through 11 it also appends a band of
 * eight cells after the data: the tab's notes text goes in the first cell of row 2, and every
 * other band cell holds only a style. Every cell reference is built from GetExcelColumnName plus
 * the row number, and AddSuppNotesCell creates the value-less cells. AddColumn and GetColumnWidth
 * produce single-column width definitions, clamping widths that come from a column's maximum
 * length.
 */
using DocumentFormat.OpenXml.Packaging;
using DocumentFormat.OpenXml.Spreadsheet;
using System;
using System.Linq;

namespace ImportExport.Efile {
    public partial class ExcelTemplate {

        /// <summary>
        /// Generates the supplemental rows.
        /// </summary>
        /// <param name="tab">The tab.</param>
        /// <param name="sheet">The sheet.</param>
        private void GenerateSuppDataRows(SupplementalTab tab, SheetData sheet) {
            // Rows start at 2, so the first array in tab.Data lands on row 2 and this method never
            // writes row 1.
            uint rowIndex = 2;
            foreach(string[] values in tab.Data) {
                var row = new Row();
                // RowIndex is set before the cells are built because each cell reference reads it;
                // for example, column 3 on row 2 gives "C2".
                row.RowIndex = rowIndex;

                uint colIndex = 1;
                foreach(string val in values) {
                    var cell = new Cell() {
                        DataType = CellValues.String,
                        CellValue = new CellValue(val),
                        CellReference = new StringValue(GetExcelColumnName(colIndex) + row.RowIndex)
                        , StyleIndex = SuppDataRowStyleId
                    };

                    row.AppendChild(cell);
                    // After the loop, colIndex is one past the last value column; three values
                    // fill A to C and leave colIndex at 4.
                    colIndex = colIndex + 1;
                }

                // add in any missing cells - custom to each schedule/row and the lengths of the columns/values
                if(rowIndex == 1) {
                    colIndex++; // get the first "blank" column
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex)); // empty cell
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex)); // empty cell
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex)); // empty cell
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex)); // empty cell
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex)); // empty cell
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex)); // empty cell
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex)); // empty cell
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex)); // empty cell
                }
                if(rowIndex == 2) {
                    // Incrementing again skips one column, so with three values column D stays
                    // empty and the band starts in column E.
                    colIndex++; // get the first "blank" column
                    // The notes text is the only value in the band, and it sits in the first band
                    // cell of row 2 with SuppNotesStyleId.
                    row.AppendChild(new Cell() {
                        DataType = CellValues.String,
                        CellValue = new CellValue(tab.Notes),
                        CellReference = new StringValue(GetExcelColumnName(colIndex) + rowIndex),
                        StyleIndex = SuppNotesStyleId
                    });

                    colIndex++;
                    // The remaining seven cells of row 2 hold no value: the first six take style
                    // 32 and the last takes style 33.
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 32));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 32));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 32));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 32));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 32));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 32));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 33));
                }
                // Rows 3 to 10 follow the same eight-cell layout, with one style on the first cell
                // (34), another on the middle six (35) and a third on the last (36). Rows after 11
                // get no band, and if tab.Data has fewer than ten arrays the band stops at the
                // last row written.
                if(rowIndex > 2 && rowIndex < 11) { 
                    colIndex++; // get the first "blank" column
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 34));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 35));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 35));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 35));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 35));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 35));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 35));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 36));
                }
                // Row 11 closes the band with styles 37, 38 and 39 in the same first, middle-six
                // and last positions.
                if(rowIndex == 11) {
                    colIndex++; // get the first "blank" column
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 37));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 38));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 38));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 38));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 38));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 38));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 38));
                    colIndex++;
                    row.AppendChild(AddSuppNotesCell(colIndex, rowIndex, 39));
                }

                // Each cell already carries its full reference, so incrementing here only affects
                // the next row.
                rowIndex++;
                sheet.AppendChild(row);
            }
        }

        // version where columnIndex is an index
        private Cell AddSuppNotesCell(uint columnIndex, uint rowIndex, uint styleId) {
            // The returned cell has a reference and a style but no value or data type.
            var styleCell = new Cell();
            styleCell.CellReference = new StringValue(GetExcelColumnName(columnIndex) + rowIndex);
            styleCell.StyleIndex = styleId;
            return styleCell;
        }
        private Cell AddSuppNotesCell(uint columnIndex, uint rowIndex) {
            // With no StyleIndex set, the cell falls back to the workbook's default style.
            var styleCell = new Cell();
            styleCell.CellReference = new StringValue(GetExcelColumnName(columnIndex) + rowIndex);
            return styleCell;
        }

        /// <summary>
        /// Adds the column.
        /// </summary>
        /// <param name="info">The column info.</param>
        /// <param name="columnNumber">The column number.</param>
        /// <returns></returns>
        private Column AddColumn(ColumnInfo info, uint columnNumber) {
            // The width comes from the column's MaxLength, clamped by GetColumnWidth.
            var width = GetColumnWidth(info);
            // Min and Max are equal, so the definition covers exactly one column, and CustomWidth
            // marks the width as explicitly set.
            return new Column {
                Min = columnNumber,
                Max = columnNumber,
                Width = width,
                BestFit = true,
                CustomWidth = true
            };
        }

        /// <summary>
        /// Adds the column.
        /// </summary>
        /// <param name="name">The name.</param>
        /// <param name="columnNumber">The column number.</param>
        /// <param name="width">The width.</param>
        /// <returns></returns>
        private Column AddColumn(string name, uint columnNumber, double width) {
            // The caller's width is used unchanged.
            return new Column {
                Min = columnNumber,
                Max = columnNumber,
                Width = width,
                BestFit = true,
                CustomWidth = true
            };
        }

        /// <summary>
        /// Gets the width of the column.
        /// </summary>
        /// <param name="colInfo">The col information.</param>
        /// <returns></returns>
        private double GetColumnWidth(ColumnInfo colInfo) {
            // The width is MaxLength capped at 40 with a floor of 18: 10 gives 18, 25 gives 25 and
            // 55 gives 40.
            double width = 18;
            int maxLength = colInfo.MaxLength;
            if(maxLength > 40) {
                maxLength = 40;
            }

            return Math.Max(width, maxLength);
        }

        /// <summary>
        /// Converts a 1-based column number to letters in base 26 with no zero digit, so 1 is "A",
        /// 26 is "Z" and 27 is "AA". An input of 0 returns an empty string.
        /// </summary>
        private string GetExcelColumnName(uint columnNumber) {
            uint num = columnNumber;
            string str = string.Empty;
            while(num > 0) {
                // Tracing 28: (27 % 26) = 1 gives 'B' and num becomes 27 / 26 = 1; next, 0 gives
                // 'A' and num becomes 0, so the result is "AB".
                uint num1 = (num - 1) % 26;
                str = Convert.ToChar(65 + num1) + str;
                num = (num - num1) / 26;
            }

            return str;
        }
    }
}
