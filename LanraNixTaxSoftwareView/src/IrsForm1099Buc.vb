' Declares part of a designer-generated user control: its panels, a date picker, check boxes, and
' private view-model and integer fields shared across the partial class.
Option Explicit On
Option Strict On
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IrsForm1099Buc
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets other parts of the class bind these controls' events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents Panel31 As Panel
    Friend WithEvents Panel32 As Panel
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Panel33 As Panel
    Friend WithEvents Panel27 As Panel
    Friend WithEvents chkIsSecondTaxIdNoted As CheckBox
    Friend WithEvents chkIsQOF As CheckBox
    Friend WithEvents chkIsCollectibles As CheckBox
    Friend WithEvents chkIsIrsReported As CheckBox

    ''' <summary>
    ''' Class-level Dim fields are Private; the integers start at zero until assigned.
    ''' </summary>
    Dim _currMdiHostVm As MdiHostVm
    Dim _currentRecipientVm As RecipientVm
    Dim _changeCode As Integer
    Dim _readyFillNum As Integer
    Dim _fillNum As Integer
    Dim _payerId As Integer

End Class
