' Declares, as a designer-generated partial user control, the panels and a pair of check boxes
' laid out on it, along with private fields holding two view model references, a selected string
' and three integers.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class IrsFormW3CUc
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel58 As Panel
    Friend WithEvents Panel59 As Panel
    Friend WithEvents Panel60 As Panel
    Friend WithEvents Panel61 As Panel
    Friend WithEvents Panel62 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel63 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel13 As Panel
    ''' <summary>
    ''' WithEvents lets event handlers attach to these check boxes through Handles clauses.
    ''' </summary>
    Friend WithEvents cbIsNo As CheckBox
    Friend WithEvents cbIsYes As CheckBox
    Friend WithEvents Panel64 As Panel

    Private _currMdiHostVm As LanraNix.TaxSoftware.ViewModel.MdiHostVm
    Private _SelectedKindOfPayer As String
    Private _currentRecipientVm As ViewModel.RecipientVm
    Private _changeCode As Integer
    Private _filer As Integer
    Private _notEfileFiling As Integer
End Class
