''' <summary>
''' The 1099-INT form of one recipient, stored in IrsFormData1099Int. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099IntVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        ' Unlike 1099-DIV, column names here equal their properties, and only the two flags are
        ' renamed with =.
        MyBase.New(recipient, GetType(Model.IrsFormData1099Int),
            "BondPremium;BondPremiumOnTaxExempt;BondPremiumOnTreasury;EarlyWithdrawal;FederalIncome;" &
            "ForeignOrUSpossession;ForeignTax;InterestIncome;Investment;" &
            "IsFATCA=IsFatcaFilingRequirement;IsSecondTaxIdNoted=IsSecondTaxIdNotice;MarketDiscount;" &
            "PayerRTN;SpecifiedPrivate;State1;State2;StateIDNo1;StateIDNo2;StateTaxWithheld1;" &
            "StateTaxWithheld2;TaxExempt;TaxExemptAndCUSIPNo;USSavingsAndTreas;")
    End Sub

    ''' <summary>
    ''' Amounts, including the bond premiums, are String properties; only the two Is flags are
    ''' Boolean.
    ''' </summary>
    Public Property BondPremium As String
    Public Property BondPremiumOnTaxExempt As String
    Public Property BondPremiumOnTreasury As String
    Public Property EarlyWithdrawal As String
    Public Property FederalIncome As String
    Public Property ForeignOrUSpossession As String
    Public Property ForeignTax As String
    Public Property InterestIncome As String
    Public Property Investment As String
    ''' <summary>
    ''' These flags use the same column names as the 1099-DIV flags.
    ''' </summary>
    Public Property IsFatcaFilingRequirement As Boolean
    Public Property IsSecondTaxIdNotice As Boolean
    Public Property MarketDiscount As String
    ''' <summary>
    ''' PayerRtn, TaxExemptAndCusipNo and UsSavingsAndTreas appear in the map as PayerRTN,
    ''' TaxExemptAndCUSIPNo and USSavingsAndTreas, only the letter case differing, and StateIdNo1/2
    ''' likewise.
    ''' </summary>
    Public Property PayerRtn As String
    Public Property SpecifiedPrivate As String
    Public Property State1 As String
    Public Property State2 As String
    Public Property StateIdNo1 As String
    Public Property StateIdNo2 As String
    Public Property StateTaxWithheld1 As String
    Public Property StateTaxWithheld2 As String
    Public Property TaxExempt As String
    Public Property TaxExemptAndCusipNo As String
    Public Property UsSavingsAndTreas As String

End Class
