' Edits the tax record of a single form: it clears, fills, filters and reformats the amount, flag
' and state fields, and sends recipient edits to a separate dialog. Load applies colours, clears
' the dirty flag BChange and then wires shared handlers, so every later text or check change marks
' the control dirty. FillTaxData reads only the first row of BaseIrsFormVm.DtTax. Its ClientId
' value becomes Vm.TransId, which Recipient_Click uses to pick which parent grid to refresh. Every
' reset path raises the same change events, so a caller that wants a clean state must clear
' BChange afterwards, as ResetWithoutRecipient does.
Imports LanraNix.TaxSoftware.ViewModel
Imports CR = LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1099MiscUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs once when the control is first shown, and it must run before any edit tracking is
    ''' expected, because the change and amount handlers only exist after SetEventHandlers.
    ''' </summary>
    Private Sub frm1099MISC_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        CR.Style.ChangeFormColors(Me)
        CR.Style.ChangeControlColors(Me)
        ' Set after the shared style calls, because ChangeControlColors would otherwise overwrite
        ' this panel's colour.
        pnlFilingDirect.BackColor = Color.Beige
        mintCount = 0
        ' Cleared before the handlers are attached, so the colour changes above cannot mark the
        ' control dirty.
        BChange = False

        SetEventHandlers()

        lblFormYear.Text = CType(BaseVm.SoftwareTaxYear, String)
    End Sub

    ''' <summary>
    ''' Clears every tax field for a brand-new entry, including the account number, the corrected
    ''' flag, the client id label and Vm.TransId. Because TransId is emptied, a later
    ''' Recipient_Click treats the record as belonging to the not-ready grid. Each assignment to a
    ''' wired box or check raises its change handler, so BChange ends up True after this runs.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        ' The void box stays disabled until FillTaxData finds an existing record.
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked

        txtAccountNumber.Text = String.Empty
        chkIsFatcaFilingRequirement.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked

        txtRents.Text = String.Empty
        txtRoyalties.Text = String.Empty
        txtOtherIncome.Text = String.Empty
        txtFederalTaxWithheld.Text = String.Empty
        txtFishingBoatProceeds.Text = String.Empty
        txtPmtMedicalAndHealthCare.Text = String.Empty
        txtNonEmployeeCompensation.Text = String.Empty
        txtPmtSubstituteInLieuOfDivOrInt.Text = String.Empty
        chkHasPayerMadeDirectSalesGt5000.CheckState = CheckState.Unchecked
        txtCropInsuranceProceeds.Text = String.Empty
        txtPmtExcessGoldenParachute.Text = String.Empty
        txtPmtGrossProceedsToAttorney.Text = String.Empty
        txtSection409ADeferrals.Text = String.Empty
        txtSection409AIncome.Text = String.Empty

        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty

        txtStateCode1.Text = String.Empty
        txtStateCode2.Text = String.Empty

        txtStateId1.Text = String.Empty
        txtStateId2.Text = String.Empty

        txtStateIncome1.Text = String.Empty
        txtStateIncome2.Text = String.Empty
        chkStateFiling1.CheckState = CheckState.Unchecked
        chkStateFiling2.CheckState = CheckState.Unchecked
        chkStateFiling1.Enabled = False
        chkStateFiling2.Enabled = False

        lblClientId.Text = String.Empty
        Me.Vm.TransId = String.Empty
    End Sub
    ''' <summary>
    ''' A narrower reset than ResetTaxData: it keeps txtAccountNumber, chkIsCorrected,
    ''' txtNonEmployeeCompensation, lblClientId and Vm.TransId. The corrected record therefore keeps
    ''' its identity and grid membership while its amounts are re-entered.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        chkIsFatcaFilingRequirement.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked

        txtRents.Text = String.Empty
        txtRoyalties.Text = String.Empty
        txtOtherIncome.Text = String.Empty
        txtFederalTaxWithheld.Text = String.Empty
        txtFishingBoatProceeds.Text = String.Empty
        txtPmtMedicalAndHealthCare.Text = String.Empty
        txtPmtSubstituteInLieuOfDivOrInt.Text = String.Empty
        chkHasPayerMadeDirectSalesGt5000.CheckState = CheckState.Unchecked
        txtCropInsuranceProceeds.Text = String.Empty
        txtPmtExcessGoldenParachute.Text = String.Empty
        txtPmtGrossProceedsToAttorney.Text = String.Empty
        txtSection409ADeferrals.Text = String.Empty
        txtSection409AIncome.Text = String.Empty

        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty

        txtStateCode1.Text = String.Empty
        txtStateCode2.Text = String.Empty

        txtStateId1.Text = String.Empty
        txtStateId2.Text = String.Empty

        txtStateIncome1.Text = String.Empty
        txtStateIncome2.Text = String.Empty
        chkStateFiling1.CheckState = CheckState.Unchecked
        chkStateFiling2.CheckState = CheckState.Unchecked
        chkStateFiling1.Enabled = False
        chkStateFiling2.Enabled = False
    End Sub
    ''' <summary>
    ''' Builds the path from the application folder, Vm.StrFolder and Vm.F1099MiscInstruction,
    ''' joined with backslashes. If either value is empty, a doubled separator appears in the path.
    ''' </summary>
    Private Sub lblInstruction_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblInstruction.Click
        ' ShellUtil.Open opens the instructions file with its associated program.
        ShellUtil.Open(My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.F1099MiscInstruction)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Shared by every amount box wired in SetEventHandlers, so both typed edits and programmatic
    ''' assignments set the dirty flag.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub
    ''' <summary>
    ''' Rejects every key except numeric characters, backspace and the period. For example, typing
    ''' "-" or "," is swallowed, so negative amounts and typed thousands separators cannot be
    ''' entered from the keyboard. Char.IsNumber also accepts non-ASCII numeric characters.
    ''' </summary>
    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Not (Char.IsNumber(e.KeyChar)) AndAlso (e.KeyChar <> ControlChars.Back) AndAlso e.KeyChar <> CChar(".") Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Normalises an amount when focus leaves the box: commas are stripped, and
    ''' ValidationList.FormatNumber rewrites the text. For example, "1,234.5" is passed on as
    ''' "1234.5".
    ''' </summary>
    Private Sub AmtBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dAmtStr As String = String.Empty
        Dim oAmtBox As TextBox
        oAmtBox = CType(sender, TextBox)
        dAmtStr = oAmtBox.Text
        ' Set on every leave, so the limit applies to typing after the first visit rather than
        ' before it.
        oAmtBox.MaxLength = 16

        dAmtStr = Replace(dAmtStr, ",", String.Empty)
        ' The second FormatNumber argument is True for every box while the record is marked
        ' corrected. Otherwise it is True only for the two state-tax-withheld boxes, and False for
        ' all the others.
        If chkIsCorrected.Checked = True Then
            oAmtBox.Text = ValidationList.FormatNumber(dAmtStr, True)
        Else
            ' Compares the late-bound Name of the sender, so renaming either state-withheld box in
            ' the designer silently moves it to the False branch.
            If sender.name = "txtStateTaxWithheld1" Then
                oAmtBox.Text = ValidationList.FormatNumber(dAmtStr, True)
            Else
                If sender.name = "txtStateTaxWithheld2" Then
                    oAmtBox.Text = ValidationList.FormatNumber(dAmtStr, True)
                Else
                    oAmtBox.Text = ValidationList.FormatNumber(dAmtStr, False)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Must be called only once. AddHandler does not remove earlier subscriptions, so a second call
    ''' would run each Leave formatter and change handler twice. Edits to txtAccountNumber, the
    ''' state id boxes, the state code text, chkIsVoid and txtNonEmployeeCompensation do not set
    ''' BChange through these handlers. The two state code boxes get only StateBox_Leave.
    ''' </summary>
    Private Sub SetEventHandlers()

        AddHandler chkHasPayerMadeDirectSalesGt5000.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsFatcaFilingRequirement.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsSecondTaxIdNotice.CheckedChanged, AddressOf CheckBox_CheckedChanged
        ' Toggling the corrected flag marks the control dirty, and it also changes which
        ' FormatNumber flag AmtBox_Leave uses on the next leave.
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged

        AddHandler chkStateFiling1.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkStateFiling2.CheckedChanged, AddressOf CheckBox_CheckedChanged

        AddHandler txtRents.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtRoyalties.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtOtherIncome.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFederalTaxWithheld.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFishingBoatProceeds.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPmtMedicalAndHealthCare.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPmtSubstituteInLieuOfDivOrInt.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtCropInsuranceProceeds.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPmtExcessGoldenParachute.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPmtGrossProceedsToAttorney.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtSection409ADeferrals.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtSection409AIncome.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtStateIncome1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIncome2.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtStateCode1.Leave, AddressOf StateBox_Leave
        AddHandler txtStateCode2.Leave, AddressOf StateBox_Leave

        AddHandler txtRents.Leave, AddressOf AmtBox_Leave
        AddHandler txtRoyalties.Leave, AddressOf AmtBox_Leave
        AddHandler txtOtherIncome.Leave, AddressOf AmtBox_Leave
        AddHandler txtFederalTaxWithheld.Leave, AddressOf AmtBox_Leave
        AddHandler txtFishingBoatProceeds.Leave, AddressOf AmtBox_Leave
        AddHandler txtPmtMedicalAndHealthCare.Leave, AddressOf AmtBox_Leave
        AddHandler txtPmtSubstituteInLieuOfDivOrInt.Leave, AddressOf AmtBox_Leave
        AddHandler txtCropInsuranceProceeds.Leave, AddressOf AmtBox_Leave
        AddHandler txtPmtExcessGoldenParachute.Leave, AddressOf AmtBox_Leave
        AddHandler txtPmtGrossProceedsToAttorney.Leave, AddressOf AmtBox_Leave
        AddHandler txtSection409ADeferrals.Leave, AddressOf AmtBox_Leave
        AddHandler txtSection409AIncome.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld2.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateIncome1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateIncome2.Leave, AddressOf AmtBox_Leave

        AddHandler txtRents.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtRoyalties.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtOtherIncome.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtFederalTaxWithheld.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtFishingBoatProceeds.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtPmtMedicalAndHealthCare.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtPmtSubstituteInLieuOfDivOrInt.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtCropInsuranceProceeds.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtPmtExcessGoldenParachute.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtPmtGrossProceedsToAttorney.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtSection409ADeferrals.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtSection409AIncome.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld2.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateIncome1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateIncome2.KeyPress, AddressOf AmtBox_KeyPress
    End Sub

    ''' <summary>
    ''' Formats a stored amount for display: null or empty gives an empty box, and anything else is
    ''' stripped of commas, converted with CDec and shown with grouping and two decimals. For
    ''' example, "1234.5" becomes "1,234.50", and "0" becomes "0.00". Text that CDec cannot parse,
    ''' such as "abc", throws an InvalidCastException. The conversion and the output both follow the
    ''' current culture.
    ''' </summary>
    Public Function GetNumEmpty(ByVal dbDataNum As String) As String
        If String.IsNullOrEmpty(dbDataNum) Then
            Return ""
        Else
            dbDataNum = Replace(dbDataNum, ",", String.Empty)
            Return (CDec(dbDataNum)).ToString("#,###,###,##0.00")
        End If
    End Function

    ''' <summary>
    ''' Copies the first DtTax row into the controls, and leaves everything untouched when the table
    ''' is empty. A DBNull amount turns into an empty box, because DBNull.ToString returns an empty
    ''' string. The flag columns go through CBool, so they must hold values that convert to Boolean.
    ''' The fill raises the change handlers, so BChange is True afterwards unless the caller clears
    ''' it.
    ''' </summary>
    Private Sub FillTaxData()

        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            ' An existing record can be voided, so the void box is enabled only on this path.
            Me.chkIsVoid.Enabled = True
            Me.chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            Me.txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AccountNumber").ToString().Trim()
            Me.chkIsFatcaFilingRequirement.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsFATCA")), CheckState.Checked, CheckState.Unchecked)
            Me.chkIsSecondTaxIdNotice.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsSecondTaxIdNoted")), CheckState.Checked, CheckState.Unchecked)

            Me.txtRents.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtRent").ToString())
            Me.txtRoyalties.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtRoyalties").ToString())
            Me.txtOtherIncome.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtOtherIncome").ToString())
            Me.txtFederalTaxWithheld.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtFederalIncomeTaxWithheld").ToString())
            Me.txtFishingBoatProceeds.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtFishingBoatProceeds").ToString())
            Me.txtPmtMedicalAndHealthCare.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtMedicalPayments").ToString())
            Me.txtPmtSubstituteInLieuOfDivOrInt.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtSubstitutePayInLieuDivOrInt").ToString())
            Me.chkHasPayerMadeDirectSalesGt5000.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsSoldResaleProducts5000Plus")), CheckState.Checked, CheckState.Unchecked)
            Me.txtCropInsuranceProceeds.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtCropInsuranceProceeds").ToString())
            Me.txtPmtExcessGoldenParachute.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtExcessGoldParachutePmt").ToString())
            Me.txtPmtGrossProceedsToAttorney.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtGrossProceedsPaidAttorney").ToString())
            Me.txtSection409ADeferrals.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtSection409ADeferrals").ToString())
            Me.txtSection409AIncome.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtSection409AIncome").ToString())

            Me.txtStateTaxWithheld1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtTaxWithheldState01").ToString())
            Me.txtStateTaxWithheld2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtTaxWithheldState02").ToString())

            ' State codes are upper-cased but not trimmed, while the state ids are trimmed but
            ' keep their case.
            Me.txtStateCode1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("StateCode01").ToString.ToUpper()
            Me.txtStateCode2.Text = BaseIrsFormVm.DtTax.Rows(0).Item("StateCode02").ToString.ToUpper()
            Me.txtStateId1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("PayerStateCode01").ToString().Trim()
            Me.txtStateId2.Text = BaseIrsFormVm.DtTax.Rows(0).Item("PayerStateCode02").ToString.Trim()
            Me.txtStateIncome1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtIncomeState01").ToString())
            Me.txtStateIncome2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtIncomeState02").ToString())
            Me.chkStateFiling1.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsStateFiling1")), CheckState.Checked, CheckState.Unchecked)
            Me.chkStateFiling2.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsStateFiling2")), CheckState.Checked, CheckState.Unchecked)
            Me.lblClientId.Text = BaseIrsFormVm.DtTax.Rows(0).Item("ClientId").ToString()

            ' RecipientId must hold an integer string, or CInt throws. TransId takes the same
            ' ClientId value shown in lblClientId, and a non-empty TransId later makes
            ' Recipient_Click work with the ready-for-filing grid.
            Me.Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0).Item("RecipientId").ToString())
            Me.Vm.TransId = BaseIrsFormVm.DtTax.Rows(0).Item("ClientId").ToString()
            ' Runs last, so it sees the state filing check boxes already set from the row.
            EnabledStateDirect()
        End If
    End Sub
    ''' <summary>
    ''' Clears both the payer block and the recipient block, including lbId and the company name. It
    ''' leaves the tax amounts alone, so ResetWithoutRecipient pairs it with ResetTaxData.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        txtFilerFederalTaxId.Text = String.Empty
        txtFilerEntityName1.Text = String.Empty
        txtFilerEntityName2.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtCompanyName.Text = String.Empty

        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientTaxId.Text = String.Empty
        chkIsSsnRecipient.CheckState = CheckState.Unchecked

        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateCountryPostalCode.Text = String.Empty
        lbId.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Clears only the recipient fields and lbId, and keeps the payer details for entering another
    ''' recipient under the same payer.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        txtRecipientTaxId.Text = String.Empty
        chkIsSsnRecipient.CheckState = CheckState.Unchecked
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtCompanyName.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateCountryPostalCode.Text = String.Empty
        lbId.Text = String.Empty
        txtCompanyName.Text = String.Empty
    End Sub
    ''' <summary>
    ''' Disables the control before clearing, so no input arrives during the reset. BChange is
    ''' cleared last, because the resets themselves raise the change handlers.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub
    ''' <summary>
    ''' Any click on a recipient field opens the recipient editor instead of allowing direct typing,
    ''' then refreshes the parent grids and this control. The control must be hosted in a DataList
    ''' form, since dl is used without a null check.
    ''' </summary>
    Private Sub Recipient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRecipientTaxId.Click,
    txtRecipientNameFirst.Click, txtRecipientNameMiddleInitial.Click, txtRecipientNameLast.Click, txtRecipientNameSuffix.Click,
    txtRecipientAddressLine1.Click, txtRecipientAddressLine2.Click, txtRecipientAddressCityStateCountryPostalCode.Click, txtCompanyName.Click
        Dim dl As DataList = TryCast(Me.ParentForm, DataList)
        ' The current row index is saved here because CollectingRecipients rebuilds the grids
        ' and the row is reselected by index afterwards. Either grid falls back to row 0 when it
        ' has no current cell.
        If Not String.IsNullOrEmpty(Vm.TransId) Then
            If dl.DgvRecipFormsReadyForFiling.CurrentCell Is Nothing Then
                _readyFillNum = 0
            Else
                _readyFillNum = dl.DgvRecipFormsReadyForFiling.CurrentCell.RowIndex
            End If
        Else
            If dl.DgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = dl.DgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        End If

        ' An empty last name and an empty company name together are taken to mean that no
        ' recipient exists yet, so the Filer dialog is opened for a new recipient, with no
        ' RecipientVm.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            Dim sR As New Filer(_currMdiHostVm, _
        Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {.CheckSave = "save"}
            sR.StartPosition = FormStartPosition.CenterParent
            Dim dlgResult As DialogResult = sR.ShowDialog()

            ' On any result other than Cancel, the grids are rebuilt and the control is cleared
            ' and disabled, before the save pass below runs.
            If Not dlgResult = DialogResult.Cancel Then
                TryCast(Me.ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Me.Enabled = False
            End If
            sR.CheckSave = "return"
            ' SaveData returns a dictionary of errors, and an empty dictionary is the only case in
            ' which the new recipient is loaded back into this control.
            Dim dtRetError As Dictionary(Of String, String) = sR.SaveData()
            sR.Dispose()
            If dtRetError.Count = 0 Then
                dl.CollectingRecipients()
                ' Selects the first not-ready row and reads the recipient id from cell 0. The
                ' current cell is set in column 1, then the recipient and the form are reloaded
                ' for the selected filer.
                If dl.DgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    dl.DgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    Dim sId = dl.DgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = CInt(dl.DgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value)
                    dl.DgvRecipFormsNotReadyForFiling.CurrentCell = dl.DgvRecipFormsNotReadyForFiling(1, 0)
                    Vm.RetrieveRecipientData(CInt(sId), dl.SelectedFiler.Id)
                    FillData()
                End If
            End If

        Else
            ' Editing an existing recipient: the dialog gets a RecipientVm built from
            ' Vm.RecipientId. Payer and recipient data are reread whatever the dialog result is,
            ' so the control always shows the stored values afterwards.
            Dim rvm As New RecipientVm(_currMdiHostVm, Me.Vm.CurrRecipientVm.ParentFilerVm, Me.Vm.RecipientId)
            Dim f = New Filer(_currMdiHostVm, Me.Vm.CurrRecipientVm.ParentFilerVm, rvm, Filer.EntityTypeEnum.F1099Recipient)
            f.ShowDialog()
            f.Dispose()

            Me.Vm.RetrievePayerData(Me.Vm.CurrRecipientVm.ParentFilerVm.Id)
            Me.Vm.RetrieveRecipientData(Me.Vm.CurrRecipientVm.Id, Me.Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()

            ' Rebuilding the grids resets their selection, which is why the row index saved at the
            ' top is applied again below. If that index is past the end of the rebuilt grid,
            ' Rows(...) throws.
            dl.CollectingRecipients()

            ' For a record with a TransId, the saved ready-grid row is reselected, and the
            ' recipient id in its cell 0 drives a second reload. For the not-ready grid, only the
            ' row selection is restored.
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                dl.DgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                dl.DgvRecipFormsReadyForFiling.CurrentCell = dl.DgvRecipFormsReadyForFiling(1, _readyFillNum)
                Dim sId = dl.DgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CInt(dl.DgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value)
                Me.Vm.RetrieveRecipientData(CInt(sId), dl.SelectedFiler.Id)
                FillData()
            Else
                dl.DgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
            End If
        End If
    End Sub

End Class
