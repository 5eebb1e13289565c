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

    ''' <summary>
    ''' Saving a W-3C with no kind of payer checked warns (the timer answers it), saves nothing and
    ''' does not tell the form list that the save went through; the edit still counts as unsaved.
    ''' </summary>
    <Fact>
    Public Sub FormW3CScreen_SaveWithoutAKindOfPayerIsNoSuccess()
        Dim filer = _filerId
        Using host As New Form(), screen As New IrsFormW3CUc(), answer As New Timer With {.Interval = 300, .Enabled = True}
            AddHandler answer.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.Close())
            host.Controls.Add(screen)
            host.Show()
            screen.SetViewModel(filer, 0)
            screen.Controls.Find("cbbYearCorrect", True).Single().Text = "2019"
            screen.Vm.YearCorrected = "2019"
            screen.Controls.Find("txtExplanation1", True).Single().Text = "Wrong state ID"
            Assert.Null(screen.Save())
            Assert.True(screen.Changes())
        End Using
        Assert.Equal(0L, Scalar("SELECT COUNT(1) FROM IrsFormDataW3c"))
    End Sub

End Class
