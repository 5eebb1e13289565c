' A WinForms user control for editing one 1099-DIV record through its IrsForm1099DivVm. The Set
' methods load payer, recipient and tax data into the controls. Save copies the controls back into
' the view model, validates them and persists them. BChange holds the unsaved-edit state that
' Changes reports. Load, Delete, a successful Save and both Set methods clear that flag. _payerId,
' stored by the Set methods, is read later by CopyViewToVm as the filer id.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms
Partial Public Class IrsForm1099DivUc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label74 As System.Windows.Forms.Label
    Public WithEvents Label75 As System.Windows.Forms.Label
    Public WithEvents Label76 As System.Windows.Forms.Label
    Public WithEvents txtAmtCollectibles As System.Windows.Forms.TextBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents lblEfileMsg As System.Windows.Forms.Label
    Public WithEvents txtState2 As System.Windows.Forms.TextBox
    Public WithEvents txtState1 As System.Windows.Forms.TextBox
    Public WithEvents txtStateIDNo2 As System.Windows.Forms.TextBox
    Public WithEvents txtStateIDNo1 As System.Windows.Forms.TextBox
    Public WithEvents txtStateTaxWithheld2 As System.Windows.Forms.TextBox
    Public WithEvents txtStateTaxWithheld1 As System.Windows.Forms.TextBox
    Public WithEvents Label50 As System.Windows.Forms.Label
    Public WithEvents Label57 As System.Windows.Forms.Label
    Public WithEvents txtSection199A As System.Windows.Forms.TextBox
    Public WithEvents Label48 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dirty flag read by Changes; every shown method that touches it sets it to False.
    ''' </summary>
    Public BChange As Boolean = False

    Public Property CurrentMdiHostVm() As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    ''' <summary>
    ''' Built by a field initializer, so it receives whatever _currentRecipientVm holds before the
    ''' constructor body runs.
    ''' </summary>
    Public Vm As IrsForm1099DivVm = New IrsForm1099DivVm(_currentRecipientVm)

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        BChange = False
    End Sub

    ''' <summary>
    ''' After the view model deletes the record, the controls are blanked and disabled so nothing
    ''' can be edited until a Set method enables them again.
    ''' </summary>
    Public Sub Delete()
        Vm.Delete()
        ResetTaxData()
        ResetPayerAndRecipientData()
        Me.Enabled = False
        BChange = False
    End Sub

    Public Function Changes() As Boolean
        If BChange Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing when both the recipient last name and the company name are empty, so callers
    ''' must tell this apart from an empty dictionary of messages.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso
            String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1099-DIV")
            Return Nothing
        End If

        Dim msgs As New Dictionary(Of String, String)

        ' The controls must be copied first so the validator checks what is on screen rather than
        ' values left from the last load.
        CopyViewToVm()

        Dim validateVm As New Validator1099Div()

        msgs = validateVm.Valid(Vm)

        ' On validation failure the messages are returned without persisting anything, and BChange
        ' keeps its value so the edits still count as unsaved.
        If msgs.Count > 0 Then
            Return msgs
        End If

        If msgs.Count = 0 Then
            ' The messages are replaced by whatever UpdateTaxData returns, and the flag is cleared
            ' whatever that result contains.
            msgs = Vm.UpdateTaxData()
            BChange = False
        End If

        Return msgs
    End Function

    ''' <summary>
    ''' Sets up a new form: only payer and recipient data are retrieved, and the tax boxes stay
    ''' blank after ResetTaxData because FillTaxData is not called.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        ResetTaxData()
        FillData()
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Opens an existing record identified by recipient, filer and trans, clearing the tax controls
    ''' before FillTaxData writes the retrieved values.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ResetTaxData()

        FillData()
        FillTaxData()

        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub


    ''' <summary>
    ''' Applies the shared colours and resets modTitleFlash.mintCount before SetEventHandlers wires
    ''' the control events, then shows the software tax year.
    ''' </summary>
    Private Sub IrsFor1099DIVUC_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        modTitleFlash.mintCount = 0
        BChange = False
        SetEventHandlers()
        lblFormYear.Text = BaseVm.SoftwareTaxYear
    End Sub

    ''' <summary>
    ''' Every amount box goes through ValidationList.CheckAmtField, while text fields are copied as
    ''' typed, except the account number, which is upper-cased.
    ''' </summary>
    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId

        Vm.IsVoid = (chkIsVoid.CheckState)
        Vm.IsCorrected = (chkIsCorrected.CheckState)
        Vm.AccountNumber = txtAccountNumber.Text.ToUpper

        Vm.TotalDividends = ValidationList.CheckAmtField(txtAmtTotalDividends.Text)
        Vm.QualifiedDividends = ValidationList.CheckAmtField(txtAmtQualifiedDividends.Text)
        Vm.TotalCapital = ValidationList.CheckAmtField(txtAmtTotalCapital.Text)
        Vm.Sec1250Gain = ValidationList.CheckAmtField(txtAmtSec1250Gain.Text)
        Vm.Sec1202Gain = ValidationList.CheckAmtField(txtAmtSec1202Gain.Text)
        Vm.Collectibles = ValidationList.CheckAmtField(txtAmtCollectibles.Text)
        Vm.ForeignTax = ValidationList.CheckAmtField(txtAmtForeignTax.Text)
        Vm.NonDividend = ValidationList.CheckAmtField(txtAmtNonDividend.Text)
        Vm.FederalTax = ValidationList.CheckAmtField(txtAmtFederalTax.Text)
        Vm.Section199A = ValidationList.CheckAmtField(txtSection199A.Text)
        Vm.Expenses = ValidationList.CheckAmtField(txtAmtExpenses.Text)
        Vm.ForeignTax = ValidationList.CheckAmtField(txtAmtForeignTax.Text)
        Vm.CountryPossession = txtCountryPossession.Text
        Vm.CashLiquidation = ValidationList.CheckAmtField(txtAmtCashLiquidation.Text)
        Vm.NonCashLiquidation = ValidationList.CheckAmtField(txtAmtNonCashLiquidation.Text)
        Vm.ExemptInterest = ValidationList.CheckAmtField(txtAmtExemptInterest.Text)
        Vm.BondInterest = ValidationList.CheckAmtField(txtAmtBondInterest.Text)

        ' State codes and state ID numbers are stored without case conversion, unlike the account
        ' number.
        Vm.State1 = txtState1.Text
        Vm.State2 = txtState2.Text
        Vm.StateIdNo1 = txtStateIDNo1.Text
        Vm.StateIdNo2 = txtStateIDNo2.Text
        Vm.StateTaxWithheld1 = ValidationList.CheckAmtField(txtStateTaxWithheld1.Text)
        Vm.StateTaxWithheld2 = ValidationList.CheckAmtField(txtStateTaxWithheld2.Text)
        ' These two flags come from Checked, while the void and corrected flags above use
        ' CheckState.
        Vm.IsFatcaFilingRequirement = chkIsFatcaFilingRequirement.Checked
        Vm.IsSecondTaxIdNotice = chkIsSecondTaxIdNotice.Checked

    End Sub
End Class
