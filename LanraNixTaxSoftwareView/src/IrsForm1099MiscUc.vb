Imports LanraNix.TaxSoftware.ViewModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IrsForm1099MiscUc
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is a Friend WithEvents field, so any code in the same assembly can reach or
    ''' replace it. Assigning a new control to one of these fields moves any handlers declared with
    ''' a Handles clause from the old control to the new one.
    ''' </summary>
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Panel21 As Panel
    Friend WithEvents Panel16 As Panel
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Panel19 As Panel
    Friend WithEvents Panel20 As Panel
    Friend WithEvents Panel22 As Panel
    Friend WithEvents Panel23 As Panel
    Friend WithEvents Panel24 As Panel
    ''' <summary>
    ''' The WithEvents rule covers the Label fields as well. A handler bound through Handles follows
    ''' whichever Label is currently assigned. If the field is set to Nothing, that handler stops
    ''' firing.
    ''' </summary>
    Friend WithEvents Label24 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lblFormYear As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents Label24_2 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label24_12 As Label
    Friend WithEvents Label24_3 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label24_6 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label24_4 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label24_1 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents Label24_15 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents Label24_16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label24_9 As Label
    Friend WithEvents Label24_11 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label24_7 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label24_8 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label24_10 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents Label24_14 As Label
    Friend WithEvents Label24_13 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents PnlVertical3 As Panel
    Friend WithEvents Panel25 As Panel
    Friend WithEvents Panel26 As Panel
    Friend WithEvents Panel28 As Panel
    ''' <summary>
    ''' Tab order and layout come from properties such as TabIndex and Location, not from the order
    ''' of these declarations. Listing chkStateFiling2 before chkStateFiling1 therefore has no
    ''' effect on either.
    ''' </summary>
    Friend WithEvents chkStateFiling2 As CheckBox
    Friend WithEvents chkStateFiling1 As CheckBox

    ''' <summary>
    ''' Both view-model references start as Nothing until assigned, so a read before that finds no
    ''' object.
    ''' </summary>
    Private _currMdiHostVm As MdiHostVm
    ''' <summary>
    ''' Being Private, this field is reachable only from members of this class, including those
    ''' declared in its other partial files.
    ''' </summary>
    Private _currentRecipientVm As RecipientVm
    ''' <summary>
    ''' Both counters start at 0, the Integer default, until assigned.
    ''' </summary>
    Private _readyFillNum As Integer
    ''' <summary>
    ''' As Integer, each counter holds values from -2,147,483,648 to 2,147,483,647. For example,
    ''' adding 1 at 2,147,483,647 raises OverflowException while integer overflow checks are on,
    ''' which is the Visual Basic default.
    ''' </summary>
    Private _fillNum As Integer

    ''' <summary>
    ''' The payer id starts at 0, the Integer default, so 0 cannot by itself tell an unassigned id
    ''' from a real id of 0.
    ''' </summary>
    Private _payerId As Integer
#Region "Properties"
#End Region

End Class
