''' <summary>
''' Holds one recipient's 1099-INT interest form for a tax year. It has no logic of its own, so any
''' rules about the values live in the code that uses it. RecipientId and the overridable Recipient
''' property point to the same recipient. The nullable amount fields and the nullable 1096 and
''' recipient-form ids can be left unset. State details fit in two numbered slots. The void,
''' corrected, printed, e-file and finished flags record the form's status.
''' </summary>
Public Class IrsFormData1099Int
    Public Property Id As Long
    Public Property RecipientId As Long
    Public Property IrsForm1096Id As Integer?
    Public Property RecipientIrsFormDataId As Integer?
    Public Property AccountNumber As String
    Public Property IsFATCA As Boolean
    Public Property IsSecondTaxIdNoted As Boolean
    Public Property PayerRTN As String
    Public Property InterestIncome As Decimal?
    Public Property EarlyWithdrawal As Decimal?
    Public Property USSavingsAndTreas As Decimal?
    Public Property FederalIncome As Decimal?
    Public Property Investment As Decimal?
    Public Property ForeignTax As Decimal?
    Public Property ForeignOrUSpossession As String
    Public Property TaxExempt As Decimal?
    Public Property SpecifiedPrivate As Decimal?
    Public Property MarketDiscount As Decimal?
    Public Property BondPremium As Decimal?
    Public Property BondPremiumOnTreasury As Decimal?
    Public Property BondPremiumOnTaxExempt As Decimal?
    Public Property TaxExemptAndCUSIPNo As String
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
    Public Overridable Property Recipient As Recipient
End Class
