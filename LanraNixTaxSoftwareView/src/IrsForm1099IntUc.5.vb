' Backs part of a Windows Forms control for entering a 1099-INT record. It copies the payer
' (filer) from the first row of the shared BaseIrsFormVm.DtFiler table into the current
' recipient's view model and into the payer text boxes. It also handles the void and corrected
' checkboxes, handing work to other members of the class and to the parent DataList form. The
' state-code handlers look up each typed state for the current payer through StateCodeVm, fill in
' the matching state ID, warn when a different ID is typed, and open the StateId dialog when the
' payer has no entry for that state.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099IntUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Reads only row 0 of DtFiler. When the table is empty, only a missing CurrRecipientVm is
    ''' created, and the payer boxes keep their old text. Any missing ParentFilerVm, EntityAddress
    ''' or Phone object is created just before its first use, so the later member assignments never
    ''' hit Nothing.
    ''' </summary>
    Private Sub FillPayerData()

        If Me.Vm.CurrRecipientVm Is Nothing Then
            Me.Vm.CurrRecipientVm = New RecipientVm
        End If
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Me.Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Me.Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If
            ' The view model and the text box both hold the value returned by
            ' DataEncryption.Decrypt, not the stored column text. The two CType calls to String do
            ' not change that value.
            Me.Vm.CurrRecipientVm.ParentFilerVm.TaxId = CType(CType(DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString), String), String)
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString
            Me.txtTaxpayerNo.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with one space, so an empty EntityName2 leaves a
            ' trailing space in the box.
            Me.txtFilerName.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            If Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            End If
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString
            Me.txtFilerAddressLine1.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString
            Me.txtFilerAddressLine2.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString
            Dim strCountry As String
            ' The code is compared after UCase, so "us" also counts as US. For a US address with
            ' City Austin, state TX and ZIP 78701, the line reads "Austin, TX 78701". For any
            ' other code it reads "City, ST , <GetCountry result>, postal".
            If UCase(Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                strCountry = ", " + Me.Vm.GetCountry(Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) + ", "
            Else
                strCountry = ""
            End If
            Me.txtFilerAddressCityStateZip.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City + ", " + Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince + " " + strCountry + Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            If Me.Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Me.Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            Me.Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString
            Me.txtFilerPhone.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Me.Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString
            ' CInt on the column text throws if filerId is empty or not numeric.
            Me.Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString)
        End If
    End Sub
    ''' <summary>
    ''' Clears only the recipient's name, federal number, address and company boxes. Payer, amount
    ''' and state fields keep their values.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        Me.txtRecipientNameFirst.Text = String.Empty
        Me.txtRecipientNameMiddleInitial.Text = String.Empty
        Me.txtRecipientNameLast.Text = String.Empty
        Me.txtRecipientNameSuffix.Text = String.Empty
        Me.txtFederalNum.Text = String.Empty
        Me.txtRecipientAddressLine1.Text = String.Empty
        Me.txtRecipientAddressLine2.Text = String.Empty
        Me.txtRecipientAddressCityStateZip.Text = String.Empty
        Me.txtCompanyName.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Acts only when the box becomes checked. Answering No unchecks it, which raises this event
    ''' again, but the Checked test stops a second prompt. Answering Yes deletes the record,
    ''' refreshes the recipient list on the parent DataList, resets the tax fields, clears BChange,
    ''' and disables this control and the Save button.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        If Me.chkIsVoid.Checked Then
            If MsgBox("Are you sure you want to delete this 1099-INT transaction?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "1099-INT") = MsgBoxResult.Yes Then
                Me.Delete()
                Dim dataListForm = TryCast(Me.ParentForm, DataList)
                dataListForm.CollectingRecipients()
                ResetTaxData()
                BChange = False
                dataListForm.IrsForm1099IntUc1.Enabled = False
                dataListForm.btnSave.Enabled = False
            Else
                Me.chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    Private Sub txtState2_Enter(sender As Object, e As EventArgs) Handles txtState2.Enter
        ' Shows the view model's second-state message only when both the first state code and its
        ' ID are already filled.
        If Me.txtState1.Text.Trim <> "" AndAlso Me.txtStateIDNo1.Text.Trim <> "" Then
            MsgBox(Vm.SecondStateDataMessage(), MsgBoxStyle.Critical, "1099-INT")
        End If

    End Sub

    Private Sub txtState1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtState1.KeyUp
        Dim objStateCode As New StateCodeVm
        ' Runs on every key release. When the payer has a row for the typed code, its first
        ' StateID overwrites whatever is in the ID box, and the lookup is queried a second time to
        ' read it.
        If objStateCode.GetStateByStateCode(Me.txtState1.Text, _payerId).Rows.Count > 0 Then
            Me.txtStateIDNo1.Text = objStateCode.GetStateByStateCode(Me.txtState1.Text, _payerId).Rows(0).Item("StateID").ToString.Trim
        End If
    End Sub

    Private Sub txtState2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtState2.KeyUp
        Dim objStateCode As New StateCodeVm
        If objStateCode.GetStateByStateCode(Me.txtState2.Text, _payerId).Rows.Count > 0 Then
            Me.txtStateIDNo2.Text = objStateCode.GetStateByStateCode(Me.txtState2.Text, _payerId).Rows(0).Item("StateID").ToString.Trim
        End If
    End Sub

    ''' <summary>
    ''' Checking the box resets the tax fields for a correction and shows CorrectMessage modally.
    ''' Unchecking reloads the tax data, but only for a record that already has a TransId.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If Me.chkIsCorrected.Checked Then
            Me.ResetTaxDataForCorrection()
            Dim objCorrectMessage As New CorrectMessage
            objCorrectMessage.ShowDialog(Me)
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then FillTaxData()
            Me.chkIsCorrected.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' A blank state code clears its ID. An unknown code is cleared and the StateId dialog opens
    ''' for this payer. The lookup is then run again on the box's current text.
    ''' </summary>
    Private Sub txtState1_Leave(sender As Object, e As EventArgs) Handles txtState1.Leave
        If Me.txtState1.Text.Trim = "" Then
            Me.txtStateIDNo1.Text = String.Empty
        Else
            Dim objStateCode As New StateCodeVm
            If objStateCode.GetStateByStateCode(Me.txtState1.Text, _payerId).Rows.Count = 0 Then
                MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
                Me.txtState1.Text = ""
                Dim objform As New StateId(_payerId)
                objform.ShowDialog(Me)
                objform.Dispose()
            End If
            ' Unlike the KeyUp handler, this fills the ID only when the box is still empty, so an
            ' ID the user typed is kept.
            If objStateCode.GetStateByStateCode(Me.txtState1.Text, _payerId).Rows.Count > 0 AndAlso Me.txtStateIDNo1.Text.Trim = "" Then
                Me.txtStateIDNo1.Text = objStateCode.GetStateByStateCode(Me.txtState1.Text, _payerId).Rows(0).Item("StateID").ToString.Trim
            End If
        End If
    End Sub

    Private Sub txtStateIdNo1_Leave(sender As Object, e As EventArgs) Handles txtStateIDNo1.Leave
        Dim objStateCode As New StateCodeVm

        ' Only warns; the typed ID stays. The non-short-circuit And evaluates both ID comparisons.
        ' The check runs even when the first state box is blank.
        If objStateCode.GetStateByStateCode(Me.txtState1.Text, _payerId).Rows.Count > 0 AndAlso (Me.txtStateIDNo1.Text.Trim <> "" And Me.txtStateIDNo1.Text.Trim <> objStateCode.GetStateByStateCode(Me.txtState1.Text, _payerId).Rows(0).Item("StateID").ToString.Trim) Then
            MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
        End If
    End Sub
    ''' <summary>
    ''' Same steps as the first-state Leave handler, applied to the second state and its ID box.
    ''' </summary>
    Private Sub txtState2_Leave(sender As Object, e As EventArgs) Handles txtState2.Leave
        If Me.txtState2.Text.Trim = "" Then
            Me.txtStateIDNo2.Text = String.Empty
        Else
            Dim objStateCode As New StateCodeVm
            If objStateCode.GetStateByStateCode(Me.txtState2.Text, _payerId).Rows.Count = 0 Then
                MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
                Me.txtState2.Text = ""
                Dim objform As New StateId(_payerId)
                objform.ShowDialog(Me)
                objform.Dispose()
            End If
            If objStateCode.GetStateByStateCode(Me.txtState2.Text, _payerId).Rows.Count > 0 AndAlso Me.txtStateIDNo2.Text.Trim = "" Then
                Me.txtStateIDNo2.Text = objStateCode.GetStateByStateCode(Me.txtState2.Text, _payerId).Rows(0).Item("StateID").ToString.Trim
            End If
        End If
    End Sub
    Private Sub txtStateId2_Leave(sender As Object, e As EventArgs) Handles txtStateIDNo2.Leave


        ' Compares the untrimmed text, so a state box holding only spaces still runs the lookup.
        If Me.txtState2.Text <> String.Empty Then
            Dim objStateCode As New StateCodeVm

            If objStateCode.GetStateByStateCode(Me.txtState2.Text, _payerId).Rows.Count > 0 AndAlso (Me.txtStateIDNo2.Text.Trim <> "" And Me.txtStateIDNo2.Text.Trim <> objStateCode.GetStateByStateCode(Me.txtState2.Text, _payerId).Rows(0).Item("StateID").ToString.Trim) Then
                MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
            End If
        End If
    End Sub


    Private Sub txtTaxExemptAndCUSIPNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTaxExemptAndCUSIPNo.KeyPress
        ' Only letters, digits and backspace get through. Char.IsLetterOrDigit also accepts
        ' non-ASCII letters and digits, and pasted text never passes through KeyPress.
        If Not Char.IsLetterOrDigit(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Panel27_Paint(sender As Object, e As PaintEventArgs) Handles Panel27.Paint

    End Sub

    Private Sub chkIsCorrected_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsCorrected.CheckedChanged

    End Sub

    Private Sub txtStateIDNo1_TextChanged(sender As Object, e As EventArgs) Handles txtStateIDNo1.TextChanged

    End Sub
End Class
