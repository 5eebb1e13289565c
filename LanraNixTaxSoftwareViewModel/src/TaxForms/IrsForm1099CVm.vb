''' <summary>
''' The 1099-C form of one recipient, stored in IrsFormData1099c. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099CVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1099c),
            "EventDate;AmtDebt;AmtInterest;Description1;Description2;IsLiable;EventCode;AmtFairMarket;")
    End Sub

    Public Property EventDate As String
    Public Property AmtDebt As String
    Public Property AmtInterest As String
    Public Property Description1 As String
    Public Property Description2 As String
    Public Property IsLiable As Boolean
    Public Property EventCode As String
    Public Property AmtFairMarket As String

End Class
