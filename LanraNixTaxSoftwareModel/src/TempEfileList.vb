''' <summary>
''' Flat record pairing a TIN, person, company and entity names with a form type.
''' </summary>
Public Class TempEfileList
    Public Property TIN As String
    Public Property FirstName As String
    Public Property LastName As String
    Public Property CompanyName As String
    Public Property EntityName1 As String
    Public Property EntityName2 As String
    Public Property FormType As String

End Class
