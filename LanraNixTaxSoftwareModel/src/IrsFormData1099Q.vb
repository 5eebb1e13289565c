''' <summary>
''' Stores one 1099-Q record as plain properties, with no methods or validation. Amounts are
''' nullable Decimal, so blank boxes differ from zero. DistributionCode is free text with no length
''' or value check here. The Is Boolean flags are independent, so nothing stops conflicting flags
''' from being set together. RecipientId links to the Recipient reference.
''' </summary>
Public Class IrsFormData1099Q
#Region "Properties"
    Public Property Id() As Long
    Public Property RecipientId() As Long
    Public Property RecipientIrsFormDataId() As Integer?
    Public Property IrsForm1096Id() As Integer?
    Public Property AccountNumber() As String
    Public Property AmtGrossDistribution() As Decimal?
    Public Property AmtEarnings() As Decimal?
    Public Property AmtBasis() As Decimal?
    Public Property AmtFair() As Decimal?
    Public Property DistributionCode() As String
    Public Property IsTrustee() As Boolean
    Public Property IsPrivate() As Boolean
    Public Property IsState() As Boolean
    Public Property IsCoverdell() As Boolean
    Public Property IsBeneficiary() As Boolean
    Public Property IsVoid() As Boolean
    Public Property IsCorrected() As Boolean
    Public Property TaxYear() As Integer
    Public Property IsPrinted() As Boolean
    Public Property ClientId() As String
    Public Property IsEFile() As Boolean
    Public Property IsFinished() As Boolean
#End Region
    Public Overridable Property Recipient() As Recipient
End Class
