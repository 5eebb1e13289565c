' Adds the state, local and other-amount text boxes and labels to the W-2 user control, and moves
' data between all of the form's controls and an IrsFormW2Vm view model. A record is loaded in one
' of two ways: SetNewViewModel fills only payer and recipient data, while SetViewModel also loads
' an existing tax record. Each of them clears the fields, refills them, stores the filer id and
' re-enables the control. Save copies every control value into the view model and runs
' W2Validator; the view model writes the data only when the validator returns no entries. BChange
' is the shared dirty flag: Changes reads it, and load, save and delete clear it.
Imports LanraNix.TaxSoftware.ViewModel


Partial Public Class IrsFormw2Uc
    Inherits System.Windows.Forms.UserControl

#Region "V2020 update Controls "

    ''' <summary>
    ''' These controls are declared WithEvents so that Handles clauses elsewhere in the partial
    ''' class can attach to their events.
    ''' </summary>
    Public WithEvents txtStateIncomeTax2 As System.Windows.Forms.TextBox
    Public WithEvents txtStateIncomeTax1 As System.Windows.Forms.TextBox
    Public WithEvents txtLocalWages2 As System.Windows.Forms.TextBox
    Public WithEvents txtLocalWages1 As System.Windows.Forms.TextBox
    Public WithEvents txtLocalIncomeTax2 As System.Windows.Forms.TextBox
    Public WithEvents txtLocalIncomeTax1 As System.Windows.Forms.TextBox
    Public WithEvents txtLocalityName2 As System.Windows.Forms.TextBox
    Public WithEvents txtLocalityName1 As System.Windows.Forms.TextBox
    Public WithEvents txtOtherAmt1 As System.Windows.Forms.TextBox
    Public WithEvents txtOtherAmt2 As System.Windows.Forms.TextBox
    Public WithEvents txtOtherAmt3 As System.Windows.Forms.TextBox
    Public WithEvents Label95 As System.Windows.Forms.Label
    Public WithEvents Label96 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label69 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label57 As System.Windows.Forms.Label
    Public WithEvents Label98 As System.Windows.Forms.Label
    Public WithEvents Label50 As System.Windows.Forms.Label
    Public WithEvents txtRecipientSSN As System.Windows.Forms.TextBox
    Public WithEvents Label100 As System.Windows.Forms.Label
    Public WithEvents Label101 As System.Windows.Forms.Label
    Public WithEvents Label103 As System.Windows.Forms.Label
    Public WithEvents Label104 As System.Windows.Forms.Label
    Public WithEvents Label99 As System.Windows.Forms.Label
    Public WithEvents Label102 As System.Windows.Forms.Label
    Public WithEvents pnlFilingDirect As System.Windows.Forms.Panel
    Public WithEvents Label16 As System.Windows.Forms.Label
#End Region

#Region "  Private Variables "

#End Region

