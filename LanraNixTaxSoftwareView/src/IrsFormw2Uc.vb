' Declares a Windows Forms user control's fields: a component container, three panels and two
' check boxes that are declared WithEvents so handlers can bind to them, plus view model
' references, a public flag and integer counters.
Imports System
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.ViewModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class IrsFormw2Uc
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel15 As Panel
    Friend WithEvents Panel23 As Panel
    Friend WithEvents chkStateFiling2 As CheckBox
    Friend WithEvents chkStateFiling1 As CheckBox
    Friend WithEvents Panel33 As Panel

#Region "Property"
    Dim _currMdiHostVm As MdiHostVm
    Dim _currentRecipientVm As RecipientVm
    ''' <summary>
    ''' Public, so code outside the control can read or reset this flag directly.
    ''' </summary>
    Public BChange As Boolean
    Dim _readyFillNum As Integer
    Dim _fillNum As Integer
    Dim _payerId As Integer
    Public Vm As IrsFormW2Vm
#End Region

End Class
