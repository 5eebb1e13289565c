' A user control that edits one 1099-INT record through an IrsForm1099IntVm instance held in Vm.
' SetNewViewModel or SetViewModel loads payer, recipient and, for an existing record, tax data
' into the view model, then fills the screen and enables the control. Save copies the screen back
' into the view model, runs Validator1099Int, and writes only when validation returns no entries.
' BChange records unsaved edits; each load, delete and successful save clears it, and Changes
' reports it.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1099IntUc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents txtStateIDNo1 As TextBox
    Public WithEvents txtStateTaxWithheld1 As TextBox
    Public WithEvents txtState2 As TextBox
    Public WithEvents txtStateIDNo2 As TextBox
    Public WithEvents txtStateTaxWithheld2 As TextBox

    Public Property CurrentMdiHostVm As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    Public BChange As Boolean = False

    ''' <summary>
    ''' Field initializers run before the constructor body, so this gets whatever
    ''' _currentRecipientVm holds at construction time.
    ''' </summary>
    Public Vm As New IrsForm1099IntVm(_currentRecipientVm)

    Public Sub New()
        ' 4/24/2020 If I put this on the top of the program the test for SS doesn't pass
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BChange = False
    End Sub

    Public Sub Delete()
        Vm.Delete()
        ResetTaxData()
        ResetPayerAndRecipientData()
        ' The control stays disabled until SetNewViewModel or SetViewModel loads another record
        ' and re-enables it.
        Me.Enabled = False
        BChange = False
    End Sub

    Public Function Changes() As Boolean
        If BChange = True Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Callers get three outcomes: Nothing when neither a recipient last name nor a company name is
    ''' present, a non-empty dictionary of validation entries with nothing written, or the
    ''' dictionary returned by Vm.UpdateTaxData.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso
        String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1099-INT")
            BChange = False
            Return Nothing
        End If
        CopyViewToVm()
        Dim validator1099Int As New Validator1099Int
        Dim returnDictionary As New Dictionary(Of String, String)
        returnDictionary = validator1099Int.Valid(Vm)
        ' Returning here skips UpdateTaxData and leaves BChange set, so the edits still count as
        ' unsaved.
        If returnDictionary.Count > 0 Then Return returnDictionary
        If returnDictionary.Count = 0 Then
            returnDictionary = Vm.UpdateTaxData()
            BChange = False
        End If
        Return returnDictionary
    End Function


    ''' <summary>
    ''' This is for a new form, so no tax data is retrieved. Tax fields are reset and only payer and
    ''' recipient data are filled in.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        ResetTaxData()
        FillData()
        ' CopyViewToVm reads _payerId into Vm.CurrFilerId, so one of the two loaders must run
        ' before Save.
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub


    ''' <summary>
    ''' This loads an existing record identified by recipient, filer and trans. FillTaxData runs
    ''' after ResetTaxData so the retrieved amounts end up on screen.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)

        Vm.RetrievePayerData(filer)

        '8/10/2017 get data out of viewmodel into the screen.
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ResetTaxData()
        FillData()
        FillTaxData()
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub


    Private Sub IrsFor1099INTUC_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        mintCount = 0
        BChange = False
        SetEventHandlers()
        lblFormYear.Text = BaseVm.SoftwareTaxYear
    End Sub

    Private Sub CopyViewToVm()
        ''8/23/2017 copy data from screen into viewmodel
        Vm.CurrFilerId = _payerId
        ' These assign the check box CheckState values, while the FATCA and second notice boxes
        ' below use their Checked booleans.
        Vm.IsVoid = chkIsVoid.CheckState
        Vm.IsCorrected = chkIsCorrected.CheckState
        Vm.AccountNumber = txtAccountNumber.Text.ToUpper()
        Vm.PayerRtn = txtPayerRTN.Text.ToUpper()
        ' Each amount box goes through ValidationList.CheckAmtField. The account number and RTN
        ' are uppercased, the CUSIP text is trimmed, and the state fields are copied unchanged.
        Vm.InterestIncome = ValidationList.CheckAmtField(txtInterestIncome.Text)
        Vm.EarlyWithdrawal = ValidationList.CheckAmtField(txtEarlyWithdrawal.Text)
        Vm.UsSavingsAndTreas = ValidationList.CheckAmtField(txtUSSavingsAndTreas.Text)
        Vm.FederalIncome = ValidationList.CheckAmtField(txtFederalIncome.Text)
        Vm.Investment = ValidationList.CheckAmtField(txtInvestment.Text)
        Vm.ForeignTax = ValidationList.CheckAmtField(txtForeignTax.Text)
        Vm.ForeignOrUSpossession = txtForeignOrUSpossession.Text
        Vm.TaxExempt = ValidationList.CheckAmtField(txtTaxExempt.Text)
        Vm.SpecifiedPrivate = ValidationList.CheckAmtField(txtSpecifiedPrivate.Text)
        Vm.MarketDiscount = ValidationList.CheckAmtField(txtMarketDiscount.Text)
        Vm.BondPremium = ValidationList.CheckAmtField(txtBondPremium.Text)
        Vm.BondPremiumOnTreasury = ValidationList.CheckAmtField(txtBondPremiumOnTreasury.Text)
        Vm.BondPremiumOnTaxExempt = ValidationList.CheckAmtField(txtBondPremiumOnTaxExempt.Text)
        Vm.TaxExemptAndCusipNo = txtTaxExemptAndCUSIPNo.Text.Trim
        Vm.State1 = txtState1.Text
        Vm.State2 = txtState2.Text
        Vm.StateIdNo1 = txtStateIDNo1.Text
        Vm.StateIdNo2 = txtStateIDNo2.Text
        Vm.StateTaxWithheld1 = ValidationList.CheckAmtField(txtStateTaxWithheld1.Text)
        Vm.StateTaxWithheld2 = ValidationList.CheckAmtField(txtStateTaxWithheld2.Text)
        Vm.IsFatcaFilingRequirement = chkIsFatcaFilingRequirement.Checked
        Vm.IsSecondTaxIdNotice = chkIsSecondTaxIdNotice.Checked
    End Sub

End Class
