Partial Public Class IrsFormW2CUc
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        BChange = False
        ' Built before InitializeComponent, as on W-2, so the view model exists before any box.
        Vm = New LanraNix.TaxSoftware.ViewModel.IrsFormW2CVm()
        InitializeComponent()
    End Sub

End Class
