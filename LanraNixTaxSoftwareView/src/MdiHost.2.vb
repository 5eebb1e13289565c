Imports LanraNix.TaxSoftware.ViewModel

Partial Friend Class MdiHost
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public CurrMdiHostVm As New MdiHostVm
    ''' <summary>
    ''' 86,400,000 milliseconds is one day: 24 × 60 × 60 × 1000.
    ''' </summary>
    Private ReadOnly _interval = 86400000

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base cleanup runs on every call, even when components is Nothing or Disposing is false.
        MyBase.Dispose(Disposing)
    End Sub

End Class
