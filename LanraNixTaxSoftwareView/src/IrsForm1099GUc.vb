' Designer half of a Windows Forms user control. It disposes the designer's component container
' before the base control, declares the panels and check box used in the layout, and holds private
' references to host and recipient view models plus three integer fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IrsForm1099GUc
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The check skips the container when it is Nothing, and skips managed cleanup when
            ' disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base control is still disposed if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Panel27 As Panel
    Friend WithEvents Panel26 As Panel
    Friend WithEvents Panel25 As Panel
    Friend WithEvents plDivider As Panel
    Friend WithEvents chkIsSecondTaxIdNotice As CheckBox

#Region "Class Variables"

    ''' <summary>
    ''' At class level, Dim makes these fields Private.
    ''' </summary>
    Dim _currMdiHostVm As TaxSoftware.ViewModel.MdiHostVm
    Dim _currentRecipientVm As TaxSoftware.ViewModel.RecipientVm
    Dim _readyFillNum As Integer
    Dim _fillNum As Integer
    Dim _payerId As Integer

#End Region

End Class
