' Plain entity row mapped through the context's Settings set; SoftwareId is nullable, so rows may
' lack it.
#Region "definitions"
Public Class Setting
   Public Property Id() As Long
   Public Property SoftwareId() As Nullable(Of Integer)
Public Property SoftwareTitle() As String
   Public Property PriorVersion_DirectoryName() As String
   Public Property Status() As String
   Public Property TitleVersion() As String
End Class
#End Region
