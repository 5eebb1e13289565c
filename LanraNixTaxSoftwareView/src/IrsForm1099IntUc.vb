' Designer half of the 1099-INT user control: it disposes the designer component container and
' declares a panel plus private view-model, counter and payer-id fields.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IrsForm1099IntUc
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally so base disposal still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel15 As Panel

#Region "Variables"
    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As ViewModel.RecipientVm
    ''' <summary>
    ''' Class-level Dim makes these Private, like the neighbouring fields.
    ''' </summary>
    Dim _readyFillNum As Integer
    Dim _fillNum As Integer
    Private _payerId As Integer
#End Region

End Class
