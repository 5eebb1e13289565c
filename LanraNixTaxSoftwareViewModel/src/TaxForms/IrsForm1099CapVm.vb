''' <summary>
''' The 1099-CAP form of one recipient, stored in IrsFormData1099Cap. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099CapVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1099Cap),
            "ExchangeDate;AmtAggregate;NumberOfShares;StockClass;Desc1;Desc2;")
    End Sub

    Public Property ExchangeDate As String
    Public Property AmtAggregate As String
    Public Property NumberOfShares As String
    Public Property StockClass As String
    Public Property Desc1 As String
    Public Property Desc2 As String

End Class
