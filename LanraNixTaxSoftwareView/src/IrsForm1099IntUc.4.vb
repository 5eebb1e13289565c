' Loads the first row of the tax table into the 1099-INT entry controls, wires the shared change,
' leave and key-press handlers that filter and reformat input, and opens the payer or recipient
' editor dialogs when their display boxes are clicked. FillTaxData reads DtTax row 0 and pushes
' each column into a text box or check box, copying RecipientId and ClientId into Vm as it goes.
' The recipient click handler stores the current grid row in _fillNum or _readyFillNum before
' showing a Filer dialog, then reloads data through Vm and reselects that row in the parent
' DataList. Whether Vm.TransId is empty decides which of the two DataList grids is used.
' SetNewViewModelByBtn reloads the payer and clears the recipient and tax fields.
Partial Public Class IrsForm1099IntUc
    Inherits UserControl

    ''' <summary>
    ''' Only row 0 is read; with an empty table nothing is touched, so the controls keep whatever
    ''' they already show.
    ''' </summary>
    Private Sub FillTaxData()

        If TaxSoftware.ViewModel.BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            chkIsVoid.Enabled = True
            ' The flag columns must hold values CBool accepts; a DBNull cell raises
            ' InvalidCastException here.
            chkIsCorrected.CheckState = If(CBool(TaxSoftware.ViewModel.BaseIrsFormVm.DtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            ' RecipientId goes through its string form, so an empty cell makes CInt throw.
            Vm.RecipientId = CInt(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString)
            ' TransId takes the ClientId column; the click handlers use an empty TransId to pick
            ' the not-ready grid instead of the ready one.
            Vm.TransId = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString
            ' The void handler is detached while IsVoid is loaded so that chkIsVoid_CheckedChanged
            ' does not run for a value that came from the table, and it is attached again right
            ' after.
            RemoveHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
            chkIsVoid.CheckState = If(CBool(TaxSoftware.ViewModel.BaseIrsFormVm.DtTax.Rows(0)("IsVoid")), CheckState.Checked, CheckState.Unchecked)
            AddHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
            txtAccountNumber.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString
            txtPayerRTN.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("PayerRTN").ToString
            ' Amount columns pass through GetNumEmpty, while free-text columns such as the country
            ' and CUSIP are only trimmed.
            txtInterestIncome.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("InterestIncome").ToString)
            txtEarlyWithdrawal.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("EarlyWithdrawal").ToString)
            txtUSSavingsAndTreas.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("USSavingsAndTreas").ToString)
            txtFederalIncome.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("FederalIncome").ToString)
            txtInvestment.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Investment").ToString)
            txtForeignTax.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("ForeignTax").ToString)
            txtForeignOrUSpossession.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("ForeignOrUSpossession").ToString.Trim
            txtTaxExempt.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("TaxExempt").ToString)
            txtSpecifiedPrivate.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("SpecifiedPrivate").ToString)
            txtMarketDiscount.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("MarketDiscount").ToString)
            txtBondPremium.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("BondPremium").ToString)
            txtBondPremiumOnTreasury.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("BondPremiumOnTreasury").ToString)
            txtBondPremiumOnTaxExempt.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("BondPremiumOnTaxExempt").ToString)
            txtTaxExemptAndCUSIPNo.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("TaxExemptAndCUSIPNo").ToString.Trim
            ' State codes are shown upper-cased, matching what StateBox_Leave does when the user
            ' leaves the box.
            txtState1.Text = UCase(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("State1").ToString.ToUpper)
            txtState2.Text = UCase(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("State2").ToString.ToUpper)
            txtStateIDNo1.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("StateIDNo1").ToString.Trim
            txtStateIDNo2.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("StateIDNo2").ToString.Trim
            txtStateTaxWithheld1.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld1").ToString)
            txtStateTaxWithheld2.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld2").ToString)
            chkIsFatcaFilingRequirement.CheckState = If(CBool(TaxSoftware.ViewModel.BaseIrsFormVm.DtTax.Rows(0)("IsFATCA")), CheckState.Checked, CheckState.Unchecked)
            chkIsSecondTaxIdNotice.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("IsSecondTaxIdNoted")), CheckState.Checked, CheckState.Unchecked)
        End If
    End Sub

    ''' <summary>
    ''' All check boxes share CheckBox_CheckedChanged and all text boxes share TextBox_TextChanged.
    ''' chkIsVoid is not wired here; FillTaxData attaches its handler. Each AddHandler adds another
    ''' subscription, so a second call to this method would make every handler run twice per event.
    ''' </summary>
    Private Sub SetEventHandlers()
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsFatcaFilingRequirement.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsSecondTaxIdNotice.CheckedChanged, AddressOf CheckBox_CheckedChanged

        AddHandler txtAccountNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPayerRTN.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtTaxExemptAndCUSIPNo.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtState1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtState2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIDNo1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIDNo2.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtInterestIncome.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtEarlyWithdrawal.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtUSSavingsAndTreas.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFederalIncome.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtInvestment.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtForeignTax.TextChanged, AddressOf TextBox_TextChanged
        ' The country box gets a change handler but no amount Leave or KeyPress handler; its keys
        ' are filtered by IrsForm1099intUC_KeyPressletter.
        AddHandler txtForeignOrUSpossession.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtTaxExempt.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtSpecifiedPrivate.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtMarketDiscount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtBondPremium.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtBondPremiumOnTreasury.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtBondPremiumOnTaxExempt.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged
        'End Of Textbox Change Events

        AddHandler txtState1.Leave, AddressOf StateBox_Leave
        AddHandler txtState2.Leave, AddressOf StateBox_Leave

        ' Interest income, savings and treasury, tax exempt, market discount, bond premium and
        ' bond premium on tax exempt use AmtBoxWithZero_Leave; the other amount boxes use
        ' AmtBox_Leave.
        AddHandler txtInterestIncome.Leave, AddressOf AmtBoxWithZero_Leave
        AddHandler txtEarlyWithdrawal.Leave, AddressOf AmtBox_Leave
        AddHandler txtUSSavingsAndTreas.Leave, AddressOf AmtBoxWithZero_Leave
        AddHandler txtFederalIncome.Leave, AddressOf AmtBox_Leave
        AddHandler txtInvestment.Leave, AddressOf AmtBox_Leave
        AddHandler txtForeignTax.Leave, AddressOf AmtBox_Leave
        AddHandler txtTaxExempt.Leave, AddressOf AmtBoxWithZero_Leave
        AddHandler txtSpecifiedPrivate.Leave, AddressOf AmtBox_Leave
        AddHandler txtMarketDiscount.Leave, AddressOf AmtBoxWithZero_Leave
        AddHandler txtBondPremium.Leave, AddressOf AmtBoxWithZero_Leave
        AddHandler txtBondPremiumOnTreasury.Leave, AddressOf AmtBox_Leave
        AddHandler txtBondPremiumOnTaxExempt.Leave, AddressOf AmtBoxWithZero_Leave
        AddHandler txtStateTaxWithheld1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld2.Leave, AddressOf AmtBox_Leave
        'End Of Text Box Leave Event Handlers

        AddHandler txtAccountNumber.Leave, AddressOf AlphaNumeric_Leave

        ' The same 14 amount boxes that have Leave handlers also get the amount key filter.
        AddHandler txtInterestIncome.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtEarlyWithdrawal.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtUSSavingsAndTreas.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtFederalIncome.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtInvestment.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtForeignTax.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtTaxExempt.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtSpecifiedPrivate.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtMarketDiscount.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtBondPremium.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtBondPremiumOnTreasury.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtBondPremiumOnTaxExempt.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld2.KeyPress, AddressOf AmtBox_KeyPress
        'End Of KeyPress Handlers
    End Sub

    ''' <summary>
    ''' The sender must be a TextBox or CType throws. Assigning Text raises TextChanged only when
    ''' the case actually changes, for example "ny" becoming "NY".
    ''' </summary>
    Private Sub StateBox_Leave(sender As Object, e As EventArgs)
        Dim curr As TextBox = CType(sender, TextBox)
        Dim input As String = curr.Text
        curr.Text = UCase(input)
    End Sub


    ''' <summary>
    ''' Handles both the country box and the control's own KeyPress. Only letters, backspace, space
    ''' and apostrophe pass; typing "3" sets Handled, so nothing is inserted.
    ''' </summary>
    Private Sub IrsForm1099intUC_KeyPressletter(sender As Object, e As KeyPressEventArgs) Handles txtForeignOrUSpossession.KeyPress, Me.KeyPress
        If Not Char.IsLetter(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) AndAlso e.KeyChar <> ChrW(Keys.Space) AndAlso e.KeyChar <> "'"c Then
            e.Handled = True
        End If
    End Sub


    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtRecipientAddressLine1.Click, txtRecipientAddressLine2.Click, txtRecipientAddressCityStateZip.Click,
                     txtFederalNum.Click, txtRecipientNameSuffix.Click, txtRecipientNameFirst.Click, txtRecipientNameLast.Click, txtRecipientNameMiddleInitial.Click, txtCompanyName.Click


        ' The control must sit on a DataList form; otherwise dl is Nothing and the grid accesses
        ' below throw NullReferenceException.
        Dim dl As DataList = TryCast(Me.ParentForm, DataList)

        ' With no TransId the not-ready grid row is remembered, defaulting to 0 when no cell is
        ' current; otherwise the ready grid must have a current cell.
        If String.IsNullOrEmpty(Vm.TransId) Then
            If dl.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = dl.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        Else
            _readyFillNum = dl.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        End If
        ' An empty last name together with an empty city/state/zip counts as no recipient loaded,
        ' so the dialog opens in add mode.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            ' Passing Nothing as the recipient view model opens the Filer dialog for a new
            ' recipient.
            Dim frmAdd As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient)
            frmAdd.CheckSave = "save"
            frmAdd.StartPosition = FormStartPosition.CenterParent
            Dim res As DialogResult
            res = frmAdd.ShowDialog
            ' Any result but Cancel refreshes the recipient lists, clears payer and recipient data
            ' and disables this control until a recipient is loaded again.
            If Not res = DialogResult.Cancel Then
                TryCast(Me.ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Enabled = False
            End If
            ' After the dialog closes, CheckSave is switched to "return" and SaveData is called;
            ' an empty result leads to selecting the first not-ready row and loading that
            ' recipient.
            frmAdd.CheckSave = "return"
            Dim Buttontext = frmAdd.SaveData()
            frmAdd.Dispose()
            If Buttontext.Count = 0 Then
                dl.CollectingRecipients()
                If dl.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    dl.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    ' The first cell of the selected row holds the recipient id; the raw value is
                    ' passed to RetrieveRecipientData while Vm.RecipientId gets it through CInt.
                    Dim newRecipId = dl.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = CInt(dl.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value)
                    ' The current cell is moved to column 1 of row 0 so the grid's focus agrees
                    ' with the selected row.
                    dl.dgvRecipFormsNotReadyForFiling.CurrentCell = dl.dgvRecipFormsNotReadyForFiling(1, 0)
                    Vm.RetrieveRecipientData(newRecipId, dl.SelectedFiler.Id)
                    FillData()
                End If
            End If
        Else
            ' In edit mode a RecipientVm is built for the current Vm.RecipientId and handed to the
            ' dialog.
            Dim frmadd1 = New ViewModel.RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim frmAdd As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, frmadd1, Filer.EntityTypeEnum.F1099Recipient)
            frmAdd.ShowDialog()
            frmAdd.Dispose()
            ' The payer and recipient are reloaded and the form refilled whatever the dialog
            ' result was, and then the DataList lists are rebuilt.
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            dl.CollectingRecipients()
            ' The row index saved before the dialog must still be in range after
            ' CollectingRecipients; if the list shrank, Rows(index) throws
            ' ArgumentOutOfRangeException.
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                dl.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                dl.dgvRecipFormsReadyForFiling.CurrentCell = dl.dgvRecipFormsReadyForFiling(1, _readyFillNum)

                Dim newRecipId = dl.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CInt(dl.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value)
                Vm.RetrieveRecipientData(newRecipId, dl.SelectedFiler.Id)
                FillData()
            Else
                ' For the not-ready grid only the row selection is restored; the current cell and
                ' the loaded recipient are left as they are.
                dl.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
            End If
        End If
    End Sub

    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtTaxpayerNo.Click, txtFilerName.Click, txtFilerAddressLine1.Click,
                                                                      txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click
        ' A fresh FilerVm is built for the current recipient's parent filer, so the dialog edits
        ' that payer.
        Dim payerVm = New ViewModel.FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim frmadd As New Filer(_currMdiHostVm, payerVm, Nothing, Filer.EntityTypeEnum.FFiler)
        With frmadd
            ' Both combo boxes are bound to enum description lists of key/value pairs, showing
            ' "Value" and storing "Key".
            .cboKindOfPayer.DataSource = LanraNix.Utilities.EnumUtil.GetListEnumDescriptions(Of LanraNix.TaxSoftware.Enums.KindOfPayerEnum)()
            .cboKindOfPayer.DisplayMember = "Value"
            .cboKindOfPayer.ValueMember = "Key"

            .cboKindOfEmployer.DataSource = LanraNix.Utilities.EnumUtil.GetListEnumDescriptions(Of LanraNix.TaxSoftware.Enums.KindOfEmployerEnum)()
            .cboKindOfEmployer.DisplayMember = "Value"
            .cboKindOfEmployer.ValueMember = "Key"

            .GetData()
            .StartPosition = FormStartPosition.CenterParent
            ' The dialog is modal with this control as owner; its result is not checked, so the
            ' data below is always reloaded.
            .ShowDialog(Me)
            .Dispose()
        End With

        ' With neither a recipient first name nor a company name there is no recipient to reload,
        ' so only the payer is refreshed and the recipient and tax fields are cleared.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub

    ''' <summary>
    ''' Although filer is passed ByRef it is never assigned here, so the caller's variable keeps its
    ''' value. The payer is retrieved before FillPayerData shows it; then the recipient and tax
    ''' fields are cleared, the payer id is stored, BChange is reset and the control is enabled
    ''' again, which undoes the disabling done in the add-recipient flow.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub

End Class
