''' <summary>
''' The 1098-T form of one recipient, stored in IrsFormData1098t. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1098TVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1098t),
            "ServiceProvider;IsValidSsn;AmtTuition;AmtRelatedExpenses;IsReportMethod;AmtAdjustments;" &
            "AmtGrants;AmtAdjustPriorYear;IsAcademicPeriod;IsHalfTime;IsGraduate;AmtRefund;YEAR;" &
            "IsSolicitedTIN;")
    End Sub

    Public Property ServiceProvider As String
    Public Property IsValidSsn As Boolean
    Public Property AmtTuition As String
    Public Property AmtRelatedExpenses As String
    Public Property IsReportMethod As Boolean
    Public Property AmtAdjustments As String
    Public Property AmtGrants As String
    Public Property AmtAdjustPriorYear As String
    Public Property IsAcademicPeriod As Boolean
    Public Property IsHalfTime As Boolean
    Public Property IsGraduate As Boolean
    Public Property AmtRefund As String
    Public Property YEAR As String
    Public Property IsSolicitedTIN As Boolean

End Class
