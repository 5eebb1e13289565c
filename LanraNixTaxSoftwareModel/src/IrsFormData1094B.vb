''' <summary>
''' Plain record holding a FilerId, total form count, contact title and FILING text.
''' </summary>
Public Class IrsFormData1094B

    Public Property Id() As Long

    Public Property FilerId() As Integer

    Public Property TotalFormCount() As Integer

    Public Property ContactTitle() As String

    Public Property FILING() As String

End Class
