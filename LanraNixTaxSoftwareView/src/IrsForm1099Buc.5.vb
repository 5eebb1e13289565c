' Event handlers for a 1099-B entry control: clicking any payer box opens a Filer dialog and then
' either resets the form for a new recipient or reloads payer and recipient data. The date boxes
' show a gray "MM/DD/YYYY" placeholder and insert slashes as digits are typed. Other handlers void
' the transaction after confirmation, look up each state's ID for the current payer, switch tax
' data in or out of correction mode, and strip the account number. State is shared through fields:
' KeyDown stores the last key in _changeCode for the KeyUp handlers, and SetNewViewModelByBtn
' stores the filer in _payerId for every state lookup.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099Buc
    Inherits System.Windows.Forms.UserControl

#Region "Events"

    ''' <summary>
    ''' Shows the payer's Filer dialog modally, then refreshes from the store. If both the recipient
    ''' first name and the company name are empty, the form is treated as a new entry and reset for
    ''' that filer. Otherwise, payer and recipient rows are re-read and FillData redraws everything.
    ''' Vm.CurrRecipientVm and its ParentFilerVm must already be set.
    ''' </summary>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles txtFilerName.Click, txtFilerAddressLine1.Click, txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click, txtFederalNum.Click
        Dim payerVm As New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)

        Dim payerForm As New Filer(_currMdiHostVm, payerVm, Nothing, Filer.EntityTypeEnum.FFiler)
        ' Both combo boxes are bound to Key/Value lists of their enum descriptions before GetData
        ' fills the dialog.
        payerForm.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        payerForm.cboKindOfPayer.DisplayMember = "Value"
        payerForm.cboKindOfPayer.ValueMember = "Key"
        payerForm.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        payerForm.cboKindOfEmployer.DisplayMember = "Value"
        payerForm.cboKindOfEmployer.ValueMember = "Key"

        payerForm.GetData()
        payerForm.StartPosition = FormStartPosition.CenterParent

        payerForm.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        payerForm.Dispose()
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub

    ''' <summary>
    ''' Loads the filer's rows into BaseIrsFormVm.DtFiler, shows them, and clears the recipient and
    ''' tax fields for a new entry. The filer is passed ByRef but never assigned, so the caller's
    ''' variable does not change. Its value becomes _payerId, which all state lookups use.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)

        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        txtDateSold.Text = "MM/DD/YYYY"
        ' The color is set after the text on purpose. The TextChanged handler on txtDateSold turns
        ' any non-empty text black, so reversing these two lines would show the placeholder in
        ' black.
        txtDateSold.ForeColor = Color.Gray
        txtDateAcquired.Text = "MM/DD/YYYY"
        txtDateAcquired.ForeColor = Color.Gray
        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the first DtFiler row into ParentFilerVm, creating the recipient, filer, address and
    ''' phone objects if they are missing, and mirrors the values into the payer boxes. When the
    ''' table has no rows, nothing changes. TaxId is stored and shown in decrypted form.
    ''' </summary>
    Private Sub FillPayerData()
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then

            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0).Item("TaxId").ToString)
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName2").ToString

            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with a space, so an empty EntityName2 leaves a
            ' trailing space.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine1").ToString

            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine2").ToString
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCity").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCountryCode").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressPostalCode").ToString

            ' The country name is added only when the code is not "US", compared
            ' case-insensitively through UCase. Example: "us" gives "Austin, TX 78701", while a
            ' non-US code gives "City, ST , <GetCountry name>, Postal".
            Dim strCountry = If(UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US",
                                ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", ",
                                "")

            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " &
                                               Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & " " &
                                               strCountry & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0).Item("Phone").ToString
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0).Item("CompContactName").ToString
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0).Item("filerId").ToString
        End If
    End Sub

    ''' <summary>
    ''' Clears only the recipient boxes. Tax fields are cleared separately by ResetTaxData.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        'New Recipient
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
        txtCompanyName.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Runs on both KeyUp and TextChanged. When the last key was not Backspace and the text has 2
    ''' or 4 non-slash characters, it appends "/" and moves the caret to the end. Typing "03" gives
    ''' "03/", and then "15" gives "03/15/". The appended slash raises TextChanged again, but the
    ''' text now ends in "/", so nothing more is added. Skipping Backspace lets the user delete a
    ''' slash.
    ''' </summary>
    Private Sub txtDateSold_KeyUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateSold.KeyUp, txtDateSold.TextChanged
        If _changeCode <> Keys.Back And Not String.IsNullOrEmpty(sender.text) Then
            sender.ForeColor = Color.Black
            If Replace(sender.text, "/", "").Length = 2 Or Replace(sender.text, "/", "").Length = 4 Then
                If sender.text.Substring(sender.text.Length - 1) = "/" = False Then
                    sender.Text += "/"
                    sender.SelectionStart = Len(sender.Text)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records the key for the KeyUp/TextChanged handler, which runs after it. The same field is
    ''' shared with txtDateAcquired.
    ''' </summary>
    Private Sub txtDateSold_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtDateSold.KeyDown
        _changeCode = e.KeyCode
    End Sub
    'for save the date format
    Private Sub txtDateSold_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateSold.Click
        ' The first click removes the placeholder so typing starts on an empty box.
        If sender.text = "MM/DD/YYYY" Then
            sender.text = ""
            sender.ForeColor = Color.Black
        Else
            txtDateSold.ForeColor = Color.Black
        End If
    End Sub

