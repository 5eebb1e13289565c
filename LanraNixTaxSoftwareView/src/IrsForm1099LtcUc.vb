' Designer-generated half of a Windows Forms user control that disposes its component container
' and declares its panels and view-model state fields.
Option Explicit On
Imports LanraNix.TaxSoftware.ViewModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class IrsForm1099LtcUc
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose (disposing True), and only if
            ' any were created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base control is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents pnDivider As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel

    Private _currMdiHostVm As MdiHostVm
    Dim _currentRecipientVm As RecipientVm
    Private _changeCode As Integer
    Private _readyFillNum As Integer
    Private _fillNum As Integer
    Private _payerId As Integer
End Class
