Partial Public Class IrsFormW2CUc
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
