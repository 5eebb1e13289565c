' Designer half of a WinForms user control that declares its account-type check boxes and panels,
' keeps a host and a recipient view model plus four integer state fields, and releases its
' component container on disposal.
Imports LanraNix.TaxSoftware.ViewModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IrsForm5498Uc
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkIsRothIRA As CheckBox
    Friend WithEvents chkIsSIMPLE As CheckBox
    Friend WithEvents chkIsSEP As CheckBox
    Friend WithEvents chkIsIRA As CheckBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel31 As Panel
    Friend WithEvents Panel30 As Panel

    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm

    Private _changeCode As Integer
    Private _readyFillNum As Integer
    Private _fillNum As Integer
    Private _payerId As Integer

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose call, and only when a
            ' container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running in Finally still disposes the base control if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
