''' <summary>
''' The 1099-Q form of one recipient, stored in IrsFormData1099Q. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099QVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1099Q),
            "AmtGrossDistribution;AmtEarnings;AmtBasis;AmtFair;DistributionCode;IsTrustee;IsPrivate;" &
            "IsState;IsCoverdell;IsBeneficiary;")
    End Sub

    Public Property AmtGrossDistribution As String
    Public Property AmtEarnings As String
    Public Property AmtBasis As String
    Public Property AmtFair As String
    Public Property DistributionCode As String
    Public Property IsTrustee As Boolean
    Public Property IsPrivate As Boolean
    Public Property IsState As Boolean
    Public Property IsCoverdell As Boolean
    Public Property IsBeneficiary As Boolean

End Class
