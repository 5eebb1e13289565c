''' <summary>
''' The W-2 form of one recipient, stored in IrsFormDataW2. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsFormW2Vm
    Inherits BaseIrsFormVm

    ''' <summary>
    ''' Each entry of the map names an IrsFormDataW2 column. An entry written Column=Property pairs
    ''' that column with a property of another name, so AmtFedIncomeTWH travels through FedTax. A
    ''' bare entry such as CodeA uses the same name on both sides. Renaming a property below means
    ''' changing its entry here too.
    ''' </summary>
    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormDataW2),
            "AmtAllocatedTips=AllocatedTips;AmtA;AmtB;AmtC;AmtD;CodeA;CodeB;CodeC;CodeD;ControlNo;" &
            "AmtDependentCareBenefits=DependentCareBenefits;AmtFedIncomeTWH=FedTax;IsRetirementPlan;" &
            "IsStateFiling1;IsStateFiling2;IsStatutoryEmployee;IsThirdPartySickPay;" &
            "AmtLocalIncome1=LocalIncome1;AmtLocalIncome2=LocalIncome2;AmtLocalWages1=LocalWages1;" &
            "AmtLocalWages2=LocalWages2;LocalityName1;LocalityName2;AmtMedicareTWH=MedicareTax;" &
            "AmtMedicareWagesTips=MedicareWagesTips;AmtNonqualifiedPlans=NonqualifiedPlans;" &
            "OtherAmtLine1;OtherAmtLine2;OtherAmtLine3;OtherLine1;OtherLine2;OtherLine3;AmtSSTWH=SsTax;" &
            "AmtSSTips=SsTips;AmtSSWages=SsWages;StateCode1;StateCode2;StateId1;StateId2;" &
            "AmtStateIncome1=StateIncome1;AmtStateIncome2=StateIncome2;AmtStateWages1=StateWages1;" &
            "AmtStateWages2=StateWages2;VerificationCode;AmtWages=Wages;")
    End Sub

    Public Property AllocatedTips As String
    ''' <summary>
    ''' AmtA to AmtD and CodeA to CodeD are the four box 12 amount and code pairs.
    ''' IrsFormW3Vm.RetrieveTaxData sums the amounts whose code is in its Deferred list into
    ''' SumDeferred.
    ''' </summary>
    Public Property AmtA As String
    Public Property AmtB As String
    Public Property AmtC As String
    Public Property AmtD As String
    Public Property CodeA As String
    Public Property CodeB As String
    Public Property CodeC As String
    Public Property CodeD As String
    Public Property ControlNo As String
    Public Property DependentCareBenefits As String
    Public Property FedTax As String
    ''' <summary>
    ''' The Boolean properties are the form's check boxes; every other box, amounts included, is
    ''' held as text.
    ''' </summary>
    Public Property IsRetirementPlan As Boolean
    Public Property IsStateFiling1 As Boolean
    Public Property IsStateFiling2 As Boolean
    Public Property IsStatutoryEmployee As Boolean
    Public Property IsThirdPartySickPay As Boolean
    Public Property LocalIncome1 As String
    Public Property LocalIncome2 As String
    Public Property LocalWages1 As String
    Public Property LocalWages2 As String
    Public Property LocalityName1 As String
    Public Property LocalityName2 As String
    Public Property MedicareTax As String
    Public Property MedicareWagesTips As String
    Public Property NonqualifiedPlans As String
    Public Property OtherAmtLine1 As String
    Public Property OtherAmtLine2 As String
    Public Property OtherAmtLine3 As String
    Public Property OtherLine1 As String
    Public Property OtherLine2 As String
    Public Property OtherLine3 As String
    Public Property SsTax As String
    Public Property SsTips As String
    Public Property SsWages As String
    ''' <summary>
    ''' The 1 and 2 suffixes are the form's two state and local lines. The W-3 totals stack slot 1
    ''' and slot 2 as separate rows.
    ''' </summary>
    Public Property StateCode1 As String
    Public Property StateCode2 As String
    Public Property StateId1 As String
    Public Property StateId2 As String
    Public Property StateIncome1 As String
    Public Property StateIncome2 As String
    Public Property StateWages1 As String
    Public Property StateWages2 As String
    Public Property VerificationCode As String
    Public Property Wages As String

    ' Social security and Medicare for the tax year: the wage base, the tax rates and the most
    ' social security tax one W-2 can show.
    Public ReadOnly Property SocialWagesAmount As Double = 137700
    ''' <summary>
    ''' Auto-property initializers run in the order written, so SocialWagesAmount must stay above
    ''' the lines that use it. 137700 formats as 137,700.00 in the current culture. 137700 × 0.062
    ''' rounds to 8537.40, shown as 8,537.40.
    ''' </summary>
    Public ReadOnly Property SocialWages As String = SocialWagesAmount.ToString("#,##0.00")
    Public ReadOnly Property SocialTaxPercent As Double = 0.062
    Public ReadOnly Property SocialTaxAmount As Double = Math.Round(SocialWagesAmount * SocialTaxPercent, 2)
    Public ReadOnly Property SocialTax As String = SocialTaxAmount.ToString("#,##0.00")
    ''' <summary>
    ''' Medicare gets only a rate here, with no base or maximum property beside it.
    ''' </summary>
    Public ReadOnly Property MedicareTaxPercent As Double = 0.0145

End Class
