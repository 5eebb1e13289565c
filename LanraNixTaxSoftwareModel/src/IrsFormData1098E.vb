''' <summary>
''' Holds one form record as settable properties with no logic: a required RecipientId, nullable
''' links to other records, a nullable amount, a tax year, and Boolean status flags defaulting to
''' False.
''' </summary>
Public Class IrsFormData1098E
    Public Property Id As Long
    Public Property RecipientId As Long
    Public Property RecipientIrsFormDataId As Long?
    Public Property IrsForm1096Id As Long?
    Public Property AccountNumber As String
    Public Property AmtLoanInterest As Decimal?
    Public Property IsFeeIncluded As Boolean
    Public Property IsVoid As Boolean
    Public Property IsCorrected As Boolean
    Public Property TaxYear As Integer
    Public Property IsPrinted As Boolean
    Public Property ClientId As String
    Public Property IsEFile As Boolean
    Public Property IsFinished As Boolean
End Class
