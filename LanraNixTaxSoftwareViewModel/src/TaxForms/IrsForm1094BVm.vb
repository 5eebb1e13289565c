Imports System.Data.SQLite

''' <summary>
''' The 1094-B transmittal of one payer (IrsFormData1094B): the contact title and the count of
''' the payer's saved 1095-B forms.
''' </summary>
Public Class IrsForm1094BVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1094B), "TotalFormCount;ContactTitle;FILING=Filing")
    End Sub

    Public Property TotalFormCount As String
    Public Property ContactTitle As String
    Public Property Filing As String = "1"

    ''' <summary>The payer's saved 1094-B with the current count of its 1095-Bs (CountTotal), also left in DtTax.</summary>
    Public Overloads Function RetrieveTaxData(filerId As Integer) As DataTable
        CurrFilerId = filerId
        DtTax = Query("SELECT t.*, (SELECT COUNT(1) FROM IrsFormData1095B b INNER JOIN Recipient r ON b.RecipientId = r.Id WHERE r.FilerId = @FilerId) AS CountTotal " &
                      "FROM (SELECT @FilerId AS PayerId) p LEFT JOIN IrsFormData1094B t ON t.FilerId = p.PayerId", New SQLiteParameter("@FilerId", filerId))
        Return DtTax
    End Function

    Public Overrides Function UpdateTaxData() As Dictionary(Of String, String)
        Return SaveForFiler(CurrFilerId)
    End Function

    Public Overrides Sub Delete()
        Execute("DELETE FROM IrsFormData1094B WHERE FilerId = @FilerId", New SQLiteParameter("@FilerId", CurrFilerId))
        DtTax.Clear()
    End Sub

End Class
