Imports System.Data.SQLite
Imports System.IO
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.View.DataSetReportsTableAdapters
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

''' <summary>
''' The data of the Reports job on a copy of the shipped database with the update's 1099-MISC,
''' 1099-PATR totals and payer views: three payers with no phone, two of them with 1099-MISC and W-2
''' forms saved (the second also 1099-PATR), TINs stored encrypted.
''' </summary>
Public Class ReportsTests

    Public Sub New()
        Dim folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim db = Path.Combine(folder, "Database", "DataFile", "TaxSoftware_2020.db")
        Directory.CreateDirectory(Path.GetDirectoryName(db))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "DataFile", "TaxSoftware_2020.db"), db)
        ' TaxSoftwareConnection reads |DataDirectory|/Database/DataFile/TaxSoftware_2020.db.
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
        Dim connection = "data source=" & db
        ' Creates the payer view, the 1099-MISC view and its totals, and the 1099-PATR table and
        ' totals that the reports read.
        For Each script In {QueryBuilder.CreateViewFilers, QueryBuilder.CreateView1099Misc, QueryBuilder.ModifyView1099MiscTotals, QueryBuilder.ModifiedTable1099Patr, QueryBuilder.ModifyView1099PatrTotals}
            DbUtils.ExecuteSqLiteNonQuery(connection, script)
        Next
        ' A TIN's index i becomes parameter @Ti: @T0 to @T2 are the payers, and @T3 to @T6 are the
        ' recipients.
        Dim tins = {"11-1111111", "22-2222222", "33-3333333", "111-11-1111", "222-22-2222", "333-33-3333", "444-44-4444"}
        ' Only finished rows should count. For payer 1, MISC rent is 100 + 50 = 150 and W-2 wages
        ' are 1000 + 500 = 1500, excluding 999 and 9999. Payer 2 has rent 70 and PATR 40 + 2;
        ' payer 3 has no forms.
        DbUtils.ExecuteSqLiteNonQuery(connection,
            "INSERT INTO BusinessEntity (Id, EntityName1, EntityName2, PersNameFirst, PersNameLast, TaxId, AddressCountryCode) VALUES
                (1, 'Alpha Payer', NULL, NULL, NULL, @T0, 'US'), (2, 'Beta Payer', NULL, NULL, NULL, @T1, 'US'), (3, 'Gamma Payer', NULL, NULL, NULL, @T2, 'US'),
                (4, NULL, NULL, 'Ann', 'Lee', @T3, 'US'), (5, NULL, NULL, 'Bob', 'Ray', @T4, 'US'), (6, NULL, 'Cy Dot Co', NULL, NULL, @T5, 'US'), (7, NULL, NULL, 'Dee', 'Fox', @T6, 'US');
             INSERT INTO Filer (Id, FilerEntityId) VALUES (1, 1), (2, 2), (3, 3);
             INSERT INTO Recipient (Id, RecipientEntityId, FilerId) VALUES (1, 4, 1), (2, 5, 1), (3, 6, 2), (4, 7, 3);
             INSERT INTO IrsFormData1099Misc (RecipientId, AmtRent, IsFinished) VALUES (1, 100, 1), (2, 50, 1), (2, 999, 0), (3, 70, 1);
             INSERT INTO IrsFormData1099Patr (RecipientId, AmtPatronage, IsFinished) VALUES (3, 40, 1), (3, 2, 1), (3, 9, 0);
             INSERT INTO IrsFormDataW2 (RecipientId, AmtWages, AmtFedIncomeTWH, AmtLocalIncome1, IsFinished) VALUES (1, 1000, 100, 0, 1), (2, 500, 20, 0, 1), (2, 9999, 99, 0, 0), (3, 700.5, 70.25, 7.26, 1);
             INSERT INTO ErrorExcel (FilerId, TaxId, FileType) VALUES (1, @T3, '1099-MISC'), (1, @T4, '1099-MISC'), (1, @T5, 'W-2'), (2, @T6, '1099-MISC');",
            tins.Select(Function(t, i) New SQLiteParameter("@T" & i, DataEncryption.Encrypt(t))).ToArray())
    End Sub

    ''' <summary>The rows LoadReport gives the report window; Nothing when it reports no data.</summary>
    Private Shared Function Load(report As String, taxForm As String, payerId As String, Optional recipientId As String = "0") As DataTable
        ' StrWhere carries the payer Id, with "0" meaning all payers. StrRecipient "0" means all
        ' recipients.
        Dim vm As New ReportContainerVm With {.StrReport = report, .StrTaxForm = taxForm, .StrWhere = payerId, .StrRecipient = recipientId, .StrSort = ""}
        ' LoadReport only reports whether there is data. The rows live in the shared
        ' ReportContainerVm.Dt, so each load replaces the previous one.
        Return If(vm.LoadReport(), ReportContainerVm.Dt, Nothing)
    End Function

    ''' <summary>The rows' columns joined by "|", sorted; the TIN columns decrypted as ReportContainer shows them.</summary>
    Private Shared Function Shown(table As DataTable, ParamArray columns As String()) As String()
        ' Sorting makes the assertions independent of query row order. R_SSN, FEDERALID and TaxId
        ' are decrypted as the report window shows them.
        Return table.Rows.Cast(Of DataRow).Select(
            Function(r) String.Join("|", columns.Select(Function(c) If({"R_SSN", "FEDERALID", "TaxId"}.Contains(c), DataEncryption.Decrypt(r(c).ToString()), r(c).ToString())))).
            OrderBy(Function(s) s).ToArray()
    End Function

    Private Shared Function Texts(box As ComboBox) As String()
        ' GetItemText applies the box's DisplayMember, so items are compared as the text a user
        ' sees.
        Return box.Items.Cast(Of Object).Select(Function(i) box.GetItemText(i)).ToArray()
    End Function

    <Fact>
    Public Sub PayerRecipientAndTotalsReports_HoldBothPayersWithTinsDecrypted()
        ' Payer 3's recipient is listed although it has no forms, and each recipient is paired
        ' with its payer's TIN.
        Assert.Equal({"111-11-1111|11-1111111|Alpha Payer", "222-22-2222|11-1111111|Alpha Payer", "333-33-3333|22-2222222|Beta Payer", "444-44-4444|33-3333333|Gamma Payer"},
                     Shown(Load("Payer/Recipient Report", "", "0"), "R_SSN", "FEDERALID", "P_NAME"))
        Dim totals = Load("Totals Report", "1099-MISC", "0")
        Assert.Equal("Table1", totals.TableName)
        ' Unfinished forms are left out: payer 1 totals 100 + 50 = 150 across 2 forms, and the 999
        ' row is not counted.
        Assert.Equal({"11-1111111|150.00|2", "22-2222222|70.00|1"}, Shown(totals, "FEDERALID", "RENTS", "CountOfCOMPFEDID"))
        ' Only payer 2 has PATR forms. Its two finished forms are counted, and the unfinished one
        ' is not.
        Assert.Equal({"22-2222222|2"}, Shown(Load("Totals Report", "1099-PATR", "0"), "FEDERALID", "CountOfCOMPFEDID"))
    End Sub

    <Fact>
    Public Sub Reports_KeepToTheChosenPayerRecipientAndFileType()
        Assert.Equal({"333-33-3333"}, Shown(Load("Payer/Recipient Report", "", "2"), "R_SSN"))
        Assert.Equal({"111-11-1111|100", "222-22-2222|50"}, Shown(Load("Summary Report", "1099-MISC", "1"), "R_SSN", "RENTS"))
        ' Giving recipient 2 narrows payer 1's summary to that recipient's single finished form.
        Assert.Equal({"222-22-2222|11-1111111|50"}, Shown(Load("Summary Report", "1099-MISC", "1", "2"), "R_SSN", "FEDERALID", "RENTS"))
        ' All Payers: the window leaves the last chosen recipient behind, and it is not read.
        Assert.Equal({"111-11-1111|100", "222-22-2222|50", "333-33-3333|70"}, Shown(Load("Summary Report", "1099-MISC", "0", "2"), "R_SSN", "RENTS"))
        ' A payer Id narrows the totals to that payer alone.
        Assert.Equal({"22-2222222|70.00"}, Shown(Load("Totals Report", "1099-MISC", "2"), "FEDERALID", "RENTS"))
        ' The import error list comes decrypted, as the Import Error List shows it.
        Assert.Equal({"111-11-1111", "222-22-2222"}, Load("Error", "1099-MISC", "1").Rows.Cast(Of DataRow).Select(Function(r) r("TaxId").ToString()).ToArray())
    End Sub

    <Fact>
    Public Sub W2TotalsReport_SumsEachPayersFinishedW2sThroughItsTableAdapter()
        ' As the Reports window hands them on when W-2 is chosen. The first payer's sums are whole, the second's carry cents.
        Dim vm As New ReportContainerVm With {.StrReport = "Totals Report", .StrTaxForm = "W-2", .StrWhere = "0", .TotalsTable = New IrsFormW2TotalsTableAdapter().GetData()}
        Assert.True(vm.LoadReport())
        ' Payer 1: wages 1000 + 500 = 1500 and withholding 100 + 20 = 120, with the unfinished
        ' 9999/99 row excluded. Payer 2's single form keeps its cents.
        Assert.Equal({"11-1111111|1500|120", "22-2222222|700.5|70.25"}, Shown(ReportContainerVm.Dt, "FEDERALID", "WAGES", "FEDTX_WH"))
        ' The same vm is reused with only StrWhere changed, so the TotalsTable handed in above
        ' still applies.
        vm.StrWhere = "2"
        Assert.True(vm.LoadReport())
        Assert.Equal({"22-2222222|700.5|70.25|7.26"}, Shown(ReportContainerVm.Dt, "FEDERALID", "WAGES", "FEDTX_WH", "LOCTX_LN1"))
    End Sub

    <Fact>
    Public Sub MasterReport_GivesPayersAsTable1AndRecipientsAsTable2()
        ' The payers make up Dt with decrypted TaxId. The recipients go to the separate shared
        ' Dt2.
        Assert.Equal({"11-1111111|Alpha Payer", "22-2222222|Beta Payer", "33-3333333|Gamma Payer"}, Shown(Load("Master Database Report", "", ""), "TaxId", "name1"))
        Assert.Equal("Table2", ReportContainerVm.Dt2.TableName)
        ' All four recipients are present, including payer 3's, which has no forms.
        Assert.Equal(4, ReportContainerVm.Dt2.Rows.Count)
        ' The window decrypts only R_SSN of the recipients; their payer's TIN comes decrypted.
        Assert.Equal({"11-1111111", "11-1111111", "22-2222222", "33-3333333"}, ReportContainerVm.Dt2.Rows.Cast(Of DataRow).Select(Function(r) r("FEDERALID").ToString()).OrderBy(Function(t) t).ToArray())
    End Sub

    <Fact>
    Public Sub FormsWithNothingSaved_GiveNoReport()
        ' 1099-A has a table and no view; 1099-H has no table.
        Assert.Null(Load("Summary Report", "1099-A", "0"))
        ' 1099-H has no table, so both the Summary and the Totals report give Nothing instead of
        ' failing.
        Assert.Null(Load("Summary Report", "1099-H", "0"))
        Assert.Null(Load("Totals Report", "1099-H", "0"))
        ' Payer 3 has no 1099-MISC forms, so there is no report.
        Assert.Null(Load("Summary Report", "1099-MISC", "3"))
    End Sub

    <Fact>
    Public Sub PayerAndRecipientLists_OfferThoseWithFinishedFormsAfterTheAllEntry()
        Dim vm As New ReportsVm(ApplicationPermissionEnum.Tfp)
        Dim box As New ComboBox With {.BindingContext = New BindingContext()}
        ' Only payers with finished 1099-MISC forms (1 and 2) follow "All Payers". With no form
        ' given, all three payers are offered.
        vm.PayerList(box, "1099-MISC")
        Assert.Equal({"All Payers", "Alpha Payer", "Beta Payer"}, Texts(box))
        vm.PayerList(box, String.Empty)
        Assert.Equal({"All Payers", "Alpha Payer", "Beta Payer", "Gamma Payer"}, Texts(box))
        vm.RecipientList("1", box, "1099-MISC")
        Assert.Equal({"All Recipients", "Ann Lee", "Bob Ray"}, Texts(box))
        ' The "All Recipients" entry's value is 0, matching the "0" that Load passes as
        ' StrRecipient for all recipients.
        Assert.Equal(0, box.SelectedValue)
        vm.RecipientList("2", box, "1099-MISC")
        Assert.Equal({"All Recipients", "Cy Dot Co"}, Texts(box))
        vm.RecipientList("3", box, "1099-MISC")
        ' A payer with no finished forms of that type gets a single "None" entry.
        Assert.Equal({"None"}, Texts(box))
        ' Under the Aca permission the all entry reads "All Companies", and no payer follows it
        ' here.
        Call New ReportsVm(ApplicationPermissionEnum.Aca).PayerList(box, "1099-H")
        Assert.Equal({"All Companies"}, Texts(box))
    End Sub

End Class
