''' <summary>
''' Pairs an Id and FilerEntityId with an overridable BusinessEntity reference.
''' </summary>
Public Class TempFiler
    Public Property Id As Long
    Public Property FilerEntityId As Long

    Public Overridable Property BusinessEntity As BusinessEntity

End Class
