' Drives the editing of a 1099-OID form inside a user control. FillTaxData copies the first row of
' BaseIrsFormVm.DtTax into the fields. SetEventHandlers wires the boxes so that any edit sets the
' BChange flag, amount boxes accept only digit keys and are reformatted on leave, and state boxes
' are upper-cased. Clicking a payer or recipient field opens a modal Filer dialog, then reloads
' data through Vm, refills the control and reselects a row in the parent DataList grids.
' Vm.TransId decides which grid is used, and _fillNum and _readyFillNum carry the remembered row
' across the dialog.
Imports System.IO
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.ViewModel.ValidationList
Imports System.Diagnostics.Process
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1099OidUc
    Inherits System.Windows.Forms.UserControl

#Region "Methods"

    ''' <summary>
    ''' Empties every amount, description and state box and unchecks the FATCA and second-TIN boxes,
    ''' so a corrected form starts from blank amounts. The void box is unchecked and disabled. The
    ''' account number and the corrected box keep their values.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAmtOriginalIssue.Text = String.Empty
        txtAmtPeriodicInterest.Text = String.Empty
        txtAmtPenalty.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtAmtMaketDiscount.Text = String.Empty
        txtAmtAcquisition.Text = String.Empty
        txtDescription1.Text = String.Empty
        txtDescription2.Text = String.Empty
        txtAmtUsTreasury.Text = String.Empty
        txtAmtExpenses.Text = String.Empty
        txtAmtBondPremium.Text = String.Empty
        txtAmtExemptOID.Text = String.Empty

        txtState1.Text = String.Empty
        txtState2.Text = String.Empty
        txtStateIDNo1.Text = String.Empty
        txtStateIDNo2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty


        chkIsFATCA.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNoticed.CheckState = CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Builds the instruction file path from the application folder, Vm.StrFolder and
    ''' Vm.F1099OidInstruction, joined with backslashes, and hands it to ShellUtil.Open. The cursor
    ''' is then set back to the default.
    ''' </summary>
    Private Sub lbInstruction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblInstruction.Click
        Dim path As String = My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.F1099OidInstruction
        ShellUtil.Open(path)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Marks the form as changed. It is attached in SetEventHandlers, not through a Handles clause,
    ''' so only the boxes listed there set BChange.
    ''' </summary>
    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        BChange = True

    End Sub
    ''' <summary>
    ''' Sets the same BChange flag for the corrected, FATCA and second-TIN boxes. chkIsVoid is not
    ''' wired to this handler.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        BChange = True
    End Sub

    ''' <summary>
    ''' Runs when focus leaves an amount or state-withheld box and rewrites its text in display
    ''' form.
    ''' </summary>
    Private Sub AmtBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim senderBox As TextBox = DirectCast(sender, TextBox)
        Dim strNum As String = senderBox.Text
        ' MaxLength limits what the user types afterwards. It does not shorten text that is
        ' already there or that code assigns.
        senderBox.MaxLength = 16
        ' Grouping commas are removed before formatting, so "1,234.5" reaches FormatNumber as
        ' "1234.5".
        strNum = Replace(strNum, ",", String.Empty)
        If chkIsCorrected.Checked Then
            ' ValidationList.FormatNumber shows two decimals; its second argument keeps a negative
            ' amount, which only a corrected form allows. For example, "-12.5" is shown as "-12.50"
            ' on a corrected form but as "12.50" otherwise.
            senderBox.Text = FormatNumber(strNum, True)
        Else
            senderBox.Text = FormatNumber(strNum, False)
        End If
    End Sub

    ''' <summary>
    ''' Loads only row 0 of DtTax. When the table has no rows, every field keeps its current content
    ''' and only the year box is set.
    ''' </summary>
    Private Sub FillTaxData()

        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            chkIsVoid.Enabled = True
            ' The corrected state is loaded before the amounts. AmtBox_Leave reads chkIsCorrected
            ' to decide whether negative amounts are kept.
            chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected")),
                                           CheckState.Checked, CheckState.Unchecked)

            Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString())

            ' Recipient_Click reads TransId: an empty value means the ready-for-filing grid is not
            ' used.
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString()
            ' The handler is detached while the stored void flag is applied, so loading the value
            ' does not run chkIsVoid_CheckedChanged. It is attached again straight after.
            RemoveHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
            chkIsVoid.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsVoid")),
                          CheckState.Checked, CheckState.Unchecked)
            AddHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
            txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString().Trim

            txtAmtOriginalIssue.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtOriginalIssue").ToString())
            txtAmtPeriodicInterest.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtPeriodicInterest").ToString())
            txtAmtPenalty.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtPenalty").ToString())
            txtAmtFederalTax.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtFederalTax").ToString())
            txtAmtMaketDiscount.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtMaketDiscount").ToString())
            txtAmtAcquisition.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtAcquisition").ToString())
            txtAmtUsTreasury.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtUsTreasury").ToString())
            txtAmtExpenses.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtExpenses").ToString())
            txtAmtBondPremium.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtBondPremium").ToString())
            txtAmtExemptOID.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtExemptOID").ToString())
            txtDescription1.Text = BaseIrsFormVm.DtTax.Rows(0)("Description1").ToString().Trim
            txtDescription2.Text = BaseIrsFormVm.DtTax.Rows(0)("Description2").ToString().Trim
            ' State codes are stored upper-case, matching what StateBox_Leave produces when the
            ' user edits them.
            txtState1.Text = UCase((BaseIrsFormVm.DtTax.Rows(0)("State1").ToString().ToUpper))
            txtState2.Text = UCase(BaseIrsFormVm.DtTax.Rows(0)("State2").ToString().ToUpper)
            txtStateIDNo1.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo1").ToString().Trim
            txtStateIDNo2.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo2").ToString().Trim
            txtStateTaxWithheld1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld1").ToString())
            txtStateTaxWithheld2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld2").ToString())

            chkIsFATCA.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsFATCA")),
                 CheckState.Checked, CheckState.Unchecked)
            chkIsSecondTaxIdNoticed.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsSecondTaxIdNoticed")),
                          CheckState.Checked, CheckState.Unchecked)

        End If

        ' Takes the two characters from index 2, so a tax year of 2023 shows "23". This runs
        ' whether or not a tax row exists.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString().Substring(2, 2)

    End Sub


    ''' <summary>
    ''' Wires four groups. The corrected, FATCA and second-TIN boxes, and the listed text boxes, set
    ''' the changed flag. Amount boxes get the key filter and leave formatting. State boxes are
    ''' upper-cased on leave. The description boxes are not wired to the changed flag.
    ''' </summary>
    Private Sub SetEventHandlers()

        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsFATCA.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsSecondTaxIdNoticed.CheckedChanged, AddressOf CheckBox_CheckedChanged

        AddHandler txtAccountNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtOriginalIssue.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtPeriodicInterest.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtState1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtState2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIDNo1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIDNo2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtPenalty.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtFederalTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtMaketDiscount.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtAcquisition.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtUsTreasury.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtExpenses.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtBondPremium.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtExemptOID.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged

        AddHandler txtAmtOriginalIssue.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtPeriodicInterest.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtPenalty.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtFederalTax.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtMaketDiscount.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtAcquisition.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtUsTreasury.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtExpenses.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtBondPremium.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtExemptOID.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld2.KeyPress, AddressOf AmtBox_KeyPress

        AddHandler txtState1.Leave, AddressOf StateBox_Leave
        AddHandler txtState2.Leave, AddressOf StateBox_Leave

        AddHandler txtAmtOriginalIssue.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtPeriodicInterest.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtPenalty.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtFederalTax.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtMaketDiscount.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtAcquisition.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtUsTreasury.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtExpenses.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtBondPremium.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtExemptOID.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld2.Leave, AddressOf AmtBox_Leave

    End Sub

    ''' <summary>
    ''' Passes a key only if it is a numeric character, backspace (code 8) or period (code 46).
    ''' Minus signs and commas are suppressed when typed. Char.IsNumber also accepts non-ASCII
    ''' numeric characters.
    ''' </summary>
    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Not Char.IsNumber(e.KeyChar) AndAlso AscW(e.KeyChar) <> 8 AndAlso AscW(e.KeyChar) <> 46 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Upper-cases the state text on leave, so "ny" becomes "NY".
    ''' </summary>
    Private Sub StateBox_Leave(sender As Object, e As EventArgs)
        Dim senderBox As TextBox = DirectCast(sender, TextBox)
        Dim strNum As String = senderBox.Text

        senderBox.Text = UCase(strNum)
    End Sub

    ''' <summary>
    ''' Opens the recipient dialog from any recipient field on the form.
    ''' </summary>
    Private Sub Recipient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyName.Click,
                                                                                      txtRecipientNameSuffix.Click,
                                                                                      txtRecipientNameFirst.Click,
                                                                                       txtRecipientNameLast.Click,
                                                                                       txtRecipientNameMiddleInitial.Click,
                                                                                       txtRecipientAddressLine1.Click,
                                                                                       txtRecipientAddressLine2.Click,
                                                                                       txtRecipientAddressCityStateZip.Click,
                                                                                       txtFederalNum.Click

        ' The parent form is expected to be a DataList, whose two grids list forms not ready and
        ' ready for filing.
        Dim form As DataList = TryCast(Me.ParentForm, DataList)
        ' Remembers the current row of the matching grid before the dialog rebuilds the lists.
        ' Empty TransId uses the not-ready grid, otherwise the ready grid, and a missing current
        ' cell counts as row 0.
        If String.IsNullOrEmpty(Vm.TransId) Then
            If form.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then _fillNum = 0 Else _fillNum = form.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
        Else
            If form.dgvRecipFormsReadyForFiling.CurrentCell Is Nothing Then _readyFillNum = 0 Else _readyFillNum = form.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        End If
        ' No last name and no city/state/ZIP is taken to mean no recipient exists yet. The Filer
        ' dialog then opens with no recipient view model and CheckSave set to "save".
        If (String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text)) Then
            Dim frmRecipient = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {.CheckSave = "save", .StartPosition = FormStartPosition.CenterParent}
            ' Any dialog result other than Cancel rebuilds the recipient lists, clears the payer
            ' and recipient fields and disables the control.
            If frmRecipient.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                CType(ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Enabled = False
            End If
            ' Switches the dialog to "return" mode before calling SaveData. An empty result from
            ' SaveData leads to reloading the new recipient.
            frmRecipient.CheckSave = "return"
            If frmRecipient.SaveData().Count = 0 Then

                form.CollectingRecipients()
                If (form.dgvRecipFormsNotReadyForFiling.Rows.Count > 0) Then
                    form.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True

                    ' Cell 0 of the selected row holds the recipient id. It is stored in Vm and
                    ' used with the filer currently selected in DataList to load the recipient.
                    Dim newRecipId = form.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = CInt(form.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value)
                    form.dgvRecipFormsNotReadyForFiling.CurrentCell = form.dgvRecipFormsNotReadyForFiling(1, 0) 'Set the focus to the first row of NOT ready form grid, because it is the new added recipient
                    Vm.RetrieveRecipientData(CInt(newRecipId), form.SelectedFiler.Id)
                    FillData()
                End If
            End If
            frmRecipient.Dispose()

        Else
            ' Edits the existing recipient. After the dialog closes, payer and recipient data are
            ' reloaded and the control and grids are refreshed.
            Dim recipientVm = New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim frmRecipient = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, recipientVm, Filer.EntityTypeEnum.F1099Recipient)
            frmRecipient.ShowDialog()
            frmRecipient.Dispose()

            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            form.CollectingRecipients()

            If Not String.IsNullOrEmpty(Vm.TransId) Then 'Find the recipient row of ready grid and focus it
                ' Reselects by the saved index, not by id. If row 3 was current before, row 3 is
                ' selected after CollectingRecipients, and that row's recipient is then loaded.
                form.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
                form.dgvRecipFormsReadyForFiling.CurrentCell = form.dgvRecipFormsReadyForFiling(1, _readyFillNum)

                Dim newRecipId = form.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CInt(form.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value)
                Vm.RetrieveRecipientData(CInt(newRecipId), form.SelectedFiler.Id)
                FillData()
            Else
                ' For a not-ready form the row is only reselected. Its data was already reloaded
                ' above.
                form.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True

            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the payer dialog for the current recipient's parent filer from any payer field.
    ''' </summary>
    Private Sub Payer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxpayerNo.Click,
                                                                                    txtFilerName.Click,
                                                                                   txtFilerAddressLine1.Click,
                                                                                   txtFilerAddressLine2.Click,
                                                                                   txtFilerAddressCityStateZip.Click,
                                                                                   txtFilerPhone.Click

        Dim filerVm As New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim payerForm As New Filer(_currMdiHostVm, filerVm, Nothing, Filer.EntityTypeEnum.FFiler)
        ' Both combo boxes are bound to enum description lists, with Key as the value and Value as
        ' the text, before GetData runs.
        payerForm.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        payerForm.cboKindOfPayer.DisplayMember = "Value"
        payerForm.cboKindOfPayer.ValueMember = "Key"
        payerForm.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        payerForm.cboKindOfEmployer.DisplayMember = "Value"
        payerForm.cboKindOfEmployer.ValueMember = "Key"
        payerForm.GetData()
        payerForm.StartPosition = FormStartPosition.CenterParent
        payerForm.ShowDialog(Me)
        payerForm.Dispose()
        ' No recipient first name and no company name means no recipient is loaded. In that case
        ' only the payer is reloaded and the recipient and tax fields are cleared. Otherwise both
        ' are reloaded.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub

    ''' <summary>
    ''' Loads payer data for the given filer id, fills the payer section and clears the recipient
    ''' and tax sections. The id is only read, even though it is passed ByRef.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillPayerData() 'Fill the payer information the control
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        ' BChange is cleared after the resets, because clearing text boxes raises TextChanged, and
        ' a freshly reset form then counts as unchanged.
        BChange = False
        Enabled = True
    End Sub

#End Region


End Class
