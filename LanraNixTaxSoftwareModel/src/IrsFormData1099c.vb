''' <summary>
''' Holds one form record about a debt event as plain auto-implemented properties, with no behaviour
''' of its own. The amounts and EventDate are nullable, so an unset value differs from zero.
''' IsLiable and the status flags default to False, and TaxYear defaults to 0 until it is assigned.
''' </summary>
Public Class IrsFormData1099c
    Public Property Id As Long
    Public Property RecipientId As Long
    Public Property IrsForm1096Id As Integer?
    Public Property RecipientIrsFormDataId As Integer?
    Public Property AccountNumber As String

    Public Property EventDate As DateTime?
    Public Property AmtDebt As Decimal?
    Public Property AmtInterest As Decimal?
    Public Property Description1 As String
    Public Property Description2 As String
    Public Property IsLiable As Boolean
    Public Property EventCode As String
    Public Property AmtFairMarket As Decimal?

    Public Property IsVoid As Boolean
    Public Property IsCorrected As Boolean
    Public Property TaxYear As Integer
    Public Property IsPrinted As Boolean
    Public Property ClientId As String
    Public Property IsEFile As Boolean
    Public Property IsFinished As Boolean
    Public Overridable Property Recipient As Recipient
End Class
