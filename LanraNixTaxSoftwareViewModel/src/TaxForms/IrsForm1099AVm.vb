''' <summary>
''' The 1099-A form of one recipient, stored in IrsFormData1099A. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099AVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1099A),
            "AcquisitionDate;AmtBalance;AmtFairMarket;IsLiabilities;Desc1;Desc2;Desc3;")
    End Sub

    Public Property AcquisitionDate As String
    Public Property AmtBalance As String
    Public Property AmtFairMarket As String
    Public Property IsLiabilities As Boolean
    Public Property Desc1 As String
    Public Property Desc2 As String
    Public Property Desc3 As String

End Class
