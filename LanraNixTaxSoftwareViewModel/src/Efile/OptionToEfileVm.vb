Imports System.Data.SQLite
Imports LanraNix.Utilities

''' <summary>Keeps the answer to the offer to export payers and recipients to the e-file site (Preparer.OptionToEfile).</summary>
Public Class OptionToEfileVm
    Public Sub UpdateOptionToEfile(value As String)
        Execute("UPDATE Preparer SET OptionToEfile = @value", New SQLiteParameter("@value", value))
    End Sub

    ''' <summary>True while the offer stands: 'NotNow' until the export is done ("Showed") or refused ("Denied").</summary>
    Public Function IsOffered() As Boolean
        Return Query(QueryBuilder.IsExistedOptionToEfile).Rows(0)("OptionToEfile").ToString() = "NotNow"
    End Function
End Class
