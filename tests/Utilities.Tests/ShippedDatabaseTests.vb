Imports System.Configuration
Imports System.Data.SQLite
Imports System.IO
Imports LanraNix.Utilities

''' <summary>
''' The database the build ships, and QueryBuilder's update scripts run on a fresh copy of it in
''' the order the start's update step (DbUpdate) runs them.
''' </summary>
Public Class ShippedDatabaseTests

    Private ReadOnly _connection As String

    Public Sub New()
        Dim shipped = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "DataFile", "TaxSoftware_2020.db")
        Dim copy = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".db")
        File.Copy(shipped, copy)
        _connection = "data source=" & copy
    End Sub

    Private Function Query(sql As String, ParamArray parameters As SQLiteParameter()) As DataTable
        Return DbUtils.ExecuteSqLiteDataset(_connection, sql, parameters).Tables(0)
    End Function

    Private Sub Run(sql As String)
        DbUtils.ExecuteSqLiteNonQuery(_connection, sql)
    End Sub

    ''' <summary>Runs script when probe fails, as the update step does for the checks.</summary>
    Private Sub RunIfMissing(probe As String, ParamArray scripts As String())
        Try
            Query(probe)
        Catch ex As SQLiteException
            For Each s In scripts
                Run(s)
            Next
        End Try
    End Sub

    Private Sub RunUpdate()
        RunIfMissing(QueryBuilder.IsExistedVersion, QueryBuilder.CreateTitleVersionInSetting)
        RunIfMissing(QueryBuilder.IsExistedOptionToEfile, QueryBuilder.CreateOptionToEfilePreparer)
        Run(QueryBuilder.UpdateEfile4Biz)
        RunIfMissing("SELECT IsAvailableQA FROM SoftwareProductKey;", QueryBuilder.AddQaColumn)
        Run(QueryBuilder.InsertNewProductKeys)
        RunIfMissing(QueryBuilder.CheckDeadlineTable, QueryBuilder.CreateFilingDeadlineTable)
        Run(QueryBuilder.FillUpDeadLines)
        RunIfMissing(QueryBuilder.ChecktopDomainTable, QueryBuilder.CreateTopDomainListTable)
        RunIfMissing(QueryBuilder.CheckStateIdStatus, QueryBuilder.CreateNewStateIdTable)
        Run(QueryBuilder.UpdateTaxTableWithStateId)
        RunIfMissing(QueryBuilder.Check1098Table, QueryBuilder.CreateTable1098)
        RunIfMissing(QueryBuilder.Check1099Btable, QueryBuilder.CreateTable1099B)
        RunIfMissing(QueryBuilder.Check1099Gtable, QueryBuilder.CreateTable1099G)
        RunIfMissing(QueryBuilder.Check1099Ltctable, QueryBuilder.CreateTable1099Ltc)
        RunIfMissing(QueryBuilder.Check1099PatrTable, QueryBuilder.ModifiedTable1099Patr)
        Run(QueryBuilder.CreateTable1099R)
        Run(QueryBuilder.ModifyTable5498Esa)
        Run(QueryBuilder.CreateTableW3)
        RunIfMissing(QueryBuilder.CheckExportTable, QueryBuilder.CreateExportPayer)
        Run(QueryBuilder.CreateTempEfileList)
        Run(QueryBuilder.UpdateCountryList)
        Run(QueryBuilder.UpdateFedIdList)
        Run(QueryBuilder.UpdateForm1099DivTemplateRelation)
        If Query("SELECT Id FROM FormAlignment;").Rows.Count = 0 Then Run(QueryBuilder.CreateAlignmentList)
        For Each script In {QueryBuilder.CreateView1095B, QueryBuilder.CreateView1094B, QueryBuilder.CreateView1094C, QueryBuilder.CreateView1098,
                            QueryBuilder.CreateView1098T, QueryBuilder.CreateView1099B, QueryBuilder.CreateView1099C, QueryBuilder.CreateView1099Div,
                            QueryBuilder.CreateView1099G, QueryBuilder.CreateView1099Int, QueryBuilder.CreateView1099Ltc, QueryBuilder.CreateView1099Misc,
                            QueryBuilder.CreateView1099Nec, QueryBuilder.CreateView1099Patr, QueryBuilder.CreateView1099R, QueryBuilder.CreateView1099S,
                            QueryBuilder.CreateViewW2G, QueryBuilder.CreateViewW2, QueryBuilder.CreateViewFilers,
                            QueryBuilder.ModifyView1098Totals, QueryBuilder.ModifyView1098ETotals, QueryBuilder.ModifyView1098TTotals,
                            QueryBuilder.ModifyView1099aTotals, QueryBuilder.ModifyView1099bTotals, QueryBuilder.ModifyView1099CTotals,
                            QueryBuilder.ModifyView1099CapTotals, QueryBuilder.ModifyView1099DivTotals, QueryBuilder.ModifyView1099gTotals,
                            QueryBuilder.ModifyView1099IntTotals, QueryBuilder.ModifyView1099LtcTotals, QueryBuilder.ModifyView1099MiscTotals,
                            QueryBuilder.ModifyView1099NecTotals, QueryBuilder.ModifyView1099OidTotals, QueryBuilder.ModifyView1099PatrTotals,
                            QueryBuilder.ModifyView1099qTotals, QueryBuilder.ModifyView1099rTotals, QueryBuilder.ModifyView1099sTotals,
                            QueryBuilder.ModifyView1099SaTotals, QueryBuilder.ModifyView3921Totals, QueryBuilder.ModifyView3922Totals,
                            QueryBuilder.ModifyView5498Totals, QueryBuilder.ModifyView5498EsaTotals, QueryBuilder.ModifyView5498SaTotals,
                            QueryBuilder.ModifyViewW2gTotals}
            Run(script)
        Next
        Run(QueryBuilder.UpdateTitleVersion("20.1.0.2"))
    End Sub

    <Fact>
    Public Sub UpdateScripts_RunOnShippedDatabase_LeaveTheirColumnsAndViews()
        RunUpdate()

        Assert.Equal("20.1.0.2", Query(QueryBuilder.IsExistedVersion).Rows(0)("TitleVersion"))
        Assert.Equal("NotNow", Query(QueryBuilder.IsExistedOptionToEfile).Rows(0)("OptionToEfile"))
        Assert.Equal(38, Query("SELECT IsAvailableQA FROM SoftwareProductKey WHERE IsAvailableQA = 'Yes';").Rows.Count)
        Assert.Equal(32, Query(QueryBuilder.CheckDeadlineTable).Rows.Count)
        Assert.Equal(34, Query("SELECT Id FROM FormAlignment;").Rows.Count)
        For Each probe In {QueryBuilder.ChecktopDomainTable, QueryBuilder.CheckStateIdStatus, QueryBuilder.Check1098Table, QueryBuilder.Check1099Btable,
                           QueryBuilder.Check1099Gtable, QueryBuilder.Check1099Ltctable, QueryBuilder.Check1099PatrTable}
            Query(probe)
        Next
        Dim view = Query("SELECT * FROM IrsForm1099NecTotals;")
        Assert.Contains("NonECompensation", view.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Contains("PERSID", Query("SELECT * FROM viewFormW2PerRecipientPerFiler;").Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
    End Sub

    <Fact>
    Public Sub ViewScripts_GiveTotalsOfTwoSavedForms()
        RunUpdate()
        Run("INSERT INTO BusinessEntity (Id, EntityName1, TaxId, AddressCountryCode) VALUES (1, 'Payer Co', '12-3456789', 'US'), (2, 'Ann', 'x', 'US'), (3, 'Bob', 'y', 'US');
             INSERT INTO Filer (Id, FilerEntityId) VALUES (1, 1);
             INSERT INTO Recipient (Id, RecipientEntityId, FilerId) VALUES (1, 2, 1), (2, 3, 1);
             INSERT INTO IrsFormData1099Nec (RecipientId, AmtNonECompensation, AmtFederalIncomeTaxWithheld, IsFinished, IsEFile) VALUES (1, 100.50, 10, 1, 0), (2, 200.25, 5, 1, 0);")

        Dim totals = Query("SELECT * FROM IrsForm1099NecTotals;")
        Assert.Equal(1, totals.Rows.Count)
        Assert.Equal("300.75", totals.Rows(0)("NonECompensation").ToString())
        Dim forAll = Query(QueryBuilder.Get1099NecDataForAll("1"), New SQLiteParameter("@FilerId", 1))
        Assert.Equal(2L, forAll.Rows(0)("totalForms"))
        Assert.Equal(300.75, CDbl(forAll.Rows(0)("TotalAmount")), 2)
    End Sub

    <Fact>
    Public Sub DbUtils_BindsParametersAndSkipsNothingEntries()
        Dim params(2) As SQLiteParameter
        params(1) = New SQLiteParameter("@CountryCode", "US")
        Assert.Equal("UNITED STATES", Query(QueryBuilder.GetCountryName, params).Rows(0)("Name"))

        Dim deleteParams(3) As SQLiteParameter
        deleteParams(1) = New SQLiteParameter("@Prefix", "10")
        Assert.Equal(1, DbUtils.ExecuteSqLiteNonQuery(_connection, "DELETE FROM lkupEinValidPrefix WHERE EinPrefix = @Prefix;", deleteParams))
        Assert.Throws(Of SQLiteException)(Sub() Query("SELECT * FROM NoSuchTable;"))
    End Sub

    <Fact>
    Public Sub GetPreparer_ThroughAppConfig_ReturnsTheSeededUnregisteredRow()
        Dim connection = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
        Dim row = DbUtils.ExecuteSqLiteDataset(connection, QueryBuilder.GetPreparer).Tables(0).Rows(0)
        Assert.Equal("", row("ProductKey"))
        Assert.Equal(False, row("IsRegistered"))
        Assert.Equal("127.0.0.1", row("PartnerWebsite"))
        Assert.Equal(DBNull.Value, row("PartnerSite"))
    End Sub

End Class
