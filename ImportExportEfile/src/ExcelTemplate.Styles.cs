/*
 * Builds the workbook stylesheet and fixes the cell-format indexes that the style id fields name.
 * GenerateStylesheet fills a 40-slot cell-format table with a plain default, then overwrites the
 * slots named by the fields with font, fill and border combinations made by Format. The nine slots
 * from SuppNotesStyleId upward get the notes-block borders made by NotesBorder. If two ids point
 * at the same slot, the later assignment wins.
 */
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
        /// Each style id is an index into the CellFormats list built below, so it must stay under
        /// 40.
        /// </summary>
        private uint DataColumnRowStyleId = 4;
        private uint FriendlyNameStyleId = 28;
        private uint FriendlyNameRequiredStyleId = 26;
        private uint ExampleDataRowStyleId = 13;
        private uint DataDividerRowStyleId = 2;
        private uint SuppDataHeaderStyleId = 19;
        private uint SuppDataRowStyleId = 17;
        /// <summary>
        /// First of nine consecutive notes formats; 31 + 8 = 39 is the last slot in the table, so a
        /// higher value would overrun the array.
        /// </summary>
        private uint SuppNotesStyleId = 31;

        /// <summary>
        /// Fonts: 0 plain, 1 bold, 2 bold red, 3 italic grey. Fills: 0 none, 1 gray125 (both
        /// required by Excel), 2 light grey, 3 yellow. Borders: 0 none, 1 thin all round, 2 to 9
        /// the edges of the notes block (top left, top, top right, left, right, bottom left,
        /// bottom, bottom right). Cell formats 0 to 39 cover every index the style ids name.
        /// </summary>
        private Stylesheet GenerateStylesheet()
        {
            var fonts = new Fonts(
                new Font(new FontSize() { Val = 11D }, new FontName() { Val = "Calibri" }),
                new Font(new Bold(), new FontSize() { Val = 11D }, new FontName() { Val = "Calibri" }),
                new Font(new Bold(), new FontSize() { Val = 11D }, new Color() { Rgb = "FFC00000" }, new FontName() { Val = "Calibri" }),
                new Font(new Italic(), new FontSize() { Val = 11D }, new Color() { Rgb = "FF7F7F7F" }, new FontName() { Val = "Calibri" }));
            var fills = new Fills(
                new Fill(new PatternFill() { PatternType = PatternValues.None }),
                new Fill(new PatternFill() { PatternType = PatternValues.Gray125 }),
                new Fill(new PatternFill(new ForegroundColor() { Rgb = "FFD9D9D9" }) { PatternType = PatternValues.Solid }),
                new Fill(new PatternFill(new ForegroundColor() { Rgb = "FFFFFF00" }) { PatternType = PatternValues.Solid }));
            var borders = new Borders(
                NotesBorder(false, false, false, false),
                NotesBorder(true, true, true, true),
                NotesBorder(true, false, true, false),
                NotesBorder(false, false, true, false),
                NotesBorder(false, true, true, false),
                NotesBorder(true, false, false, false),
                NotesBorder(false, true, false, false),
                NotesBorder(true, false, false, true),
                NotesBorder(false, false, false, true),
                NotesBorder(false, true, false, true));
            // Every slot gets a plain format first, so any index up to 39 resolves to a valid
            // format even when no field names it.
            var formats = new CellFormat[40];
            for (int i = 0; i < formats.Length; i++)
            {
                formats[i] = Format(0, 0, 0);
            }
            // For example, the divider row gets font 1 and fill 3, which is bold on yellow, with
            // no border.
            formats[DataDividerRowStyleId] = Format(1, 3, 0);
            formats[DataColumnRowStyleId] = Format(3, 2, 1);
            formats[ExampleDataRowStyleId] = Format(3, 0, 1);
            formats[SuppDataRowStyleId] = Format(0, 0, 1);
            formats[SuppDataHeaderStyleId] = Format(1, 2, 1);
            // Required friendly names differ from the others only in font 2 (bold red); both wrap
            // text on grey with a thin border.
            formats[FriendlyNameRequiredStyleId] = Format(2, 2, 1, true);
            formats[FriendlyNameStyleId] = Format(1, 2, 1, true);
            // The notes block: 31 to 33 its top row (31 holds the text), 34 to 36 the middle rows,
            // 37 to 39 the bottom row.
            for (uint i = 0; i < 9; i++)
            {
                // Each of the nine notes formats keeps the plain font and fill, wraps text, and
                // takes its own border index counting up from 2.
                formats[SuppNotesStyleId + i] = Format(0, 0, 2 + i, true);
            }
            // Count is set to the array length, 40, so it matches the number of formats written.
            return new Stylesheet(fonts, fills, borders, new CellFormats(formats) { Count = (uint)formats.Length });
        }

        /// <summary>
        /// Every format sets all four Apply flags, so Excel uses this font, fill, border and
        /// alignment. Every cell is top-aligned, and text wraps only when asked.
        /// </summary>
        private static CellFormat Format(uint fontId, uint fillId, uint borderId, bool wrap = false)
        {
            return new CellFormat(new Alignment() { Vertical = VerticalAlignmentValues.Top, WrapText = wrap }) { FontId = fontId, FillId = fillId, BorderId = borderId, ApplyFont = true, ApplyFill = true, ApplyBorder = true, ApplyAlignment = true };
        }

        /// <summary>
        /// Each true edge becomes a thin line. False edges still get empty elements, because the
        /// spreadsheet schema expects left, right, top, bottom and diagonal in that order. Note the
        /// parameter order: NotesBorder(true, false, true, false) draws left and top, a top-left
        /// corner.
        /// </summary>
        private static Border NotesBorder(bool left, bool right, bool top, bool bottom)
        {
            return new Border(
                left ? new LeftBorder() { Style = BorderStyleValues.Thin } : new LeftBorder(),
                right ? new RightBorder() { Style = BorderStyleValues.Thin } : new RightBorder(),
                top ? new TopBorder() { Style = BorderStyleValues.Thin } : new TopBorder(),
                bottom ? new BottomBorder() { Style = BorderStyleValues.Thin } : new BottomBorder(),
                new DiagonalBorder());
        }
    }
}
