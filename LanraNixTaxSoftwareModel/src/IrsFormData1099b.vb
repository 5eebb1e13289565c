''' <summary>
''' Holds one form record of sale details as plain auto-implemented properties, with no methods, so
''' nothing checks or relates the values. The Decimal? amounts and DateTime? dates can be Nothing,
''' which keeps an unentered amount distinct from a real 0. Related Boolean flags, such as
''' IsShortTerm, IsLongTerm and IsOrdinary or IsGrossProceeds and IsNetProceeds, are separate
''' properties, and nothing here stops several or none of them from being True. State data comes as
''' two parallel slots matched by suffix, so State1, StateIdNo1 and StateTaxWithheld1 describe the
''' same entry. Recipient is Overridable, so a derived class may replace it.
''' </summary>
Public Class IrsFormData1099b
    Public Property Id As Long
    Public Property RecipientId As Long
    Public Property IrsForm1096Id As Integer?
    Public Property RecipientIrsFormDataId As Integer?
    Public Property AccountNumber As String
    Public Property CUSIP As String
    Public Property IsFATCA As Boolean
    Public Property IsSecondTaxIdNoted As Boolean
    Public Property FORM8949Code As String
    Public Property FORM8949CodeDescription As String
    Public Property PropertyDescription As String
    Public Property DateAcquired As DateTime?
    Public Property DateSold As DateTime?
    Public Property AmtProceeds As Decimal?
    Public Property AmtCost As Decimal?
    Public Property AmtMarketDiscount As Decimal?
    Public Property AmtWashSales As Decimal?
    Public Property IsShortTerm As Boolean
    Public Property IsLongTerm As Boolean
    Public Property IsOrdinary As Boolean
    Public Property IsIrsReported As Boolean
    Public Property AmtFederalTax As Decimal?
    Public Property IsNoncovered As Boolean
    Public Property IsGrossProceeds As Boolean
    Public Property IsNetProceeds As Boolean
    Public Property IsLossNotAllowed As Boolean
    Public Property AmtCurrentClosedContract As Decimal?
    Public Property AmtPriorOpenContract As Decimal?
    Public Property AmtCurrentOpenContract As Decimal?
    Public Property AmtAggregateProfit As Decimal?
    Public Property IsCollectibles As Boolean
    Public Property IsQOF As Boolean
    Public Property AmtBartering As Decimal?
    Public Property State1 As String
    Public Property State2 As String
    Public Property StateIdNo1 As String
    Public Property StateIdNo2 As String
    Public Property StateTaxWithheld1 As Decimal?
    Public Property StateTaxWithheld2 As Decimal?
    Public Property IsVoid As Boolean
    Public Property IsCorrected As Boolean
    Public Property TaxYear As Integer
    Public Property IsPrinted As Boolean
    Public Property ClientId As String
    Public Property IsEFile As Boolean
    Public Property IsFinished As Boolean
    Public Overridable Property Recipient As Recipient
End Class
