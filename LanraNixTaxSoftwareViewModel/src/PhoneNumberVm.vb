''' <summary>A phone number as typed.</summary>
Public Class PhoneNumberVm
    Public Property Number As String = String.Empty
End Class
