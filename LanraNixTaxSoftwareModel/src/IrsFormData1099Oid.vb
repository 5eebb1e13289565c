''' <summary>
''' Holds one 1099-OID record's values as plain properties with no logic, so any checks on them must
''' happen in the code that fills or reads the object. Dollar amounts are nullable Decimal, which
''' lets an empty box stay distinct from zero. The two link Ids typed Integer? may be absent. State
''' details come as two parallel sets suffixed 1 and 2, and RecipientId pairs with the Recipient
''' reference. Boolean flags record the void, corrected, printed, e-file and finished status
''' alongside TaxYear.
''' </summary>
Public Class IrsFormData1099Oid
#Region "Properties"
    Public Property Id() As Long
    Public Property RecipientId() As Long
    Public Property RecipientIrsFormDataId() As Integer?
    Public Property IrsForm1096Id() As Integer?
    Public Property AccountNumber() As String
    Public Property IsFATCA() As Boolean
    Public Property IsSecondTaxIdNoticed() As Boolean
    Public Property AmtOriginalIssue() As Decimal?
    Public Property AmtPeriodicInterest() As Decimal?
    Public Property AmtPenalty() As Decimal?
    Public Property AmtFederalTax() As Decimal?
    Public Property AmtMaketDiscount() As Decimal?
    Public Property AmtAcquisition() As Decimal?
    Public Property Description1() As String
    Public Property Description2() As String
    Public Property AmtUsTreasury() As Decimal?
    Public Property AmtExpenses() As Decimal?
    Public Property AmtBondPremium() As Decimal?
    Public Property AmtExemptOID() As Decimal?
    Public Property State1() As String
    Public Property State2() As String
    Public Property StateIDNo1() As String
    Public Property StateIDNo2() As String
    Public Property StateTaxWithheld1() As Decimal?
    Public Property StateTaxWithheld2() As Decimal?
    Public Property IsVoid() As Boolean
    Public Property IsCorrected() As Boolean
    Public Property TaxYear() As Integer
    Public Property IsPrinted() As Boolean
    Public Property ClientId() As String
    Public Property IsEFile() As Boolean
    Public Property IsFinished() As Boolean
#End Region

    Public Overridable Property Recipient() As Recipient

End Class
