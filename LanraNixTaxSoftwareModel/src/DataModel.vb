''' <summary>
''' Plain data holders for three tax-form records, with no logic of their own. Each instance is one
''' form for one recipient, client and tax year. All three classes share the same key, tax-year,
''' client and status fields (void, corrected, printed, e-file, finished), with matching names and
''' types. Amounts, dates and share counts are Nullable, so a blank box stays Nothing instead of
''' reading as zero.
''' </summary>
Public Class IrsFormData3921
    Public Property Id() As Long
    Public Property RecipientId() As Long
    ''' <summary>
    ''' These two links are optional Integer keys, while Id and RecipientId are non-null Long
    ''' values.
    ''' </summary>
    Public Property RecipientIrsFormDataId() As System.Nullable(Of Integer)
    Public Property IrsForm1096Id() As System.Nullable(Of Integer)
    Public Property AccountNumber() As String
    Public Property Dategranted() As System.Nullable(Of Date)
    Public Property DateExercised() As System.Nullable(Of Date)
    Public Property AmtExercisePrice() As System.Nullable(Of Decimal)
    Public Property AmtFairMarket() As System.Nullable(Of Decimal)
    Public Property NumberOfShares() As System.Nullable(Of Integer)
    ''' <summary>
    ''' The description is split over four separate strings, and nothing here limits their length or
    ''' joins them.
    ''' </summary>
    Public Property PropertyDesc1() As String
    Public Property PropertyDesc2() As String
    Public Property PropertyDesc3() As String
    Public Property PropertyDesc4() As String
    ''' <summary>
    ''' These Boolean flags start as False and TaxYear starts as 0 until a caller sets them, since
    ''' none of them is Nullable.
    ''' </summary>
    Public Property IsVoid() As Boolean
    Public Property IsCorrected() As Boolean
    Public Property TaxYear() As Integer
    Public Property IsPrinted() As Boolean
    Public Property ClientId() As String
    Public Property IsEFile() As Boolean
    Public Property IsFinished() As Boolean
End Class

''' <summary>
''' Uses the same key and flag layout as IrsFormData3921, but with separate fair-market amounts at
''' grant and at exercise, plus a transfer date. It also carries an Overridable Recipient object
''' beside RecipientId, and nothing here keeps the two in step.
''' </summary>
Public Class IrsFormData3922
    Public Property Id() As Long
    Public Property RecipientId() As Long
    Public Property RecipientIrsFormDataId() As System.Nullable(Of Integer)
    Public Property IrsForm1096Id() As System.Nullable(Of Integer)
    Public Property AccountNumber() As String
    Public Property Dategranted() As System.Nullable(Of Date)
    Public Property DateExercised() As System.Nullable(Of Date)
    Public Property AmtFMVGrant() As System.Nullable(Of Decimal)
    Public Property AmtFMVExercise() As System.Nullable(Of Decimal)
    Public Property AmtExercisePrice() As System.Nullable(Of Decimal)
    Public Property NumberOfShares() As System.Nullable(Of Integer)
    Public Property DateTransferred() As System.Nullable(Of Date)
    Public Property AmtDeterminedOption() As System.Nullable(Of Decimal)
    Public Property IsVoid() As Boolean
    Public Property IsCorrected() As Boolean
    Public Property TaxYear() As Integer
    Public Property IsPrinted() As Boolean
    Public Property ClientId() As String
    Public Property IsEFile() As Boolean
    Public Property IsFinished() As Boolean
    'Start TFS-3809
    Public Overridable Property Recipient() As Recipient
    'End TFS-3809
End Class
''' <summary>
''' Differs from the two option-style classes in shape: it has no grant or exercise dates, and
''' instead pairs account-type flags with their own amounts.
''' </summary>
Public Class IrsFormData5498
    Public Property Id() As Long
    Public Property RecipientId() As Long
    Public Property RecipientIrsFormDataId() As System.Nullable(Of Integer)
    Public Property IrsForm1096Id() As System.Nullable(Of Integer)
    Public Property AccountNumber() As String
    Public Property AmtIraContributions() As System.Nullable(Of Decimal)
    Public Property AmtRollover() As System.Nullable(Of Decimal)
    Public Property AmtRothIraConversion() As System.Nullable(Of Decimal)
    Public Property AmtRecharacterized() As System.Nullable(Of Decimal)
    Public Property AmtFairMarket() As System.Nullable(Of Decimal)
    Public Property AmtLifeInsurance() As System.Nullable(Of Decimal)
    ''' <summary>
    ''' Each account-type flag has its own amount field, but the flags are independent, so more than
    ''' one can be True at once.
    ''' </summary>
    Public Property IsIRA() As Boolean
    Public Property IsSEP() As Boolean
    Public Property IsSIMPLE() As Boolean
    Public Property IsRothIRA() As Boolean
    Public Property AmtSEP() As System.Nullable(Of Decimal)
    Public Property AmtSIMPLE() As System.Nullable(Of Decimal)
    Public Property AmtRothIRA() As System.Nullable(Of Decimal)
    Public Property IsRMD() As Boolean
    Public Property DateRMD() As System.Nullable(Of Date)
    Public Property AmtRMD() As System.Nullable(Of Decimal)
    ''' <summary>
    ''' The postponed amount, year and code are three separate fields, and nothing here requires
    ''' them to be set together. The same holds for the repayment and asset amount-code pairs.
    ''' </summary>
    Public Property AmtPostponed() As System.Nullable(Of Decimal)
    Public Property YearPostponed() As System.Nullable(Of Integer)
    Public Property CodePostponed() As String
    Public Property AmtRepayments() As System.Nullable(Of Decimal)
    Public Property CodeRepayments() As String
    Public Property AmtAssetFairMarket() As System.Nullable(Of Decimal)
    Public Property CodeAsset() As String
    Public Property IsVoid() As Boolean
    Public Property IsCorrected() As Boolean
    Public Property TaxYear() As Integer
    Public Property IsPrinted() As Boolean
    Public Property ClientId() As String
    Public Property IsEFile() As Boolean
    Public Property IsFinished() As Boolean
    ''' <summary>
    ''' Overridable, so a derived type can supply this object. It is not tied to RecipientId within
    ''' this class.
    ''' </summary>
    Public Overridable Property Recipient() As Recipient
End Class
