''' <summary>
''' Holds one party's identifying, address, contact and tax-identification data, with the
''' Comp-prefixed and Pers-prefixed name fields side by side. The constructor starts the four
''' related collections as empty hash sets, so code that adds filers, recipients or their temporary
''' counterparts never meets Nothing on a new instance.
''' </summary>
Public Class BusinessEntity
    Public Sub New()
        ' Hash sets ignore an element that is already present, so adding the same object twice
        ' keeps only one entry.
        Filers = New HashSet(Of Filer)
        Recipients = New HashSet(Of Recipient)
        TempFilers = New HashSet(Of TempFiler)
        TempRecipients = New HashSet(Of TempRecipient)
    End Sub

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
    ''' Nullable, so an unset value stays distinct from False when deciding whether TaxId is treated
    ''' as an SSN.
    ''' </summary>
    Public Property IsTaxIdSSN As Nullable(Of Boolean)
    Public Property CompOfficeCode As String
    Public Property CompContactName As String
    Public Property CompContactEmail As String
    Public Property CompKindOfPayer As String
    Public Property CompKindOfEmployer As String
    Public Property CompIsSelfComp As Nullable(Of Boolean)
    Public Property PersNameLast As String
    Public Property PersNameFirst As String
    Public Property PersNameMiddle As String
    Public Property PersNameSuffix As String
    Public Property ControlId As String
    Public Property StateId As String

    Public Overridable Property Filers As ICollection(Of Filer)
    Public Overridable Property Recipients As ICollection(Of Recipient)
    Public Overridable Property TempFilers As ICollection(Of TempFiler)
    Public Overridable Property TempRecipients As ICollection(Of TempRecipient)

End Class
