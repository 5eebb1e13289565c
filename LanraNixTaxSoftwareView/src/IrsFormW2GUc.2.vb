' A Windows Forms user control for entering one W-2G gambling winnings record, moving values
' between its controls and an IrsFormW2GVm view model. SetNewViewModel loads payer and recipient
' data for a filer, resets and refills the fields, and enables the control. Save copies the fields
' into the view model and runs ValidatorW2G. It persists through UpdateTaxData only when
' validation returns no entries. The BChange flag is cleared after loading, deleting or a
' successful save, and Changes reports it; Delete removes the record and disables the control
' until SetNewViewModel runs again.
Option Strict Off

Imports System.ComponentModel
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities


Partial Public Class IrsFormW2GUc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label19 As System.Windows.Forms.Label

    Public WithEvents Label36 As System.Windows.Forms.Label

    Public WithEvents dptDateWon As System.Windows.Forms.TextBox

    Public WithEvents Label6 As System.Windows.Forms.Label

    Public WithEvents Label12 As System.Windows.Forms.Label

    Public WithEvents txtAmtFederalTax As System.Windows.Forms.TextBox

    Public WithEvents Label13 As System.Windows.Forms.Label

    Public WithEvents Label16 As System.Windows.Forms.Label

    Public WithEvents Label24 As System.Windows.Forms.Label

    Public WithEvents txtRaceName As System.Windows.Forms.TextBox

    Public WithEvents Label26 As System.Windows.Forms.Label

    Public WithEvents Label27 As System.Windows.Forms.Label

    Public WithEvents txtTransactionName As System.Windows.Forms.TextBox

    Public WithEvents Label28 As System.Windows.Forms.Label

    Public WithEvents Label29 As System.Windows.Forms.Label

    Public WithEvents txtCashierNumber As System.Windows.Forms.TextBox

    Public WithEvents Label14 As System.Windows.Forms.Label

    Public WithEvents Label30 As System.Windows.Forms.Label

    Public WithEvents txtAmtWagerWinnings As System.Windows.Forms.TextBox

    Public WithEvents Label31 As System.Windows.Forms.Label

    Public WithEvents Label35 As System.Windows.Forms.Label

    Public WithEvents txtFirstId As System.Windows.Forms.TextBox

    Public WithEvents txtStateTaxWithheld As System.Windows.Forms.TextBox

    Public WithEvents Label48 As System.Windows.Forms.Label

    Public WithEvents Label23 As System.Windows.Forms.Label

    Public WithEvents txtSecondId As System.Windows.Forms.TextBox

    Public WithEvents Label49 As System.Windows.Forms.Label

    Public WithEvents Label43 As System.Windows.Forms.Label

    Public WithEvents Label11 As System.Windows.Forms.Label

    Public WithEvents txtStateWinnings As System.Windows.Forms.TextBox

    Public WithEvents Label44 As System.Windows.Forms.Label

    Public WithEvents Label47 As System.Windows.Forms.Label

    Public WithEvents txtLocalWinnings As System.Windows.Forms.TextBox

    Public WithEvents Label50 As System.Windows.Forms.Label

    Public WithEvents Label52 As System.Windows.Forms.Label

    Public WithEvents Label53 As System.Windows.Forms.Label

    Public WithEvents Label55 As System.Windows.Forms.Label

    Public WithEvents Label56 As System.Windows.Forms.Label

    Public WithEvents txtLocalName As System.Windows.Forms.TextBox

    Public WithEvents txtStateId As System.Windows.Forms.TextBox

    Public WithEvents txtStateName As System.Windows.Forms.TextBox

    Public WithEvents Label24_8 As System.Windows.Forms.Label

    Public WithEvents Label10 As System.Windows.Forms.Label

    Public WithEvents Label58 As System.Windows.Forms.Label

    Public WithEvents Label54 As System.Windows.Forms.Label

    Public WithEvents txtTypeWager As System.Windows.Forms.TextBox

    Public WithEvents cboWagerType As System.Windows.Forms.ComboBox

    Public WithEvents lblFormYear As System.Windows.Forms.Label

    Public BChange As Boolean = False

    ''' <summary>
    ''' Created once with the control; SetNewViewModel refills this same instance rather than
    ''' replacing it.
    ''' </summary>
    Public Vm As IrsFormW2GVm = New IrsFormW2GVm(_currentRecipientVm) ' Used to access data source. 

    Public Property CurrentMdiHostVm As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Me.BChange = False
        ' Runs after InitializeComponent because the combo box must already exist before it can be
        ' bound.
        LoadWagerType()

    End Sub


    Private Sub LoadWagerType()
        ' The combo box lists the descriptions of W2GBox3CodesEnum; DisplayMember "Value" shows
        ' each description and ValueMember "Key" holds its key.
        Dim wagerList = EnumUtil.GetListEnumDescriptions(Of W2GBox3CodesEnum)()

        Me.cboWagerType.DataSource = wagerList
        Me.cboWagerType.DisplayMember = "Value"
        Me.cboWagerType.ValueMember = "Key"
    End Sub

    Public Sub Delete()
        Me.Vm.Delete()
        Me.ResetTaxData()
        Me.ResetPayerAndRecipientData()
        ' The control stays disabled after a delete, so no edits can be made until SetNewViewModel
        ' enables it for a new recipient.
        Me.Enabled = False
        Me.BChange = False
    End Sub

    Public Function Changes() As Boolean
        If Me.BChange = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing when no recipient is loaded, a non-empty dictionary of validation entries
    ''' when the data is invalid, or the dictionary from UpdateTaxData otherwise, so callers must
    ''' check for Nothing before reading it.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)

        ' Make sure a recipient is currently selected. It may be possible
        ' to get here with no recipient selected because the user may select
        ' a different tax year from the one that is currently loaded.
        '
        If (String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso
            String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text)) Then

            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "W-2G")
            Return Nothing
        End If

        ' Copy view to view-model.
        CopyViewToVm()

        Dim vmVal As New ValidatorW2G() ' The validator

        ' If a DateWon is not defined, set it to "" so that it will pass validation.
        If dptDateWon.Text = "MM/DD/YYYY" Then
            Vm.DateWon = ""
        End If

        Dim retDictionary As Dictionary(Of String, String) = vmVal.Valid(Vm)

        If retDictionary.Count > 0 Then Return retDictionary

        If retDictionary.Count = 0 Then
            ' BChange is cleared only after UpdateTaxData runs, so a save that fails validation
            ' leaves the control marked as changed.
            retDictionary = Me.Vm.UpdateTaxData()
            Me.BChange = False
        End If
        Return retDictionary

    End Function

    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)

        ' Set the new view model, then copy it to our one
        Me.Vm.RetrievePayerData(filer)
        Me.Vm.RetrieveRecipientData(currentRecipient, filer)

        ' The tax fields are reset before FillData, so values from the previously loaded recipient
        ' do not carry over.
        ResetTaxData()
        FillData() ' Fill the data.
        ' Set after FillData, so the date field always starts as the placeholder that Save checks
        ' for.
        dptDateWon.Text = "MM/DD/YYYY"
        dptDateWon.ForeColor = Color.Gray

        ' The filer id is remembered here because CopyViewToVm writes it into Vm.CurrFilerId on
        ' every save.
        Me._payerId = filer

        Me.BChange = False
        Me.Enabled = True

    End Sub

    Private Sub CopyViewToVm()

        Vm.CurrFilerId = _payerId
        Vm.IsVoid = chkIsVoid.Checked
        Vm.IsCorrected = chkIsCorrected.Checked
        ' Amount fields go through ValidationList.CheckAmtField, while identifier and name fields
        ' are copied as raw text.
        Vm.AmtReportWinnings = ValidationList.CheckAmtField(txtAmtReportWinnings.Text)
        Vm.DateWon = dptDateWon.Text
        ' Stores the list position, not the bound Key: selecting the third entry stores "2", and
        ' with no selection SelectedIndex is -1, so "-1" is stored.
        Vm.WagerType = CStr(Me.cboWagerType.SelectedIndex)
        Vm.AmtFederalTax = ValidationList.CheckAmtField(Me.txtAmtFederalTax.Text)
        Vm.TransactionName = Me.txtTransactionName.Text
        Vm.RaceName = Me.txtRaceName.Text
        Vm.AmtWagerWinnings = ValidationList.CheckAmtField(Me.txtAmtWagerWinnings.Text)
        Vm.CashierNumber = Me.txtCashierNumber.Text
        Vm.WindowTaxId = Me.txtWindowTaxId.Text
        Vm.WindowNumber = Me.txtWindowNumber.Text
        Vm.FirstId = Me.txtFirstId.Text
        Vm.SecondId = Me.txtSecondId.Text
        Vm.StateName = Me.txtStateName.Text
        Vm.StateId = Me.txtStateId.Text
        Vm.StateWinnings = ValidationList.CheckAmtField(Me.txtStateWinnings.Text)
        Vm.StateTaxWithheld = ValidationList.CheckAmtField(Me.txtStateTaxWithheld.Text)
        Vm.LocalWinnings = ValidationList.CheckAmtField(Me.txtLocalWinnings.Text)
        Vm.LocalTaxWithheld = ValidationList.CheckAmtField(Me.txtLocalTaxWithheld.Text)
        Vm.LocalName = Me.txtLocalName.Text

    End Sub

End Class
