Imports System.Reflection
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.View
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>The FTE Calculator and the tax form instructions as their screens run; need a display.</summary>
Public Class UtilityScreenTests

    ''' <summary>
    ''' Expects 56, which is the 40 typed as full-time staff plus the 16 whole equivalents of the
    ''' part-time hours; the comma in 24,000 has to be accepted.
    ''' </summary>
    <Fact>
    Public Sub FteCalculatorAddsFullTimeAndWholePartTimeEquivalents()
        ' Finds the form by its full name in the assembly that holds MenuBuilder and creates it
        ' with nonPublic True, so a non-public constructor also works.
        Dim fte As Form = CType(Activator.CreateInstance(GetType(MenuBuilder).Assembly.GetType("LanraNix.TaxSoftware.View.FteCalculator"), True), Form)
        Dim control = Function(name As String) CType(fte.GetType().GetProperty(name).GetValue(fte), Control)
        control("txtFullTime").Text = "40"
        control("txtPartTime").Text = "24,000"
        ' Runs the private Click handler directly through reflection with no sender, so nothing
        ' has to be clicked.
        fte.GetType().GetMethod("cmdCalculate_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fte, {Nothing, EventArgs.Empty})

        ' 24,000 part-time hours are 16.67 equivalents, rounded down to 16.
        Assert.Equal("56", control("lblEmployees").Text)
    End Sub

    <Fact>
    Public Sub InstructionsHandsTheChosenFormsPdfToTheDesktop()
        ' xdg-open passes what it can't open otherwise to $BROWSER; this one writes it down.
        Dim opened = Path.Combine(Path.GetTempPath(), "opened_" & Guid.NewGuid().ToString("N") & ".txt")
        ' The fake browser script sits beside the result file, named the same but ending in .sh.
        Dim browser = Path.ChangeExtension(opened, ".sh")
        ' The script echoes its first argument, the path it was asked to open, into the result
        ' file.
        File.WriteAllText(browser, "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & browser).WaitForExit()
        ' Set on this process, so programs the screen starts afterwards inherit the variable.
        Environment.SetEnvironmentVariable("BROWSER", browser)

        Dim screen As Form = CType(Activator.CreateInstance(GetType(MenuBuilder).Assembly.GetType("LanraNix.TaxSoftware.View.Instructions"), True), Form)
        ' Shown before the radio button is set and the handler is run, so the form's Load has
        ' already run.
        screen.Show()
        CType(screen.GetType().GetProperty("opt1099MISC").GetValue(screen), RadioButton).Checked = True
        screen.GetType().GetMethod("cmdDisplay_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(screen, {Nothing, EventArgs.Empty})
        screen.Close()

        ' The opener runs in another process, so the test polls up to 100 times at 100 ms, ten
        ' seconds in all, before reading the file.
        For i = 1 To 100
            If File.Exists(opened) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Trim drops the newline that echo adds; only the file name and its Instructions folder
        ' are checked.
        Assert.EndsWith("/Instructions/i1099msc.pdf", File.ReadAllText(opened).Trim())
    End Sub
End Class
