Imports System.Data.SQLite
Imports System.IO
Imports System.Reflection
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

''' <summary>
''' The Excel import and the Import Error List on a fresh copy of the shipped database:
''' a template saved for a form, filled in, then imported in the order the import screen runs.
''' </summary>
Public Class ExcelImportTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own GUID-named temp folder
    ''' holding a private copy of the database and the workbooks it generates.
    ''' </summary>
    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' This is the payer that every import in this class writes under. Its Id scopes MiscForms and
    ''' the recipient count in OverwriteReplacesWhatAddKeeps.
    ''' </summary>
    Private ReadOnly _filer As FilerVm

    Public Sub New()
        Dim data = Path.Combine(_folder, "Database", "DataFile")
        Directory.CreateDirectory(data)
        ' Each test starts from the unmodified shipped database, which is copied from the test
        ' output folder.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "DataFile", "TaxSoftware_2020.db"), Path.Combine(data, "TaxSoftware_2020.db"))
        ' This must run before the first Query call, because the TaxSoftwareConnection string that
        ' Query uses resolves its path through |DataDirectory|.
        AppDomain.CurrentDomain.SetData("DataDirectory", _folder)
        ' The payer's TIN is stored encrypted, the way the program stores it, and the error list
        ' later shows it decrypted as FEDERALID. The trailing SELECT last_insert_rowid() in the
        ' same batch returns the new entity's Id.
        Dim entity = Query("INSERT INTO BusinessEntity (EntityName1, TaxId, IsTaxIdSSN) VALUES ('Payer Co', @TaxId, 0); SELECT last_insert_rowid();",
                           New SQLiteParameter("@TaxId", DataEncryption.Encrypt("12-3456789"))).Rows(0)(0)
        ' The new Filer row points at that entity. Its own generated Id becomes the Id of the
        ' FilerVm that every import is given.
        Dim filerId = CInt(Query("INSERT INTO Filer (FilerEntityId) VALUES (@Id); SELECT last_insert_rowid();", New SQLiteParameter("@Id", entity)).Rows(0)(0))
        _filer = New FilerVm With {.Id = filerId}
    End Sub

    ''' <summary>
    ''' Runs sql through the named connection string and returns the first table of the resulting
    ''' dataset. For an INSERT batch ending in last_insert_rowid() that table is a single cell.
    ''' </summary>
    Private Shared Function Query(sql As String, ParamArray parameters As SQLiteParameter()) As DataTable
        Return DbUtils.ExecuteSqLiteDataset(Configuration.ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ConnectionString, sql, parameters).Tables(0)
    End Function

    ''' <summary>Saves the template of taxForm as "Get Template" does, then fills in rows (column name to text).</summary>
    Private Function Template(taxForm As String, ParamArray rows As Dictionary(Of String, String)()) As String
        Dim fileName = Path.Combine(_folder, Guid.NewGuid().ToString("N") & ".xlsx")
        ' WriteTemplate is non-public and is reached by reflection, so the header row is exactly
        ' the one the program writes for taxForm.
        GetType(OpenFileDialogUtil).GetMethod("WriteTemplate", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {fileName, taxForm})
        Using doc = SpreadsheetDocument.Open(fileName, True)
            Dim sheet = doc.WorkbookPart.WorksheetParts.First().Worksheet.GetFirstChild(Of SheetData)()
            ' The header cells' texts are the column names. Each added row puts a value under
            ' every header: the dictionary's value where it has that key, and an empty string
            ' otherwise. Dictionary order therefore never matters.
            Dim header = sheet.Elements(Of Row)().First().Elements(Of Cell)().Select(Function(c) c.InnerText).ToList()
            For Each values In rows
                ' Inline strings keep each value as typed text, so entries such as "1,200.50" or
                ' "$300" reach the import unparsed.
                sheet.Append(New Row(header.Select(Function(h) New Cell With {.DataType = CellValues.InlineString,
                    .InlineString = New InlineString(New Text(If(values.ContainsKey(h), values(h), "")))})))
            Next
        End Using
        Return fileName
    End Function

    Private Shared Function Payee(tin As String, last As String, rent As String) As Dictionary(Of String, String)
        ' This is one 1099 recipient row. IsTaxIdSSN "1" marks the TIN as an SSN, and the rent
        ' goes into AmtRent, the only amount the tests check.
        Return New Dictionary(Of String, String) From {{"TaxId", tin}, {"IsTaxIdSSN", "1"}, {"PersNameFirst", "Ann"}, {"PersNameLast", last},
            {"AddressStreetLine1", "1 Main St"}, {"AddressCity", "Austin"}, {"AddressStateOrProvince", "TX"}, {"AddressPostalCode", "73301"},
            {"AmtRent", rent}}
    End Function

    ''' <summary>The import screen's steps after the file is chosen; returns the error count it shows.</summary>
    Private Shared Function Import(vm As BaseExcelImport, fileName As String, add As Boolean) As Integer
        ' The calls follow the import screen's order. GetImportErrorData runs right after
        ' validation, so dtError holds this run's rejected rows before DeleteExcelErrorData and
        ' SaveToErrorExcel handle them.
        vm.CleanUpTempFolder()
        Dim data As New DataTable
        ' An empty result means the file was accepted. Otherwise the result is a message, as
        ' AnotherFormsTemplateIsRefused shows.
        Assert.Equal("", vm.GetExcelData(fileName, 10, data))
        ' Overwrite (add False) clears the payer's existing data before validation. Add leaves it
        ' in place.
        If Not add Then vm.DeleteData()
        vm.ValidateExcelData(data)
        Dim dtError As New DataTable
        vm.GetImportErrorData(dtError)
        vm.DeleteExcelErrorData(data)
        vm.SaveToErrorExcel(data)
        If add Then vm.Update(data) Else vm.Modify(data)
        vm.PrepareData()
        vm.UpdateTaxForm(data)
        Return dtError.Rows.Count
    End Function

    Private Function MiscForms() As DataTable
        ' Returns the payer's 1099-MISC forms with their recipients' last names, ordered by form
        ' Id so that tests can compare rows in insertion order.
        Return Query("SELECT be.PersNameLast, t.AmtRent, t.IsFinished FROM IrsFormData1099Misc t INNER JOIN Recipient r ON t.RecipientId = r.Id " &
                     "INNER JOIN BusinessEntity be ON r.RecipientEntityId = be.Id WHERE r.FilerId = @FilerId ORDER BY t.Id", New SQLiteParameter("@FilerId", _filer.Id))
    End Function

    <Fact>
    Public Sub TwoGoodRowsAndOneBadImportTwoFormsAndListOneError()
        ' Only the middle row's five-digit TIN is invalid. The other rows use a thousands
        ' separator and a dollar sign in their amounts.
        Dim file = Template("1099-MISC", Payee("111-22-3333", "Smith", "1,200.50"), Payee("12345", "Bad", "10"), Payee("222-33-4444", "Jones", "$300"))

        Assert.Equal(1, Import(New ExcelImport1099MiscVm(_filer), file, add:=False))

        Dim forms = MiscForms()
        ' The rejected row becomes no form, and the two good rows are saved in file order.
        Assert.Equal({"Smith", "Jones"}, forms.Rows.Cast(Of DataRow)().Select(Function(r) r("PersNameLast").ToString()))
        ' "1,200.50" is stored as 1200.5, so the separator is parsed away rather than rejected.
        Assert.Equal(1200.5D, CDec(forms.Rows(0)("AmtRent")))
    End Sub

    <Fact>
    Public Sub ErrorListShowsTheRejectedRowsByPayerAndFormAndDeletesOneFormsRows()
        ' The MISC file yields two errors (the rent "abc" and the short TIN), and the NEC file
        ' adds one more. That is why the payer's count below reads 3.
        Import(New ExcelImport1099MiscVm(_filer), Template("1099-MISC", Payee("111-22-3333", "Smith", "abc"), Payee("12345", "Bad", "10")), add:=False)
        Import(New ExcelImport1099NecVm(_filer), Template("1099-NEC", Payee("12345", "Nec", "")), add:=False)

        ' The Import Error List screen's calls: its payer box, the form box for the chosen payer, the grid, Delete.
        Dim errors As New ExcelErrorVm(Nothing)
        Dim payer = Assert.Single(errors.GetFilerAndErrCount().Rows.Cast(Of DataRow)())
        ' The caption is the payer's entity name followed by its error count in parentheses.
        Assert.Equal("Payer Co (3)", payer("FilerAndErrCount"))
        Assert.Equal({"1099-MISC", "1099-NEC"}, errors.GetFormTypes(payer("Id")).Rows.Cast(Of DataRow)().Select(Function(r) r("FileType").ToString()))
        ' Both TINs come back decrypted, and the rows are listed in file order.
        Assert.Equal({"12-3456789 111-22-3333 Smith: Invalid AmtRent", "12-3456789 12345 Bad: Invalid TIN"},
                     errors.GetErrorList(payer("Id"), "1099-MISC").Rows.Cast(Of DataRow)().Select(Function(r) $"{r("FEDERALID")} {r("TaxId")} {r("LastName")}: {r("ValidationError")}"))

        ' Deleting one form's errors leaves the other form's errors in place, so the payer drops
        ' to one error and only 1099-NEC remains in the form box.
        errors.DeleteErrors(payer("Id"), "1099-MISC")
        Assert.Empty(errors.GetErrorList(payer("Id"), "1099-MISC").Rows)
        Assert.Equal({"1099-NEC"}, errors.GetFormTypes(payer("Id")).Rows.Cast(Of DataRow)().Select(Function(r) r("FileType").ToString()))
        Assert.Equal("Payer Co (1)", errors.GetFilerAndErrCount().Rows(0)("FilerAndErrCount"))
    End Sub

    <Fact>
    Public Sub OverwriteReplacesWhatAddKeeps()
        Import(New ExcelImport1099MiscVm(_filer), Template("1099-MISC", Payee("111-22-3333", "Smith", "100")), add:=True)

        Dim again = Template("1099-MISC", Payee("111-22-3333", "Smyth", "200"))
        ' A second Add with the same TIN creates another form under the existing recipient. The
        ' new last name is not applied, so both rows still show the first name.
        Import(New ExcelImport1099MiscVm(_filer), again, add:=True)
        Assert.Equal({"Smith:100.00", "Smith:200.00"}, MiscForms().Rows.Cast(Of DataRow)().Select(Function(r) r("PersNameLast").ToString() & ":" & CDec(r("AmtRent")).ToString("0.00")))

        ' Overwrite with the same file removes both earlier forms and leaves a single recipient,
        ' now carrying the file's last name.
        Import(New ExcelImport1099MiscVm(_filer), again, add:=False)
        Assert.Equal({"Smyth:200.00"}, MiscForms().Rows.Cast(Of DataRow)().Select(Function(r) r("PersNameLast").ToString() & ":" & CDec(r("AmtRent")).ToString("0.00")))
        Assert.Equal(1, Query("SELECT COUNT(*) FROM Recipient WHERE FilerId = @FilerId", New SQLiteParameter("@FilerId", _filer.Id)).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub AnotherFormsTemplateIsRefused()
        Dim data As New DataTable
        ' A 1099-NEC template lacks columns the 1099-MISC import requires, so GetExcelData returns
        ' a "Missing columns" message instead of an empty string.
        Assert.Contains("Missing columns", New ExcelImport1099MiscVm(_filer).GetExcelData(Template("1099-NEC", Payee("111-22-3333", "Smith", "")), 10, data))
    End Sub

End Class
