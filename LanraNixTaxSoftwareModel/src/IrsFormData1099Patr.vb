''' <summary>
''' Carries one 1099-PATR record as plain properties with no behavior. Amounts are nullable Decimal,
''' so an unfilled box can be told apart from zero, and the AmtOtherCredits amount sits beside the
''' OtherCredits text. Unlike the 1099-OID and 1099-Q records here, it has two Recipient references,
''' Recipient and Recipient1, but only one RecipientId. Nothing in the class ties either reference
''' to that key.
''' </summary>
Public Class IrsFormData1099Patr
#Region "Properties"
    Public Property Id() As Long
    Public Property RecipientId() As Long
    Public Property RecipientIrsFormDataId() As Integer?
    Public Property IrsForm1096Id() As Integer?
    Public Property AccountNumber() As String
    Public Property IsSecondTaxIdNoticed() As Boolean
    Public Property AmtPatronage() As Decimal?
    Public Property AmtNonPatronage() As Decimal?
    Public Property AmtPerUnit() As Decimal?
    Public Property AmtFederalTax() As Decimal?
    Public Property AmtRedemption() As Decimal?
    Public Property AmtDomestic() As Decimal?
    Public Property AmtInvestment() As Decimal?
    Public Property AmtWorkCredit() As Decimal?
    Public Property AmtAdjustment() As Decimal?
    Public Property AmtOtherCredits() As Decimal?
    Public Property OtherCredits() As String
    Public Property IsVoid() As Boolean
    Public Property IsCorrected() As Boolean
    Public Property TaxYear() As Integer
    Public Property IsPrinted() As Boolean
    Public Property ClientId() As String
    Public Property IsEFile() As Boolean
    Public Property IsFinished() As Boolean
    Public Property AmtQualifiedPayment() As Decimal?
    Public Property AmtNonqualified() As Decimal?
    Public Property IsCoop() As Boolean
#End Region
    Public Overridable Property Recipient() As Recipient
    Public Overridable Property Recipient1() As Recipient
End Class
