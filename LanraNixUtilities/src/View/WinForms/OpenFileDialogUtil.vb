Imports System.Configuration
Imports System.Data.SQLite
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

Namespace View.WinForms

    ''' <summary>
    ''' The file dialogs of the Excel import and of the database restore. Each returns the chosen
    ''' path, or an empty string when the dialog is cancelled.
    ''' </summary>
    Public Module OpenFileDialogUtil

        Public Function OpenFileDialogExcel(initialDirectory As String, title As String) As String
            Return ShowDialog(New OpenFileDialog(), "Excel Workbook (*.xlsx)|*.xlsx", initialDirectory, title, "")
        End Function

        Public Function OpenFileDialogBackupDb(initialDirectory As String, title As String) As String
            Return ShowDialog(New OpenFileDialog(), "Backup File (*.bak)|*.bak|Data File (*.db)|*.db|All Files (*.*)|*.*", initialDirectory, title, "")
        End Function

        ''' <summary>
        ''' Asks where to save, then writes a workbook whose first row holds the Excel column
        ''' names TemplateRelation lists for the recipients and for taxForm (a form type such as 1099-DIV).
        ''' </summary>
        Public Function SaveFileDialogExcel(taxForm As String, filer As String, initialDirectory As String, title As String) As String
            Dim fileName As String = ShowDialog(New SaveFileDialog(), "Excel Workbook (*.xlsx)|*.xlsx", initialDirectory, title,
                                                Trim(filer & " " & taxForm) & " Template.xlsx")
            If fileName <> String.Empty Then WriteTemplate(fileName, taxForm)
            Return fileName
        End Function

        Private Function ShowDialog(dialog As FileDialog, filter As String, initialDirectory As String, title As String, fileName As String) As String
            Using dialog
                dialog.Filter = filter
                dialog.InitialDirectory = initialDirectory
                dialog.FileName = fileName
                If title <> String.Empty Then dialog.Title = title
                Return If(dialog.ShowDialog() = DialogResult.OK, dialog.FileName, String.Empty)
            End Using
        End Function

        Friend Sub WriteTemplate(fileName As String, taxForm As String)
            Dim connectionString As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
            ' A form's template starts with the recipient columns of "Recipients List", then its own.
            Dim columns As DataTable = DbUtils.ExecuteSqLiteDataset(connectionString, "SELECT ExcelName FROM TemplateRelation WHERE FormType = @FormType OR (FormType = @Recipients AND FormDBName = 'BusinessEntity') ORDER BY FormType <> @Recipients, Id",
                                                                    {New SQLiteParameter("@FormType", taxForm), New SQLiteParameter("@Recipients", "Recipients List")}).Tables(0)
            Using doc As SpreadsheetDocument = SpreadsheetDocument.Create(fileName, SpreadsheetDocumentType.Workbook)
                Dim workbookPart = doc.AddWorkbookPart()
                workbookPart.Workbook = New Workbook()
                Dim sheetPart = workbookPart.AddNewPart(Of WorksheetPart)()
                Dim header As New Row With {.RowIndex = 1UI}
                For Each r As DataRow In columns.Rows
                    header.Append(New Cell With {.DataType = CellValues.InlineString, .InlineString = New InlineString(New Text(r("ExcelName").ToString()))})
                Next
                sheetPart.Worksheet = New Worksheet(New SheetData(header))
                workbookPart.Workbook.AppendChild(New Sheets(New Sheet With {.Id = workbookPart.GetIdOfPart(sheetPart), .SheetId = 1UI, .Name = "Sheet1"}))
            End Using
        End Sub

    End Module

End Namespace
