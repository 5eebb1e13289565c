Imports System.Configuration
Imports System.Data.SQLite
Imports LanraNix.Utilities

''' <summary>
''' The database calls the view models share: the TaxSoftwareConnection string, a query, a
''' statement, reading one Preparer flag and setting it from the "1" / "0" text the screens pass.
''' </summary>
Friend Module StartData

    Friend Function ConnectionString() As String
        Return ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
    End Function

    ''' <summary>The database file the connection string names.</summary>
    Friend Function DatabasePath() As String
        Return New SQLiteConnectionStringBuilder(ConnectionString()).DataSource.Replace("|DataDirectory|", AppDomain.CurrentDomain.BaseDirectory)
    End Function

    Friend Function Query(sql As String, ParamArray parameters As SQLiteParameter()) As DataTable
        Return DbUtils.ExecuteSqLiteDataset(ConnectionString(), sql, parameters).Tables(0)
    End Function

    Friend Function Execute(sql As String, ParamArray parameters As SQLiteParameter()) As Integer
        Return DbUtils.ExecuteSqLiteNonQuery(ConnectionString(), sql, parameters)
    End Function

    ''' <summary>True when the first Preparer row holds 1 or TRUE in the column.</summary>
    Friend Function PreparerFlag(column As String) As Boolean
        Dim dt = Query("SELECT " & column & " FROM Preparer ORDER BY Id LIMIT 1")
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return False
        Dim value = dt.Rows(0)(0).ToString()
        Return value = "1" OrElse value.Equals("True", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>"1" sets the flag, any other text clears it.</summary>
    Friend Sub SetPreparerFlag(column As String, value As String)
        Execute("UPDATE Preparer SET " & column & " = @value", New SQLiteParameter("@value", If(value = "1", 1, 0)))
    End Sub

End Module
