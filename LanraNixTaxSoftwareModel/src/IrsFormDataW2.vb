''' <summary>
''' One row holds one W-2. The amount boxes are Decimal? so that a box left empty stays Nothing and
''' is not confused with a reported zero.
''' </summary>
Public Class IrsFormDataW2

    ''' <summary>
    ''' Entity Framework matches this key to the Recipient navigation property below by the name
    ''' pattern Recipient plus Id, so renaming either one breaks the link.
    ''' </summary>
    Public Property RecipientId As Long

    ''' <summary>
    ''' This is nullable, so a W-2 row can be saved before any recipient form data row is linked to
    ''' it.
    ''' </summary>
    Public Property RecipientIrsFormDataId As Long?

    ''' <summary>
    ''' Entity Framework takes a property named Id as the primary key by convention.
    ''' </summary>
    Public Property Id As Long

    ''' <summary>
    '''     Identifier of submitter-created data of up to twelve uppercase-only alphanumeric characters.
    ''' </summary>
    Public Property ControlNo As String

    ''' <summary>
    '''     1.Wages, tips, other compensation
    ''' </summary>
    Public Property AmtWages As Decimal?

    ''' <summary>
    '''     2.Federal income tax withheld
    ''' </summary>
    Public Property AmtFedIncomeTWH As Decimal?

    ''' <summary>
    '''     3 .Social security wages
    ''' </summary>
    Public Property AmtSSWages As Decimal?

    ''' <summary>
    '''     4 .Social security tax withheld
    ''' </summary>
    Public Property AmtSSTWH As Decimal?

    ''' <summary>
    '''     5 .Medicare wages and tips
    ''' </summary>
    Public Property AmtMedicareWagesTips As Decimal?

    ''' <summary>
    '''     6 .Medicare tax withheld
    ''' </summary>
    Public Property AmtMedicareTWH As Decimal?

    ''' <summary>
    '''     7 .Social security tips
    ''' </summary>
    Public Property AmtSSTips As Decimal?

    ''' <summary>
    ''' 8.Allocated tips
    ''' </summary>
    Public Property AmtAllocatedTips As Decimal?

    ''' <summary>
    '''     10.Dependent care benefits
    ''' </summary>
    Public Property AmtDependentCareBenefits As Decimal?

    ''' <summary>
    '''     11.Nonqualified plans
    ''' </summary>
    Public Property AmtNonqualifiedPlans As Decimal?

    ''' <summary>
    '''     12a.See instructions for box 12
    ''' </summary>
    Public Property CodeA As String

    ''' <summary>
    '''     12b.See instructions for box 12
    ''' </summary>
    Public Property CodeB As String

    ''' <summary>
    '''     12c.See instructions for box 12
    ''' </summary>
    Public Property CodeC As String

    ''' <summary>
    '''     12d.See instructions for box 12
    ''' </summary>
    Public Property CodeD As String

    ''' <summary>
    '''     12a.See instructions for box 12
    ''' </summary>
    Public Property AmtA As Decimal?

    ''' <summary>
    '''     12b.See instructions for box 12
    ''' </summary>
    Public Property AmtB As Decimal?

    ''' <summary>
    '''     12c.See instructions for box 12
    ''' </summary>
    Public Property AmtC As Decimal?

    ''' <summary>
    '''     12d.See instructions for box 12
    ''' </summary>
    Public Property AmtD As Decimal?

    ''' <summary>
    '''     Use YYYY (for example, 2019) to indicate the last year of a multi-year code.
    ''' </summary>
    Public Property CodeAyear As String

    ''' <summary>
    '''     Use YYYY (for example, 2019) to indicate the last year of a multi-year code.
    ''' </summary>
    Public Property CodeBYear As String

    ''' <summary>
    '''     Use YYYY (for example, 2019) to indicate the last year of a multi-year code.
    ''' </summary>
    Public Property CodeCYear As String

    ''' <summary>
    ''' Use YYYY (for example, 2019) to indicate the last year of a multi-year code.
    ''' </summary>
    Public Property CodeDYear As String
    ''' <summary>
    '''     Statutory employee (may be blank).
    '''     13.Statutory employee
    ''' </summary>
    Public Property IsStatutoryEmployee As Boolean

    ''' <summary>
    '''     Retirement plan (may be blank).
    '''     13.Retirement plan
    ''' </summary>
    Public Property IsRetirementPlan As Boolean

    ''' <summary>
    '''     Third-party sick pay (may be blank).
    '''     13.Third-party sick pay
    ''' </summary>
    Public Property IsThirdPartySickPay As Boolean

    ''' <summary>
    '''     14.Other
    ''' </summary>
    Public Property OtherLine1 As String

    Public Property OtherAmtLine1 As Decimal?

    Public Property OtherLine2 As String

    Public Property OtherAmtLine2 As Decimal?

    Public Property OtherLine3 As String

    Public Property OtherAmtLine3 As Decimal?
    ''' <summary>
    '''     15 .State abbreviation
    ''' </summary>
    Public Property StateCode1 As String

    ''' <summary>
    ''' Slot 2 holds a second state for boxes 15 to 17. Fields ending in the same digit must
    ''' describe the same state.
    ''' </summary>
    Public Property StateCode2 As String

    ''' <summary>
    '''     15.Employer's state ID number
    ''' </summary>
    Public Property StateId1 As String

    Public Property StateId2 As String

    ''' <summary>
    '''     16.State wages, tips, etc.
    ''' </summary>
    Public Property AmtStateWages1 As Decimal?

    Public Property AmtStateWages2 As Decimal?

    ''' <summary>
    '''     17.State income tax
    ''' </summary>
    Public Property AmtStateIncome1 As Decimal?

    Public Property AmtStateIncome2 As Decimal?

    ''' <summary>
    '''     18.Local wages, tips, etc
    ''' </summary>
    Public Property AmtLocalWages1 As Decimal?

    ''' <summary>
    ''' The local boxes 18 to 20 are paired by digit in the same way, so LocalityName2 names the
    ''' locality of AmtLocalWages2 and AmtLocalIncome2.
    ''' </summary>
    Public Property AmtLocalWages2 As Decimal?

    '''<Summary>
    '''     19.Local income tax
    '''</Summary>
    Public Property AmtLocalIncome1 As Decimal?

    Public Property AmtLocalIncome2 As Decimal?

    '''<Summary>
    '''     20.Locality name
    '''</Summary>
    Public Property LocalityName1 As String

    Public Property LocalityName2 As String

    Public Property IsVoid As Boolean
    Public Property TaxYear As Integer
    Public Property IsPrinted As Boolean
    Public Property ClientId As String
    Public Property IsFinished As Boolean
    Public Property IsEFile As Boolean
    Public Property VerificationCode As String

    Public Property IsStateFiling1 As Boolean
    Public Property IsStateFiling2 As Boolean
    ''' <summary>
    ''' Overridable lets Entity Framework build a proxy that lazy-loads the Recipient. Without it,
    ''' the Recipient is only filled when it is loaded explicitly.
    ''' </summary>
    Public Overridable Property Recipient As Recipient

End Class
