''' <summary>
''' State or province lookup row, with codes, a name and a reference back to its lkupCountry.
''' </summary>
Public Class lkupStateOrProvince
    Public Property Id As Long
    Public Property CountryCode As String
    Public Property StateOrProvinceCode As String
    Public Property Name As String
    Public Property IrsStateCode As String
    Public Overridable Property lkupCountry As lkupCountry
End Class
