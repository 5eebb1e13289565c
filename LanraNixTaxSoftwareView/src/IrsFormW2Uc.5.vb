' Part of a W-2 entry control. It copies the first row of BaseIrsFormVm.DtTax into the form's text
' boxes, check boxes and box 12 combos, formatting amounts through GetNumEmpty, and provides
' routines that clear payer, recipient and tax fields. Clicking a payer or recipient field opens a
' Filer dialog. Afterwards the handler reloads data through Vm, refreshes the parent DataList's
' recipient grids and refills the control. Vm.TransId, Vm.RecipientId, the remembered grid rows
' _fillNum and _readyFillNum, BChange and Enabled carry state between these methods.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities
Partial Public Class IrsFormw2Uc
    Inherits UserControl

    ''' <summary>
    ''' Does nothing when DtTax has no rows, so the fields keep their earlier contents. Otherwise
    ''' every value comes from row 0 only.
    ''' </summary>
    Private Sub FillTaxData()
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            cbIsVoid.Enabled = True
            ' An empty TransId later makes Recipient_Click remember its row in the not-ready grid
            ' instead of the ready grid.
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0).Item("ClientId").ToString()

            ' The handler is detached while the stored void state is applied, so loading data does
            ' not run cbIsVoid_CheckedChanged as if the user had clicked it. It is reattached
            ' right after.
            RemoveHandler cbIsVoid.CheckedChanged, AddressOf cbIsVoid_CheckedChanged
            ' The column is read as text and then converted, so "True", "False" or numeric text
            ' work. A DBNull gives an empty string, which CBool rejects with an
            ' InvalidCastException.
            cbIsVoid.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsVoid").ToString()), CheckState.Checked, CheckState.Unchecked)
            AddHandler cbIsVoid.CheckedChanged, AddressOf cbIsVoid_CheckedChanged
            txtControlNumber.Text = BaseIrsFormVm.DtTax.Rows(0).Item("ControlNo").ToString()
            ' Amounts pass through GetNumEmpty, so an empty column leaves the box blank rather
            ' than showing 0.00.
            txtWages.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtWages").ToString())
            txtFedIncomeTWH.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtFedIncomeTWH").ToString())
            txtSSWages.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtSSWages").ToString())
            txtSSTWH.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtSSTWH").ToString())
            txtMedicareWagesTips.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtMedicareWagesTips").ToString())
            txtMedicareTWH.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtMedicareTWH").ToString())
            txtSSTips.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtSSTips").ToString())
            txtAllocatedTips.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtAllocatedTips").ToString())
            txtVerificationCode.Text = BaseIrsFormVm.DtTax.Rows(0).Item("VerificationCode").ToString()
            txtDependentCareBenefits.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtDependentCareBenefits").ToString())
            txtNonqualifiedPlans.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtNonqualifiedPlans").ToString())
            cbbCodeA.SelectedItem = Nothing
            ' FindString does a case-insensitive prefix match on each item's display text (the
            ' "Value" member set in LoadCbbData). When no item matches it returns -1, which leaves
            ' the combo with no selection.
            cbbCodeA.SelectedIndex = cbbCodeA.FindString(BaseIrsFormVm.DtTax.Rows(0).Item("CodeA").ToString())
            txtAmtA.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtA").ToString())

            cbbCodeB.SelectedIndex = cbbCodeB.FindString(BaseIrsFormVm.DtTax.Rows(0).Item("CodeB").ToString())

            txtAmtB.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtB").ToString())

            cbbCodeC.SelectedIndex = cbbCodeC.FindString(BaseIrsFormVm.DtTax.Rows(0).Item("CodeC").ToString())
            txtAmtC.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtC").ToString())

            cbbCodeD.SelectedIndex = cbbCodeD.FindString(BaseIrsFormVm.DtTax.Rows(0).Item("CodeD").ToString())

            txtAmtD.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtD").ToString())
            ' Unlike IsVoid, these flags are converted straight from the column object without
            ' going through ToString first.
            cbIsStatutoryEmployee.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsStatutoryEmployee")), CheckState.Checked, CheckState.Unchecked)
            cbIsRetirementPlan.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsRetirementPlan")), CheckState.Checked, CheckState.Unchecked)
            cbIsThirdPartySickPay.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsThirdPartySickPay")), CheckState.Checked, CheckState.Unchecked)
            ' Free-text "other" lines are trimmed, and their amounts are trimmed before
            ' formatting.
            txtOtherLine1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("OtherLine1").ToString().Trim()
            txtOtherAmt1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("OtherAmtLine1").ToString().Trim())
            txtOtherLine2.Text = BaseIrsFormVm.DtTax.Rows(0).Item("OtherLine2").ToString().Trim()
            txtOtherAmt2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("OtherAmtLine2").ToString().Trim())
            txtOtherLine3.Text = BaseIrsFormVm.DtTax.Rows(0).Item("OtherLine3").ToString().Trim()
            txtOtherAmt3.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("OtherAmtLine3").ToString().Trim())
            ' State codes are shown in upper case whatever case was stored.
            txtStateCode1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("StateCode1").ToString().ToUpper()
            txtStateCode2.Text = BaseIrsFormVm.DtTax.Rows(0).Item("StateCode2").ToString().ToUpper()
            txtStateId1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("StateId1").ToString()
            txtStateId2.Text = BaseIrsFormVm.DtTax.Rows(0).Item("StateId2").ToString()
            chkStateFiling1.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsStateFiling1")), CheckState.Checked, CheckState.Unchecked)
            chkStateFiling2.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0).Item("IsStateFiling2")), CheckState.Checked, CheckState.Unchecked)
            txtStateWages1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtStateWages1").ToString())
            txtStateWages2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtStateWages2").ToString())
            txtStateIncomeTax1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtStateIncome1").ToString())
            txtStateIncomeTax2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtStateIncome2").ToString())
            txtLocalWages1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtLocalWages1").ToString())
            txtLocalWages2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtLocalWages2").ToString())
            txtLocalIncomeTax1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtLocalIncome1").ToString())
            txtLocalIncomeTax2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0).Item("AmtLocalIncome2").ToString())
            txtLocalityName1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("LocalityName1").ToString()
            txtLocalityName2.Text = BaseIrsFormVm.DtTax.Rows(0).Item("LocalityName2").ToString()
            ' Called only after every field has been filled, so it sees the loaded values.
            EnabledStateDirectForW2()
        End If
    End Sub

    ''' <summary>
    ''' Returns "" for null or empty input. Any other text must convert to Decimal once commas are
    ''' removed, otherwise CDec throws an InvalidCastException.
    ''' </summary>
    Public Function GetNumEmpty(ByVal dbDataNum As String) As String
        Dim result As String
        If String.IsNullOrEmpty(dbDataNum) Then
            result = ""
            Return result
        End If
        ' Commas are removed first so that text already formatted by this function (for example
        ' "1,234.5") can be parsed again.
        dbDataNum = Replace(dbDataNum, ",", String.Empty)
        ' Always two decimals with thousands grouping. For example, "1234567.5" becomes
        ' "1,234,567.50", "0" becomes "0.00" because of the trailing 0 placeholder, and "12.3"
        ' becomes "12.30".
        result = CDec(dbDataNum).ToString("#,###,###,##0.00")
        Return result
    End Function

    ''' <summary>
    ''' when click add recipient button ;need reset payer and recipient's data;
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        ' Leaves the control disabled with payer, recipient and tax fields cleared, ready for a
        ' recipient to be chosen.
        Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        ' Set last, so any change flag raised while the fields were being cleared is overwritten.
        BChange = False
    End Sub

    ''' <summary>
    ''' Clears only the payer and recipient display boxes. Tax amounts are cleared separately by
    ''' ResetTaxData.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        txtFilerEIN.Text = String.Empty
        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientSSN.Text = String.Empty
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty

    End Sub

    Private Sub LoadCbbData()
        ' Each of the four box 12 combos is bound to the result of its own call. Items expose Key
        ' as the value and Value as the displayed text that FillTaxData searches with FindString.
        cbbCodeA.DataSource = EnumUtil.GetListEnumDescriptions(Of W2Box12CodesEnum)()
        cbbCodeA.DisplayMember = "Value"
        cbbCodeA.ValueMember = "Key"
        cbbCodeB.DataSource = EnumUtil.GetListEnumDescriptions(Of W2Box12CodesEnum)()
        cbbCodeB.DisplayMember = "Value"
        cbbCodeB.ValueMember = "Key"
        cbbCodeC.DataSource = EnumUtil.GetListEnumDescriptions(Of W2Box12CodesEnum)()
        cbbCodeC.DisplayMember = "Value"
        cbbCodeC.ValueMember = "Key"
        cbbCodeD.DataSource = EnumUtil.GetListEnumDescriptions(Of W2Box12CodesEnum)()
        cbbCodeD.DisplayMember = "Value"
        cbbCodeD.ValueMember = "Key"
    End Sub

    ''' <summary>
    ''' Runs for a click on any recipient name or address box.
    ''' </summary>
    Private Sub Recipient_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtRecipientNameMiddleInitial.Click, txtRecipientNameLast.Click, txtRecipientNameFirst.Click, txtRecipientNameSuffix.Click, txtRecipientAddressLine1.Click, txtRecipientAddressLine2.Click, txtRecipientAddressCityStateZip.Click
        Dim frmMain As DataList = TryCast(ParentForm, DataList)
        ' Before anything reloads the grids, it remembers the current row of the grid that matches
        ' the form's state. The not-ready grid is used when there is no TransId, the ready grid
        ' otherwise, and row 0 when no cell is current.
        If String.IsNullOrEmpty(Vm.TransId) Then
            If frmMain.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = frmMain.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If

        Else
            If frmMain.dgvRecipFormsReadyForFiling.CurrentCell Is Nothing Then
                _readyFillNum = 0
            Else
                _readyFillNum = frmMain.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
            End If
        End If

        ' When both the last name and the city/state/zip boxes are empty, no recipient is shown,
        ' so the dialog opens to add a new recipient. Otherwise the else branch edits the current
        ' one.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) _
            AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            Dim recip = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.Fw2Recipient) With {
                    .CheckSave = "save",
                    .FormLink = True,
                    .StartPosition = FormStartPosition.CenterParent
                }
            ' On any result other than Cancel, the parent's recipient lists are refreshed and this
            ' control is cleared and disabled.
            If recip.ShowDialog() <> DialogResult.Cancel Then
                TryCast(ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Enabled = False
            End If
            recip.CheckSave = "return"
            ' The dialog is switched to "return" mode and SaveData is called. When it returns an
            ' empty collection, the first not-ready recipient is loaded into the control.
            If recip.SaveData().Count = 0 Then
                frmMain.CollectingRecipients()
                If frmMain.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    frmMain.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    Dim vRecipId As Object = frmMain.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    ' Get the current recipient Id
                    Vm.RecipientId = CInt(frmMain.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value)

                    ' The current cell is moved to row 0 as well, so the grid's current row agrees
                    ' with the selected row.
                    frmMain.dgvRecipFormsNotReadyForFiling.CurrentCell = frmMain.dgvRecipFormsNotReadyForFiling(1, 0)

                    Vm.RetrieveRecipientData(vRecipId, frmMain.SelectedFiler.Id)
                    FillData()
                    ' Disposed before the early Return, since the Dispose call further down would
                    ' be skipped.
                    recip.Dispose()
                    Return
                End If
            End If
            recip.Dispose()
        Else
            ' Edit path: builds a RecipientVm for Vm.RecipientId and passes it to the dialog, so
            ' the dialog opens on the existing recipient.
            Dim editRecipientVm As RecipientVm = New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim recip = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, editRecipientVm, Filer.EntityTypeEnum.Fw2Recipient) With {
                    .FormLink = True
                }
            recip.ShowDialog()
            recip.Dispose()
            ' Payer and recipient data are reloaded whatever the dialog result was, because edits
            ' may have been saved.
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            frmMain.CollectingRecipients()
            ' After CollectingRecipients rebuilds the grids, the row remembered at the start is
            ' selected again. For a form that has tax data, the recipient id is read from that row
            ' and the control is reloaded with it.
            If String.IsNullOrEmpty(Vm.TransId) = False Then
                frmMain.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                frmMain.dgvRecipFormsReadyForFiling.CurrentCell = frmMain.dgvRecipFormsReadyForFiling(1, _readyFillNum)

                Dim vRecipId2 As Object = frmMain.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CInt(frmMain.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value)

                Vm.RetrieveRecipientData(vRecipId2, frmMain.SelectedFiler.Id)
                FillData()
            Else
                frmMain.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs for a click on any payer box. It opens the payer dialog for the current recipient's
    ''' parent filer.
    ''' </summary>
    Private Sub Payer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtFilerName.Click, txtFilerAddressLine1.Click, txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click, txtFilerEIN.Click
        Dim payerVm As FilerVm = New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim filer1 = New Filer(_currMdiHostVm, payerVm, Nothing, Filer.EntityTypeEnum.FFiler)
        ' The kind-of-payer and kind-of-employer lists are bound before GetData, so the combos
        ' already have items when the payer's data is loaded into the dialog.
        filer1.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        filer1.cboKindOfPayer.DisplayMember = "Value"
        filer1.cboKindOfPayer.ValueMember = "Key"
        filer1.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        filer1.cboKindOfEmployer.DisplayMember = "Value"
        filer1.cboKindOfEmployer.ValueMember = "Key"
        filer1.GetData()
        filer1.StartPosition = FormStartPosition.CenterParent
        filer1.ShowDialog(Me)
        filer1.Dispose()
        ' This test uses the first name, not the last name. When no recipient is shown, only payer
        ' data is reloaded and the rest is cleared. Otherwise payer and recipient are both
        ' reloaded and the whole control is refilled.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) _
            AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub

    ''' <summary>
    ''' Loads and shows the given payer with blank recipient and tax fields. Unlike
    ''' ResetWithoutRecipient, it leaves the control enabled. The ByRef parameter is only read,
    ''' never assigned.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)

        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        ' Keeps the payer id for later use by other members of the class, and clears BChange after
        ' the resets.
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub

End Class
