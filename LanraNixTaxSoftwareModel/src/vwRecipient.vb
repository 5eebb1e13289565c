''' <summary>
''' Holds one flat record of filer-side and recipient-side fields as auto-implemented properties,
''' with two Long identifiers and the rest strings. It has no logic, validation or constructor, so
''' callers fill and read it directly. Unset strings stay Nothing and unset Longs stay 0, so readers
''' should check for those before use.
''' </summary>
Public Class vwRecipient
    Public Property COMPFEDID As Long
    Public Property P_NAME As String
    Public Property P_NAME2 As String
    Public Property Location As String
    Public Property FEDERALID As String
    Public Property P_ADDRLN1 As String
    Public Property P_ADDRLN2 As String
    Public Property FilerCity As String
    Public Property FilerState As String
    Public Property FilerZip As String
    Public Property Phone As String
    Public Property PERSID As Long
    Public Property R_SSN As String
    Public Property R_NAME2 As String
    Public Property R_FNAME As String
    Public Property R_LNAME As String
    Public Property R_MNAME As String
    Public Property R_SUFFIX As String
    Public Property RecAddress1 As String
    Public Property RecAddress2 As String
    Public Property RecCity As String
    Public Property RecState As String
    Public Property RecZip As String
    Public Property CompContactName As String
    Public Property CompKindOfPayer As String
    Public Property CompKindOfEmployer As String
    Public Property EMail As String
End Class
