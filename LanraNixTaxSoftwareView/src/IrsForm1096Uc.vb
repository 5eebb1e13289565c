Imports LanraNix.TaxSoftware.ViewModel

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class IrsForm1096Uc
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so any Handles clause in this partial class on one of these check boxes
    ''' is hooked up when the field is assigned and unhooked when it is reassigned or set to
    ''' Nothing.
    ''' </summary>
    Friend WithEvents IrsFormData1098F As CheckBox
    Friend WithEvents Panel61 As Panel
    Friend WithEvents Panel62 As Panel
    Friend WithEvents IrsFormData1099LS As CheckBox
    Friend WithEvents IrsFormData5498Sa As CheckBox
    Friend WithEvents IrsFormData3922 As CheckBox
    Friend WithEvents IrsFormData5498 As CheckBox
    Friend WithEvents IrsFormData5498Esa As CheckBox
    Friend WithEvents IrsFormData5498QA As CheckBox
    Friend WithEvents IrsFormData1099Q As CheckBox
    Friend WithEvents IrsFormData1099Sa As CheckBox
    Friend WithEvents IrsFormData1099R As CheckBox
    Friend WithEvents IrsFormData1099S As CheckBox
    Friend WithEvents IrsFormData1099QA As CheckBox
    Friend WithEvents IrsFormData1099SB As CheckBox
    Friend WithEvents IrsFormData3921 As CheckBox
    Friend WithEvents IrsFormData1099Patr As CheckBox
    Friend WithEvents IrsFormData1099Oid As CheckBox
    Friend WithEvents IrsFormData1099Nec As CheckBox

    ''' <summary>
    ''' Both view-model references stay Nothing until assigned, so any code reading them must allow
    ''' for that.
    ''' </summary>
    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm
    ''' <summary>
    ''' A public field, not a property, so any caller can overwrite it and no change event is
    ''' raised.
    ''' </summary>
    Public GetFormName As String
    ''' <summary>
    ''' Holds zero until assigned.
    ''' </summary>
    Private _changeCode As Integer

End Class
