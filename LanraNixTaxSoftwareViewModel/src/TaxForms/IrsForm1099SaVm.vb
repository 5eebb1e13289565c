''' <summary>
''' The 1099-SA form of one recipient, stored in IrsFormData1099Sa. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099SaVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1099Sa),
            "AmtGrossDistribution;AmtEarnings;DistributionCode;AmtFairMaket;IsHSA;IsArcherHSA;IsMaHSA;")
    End Sub

    Public Property AmtGrossDistribution As String
    Public Property AmtEarnings As String
    Public Property DistributionCode As String
    Public Property AmtFairMaket As String
    Public Property IsHSA As Boolean
    Public Property IsArcherHSA As Boolean
    Public Property IsMaHSA As Boolean

End Class
