''' <summary>
''' Lookup row pairing an EinPrefix string with a Location string.
''' </summary>
Public Class lkupEinValidPrefix
    Public Property Id As Long
    Public Property EinPrefix As String
    Public Property Location As String
End Class
