Imports System.Data.SQLite
Imports System.Text.RegularExpressions

''' <summary>Checks of a TIN: an SSN by the numbers the SSA never issues, an EIN by its IRS prefix.</summary>
Public Class ValidationTaxId

    Private Shared ReadOnly NeverIssued As String() = {"123-45-6789", "219-09-9999", "078-05-1120"}

    ''' <summary>
    ''' True for a valid SSN (isSsn) or EIN in the formatted layout. An SSN may not start with 000
    ''' or 666, nor have 00 or 0000 groups, nor repeat one digit; one entered from a form
    ''' (isFormLink) may not start with 9 either, since the wage forms take no ITIN.
    ''' </summary>
    Public Shared Function IsValidTaxId(taxId As String, isSsn As Boolean, isFormLink As Boolean) As Boolean
        taxId = If(taxId, String.Empty).Trim()
        If isSsn Then
            Dim m = Regex.Match(taxId, "^(\d{3})-(\d{2})-(\d{4})$")
            If Not m.Success Then Return False
            Dim area = m.Groups(1).Value
            If area = "000" OrElse area = "666" OrElse m.Groups(2).Value = "00" OrElse m.Groups(3).Value = "0000" Then Return False
            If isFormLink AndAlso area.StartsWith("9") Then Return False
            If NeverIssued.Contains(taxId) Then Return False
            Return taxId.Replace("-", "").Distinct().Count() > 1
        End If
        Dim ein = Regex.Match(taxId, "^(\d{2})-(\d{7})$")
        If Not ein.Success OrElse ein.Groups(2).Value = "0000000" Then Return False
        Return Query("SELECT 1 FROM lkupEinValidPrefix WHERE EinPrefix = @Prefix", New SQLiteParameter("@Prefix", ein.Groups(1).Value)).Rows.Count > 0
    End Function
End Class
