''' <summary>
''' Queries and message texts the screens use. Values come in as parameters: @CountryCode,
''' @RecipientId, @FilerId and @IsDelete.
''' </summary>
Partial Public Class QueryBuilder

    Public Const StrDataEditedNew As String = "This recipient already has a {0} form ready for filing." & vbCrLf &
        "Do you want to start a new form for this recipient (Yes), start a blank form (No), or cancel?"
    Public Const StrDataEditedUpdate As String = "The form has unsaved changes. Do you want to stay on it to save them?"

    ''' <summary>The preparer row, with the e-file site of its product key.</summary>
    Public Shared Function GetPreparer() As String
        Return "SELECT Preparer.*, SoftwareProductKey.PartnerName, SoftwareProductKey.PartnerSite FROM Preparer
                LEFT JOIN SoftwareProductKey ON SoftwareProductKey.CodeNumber = Preparer.ProductKey ORDER BY Preparer.Id;"
    End Function

    Public Shared Function GetCountryCode() As String
        Return "SELECT Code, Name FROM lkupCountry ORDER BY Name;"
    End Function

    Public Shared Function GetCountryName() As String
        Return "SELECT Code, Name FROM lkupCountry WHERE Code = @CountryCode;"
    End Function

    ''' <summary>Countries where ACA forms can be filed.</summary>
    Public Shared Function GetAcaCountryCode() As String
        Return "SELECT Code, Name FROM ACACountry ORDER BY Name;"
    End Function

    Public Shared Function GetAcaCountryName() As String
        Return "SELECT Code, Name FROM ACACountry WHERE Code = @CountryCode;"
    End Function

    ''' <summary>A row back means ACA forms can be filed with the payer's own country.</summary>
    Public Shared Function GetAcaSelfCountryName() As String
        Return GetAcaCountryName()
    End Function

    Public Shared Function GetUsStateCodeList() As String
        Return "SELECT StateOrProvinceCode, Name FROM lkupStateOrProvince WHERE CountryCode = 'US' ORDER BY StateOrProvinceCode;"
    End Function

    ''' <summary>How many W-2 and 1098-T forms the recipient has, as W298tcount.</summary>
    Public Shared Function GetW298TFormByRecipient() As String
        Return "SELECT (SELECT COUNT(1) FROM IrsFormDataW2 WHERE RecipientId = @RecipientId) +
                       (SELECT COUNT(1) FROM IrsFormData1098t WHERE RecipientId = @RecipientId) AS W298tcount;"
    End Function

    Public Shared Function Delete1094B() As String
        Return "DELETE FROM IrsFormData1094B WHERE FilerId = @FilerId;"
    End Function

    Public Shared Function Delete1094C() As String
        Return "DELETE FROM IrsFormData1094C WHERE FilerId = @FilerId;"
    End Function

    ''' <summary>Deletes every recipient form of the payer's recipients.</summary>
    Public Shared Function DeleteAllFormsByFiler() As String
        Dim tables = {"1095B", "1095C", "1098", "1098E", "1098t", "1099A", "1099b", "1099c", "1099Cap", "1099Div", "1099G", "1099Int", "1099Ltc",
                      "1099Misc", "1099Nec", "1099Oid", "1099Patr", "1099Q", "1099R", "1099S", "1099Sa", "3921", "3922", "5498", "5498Esa",
                      "5498Sa", "W2", "W2c", "W2g"}
        Return String.Concat(tables.Select(Function(t) "DELETE FROM IrsFormData" & t &
                                               " WHERE RecipientId IN (SELECT Id FROM Recipient WHERE FilerId = @FilerId);" & vbCrLf))
    End Function

    ''' <summary>Sets the export flag of the payer's recipient entities to @IsDelete.</summary>
    Public Shared Function UpdateRecipientEntity() As String
        Return "UPDATE BusinessEntity SET CompIsSelfComp = @IsDelete WHERE Id IN (SELECT RecipientEntityId FROM Recipient WHERE FilerId = @FilerId);"
    End Function

    Public Shared Function DeleteRecipientsOfFiler() As String
        Return "DELETE FROM Recipient WHERE FilerId = @FilerId;"
    End Function

End Class
