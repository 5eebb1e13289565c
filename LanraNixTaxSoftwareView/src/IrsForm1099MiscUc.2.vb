' Moves the data of a 1099-MISC form between this control's text boxes and check boxes and an
' IrsForm1099MiscVm. SetNewViewModel and SetViewModel load payer and recipient data into Vm, fill
' the controls, remember the payer id and enable the control. Save copies the controls into Vm,
' validates, and writes only when no errors come back. BChange is the dirty flag shared by these
' calls. Load, a successful save and Delete all clear it.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsForm1099MiscUc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents txtCompanyName As TextBox
    Public WithEvents txtOtherIncome As TextBox
    Public WithEvents chkIsSsnRecipient As CheckBox
    Public WithEvents Label26 As Label
    Public WithEvents txtFilerEntityName2 As TextBox
    Public WithEvents txtFilerEntityName1 As TextBox
    Public WithEvents Label44 As Label
    Public WithEvents Label58 As Label
    Public WithEvents pnlFilingDirect As Panel
    Public WithEvents Label19 As Label
    Public WithEvents txtRents As TextBox
    Public WithEvents txtCropInsuranceProceeds As TextBox
    Public WithEvents txtPmtGrossProceedsToAttorney As TextBox
    Public WithEvents txtSection409ADeferrals As TextBox
    Public WithEvents txtSection409AIncome As TextBox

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
    ''' This initializer runs when the instance is created, before the constructor body and
    ''' InitializeComponent, so Vm receives whatever _currentRecipientVm holds at that moment.
    ''' </summary>
    Public Vm As New IrsForm1099MiscVm(_currentRecipientVm)
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BChange = False
    End Sub

    ''' <summary>
    ''' Upper-cases the box's text when focus leaves. The sender must be a TextBox, or CType throws
    ''' InvalidCastException.
    ''' </summary>
    Private Sub StateBox_Leave(sender As Object, e As EventArgs)
        Dim tb As TextBox = CType(sender, TextBox)
        Dim txt As String = tb.Text
        tb.Text = UCase(txt)
    End Sub

    ''' <summary>
    ''' Clears Vm first, then empties the controls. Disabling the control blocks edits until
    ''' SetNewViewModel or SetViewModel enables it again.
    ''' </summary>
    Public Sub Delete()
        Vm.Delete()
        ResetTaxData()
        ResetPayerAndRecipientData()
        Enabled = False
        BChange = False
    End Sub

    ''' <summary>
    ''' Reports the dirty flag unchanged.
    ''' </summary>
    Public Function Changes() As Boolean
        If BChange = True Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns one of three things: Nothing when neither a last name nor a company name is filled
    ''' in, the validator's non-empty error dictionary, or the result of Vm.UpdateTaxData. For
    ''' example, an empty last name with company text still proceeds to validation.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1099-MISC")
            BChange = False
            Return Nothing
        End If
        CopyViewToVm()
        Dim vd As New Validator1099Misc()

        Dim original As Dictionary(Of String, String) = vd.Valid(Vm)
        If original.Count > 0 Then
            Return original
        End If
        If original.Count = 0 Then
            original = Vm.UpdateTaxData()
            ' Showing the TransId from the update lets the next CopyViewToVm send it back to Vm.
            lblClientId.Text = Vm.TransId
            BChange = False
        End If
        Return original
    End Function

    ''' <summary>
    ''' Loads recipient data but no tax data, so the tax fields stay reset. This is the entry for a
    ''' new form.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        ResetTaxData()
        FillData()
        ' CopyViewToVm later copies this into Vm.CurrFilerId.
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub

    ''' <summary>
    ''' Loads the stored tax data for the given transaction and fills the tax fields after the
    ''' general fields.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ResetTaxData()
        FillData()
        FillTaxData()
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub

    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId
        ' Unchecked (0) converts to False, while Checked (1) and Indeterminate (2) both convert to
        ' True.
        Vm.HasPayerMadeDirectSalesGt5000 = CType(chkHasPayerMadeDirectSalesGt5000.CheckState, Boolean)
        Vm.IsCorrected = CType(chkIsCorrected.CheckState, Boolean)
        Vm.IsFatcaFilingRequirement = CType(chkIsFatcaFilingRequirement.CheckState, Boolean)
        Vm.IsSecondTaxIdNotice = CType(chkIsSecondTaxIdNotice.CheckState, Boolean)
        Vm.IsStateFiling1 = CType(chkStateFiling1.CheckState, Boolean)
        Vm.IsStateFiling2 = CType(chkStateFiling2.CheckState, Boolean)
        Vm.TransId = lblClientId.Text
        ' With an empty label, Vm keeps its previous RecipientId. Non-numeric text makes CInt
        ' throw.
        If Not String.IsNullOrEmpty(lbId.Text) Then
            Vm.RecipientId = CInt(lbId.Text)
        End If
        Vm.AccountNumber = txtAccountNumber.Text.ToUpper
        ' All amounts pass through CheckAmtField.
        Vm.Rents = ValidationList.CheckAmtField(txtRents.Text)
        Vm.Royalties = ValidationList.CheckAmtField(txtRoyalties.Text)
        Vm.OtherIncome = ValidationList.CheckAmtField(txtOtherIncome.Text)
        Vm.CropInsuranceProceeds = ValidationList.CheckAmtField(txtCropInsuranceProceeds.Text)
        Vm.FederalTaxWithheld = ValidationList.CheckAmtField(txtFederalTaxWithheld.Text)
        Vm.FishingBoatProceeds = ValidationList.CheckAmtField(txtFishingBoatProceeds.Text)
        Vm.PmtExcessGoldenParachute = ValidationList.CheckAmtField(txtPmtExcessGoldenParachute.Text)
        Vm.PmtGrossProceedsToAttorney = ValidationList.CheckAmtField(txtPmtGrossProceedsToAttorney.Text)
        Vm.PmtMedicalAndHealthCare = ValidationList.CheckAmtField(txtPmtMedicalAndHealthCare.Text)
        Vm.PmtSubstituteInLieuOfDivOrInt = ValidationList.CheckAmtField(txtPmtSubstituteInLieuOfDivOrInt.Text)
        Vm.Section409ADeferrals = ValidationList.CheckAmtField(txtSection409ADeferrals.Text)
        Vm.Section409AIncome = ValidationList.CheckAmtField(txtSection409AIncome.Text)
        ' State codes and ids are copied as typed. Only the account number is upper-cased here.
        Vm.StateCode1 = txtStateCode1.Text
        Vm.StateCode2 = txtStateCode2.Text
        Vm.StateId1 = txtStateId1.Text
        Vm.StateId2 = txtStateId2.Text
        Vm.StateIncome1 = ValidationList.CheckAmtField(txtStateIncome1.Text)
        Vm.StateIncome2 = ValidationList.CheckAmtField(txtStateIncome2.Text)
        Vm.StateTaxWithheld1 = ValidationList.CheckAmtField(txtStateTaxWithheld1.Text)
        Vm.StateTaxWithheld2 = ValidationList.CheckAmtField(txtStateTaxWithheld2.Text)
    End Sub

End Class
