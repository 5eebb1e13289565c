''' <summary>
''' Holds one flat record of filer-level values: nullable yes/no flags, an identifier and a numeric
''' field, employer contact strings, nullable decimal totals for wages and withheld amounts, a
''' third-party sick pay entry, and state and local totals. Every property passes its value straight
''' to and from its private backing field, with no validation, conversion or change notification, so
''' callers may set any field in any order. Nothing in the class computes, checks or ties the totals
''' to one another; code that fills or reads a record keeps those rules itself.
''' </summary>
Public Class TempW3
#Region " Private Variables "
    ''' <summary>
    ''' Unlike every other value field here, this one is not nullable, so a new instance reports 0
    ''' until it is set, and that default cannot be told apart from an explicit 0.
    ''' </summary>
    Private _Id As Long
    ''' <summary>
    ''' Nullable Integer: Nothing means no filer value was stored, which is distinct from 0.
    ''' </summary>
    Private _FilerId As Integer?
    ''' <summary>
    ''' String fields start as Nothing, not an empty string, so code reading them should allow for
    ''' both.
    ''' </summary>
    Private _ControlNo As String
    ''' <summary>
    ''' Each flag is a three-state Boolean?: True, False or Nothing. In a VB If test Nothing acts
    ''' like False, so If rec.is941 Then skips the branch both for an explicit False and for an
    ''' unset flag; check HasValue to tell those cases apart.
    ''' </summary>
    Private _is941 As Boolean?
    Private _isMilitary As Boolean?
    Private _is943 As Boolean?
    Private _is944 As Boolean?
    Private _isCT1 As Boolean?
    Private _isHousehold As Boolean?
    Private _isMedicare As Boolean?
    ''' <summary>
    ''' The class does not enforce exclusivity among the flags: isNoneApply can be True alongside
    ''' any other flag, and is501c and isNon501c can both be True at once.
    ''' </summary>
    Private _isNoneApply As Boolean?
    Private _is501c As Boolean?
    Private _isNon501c As Boolean?
    ''' <summary>
    ''' isStateLocal and isFederal are independent as well, so both, one or neither may be set.
    ''' </summary>
    Private _isStateLocal As Boolean?
    Private _isFederal As Boolean?
    Private _IsSickPay As Boolean?
    ''' <summary>
    ''' Nullable Long; Nothing means no value was recorded, which is distinct from 0.
    ''' </summary>
    Private _W2Num As Long?
    Private _Establishment As String
    Private _OtherEIN As String
    Private _OfficeOnly As String
    Private _EmployerFaxNum As String
    ''' <summary>
    ''' Totals are Decimal?, so an unset total is Nothing rather than 0. VB arithmetic on nullable
    ''' values propagates Nothing: with SumWages Nothing and SumSSTips 150D, SumWages + SumSSTips is
    ''' Nothing, not 150. Use GetValueOrDefault() when adding totals that may be unset.
    ''' </summary>
    Private _SumWages As Decimal?
    Private _SumFedIncomeTWH As Decimal?
    Private _SumSSWages As Decimal?
    Private _SumSSTWH As Decimal?
    Private _SumMedicareWagesTips As Decimal?
    Private _SumMedicareTWH As Decimal?
    Private _SumSSTips As Decimal?
    Private _SumAllocatedTips As Decimal?
    Private _SumDependentCareBenefits As Decimal?
    Private _SumNonqualifiedPlans As Decimal?
    Private _SumDeferred As Decimal?
    ''' <summary>
    ''' Stored as text rather than as a flag or an amount, so the setter accepts any string; the
    ''' related amount sits separately in AmtThirdPartyIncomeTax, and the class does not link the
    ''' two.
    ''' </summary>
    Private _ThirdPartySickPay As String
    Private _AmtThirdPartyIncomeTax As Decimal?
    ''' <summary>
    ''' StateCode and StateId are free-form strings with no length or format check in their setters.
    ''' </summary>
    Private _StateCode As String
    Private _StateId As String
    ''' <summary>
    ''' State and local totals follow the same nullable rule as the other sums, and the class does
    ''' not require a StateCode when they are set.
    ''' </summary>
    Private _SumStateWages As Decimal?
    Private _SumStateTax As Decimal?
    Private _SumLocalWages As Decimal?
    Private _SumLocalTax As Decimal?
    ''' <summary>
    ''' Like the other flags, Nothing here is distinct from False.
    ''' </summary>
    Private _IsEfile As Boolean?
