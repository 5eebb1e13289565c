Imports System.Configuration
Imports System.Data.SQLite
Imports System.Reflection
Imports System.Threading
Imports LanraNix.TaxSoftware
Imports LanraNix.TaxSoftware.UpdateCheck
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

' The screens' tests read the database that these tests build afresh, so no two run at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The start's jobs on a database built fresh from the shipped script for each test; one class,
''' so the tests that write the database run one after another.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' The base directory of the test run, where the database folder, the SQL script and the update
    ''' service script are looked for.
    ''' </summary>
    Private Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' Sql uses this configured connection whenever it is given no file.
    ''' </summary>
    Private ReadOnly _connection As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
    ''' <summary>
    ''' The constructor deletes and rebuilds this file; the prior-year tests put their 2019 copy
    ''' beside it.
    ''' </summary>
    Private ReadOnly _dbFile As String = Path.Combine(Folder, "Database", "DataFile", "TaxSoftware_2020.db")

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test starts on a database rebuilt from
    ''' the script.
    ''' </summary>
    Public Sub New()
        ' Clearing the pools first means no pooled connection from an earlier test still holds the
        ' file that is about to be deleted and rebuilt.
        SQLiteConnection.ClearAllPools()
        ' On a first run neither the folder nor the file exists: CreateDirectory makes the folder,
        ' and File.Delete does nothing for a missing file.
        Directory.CreateDirectory(Path.GetDirectoryName(_dbFile))
        File.Delete(_dbFile)
        Sql(File.ReadAllText(Path.Combine(Folder, "TaxSoftware_2020.sql")))
    End Sub

    ''' <summary>
    ''' Runs text on the test database, or on file through a bare "Data Source=" connection. It
    ''' returns the first table of the result, or Nothing if there is none, so callers that read
    ''' Rows(0)(0) must pass a SELECT.
    ''' </summary>
    Private Function Sql(text As String, Optional file As String = Nothing) As DataTable
        Dim ds = DbUtils.ExecuteSqLiteDataset(If(file Is Nothing, _connection, "Data Source=" & file), text)
        Return If(ds.Tables.Count > 0, ds.Tables(0), Nothing)
    End Function

    <Fact>
    Public Sub DbUpdateAddsTheMissingColumnsAndReportsHundred()
        Dim reported As New List(Of Integer)
        Dim vm As New DbUpdateVm
        ' Collects every progress value; only the last one, 100, is checked.
        AddHandler vm.ValueChanged, Sub(sender, e) reported.Add(e.Value)

        vm.Update()

        Assert.Equal(100, reported.Last())
        ' SQLite returns COUNT(*) as a 64-bit integer, hence the 0L.
        Assert.NotEqual(0L, Sql("SELECT COUNT(*) FROM SoftwareProductKey WHERE IsAvailableQA = 'Yes'").Rows(0)(0))
        ' The query only succeeds if StateCode has a Status column, so an empty result shows both
        ' that the column exists and that the update added no rows.
        Assert.Equal(0, Sql("SELECT Status FROM StateCode").Rows.Count)
        Assert.StartsWith("v", Sql("SELECT TitleVersion FROM Setting").Rows(0)(0).ToString())
    End Sub

    <Fact>
    Public Sub FilingDeadlinesListTheEditionsForms()
        Call New DbUpdateVm().Update()
        Dim grid As New Windows.Forms.DataGridView
        ' The grid's DataSource becomes a DataTable with a FormType column.
        Call New DeadLinesVm(New MdiHostVm).DisplayDeadLines("1", grid)

        Dim forms = CType(grid.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r("FormType").ToString()).ToList()
        Assert.Contains("1096", forms)
        Assert.Contains("1099-MISC", forms)
    End Sub

    <Fact>
    Public Sub RestoreBringsBackTheBackedUpRow()
        Call New DbUpdateVm().Update()
        Dim vm As New BackupRestoreVm
        Dim backup = Path.Combine(Path.GetTempPath(), "start-tests-" & Guid.NewGuid().ToString("N") & ".bak")
        ' Worked order: the backup holds 'before', the table then holds 'after', and the restore
        ' must bring 'before' back.
        Sql("UPDATE Preparer SET PreparerEmail = 'before@example.com'")
        ' A non-empty result means the backup was taken; RestoreDb below returns empty when it
        ' refuses a file.
        Assert.NotEqual(String.Empty, vm.BackupDb(backup))
        Sql("UPDATE Preparer SET PreparerEmail = 'after@example.com'")

        Assert.NotEqual(String.Empty, vm.RestoreDb(backup))

        Assert.Equal("before@example.com", Sql("SELECT PreparerEmail FROM Preparer").Rows(0)(0))
        File.Delete(backup)
    End Sub

    <Fact>
    Public Sub PriorYearImportOfOnePayerTakesItAndItsRecipientsOnly()
        Call New DbUpdateVm().Update()
        ' A prior-year file in the database folder, which CheckLastYearDataImport is expected to
        ' find.
        Dim prior = Path.Combine(Path.GetDirectoryName(_dbFile), "TaxSoftware_2019.db")
        File.Copy(_dbFile, prior, True)
        For Each payer In {"Alpha Co", "Beta Co"}
            ' In each batch, last_insert_rowid and MAX(Id) tie the recipient and state row to the
            ' payer just inserted. StateID holds the payer's name so the state row's origin can be
            ' traced. The TINs differ: "Alpha Co" has 8 characters and gives "81234567", while
            ' "Beta Co" gives "71234567".
            DbUtils.ExecuteSqLiteNonQuery("Data Source=" & prior, "INSERT INTO BusinessEntity (EntityName1, TaxId) VALUES (@Payer, @Tin);
                 INSERT INTO Filer (FilerEntityId) VALUES (last_insert_rowid());
                 INSERT INTO BusinessEntity (EntityName1) VALUES ('Recipient of ' || @Payer);
                 INSERT INTO Recipient (RecipientEntityId, FilerId) VALUES (last_insert_rowid(), (SELECT MAX(Id) FROM Filer));
                 INSERT INTO StateCode (StateCode, StateID, FilerID) VALUES ('NY', @Payer, (SELECT MAX(Id) FROM Filer));",
                 {New SQLiteParameter("@Payer", payer), New SQLiteParameter("@Tin", DataEncryption.Encrypt(payer.Length & "1234567"))})
        Next
        Dim vm As New RolloverDataVm
        Assert.Equal(prior, vm.CheckLastYearDataImport())
        Dim payers As New DataTable
        ' Business entities are linked before payers; the table filled here is not inspected.
        vm.LinkPreviousBusinessEntity(prior, New DataTable)
        ' The "2" matches the two payers inserted above.
        Assert.Equal("2", vm.LinkPreviousPayers(prior, payers))
        Dim beta = payers.Rows.Cast(Of DataRow).Single(Function(r) r("Name").ToString() = "Beta Co")("CompanyId").ToString()

        ' Order kept: reset the descriptions, import the one payer, then only that payer's
        ' recipients.
        vm.ResetBusinessEntityDescription()
        vm.CreateBusinessEntitySinglePayer(beta)
        vm.CreateBusinessEntityRecipientsOfOnePayer(beta)

        ' The fresh database holds no payer, so exactly one row means Alpha Co was left behind.
        Assert.Equal({"Beta Co"}, Sql("SELECT b.EntityName1 FROM Filer f JOIN BusinessEntity b ON b.Id = f.FilerEntityId").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
        Assert.Equal("Recipient of Beta Co", Sql("SELECT b.EntityName1 FROM Recipient r JOIN BusinessEntity b ON b.Id = r.RecipientEntityId
                                                  JOIN Filer f ON f.Id = r.FilerId").Rows.Cast(Of DataRow).Single()(0))
        ' A StateID of 'Beta Co' shows that the state row imported is Beta's, not Alpha's.
        Assert.Equal("Beta Co", Sql("SELECT StateID FROM StateCode").Rows.Cast(Of DataRow).Single()(0))
        Assert.True(vm.PayerExist(beta))
        File.Delete(prior)
    End Sub

    <Fact>
    Public Sub RegisteringStoresThePreparerAndCountsAsRegistered()
        Dim screen As New View.FrmRegistration()
        screen.Show()
        ' The screen's text boxes are reached as non-public instance properties.
        Dim box = Function(name As String) CType(GetType(View.FrmRegistration).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(screen), Windows.Forms.TextBox)
        box("txtFirstName").Text = "Ann"
        box("txtLastName").Text = "Lee"
        ' The spaces around the address are expected to be trimmed before it is stored.
        box("txtEmail").Text = " ann@example.com "
        ' The screen thanks the user in a message box; the timer answers it.
        Using answer As New Windows.Forms.Timer With {.Interval = 200, .Enabled = True}
            ' Closes every modal form on each tick, which ends the thank-you box; the Invoke below
            ' returns only after it closes.
            AddHandler answer.Tick, Sub() Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.Close())
            GetType(View.FrmRegistration).GetMethod("cmdRegister_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(screen, {Nothing, EventArgs.Empty})
        End Using

        ' IsRegistered is stored as 1, while CheckRegistration reports it as the string "True".
        Assert.Equal("Ann|Lee|ann@example.com|1", Sql("SELECT PreparerFirstName || '|' || PreparerLastName || '|' || PreparerEmail || '|' || IsRegistered FROM Preparer").Rows(0)(0))
        Assert.Equal("True", New MdiHostVm().CheckRegistration())
    End Sub

    <Fact>
    Public Sub ProductKeyMustBeOneTheDatabaseHolds()
        ' Adds the QA column and the product keys directly, without DbUpdateVm.Update.
        Sql(QueryBuilder.AddQaColumn() & QueryBuilder.InsertNewProductKeys())
        Dim vm As New UpgradeVersionVm

        ' Each validate call returns empty for a key it refuses. UpdateProductKey returns text on
        ' refusal, leaving the stored ProductKey empty, and returns empty on success.
        Assert.Equal(String.Empty, vm.ValidateLslProductKey("1111 2222 ZZ20"))
        Assert.Equal(String.Empty, vm.ValidateTfpProductKey("8549 2573 DM20"))
        Assert.NotEqual(String.Empty, vm.UpdateProductKey("1111 2222 ZZ20", "LSL", "portal-a.example", ""))
        Assert.Equal("", Sql("SELECT ProductKey FROM Preparer").Rows(0)(0))

        ' An accepted key yields its portal and edition joined by a comma.
        Assert.Equal("portal-a.example,LSL", vm.ValidateLslProductKey("8549 2573 DM20"))
        Assert.Equal(String.Empty, vm.UpdateProductKey("8549 2573 DM20", "LSL", "portal-a.example", ""))
        Assert.Equal("8549 2573 DM20", Sql("SELECT ProductKey FROM Preparer").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub UpdateCheckDownloadsTheNewerVersionAndMd5RejectsAChangedFile()
        Dim installer = Path.GetTempFileName()
        File.WriteAllText(installer, "installer of version 99")
        ' The shared update folder is pointed at a fresh temporary folder, which the Finally block
        ' deletes.
        BaseVm.UpdateFolderPath = Path.Combine(Path.GetTempPath(), "start-tests-" & Guid.NewGuid().ToString("N"))
        Using service = Process.Start(New ProcessStartInfo("python3", "update_service.py --port 8798 --version 99.0.0.0 --file " & installer) With {
                                      .WorkingDirectory = Folder, .UseShellExecute = False})
            Try
                Dim checker As New UpdateChecker("20.1.0.1", 1)
                Dim done As New ManualResetEventSlim
                AddHandler checker.DownloadFileCompleted, Sub(sender, e) done.Set()
                ' Retries up to 50 times, 200 ms apart (about 10 s), while the service starts
                ' listening; a WebException means it is not listening yet.
                For attempt = 1 To 50
                    Try
                        checker.PerformCheckAsynch()
                        Exit For
                    Catch ex As Net.WebException
                        Thread.Sleep(200)
                    End Try
                Next

                Assert.True(done.Wait(10000))
                ' The MD5 is the third underscore-separated part of the name once ".msi" is
                ' removed: for a_b_hash.msi, index 2 gives hash.
                Dim md5 = checker.NewVersionFile.Replace(".msi", "").Split("_"c)(2)
                Dim downloaded = Path.Combine(BaseVm.UpdateFolderPath, checker.NewVersionFile)
                Assert.True(DataEncryption.CheckMd5(downloaded, md5))
                File.AppendAllText(downloaded, "changed")
                Assert.False(DataEncryption.CheckMd5(downloaded, md5))

                ' A current version equal to the offered one finds nothing newer, so no file is
                ' named.
                checker = New UpdateChecker("99.0.0.0", 1)
                checker.CheckNewVersion()
                Assert.Equal(String.Empty, checker.NewVersionFile)
            Finally
                service.Kill()
                Directory.Delete(BaseVm.UpdateFolderPath, True)
                File.Delete(installer)
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub OnlyADatabaseOfThisYearsProductCountsAsThisYearsBackup()
        Call New DbUpdateVm().Update()
        ' Sets the title version before copying, so the copy starts with the same version.
        Sql(QueryBuilder.UpdateTitleVersion("v20.1.0.1"))
        Dim other = Path.Combine(Path.GetDirectoryName(_dbFile), "TaxSoftware_2019.db")
        File.Copy(_dbFile, other, True)
        Dim vm As New BackupRestoreVm

        ' This year's database, as an earlier release of this year left it: Restore takes it, the
        ' prior-year import refuses it.
        Sql(QueryBuilder.UpdateTitleVersion("v20.0.3.0"), other)
        ' Only the first part, 20, matches the current version, yet the file still counts as this
        ' year's.
        Assert.True(vm.IsCurrentYearBackup(other))
        ' Last year's database of the product: the other way round.
        Sql(QueryBuilder.UpdateTitleVersion("v19.1.0.1"), other)
        Assert.False(vm.IsCurrentYearBackup(other))
        ' RestoreDb returns empty when it refuses the file.
        Assert.Equal(String.Empty, vm.RestoreDb(other))
        ' This year's database of another product.
        Sql(QueryBuilder.UpdateTitleVersion("v20.1.0.1"), other)
        DbUtils.ExecuteSqLiteNonQuery("Data Source=" & other, "UPDATE Setting SET SoftwareTitle = @title", {New SQLiteParameter("@title", "TFP")})
        ' The year matches, but the product title does not, and that alone refuses it.
        Assert.False(vm.IsCurrentYearBackup(other))
        File.Delete(other)
    End Sub

    <Fact>
    Public Sub PriorYearImportTakesTheEfileAccountOnlyWhenThisYearHasNone()
        Dim prior = Path.Combine(Path.GetDirectoryName(_dbFile), "TaxSoftware_2019.db")
        ' Creates an e-file account with the given e-mail in the current database.
        Dim account = Sub(email As String) Call New UpdateEfileAccount().CreateNewEfileAccount(email, "127.0.0.1", True, "127.0.0.1/forgot-password", True)
        ' Last year's database is this one once an account was made in it.
        File.Copy(_dbFile, prior & ".new", True)
        account("ann@example.com")
        ' Clears the pools so that the copies below read and overwrite files no pooled connection
        ' still holds.
        SQLiteConnection.ClearAllPools()
        File.Copy(_dbFile, prior, True)
        ' After the swap, the prior file holds ann's account and the current one holds none.
        File.Copy(prior & ".new", _dbFile, True)
        Dim vm As New RolloverDataVm
        vm.LinkPreviousEfile(prior, New DataTable)

        ' This year has no account, so ann's is taken, marked created and used.
        vm.CreateEfileAccountforPreparer()
        Assert.Equal("ann@example.com|1|1", Sql("SELECT PreparerEmail || '|' || IsAccountCreated || '|' || IsUsed FROM Preparer").Rows(0)(0))
        account("bob@example.com")
        ' This year now has bob's account, so the import leaves it unchanged.
        vm.CreateEfileAccountforPreparer()
        Assert.Equal("bob@example.com", Sql("SELECT PreparerEmail FROM Preparer").Rows(0)(0))

        File.Delete(prior)
        File.Delete(prior & ".new")
        ' Also deletes the file at MdiHostVm's EfileInfoPath.
        File.Delete(New MdiHostVm().EfileInfoPath)
    End Sub
End Class
