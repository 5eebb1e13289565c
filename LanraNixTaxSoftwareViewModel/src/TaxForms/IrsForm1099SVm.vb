''' <summary>
''' The 1099-S form of one recipient, stored in IrsFormData1099S. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm1099SVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData1099S),
            "ClosingDate;AmtGrossProceeds;Description1;Description2;Description3;IsServices;IsForeigner;" &
            "AmtRealEstateTax;")
    End Sub

    Public Property ClosingDate As String
    Public Property AmtGrossProceeds As String
    Public Property Description1 As String
    Public Property Description2 As String
    Public Property Description3 As String
    Public Property IsServices As Boolean
    Public Property IsForeigner As Boolean
    Public Property AmtRealEstateTax As String

End Class
