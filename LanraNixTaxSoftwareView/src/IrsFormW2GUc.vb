' Designer-generated part of a Windows Forms user control that declares twelve panels, a component
' container released on disposal, and private state made of four integers plus current MDI host
' and recipient view-model references.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IrsFormW2GUc
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Owned components are released only on an explicit Dispose call, and the null check
            ' covers a container that was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base control's cleanup still runs even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Panel16 As Panel
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Panel21 As Panel
    Friend WithEvents Panel22 As Panel
    Friend WithEvents pnDivider As Panel
    Friend WithEvents Panel26 As Panel

    Private _changeCode As Integer
    Private _currMdiHostVm As ViewModel.MdiHostVm
    Private _currentRecipientVm As ViewModel.RecipientVm
    Private _readyFillNum As Integer
    Private _fillNum As Integer
    Private _payerId As Integer
End Class
