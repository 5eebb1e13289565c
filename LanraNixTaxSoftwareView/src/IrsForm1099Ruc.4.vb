' Loads one tax record into the form's controls, sets up keystroke and focus rules for the entry
' boxes, and lets a click on a payer or recipient field open a Filer dialog and then reload the
' form. FillTaxData reads only the first row of BaseIrsFormVm.DtTax and copies its RecipientId and
' ClientId into Vm. Recipient_Click uses Vm.TransId to choose which of the parent DataList's two
' grids it works with. It saves the current row index in _fillNum or _readyFillNum before the
' dialog opens and reselects that row after the list is rebuilt. SetEventHandlers adds
' subscriptions without checking for existing ones, so it should run once per control instance.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities

Partial Public Class IrsForm1099Ruc
    Inherits System.Windows.Forms.UserControl


#Region " methods "


    ''' <summary>
    ''' Copies each column of the first DtTax row into its control. Amount columns go through
    ''' GetNumEmpty, and text columns are trimmed. The checkbox columns are read with CBool, so each
    ''' one must hold a value that can convert to Boolean.
    ''' </summary>
    Private Sub FillTaxData()
        ' With an empty table nothing is touched, and every control keeps whatever it showed
        ' before.
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            chkIsVoid.Enabled = True
            ' IsCorrected is assigned here and again further down from the same column, so both
            ' assignments leave the same state.
            chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            txtAmtGrossDistribution.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtGrossDistribution").ToString)
            txtAmtTaxable.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtTaxable").ToString)
            ' The ClientId column becomes Vm.TransId. Recipient_Click later treats an empty
            ' TransId as meaning the record belongs to the not-ready-for-filing grid.
            Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString)
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString
            ' Detaching first means the two IsVoid assignments below do not run
            ' chkIsVoid_CheckedChanged. Removing and then re-adding keeps exactly one subscription
            ' however many times this method runs.
            RemoveHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
            chkIsVoid.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsVoid")), CheckState.Checked, CheckState.Unchecked)
            txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString().Trim()
            txtAmtCapitalGain.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtCapitalGain").ToString)
            txtAmtFederalTax.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtFederalTax").ToString)
            txtAmtInsurance.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtInsurance").ToString)
            txtAmtSecurities.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtSecurities").ToString)
            txtDistributionCode.Text = BaseIrsFormVm.DtTax.Rows(0)("DistributionCode").ToString().Trim()
            txtAmtOther.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtOther").ToString)
            txtPercentOther.Text = BaseIrsFormVm.DtTax.Rows(0)("PercentOther").ToString().Trim()
            txtYourPercentage.Text = BaseIrsFormVm.DtTax.Rows(0)("YourPercentage").ToString().Trim()
            txtAmtTotalContribution.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtTotalContribution").ToString)
            txtAmtToIRR.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtToIRR").ToString)
            txtFirstYearOfRoth.Text = BaseIrsFormVm.DtTax.Rows(0)("FirstYearOfRoth").ToString().Trim()
            txtStateTaxWithheld1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld1").ToString)
            txtStateTaxWithheld2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld2").ToString)
            txtStateDistribution1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateDistribution1").ToString().Trim())
            txtStateDistribution2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateDistribution2").ToString().Trim())
            txtStateIdNo1.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo1").ToString().Trim()
            txtStateIdNo2.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo2").ToString().Trim()
            ' State codes are uppercased here in the same way StateBox_Leave uppercases them after
            ' typing.
            txtState1.Text = BaseIrsFormVm.DtTax.Rows(0)("State1").ToString().Trim().ToUpper()
            txtState2.Text = BaseIrsFormVm.DtTax.Rows(0)("State2").ToString().Trim().ToUpper()
            txtLocalTaxWithheld1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("LocalTaxWithheld1").ToString)
            txtLocalTaxWithheld2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("LocalTaxWithheld2").ToString)
            txtLocal1.Text = BaseIrsFormVm.DtTax.Rows(0)("Local1").ToString().Trim()
            txtLocal2.Text = BaseIrsFormVm.DtTax.Rows(0)("Local2").ToString().Trim()
            txtLocalDistribution1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("LocalDistribution1").ToString().Trim())
            txtLocalDistribution2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("LocalDistribution2").ToString().Trim())
            chkIsVoid.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsVoid")), CheckState.Checked, CheckState.Unchecked)
            AddHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
            chkIsIRASEPSIMPLE.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsIRASEPSIMPLE")), CheckState.Checked, CheckState.Unchecked)
            chkIsTotalDistribution.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsTotalDistribution")), CheckState.Checked, CheckState.Unchecked)
            chkIsNotDetermined.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsNotDetermined")), CheckState.Checked, CheckState.Unchecked)
            chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            chkIsFATCA.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsFATCA")), CheckState.Checked, CheckState.Unchecked)
            ' The date is set only when the column is not empty. CDate parses the text with the
            ' current culture, and the result is shown as MM/dd/yyyy.
            If Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0)("PaymentDate").ToString()) Then
                dtpPaymentDate.Text = CDate(BaseIrsFormVm.DtTax.Rows(0)("PaymentDate").ToString()).ToString("MM/dd/yyyy")
            End If
            ' The text colour is reset whenever a row exists, even if no payment date was loaded.
            dtpPaymentDate.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Routes many controls to a few shared handlers. Calling this twice would make each handler
    ''' run twice per event, because AddHandler does not check for an existing subscription.
    ''' </summary>
    Private Sub SetEventHandlers()

        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsNotDetermined.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsTotalDistribution.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsIRASEPSIMPLE.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsFATCA.CheckedChanged, AddressOf CheckBox_CheckedChanged

        ' Only these controls report text edits. The state boxes and txtAccountNumber are not in
        ' this list.
        AddHandler dtpPaymentDate.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalDistribution2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalDistribution1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocalTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateDistribution1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateDistribution2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocal1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtLocal2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIdNo2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIdNo1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPercentOther.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtYourPercentage.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFirstYearOfRoth.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtTotalContribution.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtToIRR.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtOther.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtDistributionCode.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtSecurities.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtInsurance.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtFederalTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtCapitalGain.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtGrossDistribution.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtTaxable.TextChanged, AddressOf TextBox_TextChanged

        ' State boxes are uppercased when focus leaves them. While typing they only filter keys,
        ' through IrsForm1099RUC_KeyPressletter.
        AddHandler txtState1.Leave, AddressOf StateBox_Leave
        AddHandler txtState2.Leave, AddressOf StateBox_Leave

        ' These amount boxes get AmtBox_Leave when focus leaves them. The two percentage boxes are
        ' left out of this list.
        AddHandler txtAmtTaxable.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtGrossDistribution.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtCapitalGain.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtFederalTax.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtInsurance.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtSecurities.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtOther.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtToIRR.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtTotalContribution.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalDistribution2.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalDistribution1.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalTaxWithheld2.Leave, AddressOf AmtBox_Leave
        AddHandler txtLocalTaxWithheld1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld2.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateDistribution1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateDistribution2.Leave, AddressOf AmtBox_Leave

        AddHandler txtAmtTaxable.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtGrossDistribution.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtCapitalGain.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtFederalTax.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtInsurance.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtSecurities.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtOther.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtToIRR.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtTotalContribution.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalDistribution2.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalDistribution1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalTaxWithheld2.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtLocalTaxWithheld1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld2.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateDistribution1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateDistribution2.KeyPress, AddressOf AmtBox_KeyPress
        ' Percentage boxes share the amount keystroke filter but have no Leave handler.
        AddHandler txtPercentOther.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtYourPercentage.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler dtpPaymentDate.KeyPress, AddressOf DateBox_KeyPress
    End Sub

    ''' <summary>
    ''' Lets through digits and backspace only, for the control itself and for txtFirstYearOfRoth.
    ''' Char.IsNumber accepts any Unicode numeric character, not just 0 to 9.
    ''' </summary>
    Private Sub IrsForm1099RUC_KeyPress(ByVal sender As Object, ByVal e As Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress, txtFirstYearOfRoth.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only letters and backspace pass. Letters are uppercased on Leave by StateBox_Leave, not while typing.
    ''' </summary>
    Private Sub IrsForm1099RUC_KeyPressletter(ByVal sender As Object, ByVal e As Windows.Forms.KeyPressEventArgs) Handles txtState1.KeyPress, txtState2.KeyPress
        ' Char.IsLetter accepts any Unicode letter, so accented letters also pass this filter.
        If Not Char.IsLetter(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

#End Region
#Region "Event Handlers"

    ''' <summary>
    ''' DirectCast needs sender to be a TextBox, which holds for the two state boxes this handler is
    ''' attached to.
    ''' </summary>
    Private Sub StateBox_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Dim theTextBox As TextBox = DirectCast(sender, TextBox)
        Dim w = theTextBox.Text
        theTextBox.Text = UCase(w)
    End Sub

    ''' <summary>
    ''' Opens the recipient dialog from any recipient field. It creates a new recipient when none is
    ''' shown and edits the current one otherwise, then reloads the form and the parent list.
    ''' </summary>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtTaxpayerNo.Click, txtRecipientNameSuffix.Click, txtRecipientNameMiddleInitial.Click, txtRecipientNameLast.Click, txtRecipientNameFirst.Click, txtRecipientAddressLine2.Click, txtRecipientAddressLine1.Click, txtRecipientAddressCityStateZip.Click, txtCompanyName.Click
        ' Assumes the parent form is a DataList; mainList is dereferenced below without a check.
        Dim mainList = TryCast(ParentForm, DataList)
        ' An empty TransId selects the not-ready grid, and its row is stored in _fillNum;
        ' otherwise the ready grid's row goes into _readyFillNum. When there is no current cell,
        ' index 0 is stored.
        If String.IsNullOrEmpty(Vm.TransId) Then
            If mainList.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = mainList.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        Else
            If mainList.dgvRecipFormsReadyForFiling.CurrentCell Is Nothing Then
                _readyFillNum = 0
            Else
                _readyFillNum = mainList.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
            End If
        End If


        ' When both the last name and the city/state/zip line are empty, the form is treated as
        ' having no recipient, and a blank recipient dialog opens in "save" mode.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            Dim newRecipientForm As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {
                .CheckSave = "save",
                .StartPosition = FormStartPosition.CenterParent
            }

            ' On any result other than Cancel, the list is refreshed, the payer and recipient
            ' fields are cleared, and this control is disabled. SetNewViewModelByBtn enables it
            ' again.
            If newRecipientForm.ShowDialog() <> DialogResult.Cancel Then
                TryCast(ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Enabled = False
            End If

            ' This step runs whether or not the dialog was cancelled. SaveData has to be called
            ' before Dispose because it belongs to the dialog.
            newRecipientForm.CheckSave = "return"
            Dim roleList = newRecipientForm.SaveData()
            newRecipientForm.Dispose()
            ' An empty roleList leads to the first not-ready row. Its cell 0 supplies the
            ' recipient id, and the current cell is moved to column 1 of row 0. The method then
            ' returns before reaching the else branch's reselection code.
            If roleList.Count = 0 Then
                mainList.CollectingRecipients()
                If mainList.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    mainList.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    Dim recip = mainList.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = CInt(mainList.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value)
                    mainList.dgvRecipFormsNotReadyForFiling.CurrentCell = mainList.dgvRecipFormsNotReadyForFiling(1, 0)
                    Vm.RetrieveRecipientData(recip, mainList.SelectedFiler.Id)
                    FillData()
                    Exit Sub
                End If
            End If
        Else
            ' Edits the recipient identified by Vm.RecipientId, then reloads the payer and
            ' recipient from their stored ids.
            Dim currRecipientVm = New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim newRecipientForm As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, currRecipientVm, Filer.EntityTypeEnum.F1099Recipient)
            newRecipientForm.ShowDialog()
            newRecipientForm.Dispose()
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()

            ' After the list is rebuilt, the row saved at the start is reselected. This assumes
            ' the grid still has a row at that index.
            mainList.CollectingRecipients()
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                mainList.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                mainList.dgvRecipFormsReadyForFiling.CurrentCell = mainList.dgvRecipFormsReadyForFiling(1, _readyFillNum)
                Dim recip = mainList.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CInt(mainList.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value)
                Vm.RetrieveRecipientData(recip, mainList.SelectedFiler.Id)
                FillData()
                Exit Sub
            End If
            ' The not-ready grid only has its row selected here, without the data reload done for
            ' the ready grid.
            mainList.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True

        End If
    End Sub

    ''' <summary>
    ''' Opens the payer dialog from any payer field. Afterwards it either starts a fresh form for
    ''' the payer or reloads both payer and recipient.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFilerAddressCityStateZip.Click, txtFilerAddressLine2.Click, txtFilerAddressLine1.Click, txtFilerName.Click, txtFederalNum.Click, txtFilerPhone.Click
        ' Despite the variable name, this is a FilerVm for the parent payer. Its id comes from the
        ' current recipient's ParentFilerVm.
        Dim currRecipientVm = New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim newRecipientForm As New Filer(_currMdiHostVm, currRecipientVm, Nothing, Filer.EntityTypeEnum.FFiler)
        ' Both combo boxes are bound to Key/Value enum description lists, showing Value and
        ' storing Key. This binding happens before GetData runs.
        newRecipientForm.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        newRecipientForm.cboKindOfPayer.DisplayMember = "Value"
        newRecipientForm.cboKindOfPayer.ValueMember = "Key"
        newRecipientForm.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        newRecipientForm.cboKindOfEmployer.DisplayMember = "Value"
        newRecipientForm.cboKindOfEmployer.ValueMember = "Key"
        newRecipientForm.GetData()
        newRecipientForm.StartPosition = FormStartPosition.CenterParent
        newRecipientForm.ShowDialog(Me)
        newRecipientForm.Dispose()

        ' The emptiness test here uses the first name and company name, unlike Recipient_Click,
        ' which uses the last name and city line. When both are empty, only the payer is reloaded.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()

        End If
    End Sub

    ''' <summary>
    ''' Loads the given payer, shows it, and clears the recipient and tax fields, leaving the form
    ''' ready for a new entry under that payer. filer is never assigned, so the ByRef parameter
    ''' leaves the caller's value unchanged.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        ' BChange is set after both resets, so it ends False whatever those resets did to it.
        BChange = False
        ' This undoes the disable done in Recipient_Click after a new recipient is saved.
        Enabled = True
    End Sub

#End Region
End Class
