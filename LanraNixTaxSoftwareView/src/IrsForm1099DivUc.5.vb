' Partial class of a Windows Forms user control for a 1099-DIV entry form. FillPayerData copies
' the first row of the shared filer table BaseIrsFormVm.DtFiler into the filer view model attached
' to Vm.CurrRecipientVm, and mirrors those values into the payer text boxes. The event handlers
' void or correct the current transaction and keep the two state code boxes paired with state IDs
' looked up per payer (_payerId) through StateCodeVm. Voiding works with the parent DataList form:
' it refreshes that form's recipients and then disables both this control and its Save button.
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsForm1099DivUc
    Inherits System.Windows.Forms.UserControl


#Region "Private functions"


    ''' <summary>
    ''' Only row 0 of DtFiler is read; with an empty table nothing is filled, but Vm.CurrRecipientVm
    ''' is still created if it was missing. Each nested view model (ParentFilerVm, EntityAddress,
    ''' Phone) is created only when absent, so an existing object is overwritten field by field, not
    ''' replaced.
    ''' </summary>
    Private Sub FillPayerData()
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If

        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If

            ' TaxId is held encrypted in the filer table and decrypted before it is stored and
            ' displayed.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with one space, so an empty EntityName2 leaves a
            ' trailing space.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Dim country As String
            ' UCase makes the test case-insensitive, so "us" also counts as domestic and shows no
            ' country.
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) = "US" Then
                country = ""
            Else
                country = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            End If
            ' For example, City "Austin", state "TX", code "US", postal "78701" gives "Austin, TX
            ' 78701"; a non-US code inserts the name from Vm.GetCountry between ", " pairs, as in
            ' "City, ST , Name, Zip".
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City + ", " + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince + " " & country & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString
            ' The filerId text goes through CInt, which raises an exception if the value is not
            ' numeric.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())
        End If
    End Sub

    ''' <summary>
    ''' Clears only the recipient identity and address boxes; payer fields, state fields and amounts
    ''' keep their values.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtFederalNum.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
        txtCompanyName.Text = String.Empty
    End Sub

#End Region

#Region "Tax Related"

    ''' <summary>
    ''' Checking Void asks for confirmation; on Yes the transaction is deleted, the parent DataList
    ''' reloads its recipients, the tax fields are cleared and the form is disabled until another
    ''' record is chosen.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) _
                                     Handles chkIsVoid.CheckedChanged
        If chkIsVoid.Checked Then
            Dim result As MsgBoxResult = MsgBox("Are you sure you want to delete this 1099-DIV transaction?",
                                       MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "1099-DIV")


            If result = MsgBoxResult.Yes Then
                Delete()
                ' ParentForm is cast to DataList because the refresh and disabling below act on
                ' that form's members.
                Dim dataListForm As DataList = TryCast(ParentForm, DataList)
                dataListForm.CollectingRecipients()
                ResetTaxData()
                BChange = False
                dataListForm.IrsForm1099DivUc1.Enabled = False
                dataListForm.btnSave.Enabled = False
            Else
                ' Unchecking when the user declines raises CheckedChanged again, but with Checked
                ' False the prompt is not repeated.
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    Private Sub txtState2_Enter(sender As Object, e As EventArgs) _
                     Handles txtState2.Enter
        ' The message from Vm.SecondStateDataMessage appears each time focus enters the second
        ' state box while state 1 and its ID are both filled.
        If Not txtState1.Text.Trim() = "" Then
            If Not txtStateIDNo1.Text.Trim() = "" Then
                MsgBox(Vm.SecondStateDataMessage(), MsgBoxStyle.Critical, "1099-DIV")
            End If
        End If
    End Sub

    Private Sub txtState1_KeyUp(sender As Object, e As KeyEventArgs) _
                 Handles txtState1.KeyUp
        ' On each key release the typed code is looked up for this payer; when found, its StateID
        ' overwrites txtStateIDNo1 even if the user had typed a different ID.
        Dim stateCodes As New StateCodeVm()
        If stateCodes.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
            txtStateIDNo1.Text = stateCodes.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub

    Private Sub txtState2_KeyUp(sender As Object, e As KeyEventArgs) _
             Handles txtState2.KeyUp
        ' Same lookup as for state 1, applied to the second state pair.
        Dim stateCodes As New StateCodeVm()
        If stateCodes.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
            txtStateIDNo2.Text = stateCodes.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub


    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) _
                                     Handles chkIsCorrected.Click
        ' Handled on Click rather than CheckedChanged, so only a user click reaches this code;
        ' Checked already holds the new state. Checking clears the data for a correction and shows
        ' the CorrectMessage dialog; unchecking reloads the saved tax data when a transaction id
        ' exists.
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
            Dim frm As New CorrectMessage
            frm.ShowDialog(Me)
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.Checked = False
        End If
    End Sub


    Private Sub txtState1_Leave(sender As Object, e As EventArgs) _
               Handles txtState1.Leave
        ' Blanking the state code also blanks its ID so the pair stays consistent.
        If txtState1.Text.Trim() = "" Then
            txtStateIDNo1.Text = String.Empty
        Else
            Dim stateCodes As New StateCodeVm()
            ' An unknown code for this payer clears the box and opens the StateId dialog modally
            ' so the payer's state ID list can be created; the dialog is disposed once it closes.
            If stateCodes.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count = 0 Then
                MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
                txtState1.Text = ""
                Dim objStateId As New StateId(_payerId)
                objStateId.ShowDialog(Me)
                objStateId.Dispose()

            End If

            If stateCodes.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
                ' Unlike the KeyUp handler, the ID is filled only when the box is empty, so an ID
                ' already entered is kept.
                If txtStateIDNo1.Text.Trim() = "" Then
                    txtStateIDNo1.Text = stateCodes.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString().Trim()
                End If
            End If
        End If
    End Sub

    Private Sub txtState2_Leave(sender As Object, e As EventArgs) _
               Handles txtState2.Leave
        ' Same rules as the state 1 Leave handler, applied to the second state pair.
        If txtState2.Text.Trim() = "" Then
            txtStateIDNo2.Text = String.Empty
        Else
            Dim stateCodes As New StateCodeVm()
            If stateCodes.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count = 0 Then
                MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
                txtState2.Text = ""
                Dim objStateId As New StateId(_payerId)
                objStateId.ShowDialog(Me)
                objStateId.Dispose()

            End If

            If stateCodes.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
                If txtStateIDNo2.Text.Trim() = "" Then
                    txtStateIDNo2.Text = stateCodes.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString().Trim()
                End If

            End If
        End If
    End Sub

    Private Sub txtStateId2_Leave(sender As Object, e As EventArgs) _
              Handles txtStateIDNo2.Leave
        If txtState2.Text <> String.Empty Then
            Dim stateCodes As New StateCodeVm()
            ' When state 2 is known for this payer, a non-empty ID that differs from the stored
            ' StateID (compared after trimming) only triggers a warning; the entered value is left
            ' in place.
            If stateCodes.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
                If Not txtStateIDNo2.Text.Trim() = "" And
                   Not txtStateIDNo2.Text.Trim() = stateCodes.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString().Trim() Then
                    MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) _
             Handles txtAccountNumber.Leave
        ' An empty account number is left as is; otherwise the text is replaced with the result of
        ' StringUtil.AlphaNumericOnly.
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = StringUtil.AlphaNumericOnly(txtAccountNumber.Text)
        End If
    End Sub


#End Region


    Private Sub txtStateIDNo2_TextChanged(sender As Object, e As EventArgs) _
              Handles txtStateIDNo2.TextChanged

    End Sub

    Private Sub chkIsCorrected_CheckedChanged(sender As Object, e As EventArgs) _
                Handles chkIsCorrected.CheckedChanged

    End Sub

    Private Sub txtState1_TextChanged(sender As Object, e As EventArgs) _
               Handles txtState1.TextChanged

    End Sub

End Class
