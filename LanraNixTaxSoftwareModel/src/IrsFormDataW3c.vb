''' <summary>
''' Holds one record of correction data as plain auto-implemented properties, with no methods or
''' checks, so every value is exactly what callers assign. Amounts and identifiers come in
''' Reported/Correct pairs that sit side by side, so the two versions of each value can be compared
''' or shown together. Booleans carry independent flags, and the nullable Decimal and Date fields
''' let an unset value stay Nothing rather than zero.
''' </summary>
Public Class IrsFormDataW3c
    Public Property Id As Long
    Public Property FilerId As Integer
    Public Property YearCorrected As Integer

    ''' <summary>
    ''' Each flag is its own Boolean, so nothing here stops several from being True at once; any
    ''' one-choice rule must be kept by the code that sets them.
    ''' </summary>
    Public Property Is941 As Boolean
    Public Property IsMilitary As Boolean
    Public Property Is943 As Boolean
    Public Property Is944 As Boolean
    Public Property IsCT1 As Boolean
    Public Property IsHouseHold As Boolean
    Public Property IsMedicare As Boolean
    Public Property IsNoneApply As Boolean
    Public Property Is501cNon As Boolean
    Public Property IsStateNon501c As Boolean
    Public Property IsState501c As Boolean
    Public Property IsFedGov As Boolean
    Public Property IsSickPay As Boolean
    Public Property TotalFormCount As Integer

    Public Property EinCorrect As String
    Public Property EstablishmentCorrect As String
    Public Property StateIdCorrect As String
    Public Property EinReported As String
    Public Property EstablishmentReported As String
    Public Property StateIdReported As String
    ''' <summary>
    ''' Amounts are Decimal?, so a blank entry stays Nothing and is distinct from an entered 0; each
    ''' Reported value pairs with the Correct one below it.
    ''' </summary>
    Public Property WagesReported As Decimal?
    Public Property WagesCorrect As Decimal?
    Public Property FederalTaxReported As Decimal?
    Public Property FederalTaxCorrect As Decimal?
    Public Property SSwagesReported As Decimal?
    Public Property SSwagesCorrect As Decimal?
    Public Property SStaxReported As Decimal?
    Public Property SStaxCorrect As Decimal?
    Public Property MedicareWagesReported As Decimal?
    Public Property MedicareWagesCorrect As Decimal?
    Public Property MedicareTaxReported As Decimal?
    Public Property MedicareTaxCorrect As Decimal?
    Public Property SStipsReported As Decimal?
    Public Property SStipsCorrect As Decimal?
    Public Property AllocatedTipsReported As Decimal?
    Public Property AllocatedTipsCorrect As Decimal?
    Public Property DependentCareReported As Decimal?
    Public Property DependentCareCorrect As Decimal?
    Public Property NonqualifiedPlansReported As Decimal?
    Public Property NonqualifiedPlansCorrect As Decimal?
    Public Property DeferredCompReported As Decimal?
    Public Property DeferredCompCorrect As Decimal?
    Public Property ThirdPartyTaxReported As Decimal?
    Public Property ThirdPartyTaxCorrect As Decimal?
    Public Property AmtStateWagesReported As Decimal?
    Public Property AmtStateWagesCorrect As Decimal?
    Public Property AmtStateTaxReported As Decimal?
    Public Property AmtStateTaxCorrect As Decimal?
    Public Property AmtLocalWagesReported As Decimal?
    Public Property AmtLocalWagesCorrect As Decimal?
    Public Property AmtLocalTaxReported As Decimal?
    Public Property AmtLocalTaxCorrect As Decimal?

    Public Property Explanation1 As String
    Public Property Explanation2 As String
    ''' <summary>
    ''' IsYes and IsNo are separate, so both, one or neither may be True.
    ''' </summary>
    Public Property IsYes As Boolean
    Public Property IsNo As Boolean
    ''' <summary>
    ''' ReturnDate and FilingDate are Date? and stay Nothing until set.
    ''' </summary>
    Public Property ReturnDate As Date?
    Public Property PreparerTitle As String
    Public Property FilingDate As Date?

    Public Property EmployerFaxNum As String
    Public Property FILING As String

    Public Property StateCodeCorrect As String
    Public Property StateCodeReported As String

End Class
