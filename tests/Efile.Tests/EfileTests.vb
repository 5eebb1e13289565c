Imports System.Configuration
Imports System.Data.SQLite
Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.View
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>
''' Runs the e-file service stand-in (stubs/efile-service) on a background thread of the test process,
''' on the port of the EfileApiUrl setting, and makes one product key active by the test's own call:
''' ActiveKey, a key of the program's own list (the list QueryBuilder.InsertNewProductKeys writes on
''' the first start), which the tests' database is given. Every other key, the shipped database's
''' empty one too, stays inactive, as it does for every start of the stand-in.
''' </summary>
Public Class EfileServiceFixture
    Implements IDisposable

    Public Const ActiveKey As String = "8549 2573 TEST"

    Private ReadOnly _listener As HttpListener = EfileService.Program.Listen(New Uri(ConfigurationManager.AppSettings("EfileApiUrl")).Port)
    Private ReadOnly _serving As New Thread(Sub() EfileService.Program.Serve(_listener)) With {.IsBackground = True}

    Public Sub New()
        EfileService.Program.ActiveKeys.Add(ActiveKey)
        _serving.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _listener.Stop()
        _listener.Close()
        _serving.Join()
    End Sub
End Class

''' <summary>
''' The e-file jobs as the screens join them (CreateAcount, LoginIn, EfileForms, EfileProgress),
''' against the stand-in, on a database built fresh from the shipped script for each test, brought
''' up to date as the first start does (DbUpdateVm) and given the stand-in's active product key as
''' the Product Key dialog does (UpgradeVersionVm).
''' </summary>
Public Class EfileTests
    Implements IClassFixture(Of EfileServiceFixture)

    Private ReadOnly _connection As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
    Private ReadOnly _host As New MdiHostVm
    Private ReadOnly _email As String = Guid.NewGuid().ToString("N") & "@example.com"

    Public Sub New(service As EfileServiceFixture)
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        SQLiteConnection.ClearAllPools()
        File.Delete(Path.Combine(folder, "Database", "DataFile", "TaxSoftware_2020.db"))
        File.Delete(_host.EfileInfoPath)
        DbUtils.ExecuteSqLiteDataset(_connection, File.ReadAllText(Path.Combine(folder, "TaxSoftware_2020.sql")))
        Call New DbUpdateVm().Update()
        UseProductKey(EfileServiceFixture.ActiveKey)
    End Sub

    ''' <summary>The Product Key dialog's change of key: only a key the database holds for the edition is saved.</summary>
    Private Sub UseProductKey(key As String)
        Dim vm As New UpgradeVersionVm
        Dim siteAndEdition = vm.ValidateLslProductKey(key).Split(","c)
        Assert.Equal(String.Empty, vm.UpdateProductKey(key, siteAndEdition(1), siteAndEdition(0), ""))
    End Sub

    Private Function Preparer() As DataRow
        Return DbUtils.ExecuteSqLiteDataset(_connection, QueryBuilder.GetPreparer).Tables(0).Rows(0)
    End Function

    ''' <summary>The preparer's product key, which CreateAcount and LoginIn send along.</summary>
    Private ReadOnly Property ProductKey As String
        Get
            Return Preparer()("ProductKey").ToString()
        End Get
    End Property

    Private ReadOnly Property BaseUrl As String
        Get
            Return _host.BaseUrl_PROD
        End Get
    End Property

    Private ReadOnly Property Site As String
        Get
            Return _host.GetEFile1Site(String.Empty)
        End Get
    End Property

    Private Function Sql(text As String, ParamArray values As Object()) As Long
        Dim parameters = values.Select(Function(v, i) New SQLiteParameter("@p" & i, v)).ToArray()
        Return CLng(DbUtils.ExecuteSqLiteDataset(_connection, text & "; SELECT last_insert_rowid();", parameters).Tables(0).Rows(0)(0))
    End Function

    ''' <summary>A payer with its recipients (one 1099-MISC each when rents are given); returns the Filer Id.</summary>
    Private Function AddPayer(name As String, recipients As String(), Optional rents As Decimal() = Nothing) As Long
        Dim filerId = Sql("INSERT INTO Filer (FilerEntityId) VALUES (@p0)",
                          Sql("INSERT INTO BusinessEntity (EntityName1, EntityName2, TaxId, AddressStreetLine1, AddressCity, AddressStateOrProvince, AddressPostalCode, CompIsSelfComp) VALUES (@p0, '', @p1, '1 Main St', 'Albany', 'NY', '12207', 0)",
                              name, DataEncryption.Encrypt("12-3456789")))
        For i = 0 To recipients.Length - 1
            Dim entity = Sql("INSERT INTO BusinessEntity (PersNameFirst, PersNameLast, TaxId, AddressCity, AddressStateOrProvince, CompIsSelfComp) VALUES (@p0, 'Roe', @p1, 'Troy', 'NY', 0)",
                             recipients(i), DataEncryption.Encrypt("123-45-67" & (10 + i)))
            Dim recipientId = Sql("INSERT INTO Recipient (RecipientEntityId, FilerId) VALUES (@p0, @p1)", entity, filerId)
            If rents IsNot Nothing Then Sql("INSERT INTO IrsFormData1099Misc (RecipientId, AmtRent, TaxYear) VALUES (@p0, @p1, 2020)", recipientId, rents(i))
        Next
        Return filerId
    End Function

    Private Function NewToken() As String
        Return WebApiCall.GetToken(New WebApiCall.AuthorizationRequest With {.ClientId = "id", .Secret = "secret", .Scope = "connect_software"}, BaseUrl, Site)
    End Function

    ''' <summary>
    ''' CreateAcount's last step for a new e-mail, with the preparer's product key: verify, then for
    ''' InValidUser a token, the registration and the local record. Gives the registration's reply,
    ''' or the verification's when that is not InValidUser (and then nothing more is done).
    ''' </summary>
    Private Function CreateAccount(password As String) As String
        Dim verified = WebApiCall.VerifyUserAccount(BaseUrl, Site, _email, ProductKey)
        If verified <> "InValidUser" Then Return verified
        Dim result = WebApiCall.RegisterNewUser(BaseUrl, Site, NewToken(), _email, ProductKey, password, "Ann", "Lee", "Acme")
        If result = "true" Then Call New UpdateEfileAccount().CreateNewEfileAccount(_email, Site, True, Site & "/forgot-password", True)
        Return result
    End Function

    ''' <summary>LoginIn for a verified user, with the preparer's product key: a token, then the login.</summary>
    Private Function LogIn(password As String) As String
        Assert.Equal("ValidUser", WebApiCall.VerifyUserAccount(BaseUrl, Site, _email, ProductKey))
        Return WebApiCall.Login(BaseUrl, Site, NewToken(), _email, password, ProductKey)
    End Function

    ''' <summary>A screen's control, which its designer keeps to the program (Friend).</summary>
    Private Shared Function Part(Of T)(owner As Object, name As String) As T
        Return CType(owner.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner), T)
    End Function

    Private Function Page(service As String) As String
        Dim url = WebApiCall.LandingPage(Site, WebApiCall.Token, service, WebApiCall.SessionToken)
        Using client As New WebClient
            Return client.DownloadString(url)
        End Using
    End Function

    <Fact>
    Public Sub CreatingAnAccountRecordsItHereAndAtTheService()
        Assert.Equal("true", CreateAccount("Secret#1"))

        Assert.Contains(_email, _host.RetrieveEfileAccount())
        Assert.Equal(_email, DbUtils.ExecuteSqLiteDataset(_connection, QueryBuilder.GetPreparer).Tables(0).Rows(0)("PreparerEmail"))
        Assert.Equal("ValidUser", WebApiCall.VerifyUserAccount(BaseUrl, Site, _email, ProductKey))
        Assert.Equal("false", WebApiCall.RegisterNewUser(BaseUrl, Site, WebApiCall.Token, _email, ProductKey, "Other#2", "Ann", "Lee", ""))
    End Sub

    <Fact>
    Public Sub AKeyTheServiceWasNotToldOfIsInactiveAndNoAccountIsRecorded()
        ' Another key of the program's list: the program takes it, the stand-in was not told it is active.
        UseProductKey("8549 2573 DM20")

        Assert.Equal("InactivePartnerProductKey", CreateAccount("Secret#1"))

        Assert.False(File.Exists(_host.EfileInfoPath))
        Assert.NotEqual(_email, Preparer()("PreparerEmail").ToString())
        Assert.Equal("InactivePartnerProductKey", WebApiCall.RegisterNewUser(BaseUrl, Site, NewToken(), _email, ProductKey, "Secret#1", "Ann", "Lee", "Acme"))
        UseProductKey(EfileServiceFixture.ActiveKey)
        Assert.Equal("InValidUser", WebApiCall.VerifyUserAccount(BaseUrl, Site, _email, ProductKey))
    End Sub

    <Fact>
    Public Sub TheShippedDatabasesEmptyKeyIsInactive()
        Assert.Equal("InactivePartnerProductKey", WebApiCall.VerifyUserAccount(BaseUrl, Site, _email, ""))
        Assert.Equal("InactivePartnerProductKey", WebApiCall.RegisterNewUser(BaseUrl, Site, NewToken(), _email, "", "Secret#1", "Ann", "Lee", "Acme"))
    End Sub

    <Fact>
    Public Sub AnAccountCannotLogInWithAKeyThatIsNotActive()
        Assert.Equal("true", CreateAccount("Secret#1"))
        UseProductKey("8549 2573 DM20")

        Assert.Equal("InactivePartnerProductKey", WebApiCall.VerifyUserAccount(BaseUrl, Site, _email, ProductKey))
        Assert.StartsWith("Error: InactivePartnerProductKey", WebApiCall.Login(BaseUrl, Site, NewToken(), _email, "Secret#1", ProductKey))
    End Sub

    <Fact>
    Public Sub AWrongPasswordGivesTheServicesError()
        Assert.Equal("true", CreateAccount("Secret#1"))

        Dim reply = LogIn("wrong")

        Assert.StartsWith("Error:", reply)
    End Sub

    <Fact>
    Public Sub UploadingTwo1099MiscMarksThemFiledAndTheServiceCountsThem()
        Assert.Equal("true", CreateAccount("Secret#1"))
        Assert.Equal("VALID!!", LogIn("Secret#1"))
        Dim filerId = AddPayer("Acme Supply", {"Jane", "John"}, {1200.5D, 75D}).ToString()
        Dim vm As New EfileFormsVm With {.BaseUrl = BaseUrl, .PartnerSite = Site}
        Dim toEfile = vm.GetEmployeeByFormType("1099-MISC", 0, filerId, "TIN")
        Assert.Equal({"123-45-6710-Jane Roe", "123-45-6711-John Roe"}, toEfile.Rows.Cast(Of DataRow).Select(Function(r) r("TaxIdAndEntityName").ToString()))

        vm.ResetDataTable("1099-MISC")
        For Each row As DataRow In toEfile.Rows
            vm.GetTaxDataByRecipient("1099-MISC", row("fid").ToString())
        Next
        vm.PrepareTaxData("1099-MISC")
        vm.SelectedItem = "1099-MISC"
        Dim reply = vm.Upload()

        Assert.Equal("Accepted: 2", reply)
        Assert.Equal(0, vm.GetEmployeeByFormType("1099-MISC", 0, filerId, "TIN").Rows.Count)
        Assert.Equal(2, vm.GetEmployeeByFormType("1099-MISC", 1, filerId, "TIN").Rows.Count)
        Dim filed = Page("filings/filed")
        Assert.Contains("Filed forms: 2", filed)
        Assert.Contains("Jane Roe", filed)
    End Sub

    <Fact>
    Public Sub ExportingTwoPayersReachesTheServiceAndMarksThemExported()
        Assert.Equal("true", CreateAccount("Secret#1"))
        Assert.Equal("VALID!!", LogIn("Secret#1"))
        Dim payers = {AddPayer("North Co", {"Ada"}), AddPayer("South Co", {"Bob"})}
        Dim vm As New EfileFormsVm With {.BaseUrl = BaseUrl, .PartnerSite = Site}

        vm.ResetDataTable("Payers_Recipients")
        For Each payer In payers
            vm.CollectRecipientsOfPayerToExport(payer.ToString())
        Next
        vm.SelectedItem = "Payers_Recipients"
        Dim reply = vm.Upload()

        Assert.Equal("Accepted: 2", reply)
        Assert.Equal("True", vm.EfileStatus)
        Dim exported = vm.GetPayersToExport(1).Rows.Cast(Of DataRow).Select(Function(r) CLng(r("Id"))).ToList()
        Assert.True(payers.All(Function(p) exported.Contains(p)))
        Dim report As New EfileReportVm
        Dim north = report.GetExportedPayerList().Rows.Cast(Of DataRow).Single(Function(r) r("PName").ToString().Trim() = "North Co")
        Assert.Equal({"Ada"}, report.GetExportedRecipientList(north("PId").ToString()).Rows.Cast(Of DataRow).Select(Function(r) r("Full Name").ToString()))
        Assert.Contains("Exported recipients: 2", Page("dashboard"))
    End Sub

    ''' <summary>
    ''' Create an E-file Account opened from the export, for an e-mail that has an account: the
    ''' wizard's three steps end on the upload of payers and recipients. Needs a display.
    ''' </summary>
    <Fact>
    Public Sub AnExistingAccountOpenedFromTheExportGoesOnToTheUpload()
        Assert.Equal("true", CreateAccount("Secret#1"))
        Using wizard As New CreateAcount(_host) With {.GetLoginin = "getexport"}
            wizard.Show()
            Dim step1 = Part(Of UserControl)(wizard, "CreateAccountStep11"), step2 = Part(Of UserControl)(wizard, "CreateAccountStep21")
            Part(Of TextBox)(step1, "txtEmail").Text = _email
            Part(Of TextBox)(step1, "txtPassword").Text = "Secret#1"
            Part(Of TextBox)(step1, "txtConfirmPass").Text = "Secret#1"
            Dim nextStep = Part(Of Button)(wizard, "btnNextStep")
            nextStep.PerformClick()
            Part(Of TextBox)(step2, "txtName1").Text = "Ann"
            Part(Of TextBox)(step2, "txtName2").Text = "Lee"
            nextStep.PerformClick()
            nextStep.PerformClick()

            Assert.Equal("Upload Payers/Recipients", nextStep.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Export with a single payer: once the payer is chosen, a recipient selected in the exported
    ''' list is counted and may be reset. Needs a display.
    ''' </summary>
    <Fact>
    Public Sub AnExportedRecipientOfTheChosenPayerCanBeSelectedForReset()
        AddPayer("North Co", {"Ada", "Bob"})
        Sql("UPDATE BusinessEntity SET CompIsSelfComp = 1 WHERE PersNameFirst = 'Bob'")
        Using screen As New EfileForms(_host, New Form) With {.Text = "Export Payers & Recipients to E-file Site"}
            screen.Show()
            Part(Of RadioButton)(screen, "SinglePayer").Checked = True

            screen.RecipientsEfiled.SetSelected(0, True)

            Assert.Equal("1  Recipient(s) selected.", screen.labRecipentsOrPayers.Text)
            Assert.True(screen.btnReset.Enabled)
        End Using
    End Sub
End Class