#End Region

#Region "Void"

    ''' <summary>
    ''' Deletes only after a Yes answer. It then refreshes the parent list, clears the tax fields,
    ''' and disables this control and the parent's Save button. ParentForm must be a DataList here.
    ''' On No, the box is unchecked, which raises this event again with Checked false, so that
    ''' second call does nothing.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsVoid.CheckedChanged
        If chkIsVoid.Checked Then
            If MsgBox("Are you sure you want to delete this 1099-B transaction?", MsgBoxStyle.Critical +
                                      MsgBoxStyle.YesNo, "1099-B") = MsgBoxResult.Yes Then

                Delete()

                Dim form As DataList = TryCast(ParentForm, DataList)
                form.CollectingRecipients()
                ResetTaxData()
                BChange = False
                form.IrsForm1099Buc1.Enabled = False
                form.btnSave.Enabled = False
            Else
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If

    End Sub

#End Region

#Region "State Handling"


    ''' <summary>
    ''' Warns on entering the second state when the first state and its ID are both filled. The
    ''' message text comes from Vm.
    ''' </summary>
    Private Sub txtState2_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtState2.Enter

        If txtState1.Text.Trim() <> "" AndAlso txtStateIdNo1.Text.Trim() <> "" Then
            MsgBox(Vm.SecondStateDataMessage(), MsgBoxStyle.Critical, "1099-B")
        End If

    End Sub

    ''' <summary>
    ''' An empty state also clears its ID. When the payer has no State ID entry for the code, the
    ''' state is cleared and the StateId dialog opens so the list can be built. The lookup is then
    ''' repeated. The ID is filled from the stored row only if the box is empty, so a typed ID is
    ''' kept, and txtStateIdNo1_Leave warns on a mismatch.
    ''' </summary>
    Private Sub txtState1_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtState1.Leave
        If txtState1.Text.Trim() = "" Then
            txtStateIdNo1.Text = String.Empty
            Return
        End If
        Dim stateVm As New StateCodeVm()
        If stateVm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
            txtState1.Text = "" 'Force user to select a state after filling the state ID list
            Dim frmState As New StateId(_payerId)
            frmState.ShowDialog(Me)
            frmState.Dispose()
        End If

        If stateVm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
            If txtStateIdNo1.Text.Trim() = "" Then
                txtStateIdNo1.Text = stateVm.GetStateByStateCode(txtState1.Text, _payerId).Rows(0).Item("StateID").ToString().Trim()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Only warns; the text is kept. Because "And" does not short-circuit, the second lookup runs
    ''' even when the ID box is empty. Both sides are compared after trimming.
    ''' </summary>
    Private Sub txtStateIdNo1_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtStateIdNo1.Leave
        Dim stateVm As New StateCodeVm()
        If stateVm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
            If txtStateIdNo1.Text.Trim() <> "" And txtStateIdNo1.Text.Trim() <> stateVm.GetStateByStateCode(txtState1.Text, _payerId).Rows(0).Item("StateID").ToString().Trim() Then
                MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
            End If
        End If
    End Sub


    ''' <summary>
    ''' The same flow as txtState1_Leave, applied to the second state and ID pair.
    ''' </summary>
    Private Sub txtState2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtState2.Leave
        If txtState2.Text.Trim() = "" Then
            txtStateIdNo2.Text = String.Empty
            Return
        End If
        Dim stateVm As New StateCodeVm()
        If stateVm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
            txtState2.Text = "" 'Force user to select a state after filling the state ID list
            Dim frmState As New StateId(_payerId)
            frmState.ShowDialog(Me)
            frmState.Dispose()
        End If

        If stateVm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
            If txtStateIdNo2.Text.Trim() = "" Then
                txtStateIdNo2.Text = stateVm.GetStateByStateCode(txtState2.Text, _payerId).Rows(0).Item("StateID").ToString().Trim()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Skipped when the second state is exactly empty, since there is then no stored ID to compare
    ''' against.
    ''' </summary>
    Private Sub txtStateId2_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtStateIdNo2.Leave
        If Not txtState2.Text = String.Empty Then
            Dim stateVm As New StateCodeVm()
            If stateVm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
                If txtStateIdNo2.Text.Trim() <> "" And txtStateIdNo2.Text.Trim() <> stateVm.GetStateByStateCode(txtState2.Text, _payerId).Rows(0).Item("StateID").ToString().Trim() Then
                    MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
                End If
            End If
        End If

    End Sub