#End Region

#Region " Public Properties "
    ''' <summary>
    ''' Stores the value unchanged, with no guard against negative numbers or against reassignment
    ''' after the record is in use.
    ''' </summary>
    Public Property Id() As Long
        Get
            Return _Id
        End Get
        Set(ByVal value As Long)
            _Id = value
        End Set
    End Property
    Public Property FilerId() As Integer?
        Get
            Return _FilerId
        End Get
        Set(ByVal value As Integer?)
            _FilerId = value
        End Set
    End Property
    Public Property ControlNo() As String
        Get
            Return _ControlNo
        End Get
        Set(ByVal value As String)
            _ControlNo = value
        End Set
    End Property
    ''' <summary>
    ''' Operators on nullable flags also propagate Nothing: with is941 unset, is941 = True yields
    ''' Nothing and Not is941 yields Nothing, and an If treats both as False. A check written as If
    ''' Not rec.is941 therefore skips unset records as well as those set to True.
    ''' </summary>
    Public Property is941() As Boolean?
        Get
            Return _is941
        End Get
        Set(ByVal value As Boolean?)
            _is941 = value
        End Set
    End Property
    Public Property isMilitary() As Boolean?
        Get
            Return _isMilitary
        End Get
        Set(ByVal value As Boolean?)
            _isMilitary = value
        End Set
    End Property
    Public Property is943() As Boolean?
        Get
            Return _is943
        End Get
        Set(ByVal value As Boolean?)
            _is943 = value
        End Set
    End Property
    Public Property is944() As Boolean?
        Get
            Return _is944
        End Get
        Set(ByVal value As Boolean?)
            _is944 = value
        End Set
    End Property
    Public Property isCT1() As Boolean?
        Get
            Return _isCT1
        End Get
        Set(ByVal value As Boolean?)
            _isCT1 = value
        End Set
    End Property
    Public Property isHousehold() As Boolean?
        Get
            Return _isHousehold
        End Get
        Set(ByVal value As Boolean?)
            _isHousehold = value
        End Set
    End Property
    Public Property isMedicare() As Boolean?
        Get
            Return _isMedicare
        End Get
        Set(ByVal value As Boolean?)
            _isMedicare = value
        End Set
    End Property
    Public Property isNoneApply() As Boolean?
        Get
            Return _isNoneApply
        End Get
        Set(ByVal value As Boolean?)
            _isNoneApply = value
        End Set
    End Property
    Public Property is501c() As Boolean?
        Get
            Return _is501c
        End Get
        Set(ByVal value As Boolean?)
            _is501c = value
        End Set
    End Property
    Public Property isNon501c() As Boolean?
        Get
            Return _isNon501c
        End Get
        Set(ByVal value As Boolean?)
            _isNon501c = value
        End Set
    End Property
    Public Property isStateLocal() As Boolean?
        Get
            Return _isStateLocal
        End Get
        Set(ByVal value As Boolean?)
            _isStateLocal = value
        End Set
    End Property
    Public Property isFederal() As Boolean?
        Get
            Return _isFederal
        End Get
        Set(ByVal value As Boolean?)
            _isFederal = value
        End Set
    End Property
    Public Property IsSickPay() As Boolean?
        Get
            Return _IsSickPay
        End Get
        Set(ByVal value As Boolean?)
            _IsSickPay = value
        End Set
    End Property
    Public Property W2Num() As Long?
        Get
            Return _W2Num
        End Get
        Set(ByVal value As Long?)
            _W2Num = value
        End Set
    End Property
    Public Property Establishment() As String
        Get
            Return _Establishment
        End Get
        Set(ByVal value As String)
            _Establishment = value
        End Set
    End Property
    Public Property OtherEIN() As String
        Get
            Return _OtherEIN
        End Get
        Set(ByVal value As String)
            _OtherEIN = value
        End Set
    End Property
    Public Property OfficeOnly() As String
        Get
            Return _OfficeOnly
        End Get
        Set(ByVal value As String)
            _OfficeOnly = value
        End Set
    End Property
    Public Property EmployerFaxNum() As String
        Get
            Return _EmployerFaxNum
        End Get
        Set(ByVal value As String)
            _EmployerFaxNum = value
        End Set
    End Property
    ''' <summary>
    ''' The setter keeps whatever is passed, including negative amounts or values with more than two
    ''' decimal places; no rounding or range check is applied here.
    ''' </summary>
    Public Property SumWages() As Decimal?
        Get
            Return _SumWages
        End Get
        Set(ByVal value As Decimal?)
            _SumWages = value
        End Set
    End Property
    Public Property SumFedIncomeTWH() As Decimal?
        Get
            Return _SumFedIncomeTWH
        End Get
        Set(ByVal value As Decimal?)
            _SumFedIncomeTWH = value
        End Set
    End Property
    Public Property SumSSWages() As Decimal?
        Get
            Return _SumSSWages
        End Get
        Set(ByVal value As Decimal?)
            _SumSSWages = value
        End Set
    End Property
    Public Property SumSSTWH() As Decimal?
        Get
            Return _SumSSTWH
        End Get
        Set(ByVal value As Decimal?)
            _SumSSTWH = value
        End Set
    End Property
    Public Property SumMedicareWagesTips() As Decimal?
        Get
            Return _SumMedicareWagesTips
        End Get
        Set(ByVal value As Decimal?)
            _SumMedicareWagesTips = value
        End Set
    End Property
    Public Property SumMedicareTWH() As Decimal?
        Get
            Return _SumMedicareTWH
        End Get
        Set(ByVal value As Decimal?)
            _SumMedicareTWH = value
        End Set
    End Property
    Public Property SumSSTips() As Decimal?
        Get
            Return _SumSSTips
        End Get
        Set(ByVal value As Decimal?)
            _SumSSTips = value
        End Set
    End Property
    Public Property SumAllocatedTips() As Decimal?
        Get
            Return _SumAllocatedTips
        End Get
        Set(ByVal value As Decimal?)
            _SumAllocatedTips = value
        End Set
    End Property
    Public Property SumDependentCareBenefits() As Decimal?
        Get
            Return _SumDependentCareBenefits
        End Get
        Set(ByVal value As Decimal?)
            _SumDependentCareBenefits = value
        End Set
    End Property
    Public Property SumNonqualifiedPlans() As Decimal?
        Get
            Return _SumNonqualifiedPlans
        End Get
        Set(ByVal value As Decimal?)
            _SumNonqualifiedPlans = value
        End Set
    End Property
    Public Property SumDeferred() As Decimal?
        Get
            Return _SumDeferred
        End Get
        Set(ByVal value As Decimal?)
            _SumDeferred = value
        End Set
    End Property
    Public Property ThirdPartySickPay() As String
        Get
            Return _ThirdPartySickPay
        End Get
        Set(ByVal value As String)
            _ThirdPartySickPay = value
        End Set
    End Property
    ''' <summary>
    ''' Holds an amount next to the text field ThirdPartySickPay; setting one does not clear or
    ''' change the other.
    ''' </summary>
    Public Property AmtThirdPartyIncomeTax() As Decimal?
        Get
            Return _AmtThirdPartyIncomeTax
        End Get
        Set(ByVal value As Decimal?)
            _AmtThirdPartyIncomeTax = value
        End Set
    End Property
    Public Property StateCode() As String
        Get
            Return _StateCode
        End Get
        Set(ByVal value As String)
            _StateCode = value
        End Set
    End Property
    Public Property StateId() As String
        Get
            Return _StateId
        End Get
        Set(ByVal value As String)
            _StateId = value
        End Set
    End Property
    Public Property SumStateWages() As Decimal?
        Get
            Return _SumStateWages
        End Get
        Set(ByVal value As Decimal?)
            _SumStateWages = value
        End Set
    End Property
    Public Property SumStateTax() As Decimal?
        Get
            Return _SumStateTax
        End Get
        Set(ByVal value As Decimal?)
            _SumStateTax = value
        End Set
    End Property
    Public Property SumLocalWages() As Decimal?
        Get
            Return _SumLocalWages
        End Get
        Set(ByVal value As Decimal?)
            _SumLocalWages = value
        End Set
    End Property
    Public Property SumLocalTax() As Decimal?
        Get
            Return _SumLocalTax
        End Get
        Set(ByVal value As Decimal?)
            _SumLocalTax = value
        End Set
    End Property
    ''' <summary>
    ''' Each property is paired by hand with its own backing field in the region above, so a new
    ''' value needs both a field there and a pass-through property here.
    ''' </summary>
    Public Property IsEfile() As Boolean?
        Get
            Return _IsEfile
        End Get
        Set(ByVal value As Boolean?)
            _IsEfile = value
        End Set
    End Property
#End Region
End Class
