' Declares the controls of a Windows Forms user control: labels, a panel, numbered EIN and name
' text boxes, month check boxes for aggregated group membership, two sets of contact name fields
' and a tab page. It also holds the current MDI host and recipient view models, a change code and
' a form-type string. Every control field is Friend WithEvents, so Handles clauses in the class
' can bind its events.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IrsForm1094Cuc
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets code elsewhere in the same assembly reach these labels, not only this control.
    ''' </summary>
    Friend WithEvents Label113 As Label
    Friend WithEvents Label112 As Label
    Friend WithEvents Label111 As Label
    Friend WithEvents Label110 As Label
    Friend WithEvents Label109 As Label
    Friend WithEvents Label108 As Label
    Friend WithEvents Label107 As Label
    Friend WithEvents Label106 As Label
    Friend WithEvents Label105 As Label
    Friend WithEvents Label104 As Label
    Friend WithEvents Label103 As Label
    Friend WithEvents Label102 As Label
    Friend WithEvents Label101 As Label
    Friend WithEvents Label98 As Label
    Friend WithEvents Label97 As Label
    Friend WithEvents Panel13 As Panel
    ''' <summary>
    ''' EIN and Name boxes share numeric suffixes, and 36 through 50 each appear once as an EIN box
    ''' and once as a Name box, so code pairing them by number finds one of each.
    ''' </summary>
    Friend WithEvents EIN50 As TextBox
    Friend WithEvents EIN44 As TextBox
    Friend WithEvents EIN49 As TextBox
    Friend WithEvents EIN48 As TextBox
    Friend WithEvents EIN47 As TextBox
    Friend WithEvents EIN46 As TextBox
    Friend WithEvents EIN45 As TextBox
    Friend WithEvents EIN43 As TextBox
    Friend WithEvents EIN37 As TextBox
    Friend WithEvents EIN38 As TextBox
    Friend WithEvents EIN39 As TextBox
    Friend WithEvents EIN40 As TextBox
    Friend WithEvents EIN41 As TextBox
    Friend WithEvents EIN42 As TextBox
    Friend WithEvents EIN36 As TextBox
    Friend WithEvents Name49 As TextBox
    Friend WithEvents Name50 As TextBox
    Friend WithEvents Name44 As TextBox
    Friend WithEvents Name45 As TextBox
    Friend WithEvents Name46 As TextBox
    Friend WithEvents Name43 As TextBox
    Friend WithEvents Name48 As TextBox
    Friend WithEvents Name37 As TextBox
    Friend WithEvents Name38 As TextBox
    Friend WithEvents Name39 As TextBox
    Friend WithEvents Name40 As TextBox
    Friend WithEvents Name41 As TextBox
    Friend WithEvents Name47 As TextBox
    Friend WithEvents Name42 As TextBox
    Friend WithEvents Name36 As TextBox
    Friend WithEvents EIN65 As TextBox
    Friend WithEvents EIN59 As TextBox
    Friend WithEvents EIN64 As TextBox
    Friend WithEvents EIN63 As TextBox
    Friend WithEvents EIN62 As TextBox
    Friend WithEvents EIN61 As TextBox
    Friend WithEvents EIN60 As TextBox
    Friend WithEvents EIN58 As TextBox
    Friend WithEvents EIN52 As TextBox
    Friend WithEvents EIN53 As TextBox
    ''' <summary>
    ''' There is one check box per named month plus AllAggregatedGroup, each holding a simple
    ''' checked or unchecked state.
    ''' </summary>
    Friend WithEvents DecAggregatedGroup As CheckBox
    Friend WithEvents MayAggregatedGroup As CheckBox
    Friend WithEvents AprAggregatedGroup As CheckBox
    Friend WithEvents MarAggregatedGroup As CheckBox
    Friend WithEvents FebAggregatedGroup As CheckBox
    Friend WithEvents JanAggregatedGroup As CheckBox
    Friend WithEvents AllAggregatedGroup As CheckBox
    Friend WithEvents TextBox4 As TextBox
    ''' <summary>
    ''' The P-prefixed and F-prefixed fields split a contact name into first, middle initial, last
    ''' and suffix.
    ''' </summary>
    Friend WithEvents PContactLastName As TextBox
    Friend WithEvents PContactMI As TextBox
    Friend WithEvents PContactSuffix As TextBox
    Friend WithEvents FContactFirstName As TextBox
    Friend WithEvents FContactSuffix As TextBox
    Friend WithEvents FContactLastName As TextBox
    Friend WithEvents FContactMI As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label94 As Label
    Friend WithEvents Label134 As Label
    Friend WithEvents TabPage1 As TabPage

    ''' <summary>
    ''' Instance fields, so each control keeps its own view models and change code, which starts at
    ''' zero until assigned.
    ''' </summary>
    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm
    Private _changeCode As Integer
    ''' <summary>
    ''' GetFormType is a public mutable field rather than a method, and it is Nothing until
    ''' something assigns it.
    ''' </summary>
    Public GetFormType As String

End Class
