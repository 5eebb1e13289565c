' Holds one record of checkbox flags, summed wage and tax amounts, third-party sick pay, and state
' and local totals, linked to a filer by FilerId and the Filer reference. Every flag and total is
' nullable, so each can be left unset as distinct from False or zero. The class only stores these
' sums and does not compute them from any W-2 records.
Imports System.ComponentModel.DataAnnotations.Schema

Public Class IrsFormDataW3
    Public Property Id As Long

    Public Property FilerId As System.Nullable(Of Long) 'this Is the same as the FilerID on the IRSFormData table.
    Public Property ControlNo As String

    'checkbox section
    Public Property is941 As System.Nullable(Of Boolean)
    Public Property isMilitary As System.Nullable(Of Boolean)
    Public Property is943 As System.Nullable(Of Boolean)
    Public Property is944 As System.Nullable(Of Boolean)
    Public Property isCT1 As System.Nullable(Of Boolean)
    Public Property isHousehold As System.Nullable(Of Boolean)
    Public Property isMedicare As System.Nullable(Of Boolean)
    Public Property isNoneApply As System.Nullable(Of Boolean)
    Public Property is501c As System.Nullable(Of Boolean)
    Public Property isNon501c As System.Nullable(Of Boolean)
    Public Property isStateLocal As System.Nullable(Of Boolean)
    Public Property isFederal As System.Nullable(Of Boolean)
    Public Property IsSickPay As System.Nullable(Of Boolean)

    ''' <summary>
    ''' W2Num is set on its own, apart from the Sum fields, so nothing in this class keeps it
    ''' matched to how many amounts went into the totals.
    ''' </summary>
    Public Property W2Num As System.Nullable(Of Long)
    Public Property Establishment As String
    Public Property OtherEIN As String
    Public Property OfficeOnly As String
    Public Property EmployerFaxNum As String

    'totals
    Public Property SumWages As System.Nullable(Of Decimal)
    ''' <summary>
    ''' Each Sum is Decimal?, and Visual Basic arithmetic on nullables yields Nothing when either
    ''' side is Nothing. For example, SumSSWages = Nothing plus 100 gives Nothing rather than 100,
    ''' so code that adds totals must treat unset values first.
    ''' </summary>
    Public Property SumFedIncomeTWH As System.Nullable(Of Decimal)
    Public Property SumSSWages As System.Nullable(Of Decimal)
    Public Property SumSSTWH As System.Nullable(Of Decimal)
    Public Property SumMedicareWagesTips As System.Nullable(Of Decimal)
    Public Property SumMedicareTWH As System.Nullable(Of Decimal)
    Public Property SumSSTips As System.Nullable(Of Decimal)
    Public Property SumAllocatedTips As System.Nullable(Of Decimal)
    Public Property SumDependentCareBenefits As System.Nullable(Of Decimal)
    Public Property SumNonqualifiedPlans As System.Nullable(Of Decimal)
    Public Property SumDeferred As System.Nullable(Of Decimal)

    Public Property ThirdPartySickPay As String
    ''' <summary>
    ''' ThirdPartySickPay is a String while the tax beside it is Decimal?, so the two are set
    ''' independently and neither is checked against the other.
    ''' </summary>
    Public Property AmtThirdPartyIncomeTax As System.Nullable(Of Decimal)
    Public Property StateCode As String
    Public Property StateId As String

    Public Property SumStateWages As System.Nullable(Of Decimal)
    Public Property SumStateTax As System.Nullable(Of Decimal)
    Public Property SumLocalWages As System.Nullable(Of Decimal)
    Public Property SumLocalTax As System.Nullable(Of Decimal)
    Public Property IsEfile As System.Nullable(Of Boolean)
    ''' <summary>
    ''' Overridable lets a derived type override Filer. FilerId and Filer are separate members, so
    ''' keeping them on the same filer is left to the code that sets them.
    ''' </summary>
    Public Overridable Property Filer() As Filer

End Class
