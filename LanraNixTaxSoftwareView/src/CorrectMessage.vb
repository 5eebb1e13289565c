''' <summary>
''' The correction notice as the tax form screens open it, with no host view model at hand.
''' </summary>
Public Class CorrectMessage
    Inherits CorrectionFormNotice

    Public Sub New()
        MyBase.New(Nothing)
    End Sub
End Class
