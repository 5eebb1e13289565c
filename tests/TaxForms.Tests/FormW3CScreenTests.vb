Imports System.Reflection
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.View

Partial Public Class TaxFormsTests

    ''' <summary>
    ''' The W-3C screen keeps one kind of payer checked when another is clicked, and saves the
    ''' corrected state ID typed in its box; needs a display, as the screen wires its boxes on Load.
    ''' </summary>
    <Fact>
    Public Sub FormW3CScreen_KeepsOneKindOfPayerAndSavesTheCorrectedStateId()
        Dim filer = _filerId
        Using host As New Form(), screen As New IrsFormW3CUc()
            host.Controls.Add(screen)
            host.Show()
            Dim box = Function(name As String) screen.Controls.Find(name, True).Single()
            Dim click = Sub(name As String) GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box(name), {EventArgs.Empty})
            screen.SetViewModel(filer, 0)
            box("cbbYearCorrect").Text = "2019"
            screen.Vm.YearCorrected = "2019"
            click("cbIs941")
            click("cbIs943")
            click("cbIsFederal")
            Assert.False(CType(box("cbIs941"), CheckBox).Checked)
            Assert.True(CType(box("cbIs943"), CheckBox).Checked)
            box("txtStateIdCorrect").Text = "TX-123"
            Assert.Empty(screen.Save())
        End Using
        Assert.Equal("TX-123", Scalar("SELECT StateIdCorrect FROM IrsFormDataW3c"))
    End Sub

End Class
