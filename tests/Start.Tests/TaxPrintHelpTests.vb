Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.View
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' Print Tax Forms with its test-print help (RollOverMsg) as the screens run; needs a display.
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

    ''' <summary>
    ''' Opened for a payer and form as the data list's Print opens it, then set back to the blank
    ''' first entry and another form chosen: no payer is chosen any more, so the search box stays off.
    ''' </summary>
    <Fact>
    Public Sub PrintTaxFormsOpenedForAPayer_ChoosingTheBlankEntry_LeavesNoPayer()
        Dim failure As Exception = Nothing
        Dim searchEnabled As Boolean = True
        Dim screens As New Thread(
            Sub()
                Try
                    Dim view As Assembly = GetType(MenuBuilder).Assembly
                    Dim forms As Object = view.GetType("LanraNix.TaxSoftware.View.My.MyProject").
                        GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                    Dim host As Form = CType(forms.GetType().GetProperty("MdiHost").GetValue(forms), Form)
                    host.GetType().GetEvent("Load").RemoveEventHandler(host, [Delegate].CreateDelegate(GetType(EventHandler), host, "frmMain_Load"))
                    Dim settings As New MdiHostVm()
                    settings.GetApplicationSettings()
                    Dim payer As New FilerVm(settings, 0) With {.EntityName1 = "Print Payer", .TaxId = "98-7654321"}
                    payer.EntityAddress = New AddressInfo With {.AddressLine1 = "1 Main St", .City = "Austin", .StateOrProvince = "TX", .PostalCode = "78701", .CountryCode = "US"}
                    Assert.Empty(payer.Update())
                    settings.GetFilers()
                    host.Show()
                    Dim printing = CType(Activator.CreateInstance(view.GetType("LanraNix.TaxSoftware.View.TaxPrint"), New Object() {settings, payer, "1098"}), Form)
                    printing.Show()
                    Dim search = printing.Controls.Find("txtSearch", True)(0)
                    Assert.True(search.Enabled)
                    CType(printing.Controls.Find("cboPayer", True)(0), ComboBox).SelectedIndex = 0
                    CType(printing.Controls.Find("opt99MISC", True)(0), RadioButton).Checked = True
                    searchEnabled = search.Enabled
                    printing.Dispose()
                    host.Hide()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub) With {.IsBackground = True}
        screens.SetApartmentState(ApartmentState.STA)
        screens.Start()
        Assert.True(screens.Join(TimeSpan.FromSeconds(30)))
        Assert.Null(failure)
        Assert.False(searchEnabled)
    End Sub
End Class
