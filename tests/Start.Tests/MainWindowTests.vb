Imports System.Reflection
Imports System.Windows.Forms
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.View
Imports LanraNix.TaxSoftware.ViewModel

''' <summary>
''' The main window on the shipped database gets the menus of its edition, as MdiHost's Load
''' applies them (needs a display: .ci/run starts Xvfb).
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub MainWindowGetsTheMenusOfTheShippedEdition()
        Dim vm As New MdiHostVm()
        Assert.NotEqual(String.Empty, vm.GetApplicationSettings())
        Assert.Equal(ApplicationPermissionEnum.lsl, vm.SoftwareVersion)

        Dim builder As New MenuBuilder(ApplicationPermissionEnum.none)
        builder.MenuLsl()
        builder.LslMenuList(True)
        builder.TfpMenuList(False)
        builder.AcaMenuList(False)

        ' MdiHost is the program's own default instance (My.Forms), which MenuBuilder changes.
        Dim view As Assembly = GetType(MenuBuilder).Assembly
        Dim forms As Object = view.GetType("LanraNix.TaxSoftware.View.My.MyProject").
            GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim host As Form = CType(forms.GetType().GetProperty("MdiHost").GetValue(forms), Form)
        Dim menu As MenuStrip = host.Controls.OfType(Of MenuStrip)().First()

        Assert.True(host.IsMdiContainer)
        Assert.Contains("Tax Forms", menu.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text.Replace("&", "")))
        Dim fte = CType(host.GetType().GetField("_FTECalculator", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(host), ToolStripItem)
        Assert.False(fte.Available)
    End Sub

    <Fact>
    Public Sub BackupMadeOnClosingEndsTheProgramWithoutAskingAgain()
        Dim host = CType(Activator.CreateInstance(GetType(MenuBuilder).Assembly.GetType("LanraNix.TaxSoftware.View.MdiHost"), True), Form)
        Dim backup = Path.Combine(Path.GetTempPath(), "closing-" & Guid.NewGuid().ToString("N") & ".bak")
        Dim all As Func(Of Control, IEnumerable(Of Control)) = Function(c) c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(all(x)))
        Dim button = Function(f As Form, text As String) all(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = text)
        ' A click that opens a modal window runs after the tick, so the timer goes on ticking in that window.
        Dim click = Sub(f As Form, text As String) f.BeginInvoke(New Action(AddressOf button(f, text).PerformClick))
        Dim prompts = 0
        ' The timer answers the topmost modal window as the user would: Yes to the backup question
        ' (No to a second one), Back up, the file's name and Save, then OK.
        Using answer As New Timer With {.Interval = 300, .Enabled = True}
            AddHandler answer.Tick, Sub()
                                        Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                                        If top Is Nothing Then Return
                                        If top.Text = "Data Backup" Then
                                            prompts += 1
                                            click(top, If(prompts = 1, "Yes", "No"))
                                        ElseIf button(top, "Back up") IsNot Nothing Then
                                            click(top, "Back up")
                                        ElseIf button(top, "Save") IsNot Nothing Then
                                            all(top).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = backup
                                            click(top, "Save")
                                        Else
                                            click(top, "OK")
                                        End If
                                    End Sub
            ' Shown, the main window is one of the open forms (Mono adds it in Form.OnLoad); here it is
            ' added so, without the start that its Load runs.
            Dim handle = host.Handle
            GetType(Application).GetMethod("AddForm", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {host})
            host.Close()
        End Using

        Assert.True(File.Exists(backup))
        Assert.Equal(1, prompts)
        Assert.True(host.IsDisposed)
        File.Delete(backup)
    End Sub
End Class
