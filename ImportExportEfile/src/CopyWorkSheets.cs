using System;
using DocumentFormat.OpenXml;
using DocumentFormat.OpenXml.Packaging;
using DocumentFormat.OpenXml.Spreadsheet;
using System.Linq;

namespace ImportExport.Efile
{
    public class CopyWorkSheets
    {
        public static int tableId = 0;

        /// <summary>
        /// Copies one sheet, with its shared strings and styles, into a new single-sheet workbook.
        /// Throws if no sheet has the given name.
        /// </summary>
        public void CopySheet(string filename, string sheetName, string clonedSheetName, string destFileName)
        {
            // The source is opened read-only because the copied parts are only read from it.
            using (SpreadsheetDocument sourceDoc = SpreadsheetDocument.Open(filename, false))
            {
                //Get source document of the worksheet you want to copy
                WorkbookPart sourceWorkbookPart = sourceDoc.WorkbookPart;
                WorksheetPart sourceSheetPart = GetWorkSheetPart(sourceWorkbookPart, sheetName);
                SharedStringTablePart sstPart = sourceWorkbookPart.SharedStringTablePart;

                using (SpreadsheetDocument destinationDoc = SpreadsheetDocument.Create(destFileName, SpreadsheetDocumentType.Workbook))
                {
                    //Create destination document of the worksheet you want to copy
                    WorkbookPart destinationWorkbookPart = destinationDoc.AddWorkbookPart();
                    SharedStringTablePart shareStringPart;

                    //Check and Copy shared string part.
                    if (sstPart != null && sstPart.SharedStringTable != null)
                    {
                        shareStringPart = destinationWorkbookPart.AddPart<SharedStringTablePart>(sstPart);
                        shareStringPart.SharedStringTable = (SharedStringTable)sstPart.SharedStringTable.CloneNode(true);
                    }

                    //Check and Copy fonts, fills and borders.
                    if (sourceWorkbookPart.WorkbookStylesPart != null && sourceWorkbookPart.WorkbookStylesPart.Stylesheet != null)
                    {
                        WorkbookStylesPart workbookStylesPart = destinationWorkbookPart.AddNewPart<WorkbookStylesPart>();
                        workbookStylesPart.Stylesheet = (Stylesheet)sourceWorkbookPart.WorkbookStylesPart.Stylesheet.CloneNode(true);
                    }

                    //Copy worksheetpart, then fix up the table parts.
                    WorksheetPart copiedSheet = destinationWorkbookPart.AddPart<WorksheetPart>(sourceSheetPart);


                    //Change the id on tables after copying.
                    //You can not have two tables with same id, even if they are on different sheets.
                    int tableCount = sourceSheetPart.GetPartsCountOfType<TableDefinitionPart>();
                    // Ids restart from the source's table count, so with two tables the copies
                    // become 3 and 4, clear of the source ids 1 and 2.
                    CopyWorkSheets.tableId = tableCount;

                    if (tableCount > 0)
                    {
                        // Renames in place on the copy. The source workbook's tables keep their
                        // ids and names.
                        FixupTableParts(copiedSheet, tableCount);
                    }


                    //Remove the sheet views of the copied worksheet.
                    CleanView(copiedSheet);

                    //Create Sheets node and append sheet that has sheetname you want to copy
                    var fileversion = new FileVersion { ApplicationName = "Microsoft Office Excel" };
                    // A new Workbook replaces any workbook content, so only the copied sheet
                    // appears in the destination.
                    var workbook = new Workbook();
                    workbook.Append(fileversion);

                    Sheets sheets = null;


                    sheets = new Sheets();

                    Sheet sheet = new Sheet()
                    {
                        Name = clonedSheetName,
                        Id = destinationWorkbookPart.GetIdOfPart(copiedSheet)
                    };
                    // Sheets is still empty here, so the single copied sheet always gets SheetId
                    // 1.
                    sheet.SheetId = (UInt32)(sheets.ChildElements.Count + 1);

                    sheets.Append(sheet);
                    //save worksheetpart
                    copiedSheet.Worksheet.Save();

                    //Append Sheets to Workbook node.
                    workbook.Append(sheets);

                    //Append Workbook node to Workbookpart.
                    destinationWorkbookPart.Workbook = workbook;

                    //Save Workbook
                    workbook.Save();
                    // Close is called explicitly while inside the using block, so the destination
                    // is written before the source is released.
                    destinationDoc.Close();
                }
            }
        }

        public void CleanView(WorksheetPart worksheetPart)
        {
            SheetViews sheetViews = worksheetPart.Worksheet.GetFirstChild<SheetViews>();
            if (sheetViews != null)
            {
                sheetViews.Remove();
                worksheetPart.Worksheet.Save();
            }
        }

        /// <summary>
        /// The count argument is not read. Numbering continues from the static tableId, which is
        /// shared across all instances and calls.
        /// </summary>
        public void FixupTableParts(WorksheetPart worksheetPart, int numTableDefParts)
        {
            // Give each table a new id and name.
            foreach (TableDefinitionPart tableDefPart in worksheetPart.TableDefinitionParts)
            {
                // Incrementing before use keeps ids starting above the seed. Name and DisplayName
                // follow the id so they stay unique too.
                tableId++;
                tableDefPart.Table.Id = (UInt32)tableId;
                tableDefPart.Table.DisplayName = "CopiedTable" + tableId;
                tableDefPart.Table.Name = "CopiedTable" + tableId;
                tableDefPart.Table.Save();
            }
        }

        public WorksheetPart GetWorkSheetPart(WorkbookPart workbookPart, string sheetName)
        {
            // Picks the first sheet whose name matches. First throws when there is no match.
            string relId = workbookPart.Workbook.Descendants<Sheet>().Where((s) => s.Name == sheetName).First().Id;
            return (WorksheetPart)workbookPart.GetPartById(relId);
        }
    }
}
