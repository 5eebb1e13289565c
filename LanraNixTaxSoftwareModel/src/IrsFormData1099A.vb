''' <summary>
''' Holds one form record as settable properties with no logic, pairing the RecipientId key with an
''' Overridable Recipient object that the class does not keep in step. The optional links, the
''' acquisition date and the amounts are nullable, so an unset value stays distinct from zero.
''' </summary>
Public Class IrsFormData1099A
    Public Property Id As Long
    Public Property RecipientId As Long
    Public Property RecipientIrsFormDataId As Integer?
    Public Property IrsForm1096Id As Integer?
    Public Property AccountNumber As String
    Public Property AcquisitionDate As Date?
    Public Property AmtBalance As Decimal?
    Public Property AmtFairMarket As Decimal?
    Public Property IsLiabilities As Boolean
    Public Property Desc1 As String
    Public Property Desc2 As String
    Public Property Desc3 As String
    Public Property IsVoid As Boolean
    Public Property IsCorrected As Boolean
    Public Property TaxYear As Integer
    Public Property IsPrinted As Boolean
    Public Property ClientId As String
    Public Property IsEFile As Boolean
    Public Property IsFinished As Boolean
    Public Overridable Property Recipient As Recipient
End Class
