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
End Class
