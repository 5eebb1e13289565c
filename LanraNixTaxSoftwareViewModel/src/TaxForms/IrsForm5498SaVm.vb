''' <summary>
''' The 5498-SA form of one recipient, stored in IrsFormData5498Sa. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm5498SaVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData5498Sa),
            "AmtTotalContributions;AmtContributionCurrentYear;AmtContributionNextYear;AmtRollover;" &
            "AmtFairMarket;IsHSA;IsArcherMSA;IsMaMSA;")
    End Sub

    Public Property AmtTotalContributions As String
    Public Property AmtContributionCurrentYear As String
    Public Property AmtContributionNextYear As String
    Public Property AmtRollover As String
    Public Property AmtFairMarket As String
    Public Property IsHSA As Boolean
    Public Property IsArcherMSA As Boolean
    Public Property IsMaMSA As Boolean

End Class
