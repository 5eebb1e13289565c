Imports System.Data.SQLite

''' <summary>Keeps the answer to the offer to export payers and recipients to the e-file site (Preparer.OptionToEfile).</summary>
Public Class OptionToEfileVm
    Public Sub UpdateOptionToEfile(value As String)
        Execute("UPDATE Preparer SET OptionToEfile = @value", New SQLiteParameter("@value", value))
    End Sub
End Class
