''' <summary>
''' The 3921 form of one recipient, stored in IrsFormData3921. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm3921Vm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData3921),
            "Dategranted;DateExercised;AmtExercisePrice;AmtFairMarket;NumberOfShares;PropertyDesc1;" &
            "PropertyDesc2;PropertyDesc3;PropertyDesc4;")
    End Sub

    Public Property Dategranted As String
    Public Property DateExercised As String
    Public Property AmtExercisePrice As String
    Public Property AmtFairMarket As String
    Public Property NumberOfShares As String
    Public Property PropertyDesc1 As String
    Public Property PropertyDesc2 As String
    Public Property PropertyDesc3 As String
    Public Property PropertyDesc4 As String

End Class
