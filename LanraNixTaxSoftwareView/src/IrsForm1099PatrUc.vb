' Designer-generated half of a Windows Forms user control that declares its child panels and check
' boxes, releases its component container on disposal, and keeps private view-model and integer
' fields.
Imports LanraNix.TaxSoftware.ViewModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IrsForm1099PatrUc
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, when disposing is True,
            ' and the Finally block runs the base cleanup even if this throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel12 As Panel
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Panel19 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Panel28 As Panel
    Friend WithEvents chkIsSecondTaxIdNotice As CheckBox
    Friend WithEvents Panel20 As Panel
    Friend WithEvents chkIsCoop As CheckBox

    ''' <summary>
    ''' These Dim fields are private to the class, yet visible to every partial definition of it.
    ''' </summary>
    Dim _currMdiHostVm As MdiHostVm
    Dim _currentRecipientVm As RecipientVm
    Dim _readyFillNum As Integer
    Dim _fillNum As Integer
    Dim _payerId As Integer

End Class
