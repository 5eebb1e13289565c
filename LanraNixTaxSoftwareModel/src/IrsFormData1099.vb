''' <summary>
''' Holds the entered values of two information returns, a dividend form and a government-payments
''' form, as plain property bags with no behavior of their own. Each row points at its recipient
''' through RecipientId, and the matching Recipient object is exposed as an Overridable property.
''' Amounts are nullable decimals, so Nothing marks a box left blank rather than one holding zero.
''' Two parallel sets of state fields carry up to two state entries per form.
''' </summary>
Public Class IrsFormData1099Div
    Public Property [Id] As Long
    Public Property RecipientId As Long
    ''' <summary>
    ''' Both links are nullable, so a form can exist before it is tied to a 1096 or to a recipient
    ''' form-data record.
    ''' </summary>
    Public Property IrsForm1096Id As Long?
    Public Property RecipientIrsFormDataId As Long?
    Public Property AccountNumber As String
    Public Property IsFATCA As Boolean

    Public Property IsSecondTaxIdNoted As Boolean

    Public Property AmtTotalDividends As Decimal?
    Public Property AmtQualifiedDividends As Decimal?
    Public Property AmtTotalCapital As Decimal?
    Public Property AmtSec1250Gain As Decimal?
    Public Property AmtSec1202Gain As Decimal?
    Public Property AmtCollectibles As Decimal?
    Public Property AmtNonDividend As Decimal?
    Public Property AmtFederalTax As Decimal?
    Public Property AmtSection199A As Decimal?
    Public Property AmtExpenses As Decimal?
    Public Property AmtForeignTax As Decimal?
    Public Property CountryPossession As String
    Public Property AmtCashLiquidation As Decimal?
    Public Property AmtNonCashLiquidation As Decimal?
    Public Property AmtExemptInterest As Decimal?
    Public Property AmtBondInterest As Decimal?
    ''' <summary>
    ''' State1, StateIDNo1 and StateTaxWithheld1 together make up the first state entry, and the
    ''' fields ending in 2 make up the second.
    ''' </summary>
    Public Property State1 As String
    Public Property State2 As String
    Public Property StateIDNo1 As String
    Public Property StateIDNo2 As String
    Public Property StateTaxWithheld1 As Decimal?
    Public Property StateTaxWithheld2 As Decimal?
    Public Property IsVoid As Boolean
    Public Property IsCorrected As Boolean
    ''' <summary>
    ''' TaxYear is not nullable, so an unset value reads as 0 rather than Nothing.
    ''' </summary>
    Public Property TaxYear As Integer
    Public Property IsPrinted As Boolean
    Public Property ClientId As String
    Public Property IsEFile As Boolean
    Public Property IsFinished As Boolean

    ''' <summary>
    ''' Nothing in this class keeps this object in step with RecipientId.
    ''' </summary>
    Public Overridable Property Recipient() As Recipient
End Class
''' <summary>
''' Uses the same state, status and recipient fields as the dividend class, with box amounts
''' specific to this form.
''' </summary>
Public Class IrsFormData1099G
    Public Property [Id] As Long
    Public Property RecipientId As Long
    Public Property RecipientIrsFormDataId As Integer?
    Public Property IrsForm1096Id As Integer?
    Public Property AccountNumber As String
    Public Property AmtUnemployment As Decimal?
    Public Property AmtStateRefunds As Decimal?
    ''' <summary>
    ''' Box2TaxYear is its own nullable value, separate from the TaxYear the form is filed under.
    ''' </summary>
    Public Property Box2TaxYear As Integer?
    Public Property AmtFederalTax As Decimal?
    Public Property AmtRTAA As Decimal?
    Public Property AmtGrants As Decimal?
    Public Property AmtAgriculture As Decimal?
    ''' <summary>
    ''' As a plain Boolean, IsTradeIncome reads False unless it is set.
    ''' </summary>
    Public Property IsTradeIncome As Boolean
    Public Property AmtMarketGain As Decimal?
    Public Property State1 As String
    Public Property State2 As String
    Public Property StateIDNo1 As String
    Public Property StateIDNo2 As String
    Public Property StateTaxWithheld1 As Decimal?
    Public Property StateTaxWithheld2 As Decimal?
    Public Property IsVoid As Boolean
    Public Property IsCorrected As Boolean
    Public Property TaxYear As Integer
    Public Property IsPrinted As Boolean
    Public Property ClientId As String
    Public Property IsEFile As Boolean
    Public Property IsFinished As Boolean

    Public Property IsSecondTaxIdNoted As Boolean
    Public Overridable Property Recipient() As Recipient
End Class
