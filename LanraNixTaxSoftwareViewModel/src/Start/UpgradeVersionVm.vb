Imports System.Data.SQLite

''' <summary>
''' Product keys: a key is valid only when SoftwareProductKey holds it for the edition, and only
''' such a key is written to the Preparer row. Nothing here makes a key.
''' </summary>
Public Class UpgradeVersionVm
    Inherits BaseVm

    Public Function ValidateAcaProductKey(productKey As String, software As String) As String
        Return ValidateProductKey(productKey, "ACA")
    End Function

    Public Function ValidateTfpProductKey(productKey As String) As String
        Return ValidateProductKey(productKey, "TFP")
    End Function

    Public Function ValidateLslProductKey(productKey As String) As String
        Return ValidateProductKey(productKey, "LSL")
    End Function

    ''' <summary>"partner site,edition" of the key, or empty when the database holds no such key.</summary>
    Private Function ValidateProductKey(productKey As String, software As String) As String
        Dim dt = Query("SELECT PartnerSite, SoftwareTitle FROM SoftwareProductKey WHERE CodeNumber = @key AND SoftwareTitle = @software",
                       New SQLiteParameter("@key", productKey), New SQLiteParameter("@software", software))
        If dt.Rows.Count = 0 Then Return String.Empty
        Return dt.Rows(0)("PartnerSite").ToString() & "," & dt.Rows(0)("SoftwareTitle").ToString()
    End Function

    ''' <summary>Empty when the key was saved; a key the database does not hold is refused.</summary>
    Public Function UpdateProductKey(productKey As String, software As String, efileId As String, email As String) As String
        Dim rows = Execute("UPDATE Preparer SET ProductKey = @key, ProductName = @software, PartnerWebsite = @site, PreparerEmail = @email
                             WHERE EXISTS (SELECT 1 FROM SoftwareProductKey WHERE CodeNumber = @key)",
                           New SQLiteParameter("@key", productKey), New SQLiteParameter("@software", software),
                           New SQLiteParameter("@site", efileId), New SQLiteParameter("@email", email))
        Return If(rows > 0, String.Empty, "This product key is invalid.")
    End Function
End Class
