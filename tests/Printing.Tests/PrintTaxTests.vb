Imports System.Configuration
Imports System.Data.SQLite
Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>
''' The Print Tax Forms job through its view models on a fresh copy of the shipped database,
''' taking the lists' rows the way TaxPrint does (column 0 the recipient, the last two characters of
''' column 1 the form).
''' </summary>
Public Class PrintTaxTests

    Public Sub New()
        Dim folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "Database", "DataFile"))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "DataFile", "TaxSoftware_2020.db"), Path.Combine(folder, "Database", "DataFile", "TaxSoftware_2020.db"))
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
        ' Set before any print so that no viewer is opened for the generated PDFs. The tests read
        ' each PDF through LastPdfPath instead.
        PrintTaxForms.OpenViewer = False
        ' Fixed Ids let the tests pass payer "1" and recipients 1 and 2 directly. TINs are stored
        ' encrypted, as the program stores them.
        Run("INSERT INTO BusinessEntity (Id, EntityName1, TaxId, AddressStreetLine1, AddressCity, AddressStateOrProvince, AddressPostalCode, AddressCountryCode) VALUES
             (1, 'Acme Payer Inc', @PayerTin, '1 Main St', 'Springfield', 'IL', '62701', 'US'),
             (2, 'Ann Alder', @AnnTin, '2 Oak Ave', 'Dover', 'DE', '19901', 'US'),
             (3, 'Bob Birch', @BobTin, '3 Elm Rd', 'Salem', 'OR', '97301', 'US');
             INSERT INTO Filer (Id, FilerEntityId) VALUES (1, 1);
             INSERT INTO Recipient (Id, RecipientEntityId, FilerId) VALUES (1, 2, 1), (2, 3, 1);",
            New SQLiteParameter("@PayerTin", DataEncryption.Encrypt("12-3456789")), New SQLiteParameter("@AnnTin", DataEncryption.Encrypt("111-22-3333")),
            New SQLiteParameter("@BobTin", DataEncryption.Encrypt("444-55-6666")))
    End Sub

    Private Shared Sub Run(sql As String, ParamArray parameters As SQLiteParameter())
        DbUtils.ExecuteSqLiteNonQuery(ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString(), sql, parameters)
    End Sub

    Private Shared Function Keys(list As ListBox) As List(Of String())
        ' Each list row becomes {recipient Id, form code}: column 0 as text, plus the last two
        ' characters of column 1 trimmed of spaces.
        Return list.Items.Cast(Of DataRowView).Select(Function(r) {r(0).ToString(), Trim(StringUtil.GetRight(r(1).ToString(), 2))}).ToList()
    End Function

    Private Shared Function PdfText(path As String) As String
        ' pdftotext with -layout writes the text to standard output ("-") while keeping page
        ' positions and line breaks, which the W-2, 1096 and W-3 assertions match on. The tool
        ' must be on PATH.
        Dim start As New ProcessStartInfo("pdftotext", "-layout """ & path & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(start)
            Dim text = p.StandardOutput.ReadToEnd()
            ' Output is read to the end before waiting, so a full pipe cannot leave the child
            ' process blocked.
            p.WaitForExit()
            Return text
        End Using
    End Function

    <Fact>
    Public Sub CopyBOfTwo1099Misc_PrintsBothRecipientsValuesAndMarksThemPrinted()
        ' Each recipient has one amount and leaves the other NULL.
        Run("INSERT INTO IrsFormData1099Misc (RecipientId, AmtRent, AmtRoyalties) VALUES (1, 1234.56, NULL), (2, NULL, 777.00);")
        Dim vm As New PrintTax1099Misc(Nothing)
        Dim payees As New ListBox With {.BindingContext = New BindingContext}, printed As New ListBox With {.BindingContext = New BindingContext}
        ' Fills the unprinted list (payees) and the printed list. The same call after
        ' SetPrinted99Misc must move both recipients across.
        vm.PopulateRecipientsForPrinting(1, payees, printed, "1099-MISC", "TIN", "", False, 2, False)
        Dim chosen = Keys(payees)
        Assert.Equal(2, chosen.Count)
        Assert.Equal(0, printed.Items.Count)

        For Each key In chosen
            ' Each chosen pair is queued first, and a single Print1099Misc call then renders all
            ' of them into one PDF.
            vm.Prepare1099Misc("1", key(0), key(1))
        Next
        ' Called before printing, this limits the TIN to its last four digits. The test checks
        ' that "3333" appears and that the full TIN does not.
        vm.PrintLast4Ssn()
        vm.Print1099Misc("View", "B", "0", "0", "0", "Laser Generated")
        For Each key In chosen
            ' Marking forms as printed is a separate step from printing. Without it, the second
            ' population would still list both recipients as unprinted.
            vm.SetPrinted99Misc(key(0), key(1))
        Next

        Dim text = PdfText(vm.LastPdfPath)
        Assert.Contains("Ann Alder", text)
        Assert.Contains("Bob Birch", text)
        Assert.Contains("1,234.56", text)
        Assert.Contains("777.00", text)
        Assert.Contains("3333", text)
        Assert.DoesNotContain("111-22-3333", text)
        vm.PopulateRecipientsForPrinting(1, payees, printed, "1099-MISC", "TIN", "", False, 2, False)
        Assert.Equal(0, payees.Items.Count)
        Assert.Equal(2, printed.Items.Count)
    End Sub

    <Fact>
    Public Sub W2_PrintsItsStateAndTheEmployersStateId_AndAPersonsNameInItsFields()
        ' The entity name is cleared so that the recipient is printed from its person-name parts.
        Run("UPDATE BusinessEntity SET EntityName1 = NULL, PersNameFirst = 'Ann', PersNameMiddle = 'Q', PersNameLast = 'Alder' WHERE Id = 2;
             INSERT INTO IrsFormDataW2 (RecipientId, AmtWages, StateCode1, StateId1, AmtStateWages1) VALUES (1, 5000, 'TN', '12345678', 4321);")
        Dim vm As New PrintTaxW2(Nothing)
        Dim payees As New ListBox With {.BindingContext = New BindingContext}, printed As New ListBox With {.BindingContext = New BindingContext}
        vm.PopulateRecipientsForPrinting(1, payees, printed, "W-2", "TIN", "", False, 2, False)
        For Each key In Keys(payees)
            vm.PrepareW2("1", key(0), key(1))
        Next
        vm.PrintW2("2UP", "View", "B", "0", "0", "0", "Laser Generated")

        Dim text = PdfText(vm.LastPdfPath)
        ' State wages of 4321 print with a thousands separator and two decimals.
        Assert.Contains("4,321.00", text)
        Assert.Contains("TN", text)
        Assert.Contains("12345678", text)
        ' The SSN and the first name share one line, while the middle initial and last name appear
        ' on the line after the suffix field's label. The name parts therefore land in separate
        ' fields.
        Assert.Matches("111-22-3333 +Ann\n", text)
        Assert.Matches("Employees_suffix_\n +Q +Alder\n", text)
    End Sub

    <Fact>
    Public Sub FormWithoutPrintClass_PrintsItsBoxesAndValues_WithTotalsOfTheCombinedForms()
        ' 1099-A has no print class (see the last test), so its values print under box captions.
        ' The second row's NULL date is left empty.
        Run("INSERT INTO IrsFormData1099A (RecipientId, AmtBalance, AmtFairMarket, AcquisitionDate) VALUES (1, 2500.00, 250.00, '2020-07-07 00:00:00'), (2, 1500.00, 150.00, NULL);")
        Dim vm As New PrintTax1099A(Nothing)
        vm.Prepare1099A("1", "1", "01")
        vm.Prepare1099A("1", "2", "01")
        ' Combining both recipients and then printing totals adds a totals section: 2,500 + 1,500
        ' = 4,000 balance and 250 + 150 = 400 fair market.
        vm.Combined1099A("1", "1", "01")
        vm.Combined1099A("1", "2", "01")
        vm.PrintTotal("1", New PrintTaxForms().ValueOfTransIdForTotals)
        vm.Print1099A("View", "C", "0", "0", "0", "Laser Generated")

        Dim text = PdfText(vm.LastPdfPath)
        Assert.Contains("Form 1099-A Copy C", text)
        Assert.Contains("Balance: 2,500.00", text)
        Assert.Contains("Fair Market: 150.00", text)
        Assert.Contains("Balance: 4,000.00", text)
        Assert.Contains("Fair Market: 400.00", text)
        ' The stored '2020-07-07 00:00:00' is printed as the date alone.
        Assert.Contains("Acquisition Date: 07/07/2020", text)
        Assert.DoesNotContain("00:00:00", text)
    End Sub

    <Fact>
    Public Sub Printed1096_ShowsThe1096ScreensTotals_LeavingOutQualifiedDividends()
        ' The 1096 total is dividends plus capital gains: 1500.25 + 2750.40 + 1234.56 + 987.65 =
        ' 6472.86. Also adding the qualified dividends (3300.30) would give 9773.16, which must
        ' not appear. Withholding is 10 + 5 = 15.
        Run("INSERT INTO IrsFormData1099Div (RecipientId, AmtTotalDividends, AmtQualifiedDividends, AmtTotalCapital, AmtFederalTax) VALUES (1, 1500.25, 1200.10, 1234.56, 10.00), (2, 2750.40, 2100.20, 987.65, 5.00);")
        Dim screen = New IrsForm1096Vm().RetrieveTaxData("IrsFormData1099Div", 1).Rows(0)
        ' The 1096 screen's TotalAmount must equal the printed total.
        Assert.Equal(6472.86D, CDec(screen("TotalAmount")))
        Dim vm As New PrintTax1096(Nothing)
        vm.Prepare1096ByMethod("1", "IrsFormData1099Div", 2, 0)
        vm.Print1096("View", "A", "0", "0", "Laser Generated")

        Dim text = PdfText(vm.LastPdfPath)
        Assert.Contains("6,472.86", text)
        Assert.Contains("Federal Tax Withheld: 15.00", text)
        Assert.Contains("Total Form Count: 2" & vbLf, text)
        Assert.DoesNotContain("9,773.16", text)
    End Sub

    <Fact>
    Public Sub PrintedW3_ShowsSumsOfWholeDollarW2sAsAmounts_AndTheW2CountAsACount()
        ' Whole-dollar sums print as amounts with cents: 60,000 + 82,000 = 142,000 wages and
        ' 10,000 + 15,000 = 25,000 withheld. The W-2 count prints as the bare number 2.
        Run("INSERT INTO IrsFormDataW2 (RecipientId, AmtWages, AmtFedIncomeTWH) VALUES (1, 60000, 10000), (2, 82000, 15000);")
        Dim vm As New PrintTaxW3(Nothing)
        vm.PrepareW3ByFilerByState("1", "", "")
        vm.PrintW3("View", "A", "0", "0", "Laser Generated")

        Dim text = PdfText(vm.LastPdfPath)
        Assert.Contains("Wages: 142,000.00", text)
        Assert.Contains("Fed Income TWH: 25,000.00", text)
        Assert.Contains("W2 Num: 2" & vbLf, text)
    End Sub

    <Fact>
    Public Sub AlignmentSaved_IsReadBackForTheNextPrint()
        Dim saving As New PrintTaxForms
        ' A second save for the same form replaces the first. A fresh PrintTaxForms reads back
        ' only the latest values, and the list holds one row.
        saving.UpdateAlignment("1099-NEC", "0.50 Line Down", "0.25 Column Right", "0.00 Line")
        saving.UpdateAlignment("1099-NEC", "0.75 Line Up", "0.25 Column Right", "0.25 Line Down")

        Dim vm As New PrintTaxForms
        Assert.Equal("1099-NEC;0.75 Line Up;0.25 Column Right;0.25 Line Down", vm.DisplayAlignment("1099-NEC"))
        Assert.Equal(1, vm.FormAlignmentList().Rows.Count)
        ' A form that was never aligned gives an empty string.
        Assert.Equal(String.Empty, vm.DisplayAlignment("1099-MISC"))
    End Sub

    <Fact>
    Public Sub PrintClass_IsChosenByFormYearCopyAndPaper()
        ' Reads the TemplateFileName of the class's one PrintAttribute. Single throws if a class
        ' carries none or several.
        Dim template = Function(t As Type) t.GetCustomAttributes(GetType(FireFormInterfaces.PrintAttribute), False).Cast(Of FireFormInterfaces.PrintAttribute)().Single().TemplateFileName
        ' For copy B the last argument chooses between two templates, while copy A has its own
        ' template.
        Assert.Equal("5111_LMB-1099MISC-2020_Output.pdf", template(PrintTax1099Misc.FindPrintClass("1099-MISC", 2020, "B", True)))
        Assert.Equal("5111_LMB-1099MISC-2020_FrVwng.pdf", template(PrintTax1099Misc.FindPrintClass("1099-MISC", 2020, "B", False)))
        Assert.Equal("5110_LMA-1099MISC-2020_CopyA_Output.pdf", template(PrintTax1099Misc.FindPrintClass("1099-MISC", 2020, "A", False)))
        Assert.Equal("5143_LRD1-1099R-2020-OUTPUT.pdf", template(PrintTax1099R.FindPrintClass("1099-R", 2020, "D", True)))
        Assert.Equal("5205_L4UP-W2-2020_OUTPUT.pdf", template(PrintTaxW2.FindPrintClass("W-2", 2020, "4UP", False)))
        ' No class matches the year 2021, and 1099-A has no class at all, so Nothing comes back in
        ' both cases.
        Assert.Null(PrintTax1099Misc.FindPrintClass("1099-MISC", 2021, "B", True))
        Assert.Null(PrintTax1099A.FindPrintClass("1099-A", 2020, "B", False))
    End Sub

End Class
