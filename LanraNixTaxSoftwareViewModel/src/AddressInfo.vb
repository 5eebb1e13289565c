''' <summary>The postal address of a payer or recipient (BusinessEntity's Address columns).</summary>
Public Class AddressInfo
    Public Property AddressLine1 As String = String.Empty
    Public Property AddressLine2 As String = String.Empty
    Public Property City As String = String.Empty
    Public Property StateOrProvince As String = String.Empty
    Public Property PostalCode As String = String.Empty
    Public Property CountryCode As String = "US"

    ''' <summary>"line 1, line 2"; the caller trims what an empty part leaves.</summary>
    Public ReadOnly Property AddressLines1And2 As String
        Get
            Return AddressLine1 & ", " & AddressLine2
        End Get
    End Property

    ''' <summary>"city, state, postal,": all parts empty give ", , ,", which the payer panel blanks.</summary>
    Public ReadOnly Property CityProvincePostal As String
        Get
            Return City & ", " & StateOrProvince & ", " & PostalCode & ","
        End Get
    End Property
End Class
