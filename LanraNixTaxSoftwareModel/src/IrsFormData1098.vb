''' <summary>
''' Holds one per-recipient record of mortgage-related amounts, dates and property address and
''' description lines. It also carries void, corrected, printed, e-filed and finished flags, plus a
''' link to the Recipient.
''' </summary>
Public Class IrsFormData1098
    Public Property RecipientId As Long
    ''' <summary>
    ''' Link ids are Nullable(Of Integer), where Nothing means no link, while RecipientId and Id are
    ''' Long.
    ''' </summary>
    Public Property RecipientIrsFormDataId As Nullable(Of Integer)
    Public Property Id As Long
    Public Property IrsForm1096Id As Nullable(Of Integer)
    Public Property AccountNumber As String
    ''' <summary>
    ''' Amounts and dates are nullable, so Nothing (left blank) stays distinct from zero or a real
    ''' date.
    ''' </summary>
    Public Property AmtMortgageInterest As Nullable(Of Decimal)
    Public Property AmtOutstanding As Nullable(Of Decimal)
    Public Property OriginationDate As Nullable(Of Date)
    Public Property AmtOverPaid As Nullable(Of Decimal)
    Public Property AmtInsurance As Nullable(Of Decimal)
    Public Property AmtPointPaid As Nullable(Of Decimal)
    Public Property IsSameAddress As Nullable(Of Boolean)
    Public Property PropertyAddress1 As String
    Public Property PropertyAddress2 As String
    Public Property PropertyAddress3 As String
    Public Property PropertyDesc1 As String
    Public Property PropertyDesc2 As String
    Public Property PropertyDesc3 As String
    Public Property PropertyDesc4 As String
    Public Property NumberOfMortgage As Nullable(Of Integer)
    Public Property Other1 As String
    Public Property Other2 As String
    Public Property AcquisitionDate As Nullable(Of Date)
    ''' <summary>
    ''' These flags are plain Boolean defaulting to False, and TaxYear defaults to 0 until set.
    ''' </summary>
    Public Property IsVoid As Boolean
    Public Property IsCorrected As Boolean
    Public Property TaxYear As Integer
    Public Property IsPrinted As Boolean
    Public Property ClientId As String
    Public Property IsEFile As Boolean
    Public Property IsFinished As Boolean
    Public Overridable Property Recipient As Recipient
End Class
