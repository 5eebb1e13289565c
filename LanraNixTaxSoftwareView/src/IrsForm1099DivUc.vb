' Designer part of a WinForms user control that holds two panels and private view-model and
' integer state; its Dispose override releases the component container before the base control.
Imports LanraNix.TaxSoftware.ViewModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IrsForm1099DivUc
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides Dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Disposes the container only on an explicit Dispose call, and only if one was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base control is still disposed if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel18 As Panel
    Friend WithEvents Panel3 As Panel

#Region "Properties"
    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm
    Private _readyFillNum As Integer
    Private _fillNum As Integer
    Private _payerId As Integer
#End Region 'Properties

End Class
