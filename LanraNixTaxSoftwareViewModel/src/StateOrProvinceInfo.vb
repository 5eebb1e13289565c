''' <summary>One row of lkupStateOrProvince, bound to the payer and recipient state list.</summary>
Public Class StateOrProvinceInfo
    Public Property CountryCode As String
    Public Property Code As String
    Public Property Name As String
End Class
