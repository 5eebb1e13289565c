''' <summary>
''' One country of the ACA (1094/1095) country list.
''' </summary>
Public Class ACACountry
    Public Property Id As Long
    Public Property Code As String
    Public Property Name As String
End Class
