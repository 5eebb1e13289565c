' Designer-managed part of a user control: it declares the panels and check boxes used by its
' layout, and private fields holding a host view model, a recipient view model and three integers.
' Disposal releases the component container, then the base control.
Imports System.ComponentModel
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities.View.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class IrsForm1099OidUc
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container can be Nothing, and it is released only when disposing is True, not
            ' from a finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base control's cleanup still runs if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel9 As Panel
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel12 As Panel
    Friend WithEvents chkIsCorrected As CheckBox
    Friend WithEvents chkIsVoid As CheckBox
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Panel21 As Panel
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Panel22 As Panel

    ''' <summary>
    ''' At class level, Dim declares a Private field, the same access as the fields below it.
    ''' </summary>
    Dim _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm
    Private _readyFillNum As Integer
    Private _fillNum As Integer
    Private _payerId As Integer

End Class
