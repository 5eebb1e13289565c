Imports System.Data.SQLite
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The main window's, payers' and recipients' view models, each test on its own copy of the
''' shipped database (|DataDirectory| of the connection string points at the copy).
''' </summary>
Public Class ViewModelTests
    Implements IDisposable

    ''' <summary>
    ''' The test framework builds a new instance for each test, so every test gets a fresh host and
    ''' its own database copy.
    ''' </summary>
    Private ReadOnly _host As New MdiHostVm
    Private ReadOnly _folder As String
    Private ReadOnly _database As String

    ''' <summary>
    ''' The copy keeps the Database/DataFile layout under a unique folder, because the view models'
    ''' connection string resolves below DataDirectory.
    ''' </summary>
    Public Sub New()
        _folder = Path.Combine(Path.GetTempPath(), "viewmodel-tests-" & Guid.NewGuid().ToString("N"))
        _database = Path.Combine(_folder, "Database", "DataFile", "TaxSoftware_2020.db")
        Directory.CreateDirectory(Path.GetDirectoryName(_database))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "DataFile", "TaxSoftware_2020.db"), _database)
        ' DataDirectory is process-wide, which is why the assembly disables test parallelization:
        ' concurrent tests would repoint each other's view models at another copy.
        AppDomain.CurrentDomain.SetData("DataDirectory", _folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Pooled connections keep the file open, so they are closed first or the folder delete
        ' below could fail on a locked file.
        SQLiteConnection.ClearAllPools()
        Directory.Delete(_folder, True)
    End Sub

    ''' <summary>
    ''' Reaches the copy directly, not through the view models; for INSERT or UPDATE text with no
    ''' result set the helper returns Nothing.
    ''' </summary>
    Private Function Sql(text As String, ParamArray parameters As SQLiteParameter()) As DataTable
        Dim ds = DbUtils.ExecuteSqLiteDataset("data source=" & _database, text, parameters)
        Return If(ds.Tables.Count > 0, ds.Tables(0), Nothing)
    End Function

    ''' <summary>
    ''' Builds an unsaved payer (Id 0) with every field the save path is given here; Saved writes it
    ''' and Id then holds the stored key.
    ''' </summary>
    Private Function NewPayer() As FilerVm
        Dim payer As New FilerVm(_host, 0)
        payer.EntityName1 = "Acme Tools"
        payer.TaxId = "12-3456789"
        payer.OfficeLocationCode = "0001"
        payer.EntityAddress = New AddressInfo With {.AddressLine1 = "1 Main St", .City = "Austin", .StateOrProvince = "TX", .PostalCode = "78701", .CountryCode = "US"}
        payer.Phone.Number = "512-555-0100"
        Return payer
    End Function

    Private Function NewRecipient(payer As FilerVm, first As String, last As String, ssn As String) As RecipientVm
        ' Id 0 makes a new recipient bound to the given payer; IsTaxIdSsn True below has the TIN
        ' treated as an SSN.
        Dim recipient As New RecipientVm(_host, payer, 0)
        recipient.PersonNameFirst = first
        recipient.PersonNameLast = last
        recipient.TaxId = ssn
        recipient.IsTaxIdSsn = True
        recipient.EntityAddress = New AddressInfo With {.AddressLine1 = "2 Oak Ave", .City = "Dallas", .StateOrProvince = "TX", .PostalCode = "75201", .CountryCode = "US"}
        Return recipient
    End Function

    ''' <summary>Saves the payer or recipient, which must give no message.</summary>
    Private Shared Function Saved(Of T As BaseBusinessEntityVm)(vm As T) As T
        ' Update returns the validation messages keyed by field; an empty result is how the tests
        ' know the row was written.
        Assert.Empty(vm.Update())
        Return vm
    End Function

    <Fact>
    Public Sub PayerAndRecipientsAreAddedReadEditedAndDeleted()
        Dim payer = Saved(NewPayer())
        Dim ann = Saved(NewRecipient(payer, "Ann", "Lee", "555-12-3456"))
        Dim bob = Saved(NewRecipient(payer, "Bob", "Ray", "555-12-3457"))

        ' The TIN is stored encrypted, so the screens' lookup by encrypted TIN finds the recipient.
        Assert.Equal(DataEncryption.Encrypt("555-12-3456"), Sql("SELECT TaxId FROM BusinessEntity WHERE Id = @Id", New SQLiteParameter("@Id", ann.BusinessEntityId)).Rows(0)(0))
        ' The lookup takes the already encrypted TIN, so a caller must encrypt before searching.
        Assert.Equal("Lee", New RecipientVm().GetRecipientByTaxId(DataEncryption.Encrypt("555-12-3456"), 0).Rows(0)("PersNameLast"))

        _host.GetFilers()
        Dim readBack = _host.Filers.Single()
        Assert.Equal("0001 - Acme Tools", readBack.LocationAndName)
        Assert.Equal("12-3456789", readBack.TaxId)
        ' Reloading the payer by Id lists its recipients with AllName as first and last name
        ' joined by a space, Ann before Bob.
        Assert.Equal({"Ann Lee", "Bob Ray"}, New FilerVm(_host, payer.Id, String.Empty).Recipients.Select(Function(r) r.AllName).ToArray())

        Dim edited As New RecipientVm(_host, payer, ann.Id)
        edited.EntityAddress.City = "Houston"
        ' Changing a field of the nested address marks the whole recipient dirty, and a successful
        ' Update clears the flag.
        Assert.True(edited.IsDirty)
        Assert.Empty(edited.Update())
        Assert.False(edited.IsDirty)
        Assert.Equal("Houston", New RecipientVm(_host, payer, ann.Id).EntityAddress.City)

        ' Bob gets a saved 1099-MISC row so the delete below must also remove his forms; the count
        ' of 0 proves it.
        Sql("INSERT INTO IrsFormData1099Misc (RecipientId, TaxYear) VALUES (@Id, 2020)", New SQLiteParameter("@Id", bob.Id))
        bob.Delete()
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM IrsFormData1099Misc").Rows(0)(0))
        Assert.Equal({"Ann"}, payer.GetData(payer.Id).Recipients.Select(Function(r) r.PersonNameFirst).ToArray())

        ' Deleting the payer removes its remaining recipient too; BusinessEntity ends at 0, so the
        ' shipped copy starts with none and both the payer's and Ann's entity rows go.
        payer.Delete()
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM Recipient").Rows(0)(0))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM BusinessEntity").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub RecipientListsShowThePayersRecipientsAndSavedForms()
        Dim payer = Saved(NewPayer())
        Dim ann = Saved(NewRecipient(payer, "Ann", "Lee", "555-12-3456"))
        Dim bob = Saved(NewRecipient(payer, "Bob", "Ray", "555-12-3457"))
        ' Ann's form is marked for e-file and Bob's is not, with ClientId T1 and T2 telling the
        ' rows apart in the grid.
        Sql("INSERT INTO IrsFormData1099Misc (RecipientId, TaxYear, ClientId, IsEFile) VALUES (@Ann, 2020, 'T1', 1), (@Bob, 2020, 'T2', 0)",
            New SQLiteParameter("@Ann", ann.Id), New SQLiteParameter("@Bob", bob.Id))
        Dim vm As New DataListVm(_host, IrsFormType._1099misc)
        ' A grid not placed on a form needs its own BindingContext for data binding to create
        ' rows; turning off the add row keeps a blank row out of the list.
        Dim grid As New Windows.Forms.DataGridView With {.BindingContext = New Windows.Forms.BindingContext(), .AllowUserToAddRows = False}
        ' Each row is read as "TIN ClientId"; the TIN column shows the decrypted SSN although the
        ' table stores it encrypted.
        Dim rows = Function() grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).Select(Function(r) $"{r.Cells("RecipientTIN").Value} {r.Cells("ClientId").Value}").ToArray()

        ' With 0 as the third argument only Ann's form is listed.
        vm.PopulateFilledRecipients(payer.Id, grid, 0, Nothing)
        Assert.Equal({"555-12-3456 T1"}, rows())
        ' Searching "ray" finds Bob Ray, so the name filter ignores case.
        vm.PopulateFilledRecipientsChange(payer.Id, grid, "ray", Nothing)
        Assert.Equal({"555-12-3457 T2"}, rows())
    End Sub

    <Fact>
    Public Sub ValidatorsReturnTheirMessages()
        Dim validator As New RecipientAndFilerValidator
        Dim payer = NewPayer()
        ' Prefix 07 is not accepted for an EIN, so the payer fails on that alone; Values drops the
        ' field keys and keeps only the messages.
        payer.TaxId = "07-1234567"
        Assert.Equal({"Invalid EIN."}, validator.PayerValid(payer, "Filer").Values.ToArray())

        Assert.Equal({"Please enter a valid E-mail."}, validator.EmailValid("ann.example.com").Values.ToArray())
        Assert.Empty(validator.EmailValid("ann@example.com"))

        Dim recipient = NewRecipient(payer, "Ann", String.Empty, "555-12-3456")
        ' With no form type the only fault is the missing last name; once it is set, an EIN
        ' recipient passes.
        Assert.Equal({"Please enter the recipient's last name."}, validator.RecipientValid(recipient, Nothing).Values.ToArray())
        recipient.PersonNameLast = "Lee"
        recipient.IsTaxIdSsn = False
        recipient.TaxId = "12-3456789"
        Assert.Empty(validator.RecipientValid(recipient, Nothing))
        ' Passing "w2" adds the rule that the recipient's TIN must be an SSN, so the same EIN
        ' recipient is now refused.
        Assert.Equal({"This recipient needs an SSN."}, validator.RecipientValid(recipient, "w2").Values.ToArray())
    End Sub

    <Fact>
    Public Sub TaxIdsTheIrsNeverIssuesAreRefused()
        Assert.True(ValidationTaxId.IsValidTaxId("555-12-3456", True, False))
        ' Area 666 and group 00 are refused, as are the listed sample numbers 123-45-6789 and
        ' 222-22-2222.
        Assert.False(ValidationTaxId.IsValidTaxId("666-12-3456", True, False))
        Assert.False(ValidationTaxId.IsValidTaxId("555-00-3456", True, False))
        Assert.False(ValidationTaxId.IsValidTaxId("123-45-6789", True, False))
        Assert.False(ValidationTaxId.IsValidTaxId("222-22-2222", True, False))
        ' A 9xx number with group 70 passes while the third argument is False and is refused when
        ' it is True.
        Assert.True(ValidationTaxId.IsValidTaxId("912-70-1234", True, False))
        Assert.False(ValidationTaxId.IsValidTaxId("912-70-1234", True, True))
        Assert.True(ValidationTaxId.IsValidTaxId("12-3456789", False, False))
        ' With the SSN flag False the text is checked as an EIN, where prefix 12 is accepted and
        ' 07 is not.
        Assert.False(ValidationTaxId.IsValidTaxId("07-3456789", False, False))
    End Sub

    <Fact>
    Public Sub AmountsAreParsedAndFormatted()
        ' Parentheses become a minus sign, while the dollar sign and commas are dropped, giving
        ' two decimals; text that is not a number gives an empty string.
        Assert.Equal("-1234.50", ValidationList.CheckAmtField("($1,234.50)"))
        Assert.Equal("", ValidationList.CheckAmtField("abc"))
        ' With the second argument False the sign is dropped, so -1234.5 becomes 1,234.50; with
        ' True, (1234.5) keeps its sign as -1,234.50.
        Assert.Equal("1,234.50", ValidationList.FormatNumber("-1234.5", False))
        Assert.Equal("-1,234.50", ValidationList.FormatNumber("(1234.5)", True))
        ' One trillion is beyond the amount a 1099-B field accepts.
        Assert.False(ValidationList.IsValid1099BAmount("1000000000000"))
    End Sub

    <Fact>
    Public Sub StateIdIsSavedAndPutOnThePayersForms()
        Dim payer = Saved(NewPayer())
        Dim ann = Saved(NewRecipient(payer, "Ann", "Lee", "555-12-3456"))
        ' One 1099-MISC row for the payer with state TX and no payer state ID yet, so the update
        ' below has something to fill.
        Sql("INSERT INTO IrsFormData1099Misc (RecipientId, RecipientIrsFormDataId, TaxYear, StateCode01) VALUES (@Id, @FilerId, 2020, 'TX')",
            New SQLiteParameter("@Id", ann.Id), New SQLiteParameter("@FilerId", payer.Id))
        Dim state As New StateCodeVm With {.Filerld = payer.Id, .StateCode = "TX", .StateId = "TX-991"}

        ' Saving comes first; the form update then writes the saved TX state ID onto the payer's
        ' form, ending in PayerStateCode01.
        state.SaveStateCode()
        state.UpdateStateIdTaxForms()

        Assert.Equal("TX-991", state.GetStateByStateCode("TX", payer.Id).Rows(0)("StateID"))
        Assert.Equal("TX-991", Sql("SELECT PayerStateCode01 FROM IrsFormData1099Misc").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub HostReadsTheShippedEditionAndRegistration()
        ' Reading the settings also fills BaseVm's shared title and edition, which the next two
        ' asserts depend on.
        Assert.Equal("LaserLink", _host.GetApplicationSettings())
        Assert.Equal("LaserLink", BaseVm.SoftwareTitle)
        Assert.Equal(ApplicationPermissionEnum.Laserlink, BaseVm.SoftwareVersion)
        ' The shipped database is not registered, and nothing registers it.
        Assert.Equal("False", _host.CheckRegistration())
        ' The edition check fails until an LSL product key row exists and the preparer carries
        ' that key.
        Assert.False(_host.CheckXLversion())
        Sql("INSERT INTO SoftwareProductKey (CodeNumber, SoftwareTitle) VALUES ('7951 8432 AM20', 'LSL'); UPDATE Preparer SET ProductKey = '7951 8432 AM20'")
        Assert.True(_host.CheckXLversion())

        Assert.False(_host.IsExistedVersion())
        _host.CreateTitleVersionInSetting()
        Assert.True(_host.IsDifferentVersion("v1.0.0.0"))
        Sql("UPDATE Setting SET TitleVersion = 'v1.0.0.0'")
        Assert.False(_host.IsDifferentVersion("v1.0.0.0"))
    End Sub
End Class