#End Region

#Region "Correct"

    ''' <summary>
    ''' Checking the box clears tax data for a correction and shows the CorrectMessage dialog.
    ''' Unchecking it restores the saved tax data, but only when the record has a TransId, meaning
    ''' it was saved before.
    ''' </summary>
    Private Sub chkIsCorrected_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
            Dim form As CorrectMessage = New CorrectMessage()
            form.ShowDialog(Me)
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.Checked = False
        End If
    End Sub

#End Region


#Region "Date Format"

    ''' <summary>
    ''' The same slash insertion as txtDateSold, but it handles KeyUp only, so text set from code is
    ''' not recolored.
    ''' </summary>
    Private Sub txtDateAcquired_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDateAcquired.KeyUp
        If _changeCode <> Keys.Back And Not String.IsNullOrEmpty(sender.text) Then
            sender.ForeColor = Color.Black
            If Replace(sender.text, "/", "").Length = 2 Or Replace(sender.text, "/", "").Length = 4 Then
                If sender.text.Substring(sender.text.Length - 1) = "/" = False Then
                    sender.Text += "/"
                    sender.SelectionStart = Len(sender.Text)
                End If
            End If
        End If
    End Sub
    Private Sub txtDateAcquired_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtDateAcquired.KeyDown
        _changeCode = e.KeyCode
    End Sub
    'for save the date format
    Private Sub txtDateAcquired_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateAcquired.Click
        If sender.text = "MM/DD/YYYY" Then
            sender.text = ""
            sender.ForeColor = Color.Black
        Else
            txtDateAcquired.ForeColor = Color.Black
        End If
    End Sub


#End Region

#Region "Account Normalize"
    ''' <summary>
    ''' Strips the account number down to letters and digits when focus leaves. An empty box is left
    ''' as it is.
    ''' </summary>
    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = StringUtil.AlphaNumericOnly(txtAccountNumber.Text)
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Tabbing into the box clears the placeholder in the same way a click does.
    ''' </summary>
    Private Sub txtDateAcquired_Enter(sender As Object, e As EventArgs) Handles txtDateAcquired.Enter
        'for save the date format
        If sender.text = "MM/DD/YYYY" Then
            sender.text = ""
            sender.ForeColor = Color.Black
        Else
            txtDateAcquired.ForeColor = Color.Black
        End If
    End Sub


End Class