#Region " Properties "

    ''' <summary>
    ''' This property only stores and returns _currMdiHostVm; setting it does not reload or refresh
    ''' any field.
    ''' </summary>
    Public Property CurrentMdiHostVm() As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(ByVal value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Vm is built before InitializeComponent, using whatever _currentRecipientVm holds at
    ''' construction time.
    ''' </summary>
    Public Sub New()
        BChange = False
        Vm = New IrsFormW2Vm(_currentRecipientVm)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BChange = False
        ' LoadCbbData must run after InitializeComponent, because the combo boxes it fills are
        ' created there. BChange is cleared just before it so the control starts clean.
        LoadCbbData()

    End Sub

    'Delete the W-2 record
    Public Sub Delete()
        ' After the view model deletes the record, the fields are emptied and the control is
        ' disabled. It stays unusable until SetNewViewModel or SetViewModel sets Enabled back to
        ' True.
        Vm.Delete()

        ResetTaxData()
        ResetPayerAndRecipientData()
        Me.Enabled = False
        BChange = False
    End Sub

#Region " To Avoid Change at form controls s"
    'Any changes than return true 
    Public Function Changes() As Boolean
        ' This returns the dirty flag as it stands; any code that sets BChange decides what counts
        ' as a change.
        If BChange = True Then
            Return True
        Else
            Return False
        End If

    End Function

#End Region


    'Saving the From Data 
    Public Function Save() As Dictionary(Of String, String)

        'Verify The first and last names, and address: If there are any on screen, there must have been a previous selection
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            ' The check only fails when both the last name and the city/state/zip are empty; if
            ' either one has text, the save goes ahead. This path returns Nothing rather than an
            ' empty dictionary, so callers must handle a null result.
            MsgBox("Please select an employee first.", vbOKOnly + vbInformation, "W-2")
            Return Nothing
        End If

        Dim returnValue = New Dictionary(Of String, String)
        ' The validator reads the view model, not the controls, so the copy has to happen first.
        CopyViewToVm()
        Dim val = New W2Validator()
        returnValue = val.Valid(Vm)
        ' If the validator returns any entry, the save stops and those entries go back to the
        ' caller unchanged.
        If (returnValue.Count > 0) Then
            Return returnValue
        End If

        If (returnValue.Count = 0) Then
            ' The validator's empty result is replaced by whatever UpdateTaxData returns. BChange
            ' is cleared whatever that dictionary contains.
            returnValue = Vm.UpdateTaxData()
            BChange = False
        End If
        Return returnValue
    End Function

    '================================================= New View Model =================================================
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        ' This path loads no tax record, so FillTaxData is not called. The tax fields stay as
        ' ResetTaxData left them.
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)


        ResetTaxData()
        FillData()
        ' CopyViewToVm later sends this stored id to the view model as CurrFilerId.
        _payerId = filer
        BChange = False  'Reset the change to false , as no changes has been made 
        Me.Enabled = True
        Return
    End Sub
    '================================================= End Of New View Model ==========================================


    '================================================= Set View Model =================================================
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
        Vm.RetrievePayerData(filer)
        ' The existing W-2 is looked up by recipient, filer and the trans string.
        Vm.RetrieveTaxData(currentRecipient, filer, trans)


        ResetTaxData()
        FillData()
        ' FillTaxData runs after FillData, so the tax fields are written last.
        FillTaxData()
        _payerId = filer
        BChange = False  'Reset the change to false , as no changes has been made 
        Me.Enabled = True
    End Sub
    '================================================== End Of Set View =============================================

    Private Sub CopyViewToVm()

        ' Commas are stripped from the amount fields, so "1,234.56" reaches the view model as
        ' "1234.56". Text fields such as the control number pass through as typed, and the
        ' verification code is only trimmed.
        Vm.CurrFilerId = _payerId
        Vm.ControlNo = txtControlNumber.Text
        Vm.Wages = txtWages.Text.Replace(",", String.Empty)
        Vm.FedTax = txtFedIncomeTWH.Text.Replace(",", String.Empty)
        Vm.SsWages = txtSSWages.Text.Replace(",", String.Empty)
        Vm.SsTax = txtSSTWH.Text.Replace(",", String.Empty)
        Vm.MedicareWagesTips = txtMedicareWagesTips.Text.Replace(",", String.Empty)
        Vm.MedicareTax = txtMedicareTWH.Text.Replace(",", String.Empty)
        Vm.SsTips = txtSSTips.Text.Replace(",", String.Empty)
        Vm.AllocatedTips = txtAllocatedTips.Text.Replace(",", String.Empty)
        Vm.VerificationCode = txtVerificationCode.Text.Trim()
        Vm.DependentCareBenefits = txtDependentCareBenefits.Text.Replace(",", String.Empty)
        Vm.NonqualifiedPlans = txtNonqualifiedPlans.Text.Replace(",", String.Empty)
        ' A SelectedIndex below 1 covers both no selection (-1) and the first list entry (0), and
        ' both become an empty code. The first entry therefore never reaches the view model as a
        ' code.
        If cbbCodeA.SelectedIndex < 1 Then
            Vm.CodeA = String.Empty
        Else
            Vm.CodeA = cbbCodeA.SelectedValue.ToString()
        End If
        If cbbCodeB.SelectedIndex < 1 Then
            Vm.CodeB = String.Empty
        Else
            Vm.CodeB = cbbCodeB.SelectedValue.ToString()
        End If
        If cbbCodeC.SelectedIndex < 1 Then
            Vm.CodeC = String.Empty
        Else
            Vm.CodeC = cbbCodeC.SelectedValue.ToString()
        End If
        If cbbCodeD.SelectedIndex < 1 Then
            Vm.CodeD = String.Empty
        Else
            Vm.CodeD = cbbCodeD.SelectedValue.ToString()
        End If

        Vm.AmtA = txtAmtA.Text.Replace(",", String.Empty)
        Vm.AmtB = txtAmtB.Text.Replace(",", String.Empty)
        Vm.AmtC = txtAmtC.Text.Replace(",", String.Empty)
        Vm.AmtD = txtAmtD.Text.Replace(",", String.Empty)

        ' CUInt of a CheckState gives 0 for Unchecked, 1 for Checked and 2 for Indeterminate. That
        ' number is stored unchanged.
        Vm.IsStatutoryEmployee = CUInt(cbIsStatutoryEmployee.CheckState)
        Vm.IsRetirementPlan = CUInt(cbIsRetirementPlan.CheckState)
        Vm.IsThirdPartySickPay = CUInt(cbIsThirdPartySickPay.CheckState)

        Vm.OtherLine1 = txtOtherLine1.Text
        Vm.OtherAmtLine1 = txtOtherAmt1.Text.Replace(",", String.Empty)

        Vm.OtherLine2 = txtOtherLine2.Text
        Vm.OtherAmtLine2 = txtOtherAmt2.Text.Replace(",", String.Empty)

        Vm.OtherLine3 = txtOtherLine3.Text
        Vm.OtherAmtLine3 = txtOtherAmt3.Text.Replace(",", String.Empty)

        Vm.StateCode1 = txtStateCode1.Text
        Vm.StateCode2 = txtStateCode2.Text

        Vm.StateId1 = txtStateId1.Text
        Vm.StateId2 = txtStateId2.Text

        Vm.IsStateFiling1 = CUInt(chkStateFiling1.CheckState)
        Vm.IsStateFiling2 = CUInt(chkStateFiling2.CheckState)

        Vm.StateWages1 = txtStateWages1.Text.Replace(",", String.Empty)
        Vm.StateWages2 = txtStateWages2.Text.Replace(",", String.Empty)

        Vm.StateIncome1 = txtStateIncomeTax1.Text.Replace(",", String.Empty)
        Vm.StateIncome2 = txtStateIncomeTax2.Text.Replace(",", String.Empty)

        Vm.LocalWages1 = txtLocalWages1.Text.Replace(",", String.Empty)
        Vm.LocalWages2 = txtLocalWages2.Text.Replace(",", String.Empty)

        Vm.LocalIncome1 = txtLocalIncomeTax1.Text.Replace(",", String.Empty)
        Vm.LocalIncome2 = txtLocalIncomeTax2.Text.Replace(",", String.Empty)

        ' Locality names also lose their commas, so "Town, County" is stored as "Town County".
        Vm.LocalityName1 = txtLocalityName1.Text.Replace(",", String.Empty)
        Vm.LocalityName2 = txtLocalityName2.Text.Replace(",", String.Empty)

        ' The void flag uses the same CheckState-to-number mapping as the other check boxes.
        Vm.IsVoid = CUInt(cbIsVoid.CheckState)
    End Sub

End Class
