' Partial, designer-managed half of a Windows Forms user control. It frees its component container
' on disposal and declares the panels and check boxes the layout uses. It also holds view-model
' references and integer state fields; the shown code never reads or assigns them.
Option Explicit On

Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.ViewModel.ExtensionMethods

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IrsForm1099NecUc
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base class cleanup run even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose(True) call, not during
            ' finalization, and only if the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets other members of this class attach handlers to these controls through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents PnlVertical3 As System.Windows.Forms.Panel
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents chkIsSecondTaxIdNotice As System.Windows.Forms.CheckBox
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents chkIsFatcaFilingRequirement As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These reference fields start as Nothing until assigned, so any code that reads them must
    ''' allow for that.
    ''' </summary>
    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm
    ''' <summary>
    ''' These Integer fields default to zero until set.
    ''' </summary>
    Private _readyFillNum As Integer
    Private _fillNum As Integer
    Private _payerId As Integer
End Class
