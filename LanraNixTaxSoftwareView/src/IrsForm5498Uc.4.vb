' Loads one stored tax row into the control's IRA contribution, plan-type and RMD fields, attaches
' the input filters, and runs the dialogs that edit the payer and recipient shown on the form.
' FillTaxData reads only row 0 of the view model's tax table. SetEventHandlers attaches keystroke
' filters, uppercasing and shared change handlers to the amount, code and checkbox controls.
' Clicking a payer or recipient field opens a modal Filer dialog, after which the view model is
' reloaded and FillData repaints the form; Recipient_Click also rebuilds the parent DataList's
' grids and reselects a row. The RMD date box shows a gray MM/DD/YYYY placeholder and inserts
' slashes as digits are typed, with KeyDown recording the last key so Backspace does not reinsert
' them.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities

Partial Public Class IrsForm5498Uc
    Inherits System.Windows.Forms.UserControl

#Region "Members"
#End Region

#Region "ViewModel 2 View "
    ''' <summary>
    ''' Copies the first row of the tax table into the form and ignores any later rows; with no rows
    ''' it exits and leaves every control as it was.
    ''' </summary>
    Private Sub FillTaxData()
        If ViewModel.BaseIrsFormVm.dtTax.Rows.Count <= 0 Then Exit Sub

        ' The void box is enabled here, once a stored tax row has been found.
        chkIsVoid.Enabled = True

        chkIsCorrected.CheckState = If(CBool(ViewModel.BaseIrsFormVm.dtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
        Vm.RecipientId = ViewModel.BaseIrsFormVm.dtTax.Rows(0)("RecipientId").ToString

        ' TransId is taken from the ClientId column; Recipient_Click uses whether it is empty to
        ' choose between the ready and not-ready grids.
        Vm.TransId = ViewModel.BaseIrsFormVm.dtTax.Rows(0)("ClientId").ToString
        ' The void handler is detached while the box is set from stored data, so loading a voided
        ' row does not run chkIsVoid_CheckedChanged as if the user had clicked it; the next
        ' AddHandler must follow or the box stops reacting.
        RemoveHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
        chkIsVoid.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("IsVoid")), CheckState.Checked, CheckState.Unchecked)
        AddHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged

        txtAccountNumber.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString.Trim

        ' Amount columns pass through GetNumEmpty before display, while the code columns below are
        ' trimmed of padding instead.
        txtAmtIraContributions.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AmtIraContributions").ToString)
        txtAmtRollover.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AmtRollover").ToString)
        txtAmtRothIraConversion.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AmtRothIraConversion").ToString)
        txtAmtRecharacterized.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AmtRecharacterized").ToString)
        txtAmtFairMarket.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AmtFairMarket").ToString)
        txtAmtLifeInsurance.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AmtLifeInsurance").ToString)
        ' These Boolean columns are assigned straight from the row's Object value by implicit
        ' conversion, unlike IsCorrected and IsVoid above, which go through CBool.
        chkIsIRA.Checked = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("IsIRA")
        chkIsSEP.Checked = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("IsSEP")
        chkIsSIMPLE.Checked = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("IsSIMPLE")
        chkIsRothIRA.Checked = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("IsRothIRA")

        txtAmtSEP.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AmtSEP").ToString)
        txtAmtSIMPLE.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AmtSIMPLE").ToString)
        txtAmtRothIRA.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AmtRothIRA").ToString)
        chkIsRMD.Checked = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("IsRMD")
        ' An empty DateRMD leaves the date box untouched; otherwise the value is reformatted as
        ' MM/dd/yyyy, the same shape the typing handler builds, so month 3 and day 5 show as
        ' "03/05/" followed by the four-digit year.
        If (Not String.IsNullOrEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("DateRMD").ToString)) Then dptDateRMD.Text = CDate(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("DateRMD").ToString).ToString("MM/dd/yyyy")

        txtAmtRMD.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AmtRMD").ToString)
        txtAmtPostponed.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AmtPostponed").ToString)
        txtYearPostponed.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("YearPostponed").ToString
        txtCodePostponed.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("CodePostponed").ToString.Trim

        txtAmtRepayments.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AmtRepayments").ToString)
        txtCodeRepayments.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("CodeRepayments").ToString.Trim

        txtAmtAssetFairMarket.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AmtAssetFairMarket").ToString)
        txtCodeAsset.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("CodeAsset").ToString.Trim
        ' The date box text is set black here, undoing the gray placeholder color that
        ' SetNewViewModelByBtn applies.
        dptDateRMD.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' AddHandler adds a further subscription on each call, so this must run once per control
    ''' instance or every handler fires more than once per event.
    ''' </summary>
    Private Sub SetEventHandlers()
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsIRA.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsSEP.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsSIMPLE.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsRothIRA.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsRMD.CheckedChanged, AddressOf CheckBox_CheckedChanged

        AddHandler txtAccountNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtIraContributions.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtRollover.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtRothIraConversion.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtRecharacterized.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtFairMarket.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtLifeInsurance.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtSEP.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtSIMPLE.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtRothIRA.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtRMD.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtPostponed.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtYearPostponed.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtCodePostponed.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtRepayments.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtCodeRepayments.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtAssetFairMarket.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtCodeAsset.TextChanged, AddressOf TextBox_TextChanged

        ' Only the thirteen amount boxes get the keystroke filter and the reformat on leaving; the
        ' year and code boxes accept any key.
        AddHandler txtAmtIraContributions.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtRollover.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtRothIraConversion.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtRecharacterized.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtFairMarket.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtLifeInsurance.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtSEP.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtSIMPLE.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtRothIRA.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtRMD.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtPostponed.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtRepayments.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtAssetFairMarket.KeyPress, AddressOf AmtBox_KeyPress

        ' The three code boxes are uppercased when focus leaves them.
        AddHandler txtCodePostponed.Leave, AddressOf StateBox_Leave
        AddHandler txtCodeRepayments.Leave, AddressOf StateBox_Leave
        AddHandler txtCodeAsset.Leave, AddressOf StateBox_Leave

        AddHandler txtAmtIraContributions.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtRollover.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtRothIraConversion.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtRecharacterized.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtFairMarket.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtLifeInsurance.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtSEP.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtSIMPLE.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtRothIRA.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtRMD.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtPostponed.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtRepayments.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtAssetFairMarket.Leave, AddressOf AmtBox_Leave

        ' The four plan-type boxes are subscribed twice, to the shared change handler and to
        ' CheckBox7_Checked, which keeps at most one of them checked.
        AddHandler chkIsIRA.CheckedChanged, AddressOf CheckBox7_Checked
        AddHandler chkIsSEP.CheckedChanged, AddressOf CheckBox7_Checked
        AddHandler chkIsSIMPLE.CheckedChanged, AddressOf CheckBox7_Checked
        AddHandler chkIsRothIRA.CheckedChanged, AddressOf CheckBox7_Checked

    End Sub

    ''' <summary>
    ''' Lets through digits, Backspace (Keys.Back as a character) and the period; setting Handled
    ''' drops any other keystroke before it reaches the box.
    ''' </summary>
    Private Sub AmtBox_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) AndAlso e.KeyChar <> "."c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Uppercases the box's text when focus leaves it, so "ab" becomes "AB"; the cast requires the
    ''' sender to be a TextBox.
    ''' </summary>
    Private Sub StateBox_Leave(sender As Object, e As EventArgs)
        Dim thisTextBox As TextBox = DirectCast(sender, TextBox)
        Dim state = thisTextBox.Text
        thisTextBox.Text = UCase(state)
    End Sub

    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtRecipientNameSuffix.Click, txtRecipientNameFirst.Click, txtRecipientNameLast.Click, txtRecipientNameMiddleInitial.Click, txtRecipientAddressLine1.Click, txtRecipientAddressLine2.Click, txtRecipientAddressCityStateZip.Click, txtFederalNum.Click, txtCompanyName.Click
        Dim datalistFormObj As DataList = TryCast(Me.ParentForm, DataList)
        ' A form with no TransId is in the not-ready grid, otherwise in the ready grid. The row is
        ' remembered so it can be reselected after the dialog (row 0 when the grid has no current
        ' cell). The parent form must be a DataList.
        If String.IsNullOrEmpty(Vm.TransId) Then
            If datalistFormObj.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = datalistFormObj.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        Else
            If datalistFormObj.dgvRecipFormsReadyForFiling.CurrentCell Is Nothing Then
                _readyFillNum = 0
            Else
                _readyFillNum = datalistFormObj.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
            End If
        End If

        ' An empty last name together with an empty city/state/zip line is taken as no recipient
        ' loaded, so the dialog creates one; otherwise the loaded recipient is edited.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            ' Passing Nothing as the recipient view model, with CheckSave set to "save", opens the
            ' dialog for a new recipient.
            Dim frmFiler = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {
              .CheckSave = "save",
              .StartPosition = FormStartPosition.CenterParent
            }
            ' Unless the dialog was cancelled, the grids are rebuilt, the payer and recipient
            ' fields are cleared, and the control is disabled until SetNewViewModelByBtn enables
            ' it again.
            If frmFiler.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                TryCast(Me.ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Me.Enabled = False
            End If
            ' After the dialog closes, CheckSave is switched to "return" and SaveData is called
            ' once more; the first not-ready row is loaded only when that call returns an empty
            ' collection.
            frmFiler.CheckSave = "return"
            If frmFiler.SaveData().Count = 0 Then
                Dim id As Object
                datalistFormObj.CollectingRecipients()
                ' Selects the first not-ready row, reads its first cell as the recipient id, and
                ' moves the current cell to column 1 of row 0 before loading and showing that
                ' recipient; with an empty grid nothing is loaded.
                If datalistFormObj.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    datalistFormObj.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    id = datalistFormObj.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = CType(datalistFormObj.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value, Integer)
                    datalistFormObj.dgvRecipFormsNotReadyForFiling.CurrentCell = datalistFormObj.dgvRecipFormsNotReadyForFiling.Item(1, 0)
                    Vm.RetrieveRecipientData(CType(id, Integer), datalistFormObj.SelectedFiler.Id)
                    FillData()
                End If
            End If
            frmFiler.Dispose()
        Else
            ' In the editing path the dialog gets a fresh view model built from the current
            ' RecipientId, and afterwards payer and recipient are reloaded from storage so the
            ' form shows what the dialog saved.
            Dim currRecipientVM As New ViewModel.RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim frmFiler = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, currRecipientVM, Filer.EntityTypeEnum.F1099Recipient)
            frmFiler.ShowDialog()
            frmFiler.Dispose()
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            ' Rebuilding the grids loses their selection, so the row index remembered before the
            ' dialog is selected again and must still lie within the rebuilt grid; in the ready
            ' grid that row's id is also reloaded into the form.
            datalistFormObj.CollectingRecipients()
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                datalistFormObj.dgvRecipFormsReadyForFiling.Rows.Item(_readyFillNum).Selected = True
                datalistFormObj.dgvRecipFormsReadyForFiling.CurrentCell = datalistFormObj.dgvRecipFormsReadyForFiling.Item(1, _readyFillNum)
                Dim id As Object = datalistFormObj.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CType(datalistFormObj.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value, Integer)
                Vm.RetrieveRecipientData(CType(id, Integer), datalistFormObj.SelectedFiler.Id)
                FillData()
            Else
                ' For a not-ready form the remembered row is only highlighted, and the form keeps
                ' the data loaded above.
                datalistFormObj.dgvRecipFormsNotReadyForFiling.Rows.Item(_fillNum).Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the payer dialog for the current recipient's parent filer, then either resets the form
    ''' for a new recipient or reloads the one shown.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles _
            txtTaxpayerNo.Click, txtFilerName.Click,
            txtFilerAddressLine1.Click, txtFilerAddressLine2.Click,
            txtFilerAddressCityStateZip.Click,
            txtFilerPhone.Click

        Dim filerVM As New ViewModel.FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim frmFiler = New Filer(_currMdiHostVm, filerVM, Nothing, Filer.EntityTypeEnum.FFiler)
        ' Both kind combos are bound to enum description lists, displaying each entry's Value and
        ' storing its Key, before GetData loads the filer into the dialog.
        frmFiler.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        frmFiler.cboKindOfPayer.DisplayMember = "Value"
        frmFiler.cboKindOfPayer.ValueMember = "Key"
        frmFiler.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        frmFiler.cboKindOfEmployer.DisplayMember = "Value"
        frmFiler.cboKindOfEmployer.ValueMember = "Key"
        frmFiler.GetData()
        frmFiler.StartPosition = FormStartPosition.CenterParent
        frmFiler.ShowDialog(Me)
        frmFiler.Dispose()
        ' An empty recipient first name is taken as no recipient loaded, so only the payer is
        ' refreshed and the recipient and tax fields are cleared.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub
    ''' <summary>
    ''' Loads the given payer and clears the recipient and tax fields, leaving a blank form for that
    ''' payer; filer is passed ByRef but is not changed here.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()

        _payerId = filer
        ' Setting the placeholder raises TextChanged, whose handler can turn the text black, so
        ' the gray color must be set afterwards; "MM/DD/YYYY" has 8 characters once slashes are
        ' removed, so no slash is appended.
        dptDateRMD.Text = "MM/DD/YYYY"
        dptDateRMD.ForeColor = Color.Gray
        ' BChange is cleared, and the control is re-enabled after Recipient_Click disabled it.
        BChange = False
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Keeps the four plan-type boxes mutually exclusive: checking one unchecks the other three.
    ''' Each uncheck raises this handler again with Checked False, which does nothing, so no loop
    ''' occurs, and all four may be left unchecked.
    ''' </summary>
    Private Sub CheckBox7_Checked(sender As System.Object, e As System.EventArgs)
        Dim ck As CheckBox = DirectCast(sender, CheckBox)
        If ck.Checked = True Then
            If ck.Name = "chkIsIRA" Then
                chkIsSEP.Checked = False
                chkIsSIMPLE.Checked = False
                chkIsRothIRA.Checked = False
            End If
            If ck.Name = "chkIsSEP" Then
                chkIsIRA.Checked = False
                chkIsSIMPLE.Checked = False
                chkIsRothIRA.Checked = False
            End If
            If ck.Name = "chkIsSIMPLE" Then
                chkIsIRA.Checked = False
                chkIsSEP.Checked = False
                chkIsRothIRA.Checked = False
            End If
            If ck.Name = "chkIsRothIRA" Then
                chkIsIRA.Checked = False
                chkIsSEP.Checked = False
                chkIsSIMPLE.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Despite its name this runs on TextChanged and inserts slashes while a date is typed: "12"
    ''' becomes "12/" and "12/05" becomes "12/05/", with the caret moved to the end. A last key code
    ''' of 8 (Backspace) skips this so deleting never reinserts a slash, and empty text is ignored.
    ''' sender is an Object, so Text is resolved by late binding.
    ''' </summary>
    Private Sub dptDateRMD_KeyUp(sender As Object, e As EventArgs) Handles dptDateRMD.TextChanged
        If _changeCode <> 8 And Not String.IsNullOrEmpty(sender.text) Then
            dptDateRMD.ForeColor = Color.Black
            If Replace(sender.text, "/", "").Length = 2 Or
               Replace(sender.text, "/", "").Length = 4 Then
                ' Setting Text below raises TextChanged again, but the text then ends in "/", so
                ' this check prevents a second slash.
                If sender.text.Substring(sender.text.Length - 1) = "/" = False Then
                    sender.Text = sender.Text + "/"
                    sender.SelectionStart = Len(sender.Text)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Records the last key pressed so the TextChanged handler can tell Backspace from typing; the
    ''' value also stays in effect when the text is later set from code.
    ''' </summary>
    Private Sub dptDateRMD_KeyDown(sender As Object, e As KeyEventArgs) Handles dptDateRMD.KeyDown
        _changeCode = e.KeyCode
    End Sub
    ''' <summary>
    ''' Clicking clears the gray placeholder so typing starts in an empty box; clearing raises
    ''' TextChanged with empty text, which the slash handler ignores.
    ''' </summary>
    Private Sub dptDateRMD_Click(sender As Object, e As EventArgs) Handles dptDateRMD.Click
        If dptDateRMD.Text = "MM/DD/YYYY" Then
            dptDateRMD.Text() = ""
            dptDateRMD.ForeColor = Color.Black
        Else
            dptDateRMD.ForeColor = Color.Black
        End If
    End Sub
#End Region
End Class
