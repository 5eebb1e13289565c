''' <summary>
''' Holds one 1099-MISC record for a recipient as plain properties with no behavior: payment amounts
''' by box category, up to two state entries, and status flags for void, corrected, printed, e-filed
''' and finished. Amounts are nullable decimals, so an empty box (Nothing) stays distinct from a
''' reported zero. RecipientId and the Recipient object both refer to the recipient, and the class
''' does not keep them in agreement itself.
''' </summary>
Public Class IrsFormData1099Misc
    Public Property Id() As Long
    Public Property RecipientId() As Long
    ''' <summary>
    ''' Nothing when the form is not linked to a 1096 record.
    ''' </summary>
    Public Property IrsForm1096Id() As Nullable(Of Long)
    Public Property RecipientIrsFormDataId() As Nullable(Of Integer)
    Public Property AccountNumber() As String
    Public Property IsFATCA() As Boolean
    Public Property IsSecondTaxIdNoted() As Boolean
    Public Property AmtRent() As Nullable(Of Decimal)
    Public Property AmtRoyalties() As Nullable(Of Decimal)
    Public Property AmtOtherIncome() As Nullable(Of Decimal)
    Public Property AmtFederalIncomeTaxWithheld() As Nullable(Of Decimal)
    Public Property AmtFishingBoatProceeds() As Nullable(Of Decimal)
    Public Property AmtMedicalPayments() As Nullable(Of Decimal)
    Public Property AmtNonEeCompensation() As Nullable(Of Decimal)
    Public Property AmtSubstitutePayInLieuDivOrInt() As Nullable(Of Decimal)
    Public Property IsSoldResaleProducts5000Plus() As Boolean
    Public Property AmtCropInsuranceProceeds() As Nullable(Of Decimal)
    Public Property AmtExcessGoldParachutePmt() As Nullable(Of Decimal)
    Public Property AmtGrossProceedsPaidAttorney() As Nullable(Of Decimal)
    Public Property AmtSection409ADeferrals() As Nullable(Of Decimal)
    Public Property AmtSection409AIncome() As Nullable(Of Decimal)
    ''' <summary>
    ''' State slot 01 groups AmtTaxWithheldState01, StateCode01, PayerStateCode01, AmtIncomeState01
    ''' and IsStateFiling1, and slot 02 mirrors it, so one form holds at most two states.
    ''' </summary>
    Public Property AmtTaxWithheldState01() As Nullable(Of Decimal)
    Public Property AmtTaxWithheldState02() As Nullable(Of Decimal)
    Public Property StateCode01() As String
    Public Property StateCode02() As String
    Public Property PayerStateCode01() As String
    Public Property PayerStateCode02() As String
    Public Property AmtIncomeState01() As Nullable(Of Decimal)
    Public Property AmtIncomeState02() As Nullable(Of Decimal)
    Public Property IsVoid() As Boolean
    Public Property IsCorrected() As Boolean
    Public Property TaxYear() As Integer
    Public Property IsPrinted() As Boolean
    Public Property ClientId() As String
    Public Property IsEFile() As Boolean
    Public Property IsFinished() As Boolean
    Public Property IsStateFiling1() As Boolean
    Public Property IsStateFiling2() As Boolean
    Public Overridable Property Recipient() As Recipient
End Class
