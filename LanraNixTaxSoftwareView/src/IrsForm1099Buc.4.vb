' Drives a 1099-B editing control: it wires change, key-filter and leave handlers, formats amount
' boxes when focus leaves them, loads stored values from the first row of BaseIrsFormVm.DtTax into
' the controls, and opens the recipient editor when a payer or recipient field is clicked. The
' change handlers share the BChange flag, which they set to mark the form as edited. Vm carries
' RecipientId, TransId and the code description texts, and _fillNum or _readyFillNum remember the
' grid row to select again after the recipient lists are rebuilt. SetEventHandlers must have run
' for any of the AddHandler-wired behaviour to happen.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099Buc
	Inherits UserControl

	''' <summary>
	''' Fills the description box from Vm by comparing the string form of SelectedValue, which comes
	''' from the Key member bound in LoadCbbData, with each letter in turn. A value that matches
	''' none of the tested letters and is not 0 leaves the box's visibility and text as they were.
	''' </summary>
	Private Sub ComboBox_SelectedValueChanged(sender As Object, e As EventArgs)
		If cbb8949.SelectedValue.ToString() = "A" Then
			txtFORM8949CodeDescription.Visible = True
			txtFORM8949CodeDescription.Text = Vm.CodeA
		End If
		If cbb8949.SelectedValue.ToString() = "B" Then
			txtFORM8949CodeDescription.Visible = True
			txtFORM8949CodeDescription.Text = Vm.CodeB
		End If
		If cbb8949.SelectedValue.ToString() = "D" Then
			txtFORM8949CodeDescription.Visible = True
			txtFORM8949CodeDescription.Text = Vm.CodeD
		End If
		If cbb8949.SelectedValue.ToString() = "E" Then
			txtFORM8949CodeDescription.Visible = True
			txtFORM8949CodeDescription.Text = Vm.CodeE
		End If
		' A selected value of 0 hides the description box instead of filling it.
		If cbb8949.SelectedValue = 0 Then
			txtFORM8949CodeDescription.Visible = False
		End If
		If cbb8949.SelectedValue.ToString() = "X" Then
			txtFORM8949CodeDescription.Visible = True
			txtFORM8949CodeDescription.Text = Vm.CodeX
		End If
		' This is reached on every path, so any change of selection counts as an edit.
		BChange = True
	End Sub

	''' <summary>
	''' Shared by every checkbox wired in SetEventHandlers; it only marks the form as changed.
	''' </summary>
	Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
		BChange = True
	End Sub

	''' <summary>
	''' Keeps two pairs mutually exclusive: long-term with short-term, and gross with net proceeds.
	''' Unchecking the partner raises the partner's own CheckedChanged, which re-enters this handler
	''' with Checked False and stops there, so the two boxes never toggle each other in a loop.
	''' </summary>
	Private Sub CheckBox2And6_Checked(sender As Object, e As EventArgs)
		Dim chk = DirectCast(sender, CheckBox)
		' Only a check reacts, so the user may still leave both boxes of a pair unchecked.
		If (chk.Checked) Then
			If (chk.Name = "chkIsLongTerm" And chkIsShortTerm.Checked) Then
				chkIsShortTerm.Checked = False
			End If
			If (chk.Name = "chkIsShortTerm" And chkIsLongTerm.Checked) Then
				chkIsLongTerm.Checked = False
			End If
			If (chk.Name = "chkIsGrossProceeds" And chkIsNetProceeds.Checked) Then
				chkIsNetProceeds.Checked = False
			End If
			If (chk.Name = "chkIsNetProceeds" And chkIsGrossProceeds.Checked) Then
				chkIsGrossProceeds.Checked = False
			End If
		End If
	End Sub

	''' <summary>
	''' Keys that are not digits, backspace or a period are discarded by setting Handled. The number
	''' of periods typed is not limited here; the leave handlers reformat whatever text remains.
	''' </summary>
	Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
		If Char.IsNumber(e.KeyChar) = False AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "."c Then
			e.Handled = True
		End If
	End Sub

	''' <summary>
	''' Same filter as AmtBox_KeyPress plus the minus sign, used for the boxes that may hold
	''' negative amounts.
	''' </summary>
	Private Sub AmtBox_KeyPressNegative(sender As Object, e As KeyPressEventArgs)
		If Char.IsNumber(e.KeyChar) = False AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "-"c AndAlso e.KeyChar <> "."c Then
			e.Handled = True
		End If
	End Sub

	Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
		Dim valInput As String
		Dim box = DirectCast(sender, TextBox)
		valInput = box.Text
		' MaxLength only limits later typing; the formatted text assigned below is not cut to it.
		box.MaxLength = 16
		valInput = Replace(valInput, ",", String.Empty)

		' The Corrected checkbox decides the second argument passed to FormatNumber, so the same
		' input can be formatted differently on a corrected form.
		If (Me.chkIsCorrected.Checked) Then
			box.Text = ValidationList.FormatNumber(valInput, True)
		Else
			box.Text = ValidationList.FormatNumber(valInput, False)
		End If
	End Sub

	''' <summary>
	''' Leave handler for boxes that show negatives in parentheses. An unmatched opening parenthesis
	''' is closed, so "(250" becomes "(250)". A lone closing one is removed, so "250)" becomes
	''' "250". The text is then passed through FormatNumber and, if the amount check passes,
	''' rewritten with two decimals.
	''' </summary>
	Private Sub AmtBox2_Leave(sender As Object, e As EventArgs)
		Dim box = DirectCast(sender, TextBox)
		Dim valInput As String
		box.MaxLength = 18
		If (box.Text.Contains("(") And (Not box.Text.Contains(")"))) Then
			box.Text = box.Text & ")"
		ElseIf (box.Text.Contains(")") And (Not box.Text.Contains("("))) Then
			box.Text = box.Text.Replace(")", "")
		End If

		valInput = box.Text

		valInput = ValidationList.FormatNumber(valInput, True)
		If Not String.IsNullOrWhiteSpace(valInput) And ValidationList.IsValid1099BAmount(valInput) Then
			' The format string has a positive section and a negative section, so a decimal 1234.5
			' shows as "1,234.50", -1234.5 as "(1,234.50)" and 0 as "0.00".
			box.Text = CDec(valInput).ToString("#,###,###,##0.00;(#,###,###,##0.00)")
		Else
			' Text that is blank or fails the amount check is left exactly as FormatNumber
			' returned it.
			box.Text = valInput
		End If
	End Sub

	''' <summary>
	''' Copies the first row of DtTax into the controls and returns without touching anything when
	''' the table is empty. The boolean columns must hold values CBool accepts; the If maps them to
	''' CheckState 1 (Checked) or 0 (Unchecked).
	''' </summary>
	Private Sub FillTaxData()
		If BaseIrsFormVm.DtTax.Rows.Count <= 0 Then Exit Sub
		chkIsVoid.Enabled = True
		chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected")), 1, 0)
		' FindString matches the start of an item's display text and returns -1 when nothing
		' matches, which clears the selection. If handlers are already attached, this raises
		' ComboBox_SelectedValueChanged, which overwrites the description box. The stored
		' description is therefore assigned after this line so that it wins.
		cbb8949.SelectedIndex = cbb8949.FindString(BaseIrsFormVm.DtTax.Rows(0)("FORM8949Code").ToString())
		txtPropertyDescription.Text = BaseIrsFormVm.DtTax.Rows(0)("PropertyDescription").ToString().Trim()
		txtFORM8949CodeDescription.Text = BaseIrsFormVm.DtTax.Rows(0)("FORM8949CodeDescription").ToString().Trim()
		' CInt of the text form needs a numeric RecipientId; empty text would make the conversion
		' throw.
		Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString())
		Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString()
		' The void handler is detached so that restoring the stored state does not run
		' chkIsVoid_CheckedChanged; it is attached again straight after. The other checkboxes are
		' not detached, so their change handlers do run while loading.
		RemoveHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
		chkIsVoid.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsVoid")), 1, 0)
		AddHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
		txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString()
		txtCUSIP.Text = BaseIrsFormVm.DtTax.Rows(0)("CUSIP").ToString()
		' Dates are set only when the column is non-empty. CDate parses the stored text under the
		' current culture, and the result is shown as MM/dd/yyyy.
		If (Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0)("DateAcquired").ToString())) Then
			txtDateAcquired.Text = CDate(BaseIrsFormVm.DtTax.Rows(0)("DateAcquired").ToString()).ToString("MM/dd/yyyy")
		End If
		If (Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0)("DateSold").ToString())) Then
			txtDateSold.Text = CDate(BaseIrsFormVm.DtTax.Rows(0)("DateSold").ToString()).ToString("MM/dd/yyyy")
		End If
		txtAmtProceeds.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtProceeds").ToString())
		txtAmtCost.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtCost").ToString())
		txtAmtMarketDiscount.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtMarketDiscount").ToString())
		txtAmtWashSales.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtWashSales").ToString())
		txtAmtFederalTax.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtFederalTax").ToString())
		txtAmtCurrentClosedContract.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtCurrentClosedContract").ToString())
		txtAmtPriorOpenContract.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtPriorOpenContract").ToString())
		txtAmtCurrentOpenContract.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtCurrentOpenContract").ToString())
		txtAmtAggregateProfit.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtAggregateProfit").ToString())
		txtAmtBartering.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtBartering").ToString())
		txtState1.Text = BaseIrsFormVm.DtTax.Rows(0)("State1").ToString()
		txtState2.Text = BaseIrsFormVm.DtTax.Rows(0)("State2").ToString()
		txtStateIdNo1.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo1").ToString()
		txtStateIdNo2.Text = BaseIrsFormVm.DtTax.Rows(0)("StateIDNo2").ToString()
		txtStateTaxWithheld1.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld1").ToString())
		txtStateTaxWithheld2.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("StateTaxWithheld2").ToString())
		chkIsSecondTaxIdNoted.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsSecondTaxIdNoted")), 1, 0)

		chkIsIrsReported.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsIrsReported")), 1, 0)
		' Because CheckBox2And6_Checked may be attached, a row with both IsLongTerm and
		' IsShortTerm true ends with only short-term checked: setting the short-term box unchecks
		' the long-term box that was set just before.
		chkIsLongTerm.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsLongTerm")), 1, 0)
		chkIsOrdinary.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsOrdinary")), 1, 0)
		chkIsShortTerm.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsShortTerm")), 1, 0)
		chkIsNoncovered.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsNoncovered")), 1, 0)
		chkIsLossNotAllowed.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsLossNotAllowed")), 1, 0)
		chkIsGrossProceeds.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsGrossProceeds")), 1, 0)
		chkIsNetProceeds.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsNetProceeds")), 1, 0)
		chkIsCollectibles.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsCollectibles")), 1, 0)
		chkIsQOF.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsQOF")), 1, 0)
		chkIsFATCA.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsFATCA")), 1, 0)

		txtDateSold.ForeColor = Color.Black
		txtDateAcquired.ForeColor = Color.Black
	End Sub

	''' <summary>
	''' Each AddHandler adds another subscription, so calling this twice would make every handler
	''' run twice per event.
	''' </summary>
	Private Sub SetEventHandlers()
		AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
		AddHandler cbb8949.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
		AddHandler chkIsSecondTaxIdNoted.CheckedChanged, AddressOf CheckBox_CheckedChanged
		AddHandler chkIsIrsReported.CheckedChanged, AddressOf CheckBox_CheckedChanged
		AddHandler chkIsLongTerm.CheckedChanged, AddressOf CheckBox_CheckedChanged
		AddHandler chkIsOrdinary.CheckedChanged, AddressOf CheckBox_CheckedChanged
		AddHandler chkIsShortTerm.CheckedChanged, AddressOf CheckBox_CheckedChanged
		AddHandler chkIsNoncovered.CheckedChanged, AddressOf CheckBox_CheckedChanged
		AddHandler chkIsLossNotAllowed.CheckedChanged, AddressOf CheckBox_CheckedChanged
		AddHandler chkIsGrossProceeds.CheckedChanged, AddressOf CheckBox_CheckedChanged
		AddHandler chkIsNetProceeds.CheckedChanged, AddressOf CheckBox_CheckedChanged
		AddHandler chkIsCollectibles.CheckedChanged, AddressOf CheckBox_CheckedChanged
		AddHandler chkIsQOF.CheckedChanged, AddressOf CheckBox_CheckedChanged
		AddHandler chkIsFATCA.CheckedChanged, AddressOf CheckBox_CheckedChanged
		' These four boxes get a second handler after CheckBox_CheckedChanged. Handlers run in the
		' order attached, so BChange is set before the partner box is unchecked.
		AddHandler chkIsLongTerm.CheckedChanged, AddressOf CheckBox2And6_Checked
		AddHandler chkIsShortTerm.CheckedChanged, AddressOf CheckBox2And6_Checked
		AddHandler chkIsGrossProceeds.CheckedChanged, AddressOf CheckBox2And6_Checked
		AddHandler chkIsNetProceeds.CheckedChanged, AddressOf CheckBox2And6_Checked

		AddHandler txtAccountNumber.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtState1.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtState2.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtStateIdNo1.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtStateIdNo2.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtCUSIP.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtDateAcquired.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtDateSold.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtAmtProceeds.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtAmtCost.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtAmtMarketDiscount.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtAmtWashSales.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtAmtFederalTax.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtAmtCurrentClosedContract.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtAmtPriorOpenContract.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtAmtCurrentOpenContract.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtAmtAggregateProfit.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtAmtBartering.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtStateTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
		AddHandler txtStateTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged

		AddHandler txtState1.Leave, AddressOf StateBox_Leave
		AddHandler txtState2.Leave, AddressOf StateBox_Leave

		' Positive-only key filter for these boxes, including txtAmtCost. txtAmtCost is
		' nonetheless formatted on leave by AmtBox2_Leave, which shows negatives in parentheses.
		AddHandler txtAmtCost.KeyPress, AddressOf AmtBox_KeyPress
		AddHandler txtAmtMarketDiscount.KeyPress, AddressOf AmtBox_KeyPress
		AddHandler txtAmtWashSales.KeyPress, AddressOf AmtBox_KeyPress
		AddHandler txtAmtFederalTax.KeyPress, AddressOf AmtBox_KeyPress
		AddHandler txtAmtBartering.KeyPress, AddressOf AmtBox_KeyPress
		AddHandler txtStateTaxWithheld1.KeyPress, AddressOf AmtBox_KeyPress
		AddHandler txtStateTaxWithheld2.KeyPress, AddressOf AmtBox_KeyPress

		AddHandler txtAmtProceeds.KeyPress, AddressOf AmtBox_KeyPressNegative
		AddHandler txtAmtCurrentClosedContract.KeyPress, AddressOf AmtBox_KeyPressNegative
		AddHandler txtAmtPriorOpenContract.KeyPress, AddressOf AmtBox_KeyPressNegative
		AddHandler txtAmtCurrentOpenContract.KeyPress, AddressOf AmtBox_KeyPressNegative
		AddHandler txtAmtAggregateProfit.KeyPress, AddressOf AmtBox_KeyPressNegative

		' Proceeds, cost and the contract and aggregate-profit boxes use AmtBox2_Leave's
		' parenthesis formatting; the remaining amount boxes use AmtBox_Leave.
		AddHandler txtAmtProceeds.Leave, AddressOf AmtBox2_Leave
		AddHandler txtAmtCost.Leave, AddressOf AmtBox2_Leave
		AddHandler txtAmtMarketDiscount.Leave, AddressOf AmtBox_Leave
		AddHandler txtAmtWashSales.Leave, AddressOf AmtBox_Leave
		AddHandler txtAmtFederalTax.Leave, AddressOf AmtBox_Leave
		AddHandler txtAmtCurrentClosedContract.Leave, AddressOf AmtBox2_Leave
		AddHandler txtAmtPriorOpenContract.Leave, AddressOf AmtBox2_Leave
		AddHandler txtAmtCurrentOpenContract.Leave, AddressOf AmtBox2_Leave
		AddHandler txtAmtAggregateProfit.Leave, AddressOf AmtBox2_Leave
		AddHandler txtAmtBartering.Leave, AddressOf AmtBox_Leave
		AddHandler txtStateTaxWithheld1.Leave, AddressOf AmtBox_Leave
		AddHandler txtStateTaxWithheld2.Leave, AddressOf AmtBox_Leave

	End Sub

	' add combobox item 
	Private Sub LoadCbbData()
		' The combo shows the Value of each enum description entry and exposes its Key as
		' SelectedValue, which ComboBox_SelectedValueChanged compares with code letters.
		cbb8949.DataSource = EnumUtil.GetListEnumDescriptions(Of _99BCodesEnum)()
		cbb8949.DisplayMember = "Value"
		cbb8949.ValueMember = "Key"
	End Sub

	''' <summary>
	''' Date boxes accept only digits and backspace, so separators cannot be typed.
	''' </summary>
	Private Sub IrsForm1099BUC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDateAcquired.KeyPress, txtDateSold.KeyPress
		If Char.IsNumber(e.KeyChar) = False AndAlso e.KeyChar <> ControlChars.Back Then
			e.Handled = True
		End If
	End Sub

	''' <summary>
	''' Letters and backspace are accepted, as backspace is in the amount and date filters.
	''' </summary>
	Private Sub IrsForm1099BUC_KeyPressletter(sender As Object, e As KeyPressEventArgs) Handles txtState1.KeyPress, txtState2.KeyPress
		' check is letter or not
		If Char.IsLetter(e.KeyChar) = False AndAlso e.KeyChar <> ControlChars.Back Then
			e.Handled = True
		End If

	End Sub

	''' <summary>
	''' Opens the recipient editor from any payer or recipient field. When both the last-name and
	''' city/state/zip boxes are empty, it opens a dialog for a new recipient. Otherwise it edits
	''' the current recipient, then reloads the data and selects the same grid row again.
	''' </summary>
	Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtRecipientNameSuffix.Click,
	                                                                      txtRecipientNameLast.Click,
	                                                                      txtRecipientNameFirst.Click,
	                                                                      txtRecipientNameMiddleInitial.Click,
	                                                                      txtRecipientAddressLine2.Click,
	                                                                      txtRecipientAddressLine1.Click,
	                                                                      txtRecipientAddressCityStateZip.Click,
	                                                                      txtCompanyName.Click,
	                                                                      txtTaxpayerNo.Click
		Dim f = TryCast(ParentForm, DataList)
		' An empty TransId means the form sits in the not-ready grid; otherwise it is in the ready
		' grid. The current row index is stored so it can be selected again once
		' CollectingRecipients rebuilds the grids.
		If String.IsNullOrEmpty(Vm.TransId) Then
			If f.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
				_fillNum = 0
			Else
				_fillNum = f.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
			End If
		Else
			_readyFillNum = f.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
		End If
		If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso
		   String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
			' Passing Nothing for the recipient view model, with CheckSave set to "save", opens
			' the editor for a new recipient.
			Dim addNewForm = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing,
			                           Filer.EntityTypeEnum.F1099Recipient) With
															{
																.CheckSave = "save",
																.StartPosition = FormStartPosition.CenterParent
															}

			' Any result other than Cancel reloads the recipient lists, clears the payer and
			' recipient fields and disables this control.
			If addNewForm.ShowDialog() <> DialogResult.Cancel Then
				TryCast(ParentForm, DataList).CollectingRecipients()
				ResetPayerAndRecipientData()
				Enabled = False
			End If
			' Whatever the dialog result, CheckSave is switched to "return" before SaveData is
			' called. When SaveData returns no entries, the first not-ready row is selected, its
			' id from cell 0 becomes RecipientId, and that recipient is loaded into the form.
			addNewForm.CheckSave = "return"

			Dim recArr = addNewForm.SaveData()
			addNewForm.Dispose()
			If recArr.Count = 0 Then
				f.CollectingRecipients()
				If f.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
					f.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
					Dim selRowId As Object
					selRowId = f.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
					Vm.RecipientId = CInt(f.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value)
					f.dgvRecipFormsNotReadyForFiling.CurrentCell = f.dgvRecipFormsNotReadyForFiling.Item(1, 0)
					Vm.RetrieveRecipientData(selRowId, f.SelectedFiler.Id)
					FillData()
				End If
			End If
		Else
			' Builds a view model for the current RecipientId so the editor opens on the existing
			' recipient. After the editor closes, payer and recipient data are fetched again and
			' the form is refilled before the grids are rebuilt.
			Dim rVm As New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
			Dim recipientForm = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, rVm,
			                              Filer.EntityTypeEnum.F1099Recipient)
			recipientForm.ShowDialog()
			recipientForm.Dispose()
			Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
			Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)

			FillData()
			f.CollectingRecipients()
			' Selects the remembered row again, assuming its index is still valid after the
			' rebuild. In the ready grid it also reloads the recipient from that row's id and
			' refills the form.
			If String.IsNullOrEmpty(Vm.TransId) Then
				f.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
			Else
				f.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True
				f.dgvRecipFormsReadyForFiling.CurrentCell = f.dgvRecipFormsReadyForFiling.Item(1, _readyFillNum)
				Dim selRowId As Object
				selRowId = f.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
				Vm.RecipientId = CInt(f.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value)
				Vm.RetrieveRecipientData(selRowId, f.SelectedFiler.Id)
				FillData()
			End If
		End If
	End Sub
End Class
