''' <summary>
''' Maps one row of vwExcelErrors: a rejected import row joined with its payer's columns.
''' </summary>
Public Class vwExcelError
    Public Property Id As Long
    Public Property P_NAME As String
    Public Property P_NAME2 As String
    Public Property Location As String
    Public Property FEDERALID As String
    Public Property TaxId As String
    Public Property FirstName As String
    Public Property LastName As String
    Public Property CompanyName As String
    Public Property Address1 As String
    Public Property Address2 As String
    Public Property City As String
    Public Property State As String
    Public Property Zip As String
    Public Property FileType As String
    Public Property ValidationError As String
End Class
