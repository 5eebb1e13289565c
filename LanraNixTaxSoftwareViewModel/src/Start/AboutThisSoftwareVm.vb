Imports LanraNix.TaxSoftware.Enums

''' <summary>
''' The About window's texts and the product key and partner site the Preparer row holds.
''' </summary>
Public Class AboutThisSoftwareVm
    Inherits BaseVm

    Public Sub New(permission As ApplicationPermissionEnum)
    End Sub

    Public ReadOnly Property About As String = "About "
    Public ReadOnly Property AcaTitle As String = "ACA Software"
    ''' <summary>UpgradeVersion replaces the key (and does not upgrade) when its title holds this.</summary>
    Public ReadOnly Property KeyUpdate As String = "New Product Key"
    Public ReadOnly Property KeyEntry As String = "Enter your new product key:"

    Public ReadOnly Property SoftwareName As String
        Get
            Return If(SoftwareTitle, String.Empty)
        End Get
    End Property

    ''' <summary>"key|partner site" of the first Preparer row.</summary>
    Public Function GetSoftwareProductKey() As String
        Dim dt = Query("SELECT ProductKey, PartnerWebsite FROM Preparer ORDER BY Id LIMIT 1")
        If dt.Rows.Count = 0 Then Return "|"
        Return dt.Rows(0)("ProductKey").ToString() & "|" & dt.Rows(0)("PartnerWebsite").ToString()
    End Function
End Class
