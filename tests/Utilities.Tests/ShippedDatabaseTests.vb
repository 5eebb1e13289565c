Imports System.Data.SQLite
Imports System.IO
Imports LanraNix.Utilities

''' <summary>
''' DbUtils on a fresh copy of the database the build ships.
''' </summary>
Public Class ShippedDatabaseTests

    Private ReadOnly _connection As String

    Public Sub New()
        Dim shipped = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "DataFile", "TaxSoftware_2020.db")
        ' Each test instance writes to its own uniquely named temp copy, so deletes and failed
        ' queries never touch the shipped database.
        Dim copy = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".db")
        File.Copy(shipped, copy)
        _connection = "data source=" & copy
    End Sub

    Private Function Query(sql As String, ParamArray parameters As SQLiteParameter()) As DataTable
        Return DbUtils.ExecuteSqLiteDataset(_connection, sql, parameters).Tables(0)
    End Function

    <Fact>
    Public Sub DbUtils_BindsParametersAndSkipsNothingEntries()
        ' A three-slot array with only the middle slot set: slots 0 and 2 stay Nothing, and the
        ' lookup still succeeds, so DbUtils skips them.
        Dim params(2) As SQLiteParameter
        params(1) = New SQLiteParameter("@CountryCode", "US")
        Assert.Equal("UNITED STATES", Query(QueryBuilder.GetCountryName, params).Rows(0)("Name"))

        Dim deleteParams(3) As SQLiteParameter
        deleteParams(1) = New SQLiteParameter("@Prefix", "10")
        ' A return of 1 means exactly one row of the shipped copy has prefix 10 and the non-query
        ' reports the rows it changed.
        Assert.Equal(1, DbUtils.ExecuteSqLiteNonQuery(_connection, "DELETE FROM lkupEinValidPrefix WHERE EinPrefix = @Prefix;", deleteParams))
        ' A bad table name surfaces as SQLiteException instead of an empty table.
        Assert.Throws(Of SQLiteException)(Sub() Query("SELECT * FROM NoSuchTable;"))
    End Sub

End Class
