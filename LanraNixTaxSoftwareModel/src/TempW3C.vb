' Two plain data classes made only of auto-implemented properties, with no methods, validation or
' links between them. TempW3C holds one record: independent Boolean flags, a form count, text
' fields, two optional dates, and Reported/Correct pairs for identifiers and amounts.
' TopDomainList holds an Id, a domain string and one more text field. Neither class checks its
' values, so callers must keep the flags and pairs consistent.
Imports System.ComponentModel.DataAnnotations
Public Class TempW3C
    Property Id As Int64
    ''' <summary>
    ''' Nullable, so a record can exist with no filer set, and code reading it must handle Nothing.
    ''' </summary>
    Property FilerId As Nullable(Of Integer)
    Property YearCorrected As Integer
    ''' <summary>
    ''' Each flag is a separate Boolean, so nothing stops several from being True at once.
    ''' </summary>
    Property Is941 As Boolean
    Property IsMilitary As Boolean
    Property Is943 As Boolean
    Property Is944 As Boolean
    Property IsCT1 As Boolean
    Property IsHouseHold As Boolean
    Property IsMedicare As Boolean
    Property IsNoneApply As Boolean
    Property Is501cNon As Boolean
    Property IsStateNon501c As Boolean
    Property IsState501c As Boolean
    Property IsFedGov As Boolean
    Property IsSickPay As Boolean
    Property TotalFormCount As Integer
    ''' <summary>
    ''' Identifiers are kept as raw strings in Reported/Correct pairs, with no format or length
    ''' check.
    ''' </summary>
    Property EinCorrect As String
    Property EstablishmentCorrect As String
    Property StateIdCorrect As String
    Property EinReported As String
    Property EstablishmentReported As String
    Property StateIdReported As String
    ''' <summary>
    ''' Nothing here means "no value entered" and differs from 0D; lifted arithmetic such as
    ''' WagesCorrect - WagesReported gives Nothing if either side is Nothing.
    ''' </summary>
    Property WagesReported As Nullable(Of Decimal)
    Property WagesCorrect As Nullable(Of Decimal)
    Property FederalTaxReported As Nullable(Of Decimal)
    Property FederalTaxCorrect As Nullable(Of Decimal)
    Property SSwagesReported As Nullable(Of Decimal)
    Property SSwagesCorrect As Nullable(Of Decimal)
    Property SStaxReported As Nullable(Of Decimal)
    Property SStaxCorrect As Nullable(Of Decimal)
    Property MedicareWagesReported As Nullable(Of Decimal)
    Property MedicareWagesCorrect As Nullable(Of Decimal)
    Property MedicareTaxReported As Nullable(Of Decimal)
    Property MedicareTaxCorrect As Nullable(Of Decimal)
    Property SStipsReported As Nullable(Of Decimal)
    Property SStipsCorrect As Nullable(Of Decimal)
    Property AllocatedTipsReported As Nullable(Of Decimal)
    Property AllocatedTipsCorrect As Nullable(Of Decimal)
    Property DependentCareReported As Nullable(Of Decimal)
    Property DependentCareCorrect As Nullable(Of Decimal)
    Property NonqualifiedPlansReported As Nullable(Of Decimal)
    Property NonqualifiedPlansCorrect As Nullable(Of Decimal)
    Property DeferredCompReported As Nullable(Of Decimal)
    Property DeferredCompCorrect As Nullable(Of Decimal)
    Property ThirdPartyTaxReported As Nullable(Of Decimal)
    Property ThirdPartyTaxCorrect As Nullable(Of Decimal)
    Property AmtStateWagesReported As Nullable(Of Decimal)
    Property AmtStateWagesCorrect As Nullable(Of Decimal)
    Property AmtStateTaxReported As Nullable(Of Decimal)
    Property AmtStateTaxCorrect As Nullable(Of Decimal)
    Property AmtLocalWagesReported As Nullable(Of Decimal)
    Property AmtLocalWagesCorrect As Nullable(Of Decimal)
    Property AmtLocalTaxReported As Nullable(Of Decimal)
    Property AmtLocalTaxCorrect As Nullable(Of Decimal)
    Property Explanation1 As String
    Property Explanation2 As String
    ''' <summary>
    ''' IsYes and IsNo are independent, so both can be True or both False.
    ''' </summary>
    Property IsYes As Boolean
    Property IsNo As Boolean
    ''' <summary>
    ''' Both dates are optional and default to Nothing.
    ''' </summary>
    Property ReturnDate As Nullable(Of Date)
    Property PreparerTitle As String
    Property FilingDate As Nullable(Of Date)
    Property EmployerFaxNum As String
    Property FILING As String
    Property StateCodeCorrect As String
    Property StateCodeReported As String

End Class

Public Class TopDomainList
    Property Id As Int64
    Property Domain As String
    Property Other As String

End Class
