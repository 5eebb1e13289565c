''' <summary>
''' One row that the Excel import rejected, with the reason, kept for the Import Error List.
''' </summary>
Public Class ErrorExcel
    Public Property Id As Long
    Public Property FilerId As Long
    Public Property PayerId As Long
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

    ''' <summary>
    ''' The two keys to Filer: the filer the row was imported for and its payer.
    ''' </summary>
    Public Overridable Property Filer As Filer
    Public Overridable Property Filer1 As Filer
End Class
