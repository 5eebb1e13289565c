' Plain entity row for the StateCodes set; FilerID may be Nothing.
#Region "state Code"
Public Class StateCode
   Public Property Id() As Long
   Public Property StateCode1() As String
   Public Property StateID() As String
   Public Property FilerID() As Nullable(Of Integer)
   Public Property Status() As String
End Class
#End Region
