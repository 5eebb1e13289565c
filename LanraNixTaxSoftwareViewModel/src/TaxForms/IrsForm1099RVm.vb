''' <summary>
''' The 1099-R form of one recipient, stored in IrsFormData1099R. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099RVm
    Inherits BaseIrsFormVm

    ''' <summary>
    ''' Every entry is a single name shared by column and property. The map spells some of them in
    ''' other letter case than the properties below, as AmtToIRR for AmtToIrr and IsIRASEPSIMPLE for
    ''' IsIraSepSimple.
    ''' </summary>
    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1099R),
            "AmtCapitalGain;AmtFederalTax;AmtGrossDistribution;AmtInsurance;AmtOther;AmtSecurities;" &
            "AmtTaxable;AmtToIRR;AmtTotalContribution;DistributionCode;FirstYearOfRoth;IsFATCA;" &
            "IsIRASEPSIMPLE;IsNotDetermined;IsTotalDistribution;Local1;Local2;LocalDistribution1;" &
            "LocalDistribution2;LocalTaxWithheld1;LocalTaxWithheld2;PaymentDate;PercentOther;State1;" &
            "State2;StateDistribution1;StateDistribution2;StateIdNo1;StateIdNo2;StateTaxWithheld1;" &
            "StateTaxWithheld2;YourPercentage;")
    End Sub

    Public Property AmtCapitalGain As String
    Public Property AmtFederalTax As String
    Public Property AmtGrossDistribution As String
    Public Property AmtInsurance As String
    Public Property AmtOther As String
    Public Property AmtSecurities As String
    Public Property AmtTaxable As String
    Public Property AmtToIrr As String
    Public Property AmtTotalContribution As String
    ''' <summary>
    ''' Validator1099R adds one rule to the shared checks: a blank or all-space DistributionCode is
    ''' refused with 'Please enter the distribution code (box 7).' The code's content is not checked
    ''' further there.
    ''' </summary>
    Public Property DistributionCode As String
    Public Property FirstYearOfRoth As String
    Public Property IsFatca As Boolean
    Public Property IsIraSepSimple As Boolean
    Public Property IsNotDetermined As Boolean
    Public Property IsTotalDistribution As Boolean
    ''' <summary>
    ''' Local1 and Local2 have no state slot in the validator, so only the column-type checks apply
    ''' to the local names and amounts.
    ''' </summary>
    Public Property Local1 As String
    Public Property Local2 As String
    Public Property LocalDistribution1 As String
    Public Property LocalDistribution2 As String
    Public Property LocalTaxWithheld1 As String
    Public Property LocalTaxWithheld2 As String
    Public Property PaymentDate As String
    Public Property PercentOther As String
    ''' <summary>
    ''' State1 and State2 each pair with their StateTaxWithheld and StateDistribution amounts. A
    ''' non-zero amount, as StateDistribution1 '3,000' read as 3000, needs a state, and a given
    ''' state must be two letters.
    ''' </summary>
    Public Property State1 As String
    Public Property State2 As String
    Public Property StateDistribution1 As String
    Public Property StateDistribution2 As String
    Public Property StateIdNo1 As String
    Public Property StateIdNo2 As String
    Public Property StateTaxWithheld1 As String
    Public Property StateTaxWithheld2 As String
    Public Property YourPercentage As String

End Class
