''' <summary>
''' Holds one form record as plain auto-implemented properties, with no logic that checks or links
''' the values. The nullable amount, date, share-count and key fields can stay unset, which is
''' distinct from zero, while every Boolean status flag starts as False.
''' </summary>
Public Class IrsFormData1099Cap
    Public Property Id As Long
    Public Property RecipientId As Long
    Public Property RecipientIrsFormDataId As Integer?

    Public Property IrsForm1096Id As Integer?
    Public Property AccountNumber As String
    Public Property ExchangeDate As DateTime?

    Public Property AmtAggregate As Decimal?
    Public Property NumberOfShares As Integer?
    Public Property StockClass As String
    Public Property Desc1 As String
    Public Property Desc2 As String

    Public Property IsVoid As Boolean
    Public Property IsCorrected As Boolean
    Public Property TaxYear As Integer
    Public Property IsPrinted As Boolean
    Public Property ClientId As String
    Public Property IsEFile As Boolean
    Public Property IsFinished As Boolean
    Public Overridable Property Recipient As Recipient
End Class
