''' <summary>
''' The 3922 form of one recipient, stored in IrsFormData3922. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm3922Vm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData3922),
            "Dategranted;DateExercised;AmtFMVGrant;AmtFMVExercise;AmtExercisePrice;NumberOfShares;" &
            "DateTransferred;AmtDeterminedOption;")
    End Sub

    Public Property Dategranted As String
    Public Property DateExercised As String
    Public Property AmtFMVGrant As String
    Public Property AmtFMVExercise As String
    Public Property AmtExercisePrice As String
    Public Property NumberOfShares As String
    Public Property DateTransferred As String
    Public Property AmtDeterminedOption As String

End Class
