''' <summary>
''' Holds one form record as settable properties with no logic of its own. It refers to its
''' recipient both by the RecipientId key and by the Overridable Recipient object, and nothing in
''' the class keeps the two in step. Amounts and several flags are nullable, so an unset value stays
''' distinct from zero or False. Status flags such as IsVoid and IsFinished are plain Booleans
''' defaulting to False, and the tax year is stored in YEAR.
''' </summary>
Public Class IrsFormData1098t
    Public Property Id As Long
    Public Property IrsForm1096Id As Long?
    Public Property IsCorrected As Boolean
    Public Property ServiceProvider As String
    Public Property AccountNumber As String
    Public Property IsValidSsn As Boolean?
    Public Property AmtTuition As Decimal?
    Public Property AmtRelatedExpenses As Decimal?
    Public Property IsReportMethod As Boolean?
    Public Property AmtAdjustments As Decimal?
    Public Property AmtGrants As Decimal?
    Public Property AmtAdjustPriorYear As Decimal?
    Public Property IsAcademicPeriod As Boolean
    Public Property IsHalfTime As Boolean
    Public Property IsGraduate As Boolean
    Public Property AmtRefund As Decimal?
    Public Property IsVoid As Boolean
    Public Property IsPrinted As Boolean
    Public Property YEAR As Integer
    Public Property IsFinished As Boolean
    Public Property ClientId As String
    Public Property IsEFile As Boolean
    Public Property RecipientId As Long
    Public Property IsSolicitedTIN As Boolean?

    Public Property RecipientIrsFormDataId As Long?
    Public Overridable Property Recipient As Recipient
End Class
