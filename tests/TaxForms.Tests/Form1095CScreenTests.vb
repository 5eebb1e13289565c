Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.View

Partial Public Class TaxFormsTests

    ''' <summary>
    ''' The 1095-C screen saves its Part III box (employer provided self-insured coverage) and checks
    ''' it again when the saved form is opened; needs a display.
    ''' </summary>
    <Fact>
    Public Sub Form1095CScreen_SavesTheSelfInsuredCoverageBoxAndShowsItAgain()
        Dim recipient = _recipientId
        Dim filer = _filerId
        Dim selfInsured = Function(screen As Control) CType(screen.Controls.Find("chkIsCOVERAGE", True).Single(), CheckBox)
        Dim trans As String
        Using screen As New IrsForm1095Cuc()
            screen.SetNewViewModel(recipient, filer)
            selfInsured(screen).Checked = True
            Assert.Empty(screen.Save())
            trans = screen.Vm.TransId
        End Using
        Assert.True(CBool(Scalar("SELECT IsCOVERAGE FROM IrsFormData1095C")))

        Using reopened As New IrsForm1095Cuc()
            reopened.SetViewModel(recipient, filer, trans)
            Assert.True(selfInsured(reopened).Checked)
        End Using
    End Sub

End Class
