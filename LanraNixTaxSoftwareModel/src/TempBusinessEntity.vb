' Holds one entity's names, type, address, contact details, tax identifier and flags as plain
' settable properties. It has no behavior or validation, so callers can fill or read the fields in
' any order.
Imports System

Public Class TempBusinessEntity
    Public Property Id As Long
    Public Property EntityName1 As String
    Public Property EntityName2 As String
    Public Property EntityType As String
    Public Property Description As String
    Public Property AddressStreetLine1 As String
    Public Property AddressStreetLine2 As String
    Public Property AddressCity As String
    Public Property AddressStateOrProvince As String
    Public Property AddressPostalCode As String
    Public Property AddressCountryCode As String
    Public Property Phone As String
    Public Property Fax As String
    Public Property EMail As String
    Public Property TaxId As String
    ''' <summary>
    ''' Nullable, so this flag has three states: True, False, or Nothing when no value has been set.
    ''' </summary>
    Public Property IsTaxIdSSN As Nullable(Of Boolean)
    Public Property CompOfficeCode As String
    Public Property CompContactName As String
    Public Property CompContactEmail As String
    Public Property CompKindOfPayer As String
    Public Property CompKindOfEmployer As String
    ''' <summary>
    ''' Also nullable, so Nothing stays distinct from False.
    ''' </summary>
    Public Property CompIsSelfComp As Nullable(Of Boolean)
    Public Property PersNameLast As String
    Public Property PersNameFirst As String
    Public Property PersNameMiddle As String
    Public Property PersNameSuffix As String
    Public Property ControlId As String
    Public Property StateId As String

End Class
