''' <summary>
''' Plain record pairing an Integer Id with an alignment measure kept as text.
''' </summary>
Public Class FormAlignment

    Public Property Id() As Integer

    Public Property AlignmentMeasure() As String

End Class
