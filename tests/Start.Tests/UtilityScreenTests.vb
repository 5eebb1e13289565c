Imports System.Reflection
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.View
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>The FTE Calculator (J6) as its screen computes it; needs a display.</summary>
Public Class UtilityScreenTests

    <Fact>
    Public Sub FteCalculatorAddsFullTimeAndWholePartTimeEquivalents()
        Dim fte As Form = CType(Activator.CreateInstance(GetType(MenuBuilder).Assembly.GetType("LanraNix.TaxSoftware.View.FteCalculator"), True), Form)
        Dim control = Function(name As String) CType(fte.GetType().GetProperty(name).GetValue(fte), Control)
        control("txtFullTime").Text = "40"
        control("txtPartTime").Text = "24,000"
        fte.GetType().GetMethod("cmdCalculate_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fte, {Nothing, EventArgs.Empty})

        ' 24,000 part-time hours are 16.67 equivalents, rounded down to 16.
        Assert.Equal("56", control("lblEmployees").Text)
    End Sub
End Class
