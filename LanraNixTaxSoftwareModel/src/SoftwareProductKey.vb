' Plain entity row for the SoftwareProductKeys set; IsAvailableQA is stored as text, not a
' Boolean.
#Region "SoftwareProductKey"
Public Class SoftwareProductKey
   Public Property Id() As Integer
   Public Property CodeNumber() As String
   Public Property PartnerName() As String
   Public Property PartnerSite() As String
   Public Property SoftwareTitle() As String
   Public Property IsAvailableQA() As String
End Class
#End Region
