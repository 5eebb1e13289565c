''' <summary>
''' The 1098-E form of one recipient, stored in IrsFormData1098E. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1098EVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1098E),
            "AmtLoanInterest;IsFeeIncluded;")
    End Sub

    Public Property AmtLoanInterest As String
    Public Property IsFeeIncluded As Boolean

End Class
