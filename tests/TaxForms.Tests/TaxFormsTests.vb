Imports System.Data.SQLite
Imports System.IO
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.View
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

' The view models read the connection string "TaxSoftwareConnection" (|DataDirectory|), which each
' test points at its own copy of the shipped database; the copies must not be swapped mid-test.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Saving, reading back, correcting, voiding and deleting a recipient's form, and the 1096 and W-3
''' totals over saved forms, as the data-entry controls drive the view models.
''' </summary>
Public Class TaxFormsTests

    ''' <summary>
    ''' Connection string to this test's copy of the database, used by the helpers and by assertions
    ''' that query it directly.
    ''' </summary>
    Private ReadOnly _connection As String
    ''' <summary>
    ''' Row id of the Filer inserted in the constructor; every view model here loads its payer by
    ''' it.
    ''' </summary>
    Private ReadOnly _filerId As Integer
    ''' <summary>
    ''' Row id of the Recipient inserted in the constructor, linked to that filer.
    ''' </summary>
    Private ReadOnly _recipientId As Integer

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from a fresh copy of the
    ''' shipped database holding one added filer and one added recipient.
    ''' </summary>
    Public Sub New()
        ' A GUID in N format makes the folder unique, so copies made for earlier tests never
        ' collide.
        Dim folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        ' Database\DataFile is recreated under the new folder, the same layout the shipped
        ' database has under the test binaries.
        Directory.CreateDirectory(Path.Combine(folder, "Database", "DataFile"))
        Dim db = Path.Combine(folder, "Database", "DataFile", "TaxSoftware_2020.db")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "DataFile", "TaxSoftware_2020.db"), db)
        ' Makes |DataDirectory| in the view models' connection string resolve to the new folder,
        ' so they open this copy.
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
        _connection = "data source=" & db
        ' The filer must be added first: the recipient's insert binds @FilerId to _filerId, which
        ' is still 0 during this call.
        _filerId = AddEntity("INSERT INTO Filer (FilerEntityId) VALUES (@Id)", "Acme Payroll", "", "12-3456789")
        ' The recipient has only a last name and an SSN-shaped TIN, while the filer has only a
        ' company name and an EIN-shaped one.
        _recipientId = AddEntity("INSERT INTO Recipient (RecipientEntityId, FilerId) VALUES (@Id, @FilerId)", "", "Smith", "123-45-6789")
    End Sub

    ''' <summary>A business entity (its TIN stored encrypted) and the Filer or Recipient row insert makes of it.</summary>
    Private Function AddEntity(insert As String, company As String, lastName As String, tin As String) As Integer
        ' Inserts the entity and reads last_insert_rowid in the same batch, whose value is the
        ' first cell of the first result table; both entities get IsTaxIdSSN 0 and the same US
        ' address fields.
        Dim entityId = CInt(DbUtils.ExecuteSqLiteDataset(_connection,
            "INSERT INTO BusinessEntity (EntityName1, PersNameLast, TaxId, IsTaxIdSSN, AddressCountryCode, AddressStateOrProvince, AddressCity) " &
            "VALUES (@Name, @Last, @Tin, 0, 'US', 'TX', 'Austin'); SELECT last_insert_rowid();",
            {New SQLiteParameter("@Name", company), New SQLiteParameter("@Last", lastName), New SQLiteParameter("@Tin", DataEncryption.Encrypt(tin))}).Tables(0).Rows(0)(0))
        ' The caller's insert gets the same last_insert_rowid suffix; @Id and @FilerId are always
        ' passed, and the filer's insert leaves @FilerId unused.
        Return CInt(DbUtils.ExecuteSqLiteDataset(_connection, insert & "; SELECT last_insert_rowid();", {New SQLiteParameter("@Id", entityId), New SQLiteParameter("@FilerId", _filerId)}).Tables(0).Rows(0)(0))
    End Function

    ''' <summary>
    ''' Returns the first column of the first row, and a query with no rows throws rather than
    ''' returning Nothing; SQLite COUNT comes back as Long, hence the 0L and 1L in the assertions.
    ''' </summary>
    Private Function Scalar(sql As String) As Object
        Return DbUtils.ExecuteSqLiteDataset(_connection, sql).Tables(0).Rows(0)(0)
    End Function

    ''' <summary>
    ''' Saves a 1099-MISC the way the entry screen does: payer, then recipient, then the boxes, then
    ''' UpdateTaxData, whose empty result means no validation errors. The view model is returned so
    ''' callers can read its TransId.
    ''' </summary>
    Private Function SaveMisc(rents As String, federal As String) As IrsForm1099MiscVm
        Dim vm As New IrsForm1099MiscVm()
        vm.RetrievePayerData(_filerId)
        vm.RetrieveRecipientData(_recipientId, _filerId)
        vm.Rents = rents
        vm.FederalTaxWithheld = federal
        ' A state code is always set; it is read back from the StateCode01 column.
        vm.StateCode1 = "TX"
        Assert.Empty(vm.UpdateTaxData())
        Return vm
    End Function

    <Fact>
    Public Sub RecipientForm_SavedReadCorrectedVoidedAndDeleted()
        ' A blank federal withholding amount is accepted on save.
        Dim vm = SaveMisc("1,234.50", "")
        ' The form list hands the id back as a number (DataList's transaction id).
        Assert.Equal("01", vm.TransId)
        ' DtFiler is read through the class, not the instance, because RetrievePayerData fills
        ' shared payer data.
        Assert.Equal("Acme Payroll", BaseIrsFormVm.DtFiler.Rows(0)("EntityName1"))

        ' A fresh view model reads the row back, so the values come from the database rather than
        ' from the instance that saved them.
        Dim read As New IrsForm1099MiscVm()
        Dim dt = read.RetrieveTaxData(_recipientId, _filerId, vm.TransId)
        Assert.Equal(1, dt.Rows.Count)
        ' The text 1,234.50 is stored as the number 1234.5, with the group separator dropped.
        Assert.Equal(1234.5D, CDec(dt.Rows(0)("AmtRent")))
        Assert.Equal("TX", dt.Rows(0)("StateCode01"))
        Assert.Equal("Smith", dt.Rows(0)("PersNameLast"))
        ' The TIN column holds encrypted text; decrypting it gives the recipient's TIN from the
        ' constructor.
        Assert.Equal("123-45-6789", DataEncryption.Decrypt(dt.Rows(0)("TaxId").ToString()))
        Assert.Equal(_recipientId, CInt(dt.Rows(0)("Id")))
        ' A save through UpdateTaxData marks the form as finished.
        Assert.True(CBool(dt.Rows(0)("IsFinished")))

        ' Correcting and voiding go through the same UpdateTaxData; the count staying at 1 shows
        ' it rewrites the existing row instead of adding one.
        read.IsCorrected = True
        read.IsVoid = True
        read.Rents = "1,000.00"
        Assert.Empty(read.UpdateTaxData())
        Assert.Equal(1L, Scalar("SELECT COUNT(1) FROM IrsFormData1099Misc"))
        dt = read.RetrieveTaxData(_recipientId, _filerId, vm.TransId)
        Assert.Equal(1000D, CDec(dt.Rows(0)("AmtRent")))
        Assert.True(CBool(dt.Rows(0)("IsCorrected")))
        Assert.True(CBool(dt.Rows(0)("IsVoid")))

        read.Delete()
        Assert.Equal(0L, Scalar("SELECT COUNT(1) FROM IrsFormData1099Misc"))
        ' After the delete, reading the same TransId gives an empty table, not an error.
        Assert.Equal(0, read.RetrieveTaxData(_recipientId, _filerId, vm.TransId).Rows.Count)
        ' The second save after the delete gets 02, so numbering does not count the deleted form.
        SaveMisc("10.00", "")
        Assert.Equal("02", SaveMisc("20.00", "").TransId)
    End Sub

    ''' <summary>
    ''' Every other recipient form saves an amount box (and a date box where the form has one)
    ''' through its own view model and reads it back from its own table's column.
    ''' </summary>
    <Theory>
    <InlineData("IrsForm1099NecVm", "NonEmployeeCompensation", "AmtNonECompensation")>
    <InlineData("IrsForm1099DivVm", "TotalDividends", "AmtTotalDividends")>
    <InlineData("IrsForm1099IntVm", "InterestIncome", "InterestIncome")>
    <InlineData("IrsForm1099BVm", "AmtProceeds", "AmtProceeds", "DateSold", "DateSold")>
    <InlineData("IrsForm1099CVm", "AmtDebt", "AmtDebt", "EventDate", "EventDate")>
    <InlineData("IrsForm1099AVm", "AmtBalance", "AmtBalance", "AcquisitionDate", "AcquisitionDate")>
    <InlineData("IrsForm1099CapVm", "AmtAggregate", "AmtAggregate", "ExchangeDate", "ExchangeDate")>
    <InlineData("IrsForm1099GVm", "AmtUnemployment", "AmtUnemployment")>
    <InlineData("IrsForm1099LtcVm", "AmtGrossBenefits", "AmtGrossBenefits", "DateCertified", "DateCertified")>
    <InlineData("IrsForm1099OidVm", "AmtOriginalIssue", "AmtOriginalIssue")>
    <InlineData("IrsForm1099PatrVm", "AmtPatronage", "AmtPatronage")>
    <InlineData("IrsForm1099QVm", "AmtGrossDistribution", "AmtGrossDistribution")>
    <InlineData("IrsForm1099RVm", "AmtGrossDistribution", "AmtGrossDistribution", "PaymentDate", "PaymentDate")>
    <InlineData("IrsForm1099SVm", "AmtGrossProceeds", "AmtGrossProceeds", "ClosingDate", "ClosingDate")>
    <InlineData("IrsForm1099SaVm", "AmtGrossDistribution", "AmtGrossDistribution")>
    <InlineData("IrsForm1098Vm", "Mortage", "AmtMortgageInterest", "Origination", "OriginationDate")>
    <InlineData("IrsForm1098EVm", "AmtLoanInterest", "AmtLoanInterest")>
    <InlineData("IrsForm1098TVm", "AmtTuition", "AmtTuition")>
    <InlineData("IrsForm3921Vm", "AmtExercisePrice", "AmtExercisePrice", "DateExercised", "DateExercised")>
    <InlineData("IrsForm3922Vm", "AmtFMVExercise", "AmtFMVExercise", "DateTransferred", "DateTransferred")>
    <InlineData("IrsForm5498Vm", "AmtIraContributions", "AmtIraContributions", "DateRmd", "DateRMD")>
    <InlineData("IrsForm5498EsaVm", "AmtESA", "AmtESA")>
    <InlineData("IrsForm5498SaVm", "AmtTotalContributions", "AmtTotalContributions")>
    <InlineData("IrsFormW2Vm", "Wages", "AmtWages")>
    <InlineData("IrsFormW2CVm", "WagesCorrect", "WagesCorrect")>
    <InlineData("IrsFormW2GVm", "AmtReportWinnings", "AmtReportWinnings", "DateWon", "DateWon")>
    <InlineData("IrsForm1095BVm", Nothing, Nothing, "L17Dob", "L23_Dob")>
    <InlineData("IrsForm1095CVm", "ContributionAllMonths", "ContributionAllMonths", "L17_Dob", "L17_Dob")>
    Public Sub RecipientForm_SavesAndReadsBackItsOwnBoxes(form As String, amount As String, amountColumn As String, Optional dateBox As String = Nothing, Optional dateColumn As String = Nothing)
        ' throwOnError True turns a misspelt view model name in the InlineData into an exception
        ' rather than a null type.
        Dim type = GetType(BaseIrsFormVm).Assembly.GetType("LanraNix.TaxSoftware.ViewModel." & form, True)
        ' Each view model is built through a one-argument constructor that is given Nothing.
        Dim vm = CType(Activator.CreateInstance(type, {Nothing}), BaseIrsFormVm)
        vm.RetrievePayerData(_filerId)
        vm.RetrieveRecipientData(_recipientId, _filerId)
        ' CallByName with Let sets the property named in the data; rows with Nothing, such as the
        ' 1095-B's amount, skip that box.
        If amount IsNot Nothing Then CallByName(vm, amount, CallType.Let, "1,234.50")
        ' Dates are typed as month/day/year text.
        If dateBox IsNot Nothing Then CallByName(vm, dateBox, CallType.Let, "03/15/2020")
        Assert.Empty(vm.UpdateTaxData())

        ' Read back through a second instance, so the stored column, not the property, is checked.
        Dim dt = CType(Activator.CreateInstance(type, {Nothing}), BaseIrsFormVm).RetrieveTaxData(_recipientId, _filerId, vm.TransId)
        Assert.Equal(1, dt.Rows.Count)
        If amount IsNot Nothing Then Assert.Equal(1234.5D, CDec(dt.Rows(0)(amountColumn)))
        ' #3/15/2020# is a VB date literal, always month first, so it matches the 03/15/2020 typed
        ' in.
        If dateBox IsNot Nothing Then Assert.Equal(#3/15/2020#, CDate(dt.Rows(0)(dateColumn)))
    End Sub

    ''' <summary>Cancel in the form list empties the form being edited, whatever its type; needs a display.</summary>
    <Fact>
    Public Sub FormList_CancelEmptiesTheHostedFormOfItsType()
        ' DataList is looked up by name in the assembly that holds the open generic
        ' IrsFormEntryUc.
        Dim type = GetType(IrsFormEntryUc(Of )).Assembly.GetType("LanraNix.TaxSoftware.View.DataList", True)
        ' The list is made for the 1099-NEC, so New hosts an IrsForm1099NecUc in its field
        ' IrsForm1099NecUc1.
        Using list = CType(Activator.CreateInstance(type, New MdiHostVm(), IrsFormType.Form1099Nec), Form)
            list.Show()
            Dim find = Function(name As String) list.Controls.Find(name, True).Single()
            ' A company entry is chosen first, then New opens an empty form in the hosted control.
            CType(find("cboCompany"), ComboBox).SelectedIndex = 1
            CType(find("cmdNew"), Button).PerformClick()
            ' The hosted control is read by name from the list's public field.
            Dim nec = CType(type.GetField("IrsForm1099NecUc1").GetValue(list), IrsForm1099NecUc)
            nec.txtNonEmployeeCompensation.Text = "500.00"
            CType(find("CmdCancel"), Button).PerformClick()
            ' Cancel clears the typed amount on the same control instance that was edited.
            Assert.Equal("", nec.txtNonEmployeeCompensation.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The placeholder MM/DD/YYYY in L18Dob passes validation and is stored as NULL in L24_Dob, the
    ''' column this test reads back.
    ''' </summary>
    <Fact>
    Public Sub Form1095B_TakesTheDateHintOfAnEmptyBirthDateAsNoDate()
        Dim vm As New IrsForm1095BVm()
        vm.RetrievePayerData(_filerId)
        vm.RetrieveRecipientData(_recipientId, _filerId)
        vm.L17FirstName = "Ann"
        vm.L18Dob = "MM/DD/YYYY"
        Assert.Empty(New Validator1095B().Valid(vm))
        Assert.Empty(vm.UpdateTaxData())
        Assert.IsType(Of DBNull)(Scalar("SELECT L24_Dob FROM IrsFormData1095B"))
    End Sub

    ''' <summary>
    ''' Two 1099-MISC forms give rents of 100.00 + 200.25 = 300.25, withholding of 10.00 + 20.00 =
    ''' 30.00, and a count of two forms.
    ''' </summary>
    <Fact>
    Public Sub Form1096_TotalsTheSavedFormsOfItsType()
        SaveMisc("100.00", "10.00")
        SaveMisc("200.25", "20.00")
        ' Contact name and email are set because the 1096 validator requires both, as
        ' ValidatorTests shows.
        Dim vm As New IrsForm1096Vm() With {.ContactName = "Pat Lee", .ContactEmail = "pat@example.com"}
        vm.RetrievePayerData(_filerId)

        ' Totals are taken per form table, named in the first argument; a table with no saved
        ' forms for the filer gives no rows at all, not a row of zeros.
        Dim dt = vm.RetrieveTaxData("IrsFormData1099Misc", _filerId)
        Assert.Equal(2L, CLng(dt.Rows(0)("totalForms")))
        Assert.Equal(300.25D, CDec(dt.Rows(0)("TotalAmount")))
        Assert.Equal(30D, CDec(dt.Rows(0)("FederalIncomeTaxWithheld")))
        Assert.Equal(0, vm.RetrieveTaxData("IrsFormData1099Int", _filerId).Rows.Count)

        ' Saving with the table name stores one 1096 row for the filer, holding the totals and
        ' that form kind's IsFiled flag.
        Assert.Empty(vm.UpdateTaxData("IrsFormData1099Misc"))
        Dim saved = DbUtils.ExecuteSqLiteDataset(_connection, "SELECT * FROM IrsFormData1096 WHERE FilerId = @FilerId", {New SQLiteParameter("@FilerId", _filerId)}).Tables(0)
        Assert.Equal(1, saved.Rows.Count)
        Assert.Equal(2L, CLng(saved.Rows(0)("TotalFormCount")))
        Assert.Equal(300.25D, CDec(saved.Rows(0)("TotalReportedAmount")))
        Assert.True(CBool(saved.Rows(0)("IsFiled1099Misc")))
        Assert.Equal("Pat Lee", saved.Rows(0)("yP_CONTACT"))
        ' An empty table name is refused with errors.
        Assert.NotEmpty(vm.UpdateTaxData(""))
    End Sub

    ''' <summary>
    ''' Two W-2s give wages of 1,000 + 2,500 = 3,500 and federal tax of 100 each = 200; only the
    ''' code D amounts, 50 each, make SumDeferred 100, and the code C amounts of 7 do not count.
    ''' </summary>
    <Fact>
    Public Sub FormW3_TotalsTheSavedW2s()
        For Each wages In {"1,000.00", "2,500.00"}
            Dim w2 As New IrsFormW2Vm()
            ' The W-2 loads only recipient data here, with the filer passed as
            ' RetrieveRecipientData's second argument.
            w2.RetrieveRecipientData(_recipientId, _filerId)
            w2.Wages = wages
            w2.FedTax = "100"
            w2.CodeA = "D" : w2.AmtA = "50"
            w2.CodeB = "C" : w2.AmtB = "7"
            w2.StateCode1 = "TX" : w2.StateWages1 = wages
            Assert.Empty(w2.UpdateTaxData())
        Next
        Dim vm As New IrsFormW3Vm()
        vm.RetrievePayerData(_filerId)
        ' With 2 as the second argument both W-2s are summed; with 0, as below, the count is 0.
        Dim dt = vm.RetrieveTaxData(_filerId, 2, "", "")
        Assert.Equal(2L, CLng(dt.Rows(0)("W2Num")))
        Assert.Equal(3500D, CDec(dt.Rows(0)("SumWages")))
        Assert.Equal(200D, CDec(dt.Rows(0)("SumFedIncomeTWH")))
        Assert.Equal(100D, CDec(dt.Rows(0)("SumDeferred")))
        Assert.Equal(0L, CLng(vm.RetrieveTaxData(_filerId, 0, "", "").Rows(0)("W2Num")))

        ' The state list starts with an All row, then has one row per state found on the W-2s,
        ' holding their summed state wages.
        vm.RetrieveTaxStates(_filerId, 2)
        Assert.Equal({"All", "TX"}, vm.DtTaxStates.Rows.Cast(Of DataRow).Select(Function(r) r("StateCode").ToString()).ToArray())
        Assert.Equal(3500D, CDec(vm.DtTaxStates.Rows(1)("StateWages")))

        ' Kind of payer 941 is saved as is941 true, and the kinds left unset are saved as false.
        vm.ControlNo = "C-1"
        vm.KindOfPayer = "941"
        vm.Wages = "3,500.00"
        Assert.Empty(vm.UpdateTaxData())
        ' A second save still leaves only one W-3 row for the filer.
        Assert.Empty(vm.UpdateTaxData())
        Dim saved = DbUtils.ExecuteSqLiteDataset(_connection, "SELECT * FROM IrsFormDataW3 WHERE FilerId = @FilerId", {New SQLiteParameter("@FilerId", _filerId)}).Tables(0)
        Assert.Equal(1, saved.Rows.Count)
        Assert.Equal("C-1", saved.Rows(0)("ControlNo"))
        Assert.True(CBool(saved.Rows(0)("is941")))
        Assert.False(CBool(saved.Rows(0)("isMilitary")))
    End Sub

End Class

''' <summary>One rule of each form family's validator that turns a bad entry away.</summary>
Public Class ValidatorTests

    ''' <summary>
    ''' Rents of 12a are not a number, and state tax without a state code is flagged, while 1,000.00
    ''' in Royalties passes.
    ''' </summary>
    <Fact>
    Public Sub Form1099_RejectsAnAmountThatIsNoNumberAndStateTaxWithoutState()
        Dim vm As New IrsForm1099MiscVm() With {.Rents = "12a", .StateTaxWithheld1 = "5.00", .Royalties = "1,000.00"}
        Dim errors = New Validator1099Misc().Valid(vm)
        Assert.Equal({"Rents", "StateCode1"}, errors.Keys.OrderBy(Function(k) k).ToArray())
        ' An empty amount passes, but Texas is still refused as a state code.
        vm.Rents = "" : vm.StateCode1 = "Texas"
        Assert.Equal({"StateCode1"}, New Validator1099Misc().Valid(vm).Keys.ToArray())
    End Sub

    <Fact>
    Public Sub Form1099R_NeedsItsDistributionCode()
        ' A new 1099-R with no distribution code is refused; code 7 alone clears every error.
        Assert.True(New Validator1099R().Valid(New IrsForm1099RVm()).ContainsKey("DistributionCode"))
        Assert.Empty(New Validator1099R().Valid(New IrsForm1099RVm() With {.DistributionCode = "7"}))
    End Sub

    <Fact>
    Public Sub FormW2G_RejectsADateThatIsNoDate()
        ' Month 13 and day 45 do not form a date.
        Assert.True(New ValidatorW2G().Valid(New IrsFormW2GVm() With {.DateWon = "13/45/2020"}).ContainsKey("DateWon"))
    End Sub

    <Fact>
    Public Sub FormW2_KeepsSocialSecurityWithinTheWageBase()
        ' Wages of 137,000 plus tips of 800 make 137,800, which is flagged under SsWages.
        Dim vm As New IrsFormW2Vm() With {.SsWages = "137,000.00", .SsTips = "800.00"}
        Assert.True(New W2Validator().Valid(vm).ContainsKey("SsWages"))
        ' At 137,700 the pair passes, leaving only the 9,000.00 social security tax flagged.
        vm.SsTips = "700.00"
        vm.SsTax = "9,000.00"
        Assert.Equal({"SsTax"}, New W2Validator().Valid(vm).Keys.ToArray())
    End Sub

    <Fact>
    Public Sub FormW3_NeedsTheKindOfPayer()
        Assert.True(New W3Validator().Valid(New IrsFormW3Vm()).ContainsKey("KindOfPayer"))
    End Sub

    <Fact>
    Public Sub Form1096_NeedsAContactAndAnEmailThatLooksLikeOne()
        ' Validator1096 is called through ValidForm; an email with no @ and a missing contact name
        ' give one error each.
        Dim errors = New Validator1096().ValidForm(New IrsForm1096Vm() With {.ContactEmail = "pat.example.com"})
        Assert.Equal({"ContactEmail", "ContactName"}, errors.Keys.OrderBy(Function(k) k).ToArray())
    End Sub

    <Fact>
    Public Sub Form1094C_RejectsAnEinThatIsNotNineDigits()
        ' 12-34567 has seven digits, while 12-3456789, nine digits with a hyphen, passes.
        Assert.True(New Validator1094C().Valid(New IrsForm1094CVm() With {.ProviderEin = "12-34567"}).ContainsKey("ProviderEin"))
        Assert.Empty(New Validator1094C().Valid(New IrsForm1094CVm() With {.ProviderEin = "12-3456789"}))
    End Sub

End Class
