''' <summary>The e-file prompt: "do not show again" clears Preparer.IsEfilePopUp.</summary>
Public Class EfileEncourageVm
    Public Sub UpdateEfilePopUp()
        SetPreparerFlag("IsEfilePopUp", "0")
    End Sub
End Class
