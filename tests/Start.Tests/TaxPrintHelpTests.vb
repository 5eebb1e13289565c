Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.View
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' Print Tax Forms (J7) with its test-print help (RollOverMsg) as the screens run; needs a display.
''' </summary>
Public Class TaxPrintHelpTests

    ''' <summary>
    ''' A window left behind by the closed help gets paint messages for a disposed form; under Mono
    ''' each ends in an exception of the message loop, which ends the program, and they never stop.
    ''' So the screens run on their own thread (with their own default instances) under a time limit.
    ''' </summary>
    <Fact>
    Public Sub ClosingPrintTaxFormsAfterTheTestPrintHelp_LeavesNoWindowOfTheClosedHelp()
        Dim failure As Exception = Nothing
        Dim onError As ThreadExceptionEventHandler = Sub(sender, e) failure = e.Exception
        Dim screens As New Thread(
            Sub()
                Try
                    ' The main window is the program's own default instance (My.Forms), shown
                    ' without its start steps (Load), which ask for registration.
                    Dim view As Assembly = GetType(MenuBuilder).Assembly
                    Dim forms As Object = view.GetType("LanraNix.TaxSoftware.View.My.MyProject").
                        GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                    Dim host As Form = CType(forms.GetType().GetProperty("MdiHost").GetValue(forms), Form)
                    host.GetType().GetEvent("Load").RemoveEventHandler(host, [Delegate].CreateDelegate(GetType(EventHandler), host, "frmMain_Load"))
                    Dim click = Sub(target As Object, name As String) target.GetType().GetMethod(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {Nothing, EventArgs.Empty})
                    Dim settings As New MdiHostVm()
                    settings.GetApplicationSettings()
                    host.Show()
                    Dim printing = CType(Activator.CreateInstance(view.GetType("LanraNix.TaxSoftware.View.TaxPrint"), New Object() {settings, Nothing, Nothing}), Form)
                    printing.Show()
                    click(printing, "cmdTestPrint_Click")
                    Application.DoEvents()
                    click(Application.OpenForms.Cast(Of Form)().Single(Function(f) f.Name = "RollOverMsg"), "cmdClose_Click")
                    click(printing, "cmdExit_Click")
                    For i = 1 To 20
                        Application.DoEvents()
                        Thread.Sleep(20)
                    Next
                    host.Hide()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub) With {.IsBackground = True}
        AddHandler Application.ThreadException, onError
        screens.SetApartmentState(ApartmentState.STA)
        screens.Start()
        Dim finished = screens.Join(TimeSpan.FromSeconds(30))
        RemoveHandler Application.ThreadException, onError

        Assert.Null(failure)
        Assert.True(finished)
    End Sub
End Class
