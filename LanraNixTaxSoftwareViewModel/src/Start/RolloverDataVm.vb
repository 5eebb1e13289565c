Imports System.Data.SQLite
Imports System.IO

''' <summary>
''' The prior-year import: where the prior-year database is (TaxSoftware_&lt;year - 1&gt;.db beside
''' this one), and whether the start should offer it. Setting.PriorVersion_DirectoryName keeps the
''' answer: "No" when declined, the file when imported, empty while not yet asked.
''' </summary>
Public Class RolloverDataVm
    Inherits BaseFormPopupVm

    Public Function GetPriorYearVersion() As String
        Return (CInt(SoftwareTaxYear) - 1).ToString()
    End Function

    Public Function PriorDb() As String
        Return Path.GetFileName(DatabasePath()).Replace(SoftwareTaxYear, GetPriorYearVersion())
    End Function

    Public Function LocalDirectory() As String
        Return Path.GetDirectoryName(DatabasePath())
    End Function

    Public Function DisplayPriorYearLocation() As String
        Dim priorFile = Path.Combine(LocalDirectory(), PriorDb())
        Return If(File.Exists(priorFile), priorFile, "Not Found")
    End Function

    ''' <summary>"NoAction", or the prior-year file to offer at start.</summary>
    Public Function CheckLastYearDataImport() As String
        Dim dt = Query("SELECT PriorVersion_DirectoryName FROM Setting ORDER BY Id LIMIT 1")
        If dt.Rows.Count > 0 AndAlso dt.Rows(0)(0).ToString() <> String.Empty Then Return "NoAction"
        Dim location = DisplayPriorYearLocation()
        Return If(location = "Not Found", "NoAction", location)
    End Function

    ''' <summary>Closing with "No" records a refusal; any other close records the file.</summary>
    Public Sub UpdatePriorYearImportWhenExit(priorFile As String, answer As String)
        Execute("UPDATE Setting SET PriorVersion_DirectoryName = @value",
                New SQLiteParameter("@value", If(answer = "No", "No", priorFile)))
    End Sub

    Public Function CheckIsRegistration() As String
        Return PreparerFlag("IsRegistered").ToString()
    End Function

    ''' <summary>True when this database already has payers.</summary>
    Public Function PayerTableExist() As Boolean
        Return Query("SELECT Id FROM Filer LIMIT 1").Rows.Count > 0
    End Function
End Class
