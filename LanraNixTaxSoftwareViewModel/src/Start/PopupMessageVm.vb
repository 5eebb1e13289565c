''' <summary>
''' The "do not show again" notices: the test-print reminder (Preparer.IsTestPrint) and the
''' correction-form notice (Preparer.isCorrectMessage). "1" keeps a notice, "0" hides it.
''' </summary>
Public Class PopupMessageVm
    Inherits BaseVm

    Public Function CheckTestPrint() As Boolean
        Return PreparerFlag("IsTestPrint")
    End Function

    Public Function CheckCorrection() As Boolean
        Return PreparerFlag("isCorrectMessage")
    End Function

    Public Sub UpdateTestPrintMsg(show As String)
        SetPreparerFlag("IsTestPrint", show)
    End Sub

    Public Sub UpdateCorrectMsg(show As String)
        SetPreparerFlag("isCorrectMessage", show)
    End Sub
End Class
