''' <summary>
''' The 1099-DIV form of one recipient, stored in IrsFormData1099Div. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099DivVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        ' Columns with an Amt prefix map onto properties without it, e.g.
        ' AmtBondInterest=BondInterest, while CountryPossession and the state fields stand bare.
        MyBase.New(recipient, GetType(Model.IrsFormData1099Div),
            "AmtBondInterest=BondInterest;AmtCashLiquidation=CashLiquidation;" &
            "AmtCollectibles=Collectibles;CountryPossession;AmtExemptInterest=ExemptInterest;" &
            "AmtExpenses=Expenses;AmtFederalTax=FederalTax;AmtForeignTax=ForeignTax;" &
            "IsFATCA=IsFatcaFilingRequirement;IsSecondTaxIdNoted=IsSecondTaxIdNotice;" &
            "AmtNonCashLiquidation=NonCashLiquidation;AmtNonDividend=NonDividend;" &
            "AmtQualifiedDividends=QualifiedDividends;AmtSec1202Gain=Sec1202Gain;" &
            "AmtSec1250Gain=Sec1250Gain;AmtSection199A=Section199A;State1;State2;StateIDNo1;StateIDNo2;" &
            "StateTaxWithheld1;StateTaxWithheld2;AmtTotalCapital=TotalCapital;" &
            "AmtTotalDividends=TotalDividends;")
    End Sub

    ''' <summary>
    ''' Every amount here is a String; the two Is flags are the only Boolean properties.
    ''' </summary>
    Public Property BondInterest As String
    Public Property CashLiquidation As String
    Public Property Collectibles As String
    Public Property CountryPossession As String
    Public Property ExemptInterest As String
    Public Property Expenses As String
    Public Property FederalTax As String
    Public Property ForeignTax As String
    ''' <summary>
    ''' IsFatcaFilingRequirement and IsSecondTaxIdNotice take columns IsFATCA and
    ''' IsSecondTaxIdNoted, the same column names 1099-B uses for its own IsFatca and
    ''' IsSecondTaxIdNoted.
    ''' </summary>
    Public Property IsFatcaFilingRequirement As Boolean
    Public Property IsSecondTaxIdNotice As Boolean
    Public Property NonCashLiquidation As String
    Public Property NonDividend As String
    Public Property QualifiedDividends As String
    Public Property Sec1202Gain As String
    Public Property Sec1250Gain As String
    Public Property Section199A As String
    Public Property State1 As String
    Public Property State2 As String
    ''' <summary>
    ''' StateIdNo1 and StateIdNo2 are written StateIDNo1/2 in the map, differing only in letter
    ''' case.
    ''' </summary>
    Public Property StateIdNo1 As String
    Public Property StateIdNo2 As String
    Public Property StateTaxWithheld1 As String
    Public Property StateTaxWithheld2 As String
    ''' <summary>
    ''' TotalCapital and TotalDividends take columns AmtTotalCapital and AmtTotalDividends.
    ''' </summary>
    Public Property TotalCapital As String
    Public Property TotalDividends As String

End Class
