''' <summary>
''' Declares three flat classes that only hold values, each built from auto-implemented properties
''' with no logic, validation or defaults of their own. The first holds one party's identity,
''' address and contact fields, the second holds a second party's fields side by side with the
''' first's, and the third is a shorter variant with different property names. No class refers to
''' another, so nothing here keeps their values in step.
''' </summary>
Public Class viewTempFiler

    ''' <summary>
    ''' A Long that is never assigned reads as 0, so an unset key looks the same as a stored 0.
    ''' </summary>
    Public Property CompanyId As Long
    Public Property TaxId As String
    Public Property EntityName1 As String
    Public Property EntityName2 As String
    Public Property OfficeCode As String
    Public Property AddressStreetLine1 As String
    Public Property AddressStreetLine2 As String
    Public Property AddressCity As String
    Public Property AddressCountryCode As String
    Public Property AddressStateOrProvince As String
    Public Property AddressPostalCode As String
    Public Property Phone As String
    Public Property Fax As String
    Public Property CompContactName As String
    Public Property CompContactEmail As String
    Public Property CompKindOfPayer As String
    Public Property CompKindOfEmployer As String
    ''' <summary>
    ''' Nullable, so there are three states: True, False, or Nothing when never set. Readers must
    ''' handle Nothing rather than treat it as False.
    ''' </summary>
    Public Property IsTaxIdSSN As Boolean?
    Public Property EntityType As String

End Class

Public Class viewTempRecipient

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
    ''' <summary>
    ''' Like COMPFEDID, this reads 0 until it is assigned.
    ''' </summary>
    Public Property PERSID As Long
    Public Property TaxId As String
    Public Property EntityName2 As String
    Public Property EntityType As String
    Public Property PersNameFirst As String
    Public Property PersNameLast As String
    Public Property PersNameMiddle As String
    Public Property PersNameSuffix As String
    Public Property AddressStreetLine1 As String
    Public Property AddressStreetLine2 As String
    Public Property AddressCity As String
    Public Property AddressCountryCode As String
    Public Property AddressStateOrProvince As String
    Public Property AddressPostalCode As String
    ''' <summary>
    ''' Also a nullable Boolean that stays Nothing when unset.
    ''' </summary>
    Public Property IsTaxIdSSN As Boolean?
    Public Property CompContactName As String
    Public Property CompKindOfPayer As String
    Public Property CompKindOfEmployer As String
    Public Property EMail As String

End Class

Public Class vwFiler

    Public Property Id As Long
    Public Property TaxId As String
    Public Property name1 As String
    Public Property name2 As String
    Public Property address1 As String
    Public Property address2 As String
    Public Property city As String
    Public Property state As String
    Public Property CountryCode As String
    Public Property zip As String
    Public Property location As String
    ''' <summary>
    ''' The brackets let the reserved word Type serve as a property name; callers still write .Type.
    ''' </summary>
    Public Property [Type] As String
    Public Property Kind As String
    Public Property contactname As String
    Public Property Phone As String
    Public Property CompContactEmail As String
    Public Property EmployerFaxNum As String

End Class
