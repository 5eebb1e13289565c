''' <summary>
''' The 5498-ESA form of one recipient, stored in IrsFormData5498Esa. Saving, reading back, correcting,
''' voiding and deleting run in BaseIrsFormVm through the column map below.
''' </summary>
Public Class IrsForm5498EsaVm
    Inherits BaseIrsFormVm

    Public Sub New(Optional recipient As RecipientVm = Nothing)
        MyBase.New(recipient, GetType(Model.IrsFormData5498Esa),
            "AmtESA;AmtRollover;")
    End Sub

    Public Property AmtESA As String
    Public Property AmtRollover As String

End Class
