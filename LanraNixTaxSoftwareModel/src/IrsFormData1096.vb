''' <summary>
''' Holds one filer-level summary record: a form count and Decimal totals, a Boolean for each return
''' type filed, filer identity and contact strings, and a link to the owning Filer. Every member is
''' an auto-implemented property with no logic, so other code sets and reads all values and enforces
''' any rules between them.
''' </summary>
Public Class IrsFormData1096
    Public Property Id As Long
    Public Property FilerId As Long
    ''' <summary>
    ''' Amounts are Decimal, so money keeps exact decimal digits instead of binary floating-point
    ''' rounding.
    ''' </summary>
    Public Property TotalFormCount As Long
    Public Property TotalReportedAmount As Decimal
    Public Property FederalTaxWithheld As Decimal
    Public Property IsFinalFiling As Boolean
    Public Property IsNonEeCompensationOn1099Misc As Boolean
    ''' <summary>
    ''' Each IsFiled flag is independent and defaults to False; nothing here requires any to be set
    ''' or ties them to TotalFormCount.
    ''' </summary>
    Public Property IsFiled1097Btc As Boolean
    Public Property IsFiled1098 As Boolean
    Public Property IsFiled1098C As Boolean
    Public Property IsFiled1098E As Boolean
    Public Property IsFiled1098Q As Boolean
    Public Property IsFiled1098T As Boolean
    Public Property IsFiled1099A As Boolean
    Public Property IsFiled1099B As Boolean
    Public Property IsFiled1099C As Boolean
    Public Property IsFiled1099Cap As Boolean
    Public Property IsFiled1099Div As Boolean
    Public Property IsFiled1099G As Boolean
    Public Property IsFiled1099Int As Boolean
    Public Property IsFiled1099K As Boolean
    Public Property IsFiled1099Ltc As Boolean
    Public Property IsFiled1099Misc As Boolean
    Public Property IsFiled1099Oid As Boolean
    Public Property IsFiled1099Patr As Boolean
    Public Property IsFiled1099Q As Boolean
    Public Property IsFiled1099R As Boolean
    Public Property IsFiled1099S As Boolean
    Public Property IsFiled1099Sa As Boolean
    Public Property IsFiled3921 As Boolean
    Public Property IsFiled3922 As Boolean
    Public Property IsFiled5498 As Boolean
    Public Property IsFiled5498Esa As Boolean
    Public Property IsFiled5498Qa As Boolean
    Public Property IsFiled5498Sa As Boolean
    Public Property IsFiledW2G As Boolean
    Public Property IsVoid As Boolean

    Public Property FilingType As String
    ''' <summary>
    ''' These y-prefixed strings sit beside typed values, for example yTotalAmt beside
    ''' TotalReportedAmount; no code here converts between them, so callers keep both consistent.
    ''' </summary>
    Public Property yFEDERALID As String
    Public Property yP_NAME As String
    Public Property yP_NAME2 As String
    Public Property yP_ADDRLN1 As String
    Public Property yP_ADDRLN2 As String
    Public Property yP_CSZ As String
    Public Property yP_CONTACT As String
    Public Property yP_PHONE As String
    Public Property yP_FAX As String
    Public Property yP_EMAIL As String
    Public Property yP_SSN As String
    Public Property yTotalAmt As String
    Public Property yFEDTAX As String
    Public Property FILING As String

    Public Property IsFiled1099Nec As Boolean
    ''' <summary>
    ''' FilerId is stored separately from this reference, and nothing here checks that they match.
    ''' </summary>
    Public Overridable Property Filer As Filer
End Class
