' Shows and edits W-2G entries for one payer on a user control. FillPayerData copies the first row
' of the shared filer table into the current recipient's parent filer view model, then onto the
' payer text boxes. The void checkbox deletes the entry once the user confirms, refreshes the
' parent DataList's recipient list and disables editing. The correction checkbox swaps between
' cleared and reloaded tax data. The state name and state ID boxes are checked against the payer's
' state list through StateCodeVm lookups keyed by _payerId.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.Enums

Partial Public Class IrsFormW2GUc
    Inherits UserControl


    ''' <summary>
    ''' Creates the recipient, filer, address and phone objects only when they are Nothing, so the
    ''' assignments below never hit a null object. Only row 0 of the filer table is read. When the
    ''' table has no rows, the view model and the payer boxes keep their old values.
    ''' </summary>
    Private Sub FillPayerData()

        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then

            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            ' The column value goes through its string form, so a value CBool cannot parse throws
            ' InvalidCastException.
            Vm.CurrRecipientVm.ParentFilerVm.IsTaxIdSsn = CBool(BaseIrsFormVm.DtFiler.Rows(0)("IsTaxIdSSN").ToString())
            ' Id gets the Id column here but is set again from filerId at the end of this method,
            ' so the Id that remains is filerId.
            Vm.CurrRecipientVm.ParentFilerVm.BusinessEntityId = CInt(BaseIrsFormVm.DtFiler.Rows(0)("Id").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("Id").ToString())
            ' The stored tax ID is decrypted before it goes into the view model, so txtFederalNum
            ' shows the plain value.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString)
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfPayer").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfEmployer").ToString()

            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            txtFilerName1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1
            txtFilerName2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1.ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2.ToString()
            Dim filerCountry As String
            ' The comparison ignores case. With a code of "us", City "Austin", state "TX" and zip
            ' "73301", the box reads "Austin, TX 73301". With any other code, the name from
            ' GetCountry goes between state and zip, with commas on both sides.
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                filerCountry = ", " + Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) + ", "
            Else
                filerCountry = " "
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City + ", " + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince + filerCountry + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number.ToString()
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            ' Runs after the boxes are filled, so the Id that remains on the filer is the filerId
            ' column rather than the Id column read above.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())
        End If


    End Sub


    ''' <summary>
    ''' Clears only the recipient's name, tax ID and address boxes. Payer boxes and amounts stay as
    ''' they are.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()

        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtWindowTaxId.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Only the checking direction acts; unchecking does nothing. When the user confirms, the order
    ''' is: delete the entry, rebuild the parent's recipient list, clear the tax boxes, clear
    ''' BChange, then disable this control and the parent's Save button.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        If chkIsVoid.Checked Then
            If MsgBox("Are you sure you want to delete this W-2G transaction?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "W-2G") = MsgBoxResult.Yes Then
                Delete()
                Dim myform As DataList = TryCast(Me.ParentForm, DataList)
                myform.CollectingRecipients()
                ResetTaxData()
                BChange = False
                myform.IrsFormW2GUc1.Enabled = False
                myform.btnSave.Enabled = False
            Else
                ' Unchecking raises CheckedChanged again, but Checked is now False, so the handler
                ' returns without showing a second prompt.
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only for text boxes attached with AddHandler.
    ''' Commas are stripped before formatting, so "1,234.5" goes to FormatNumber as "1234.5". The
    ''' 16-character limit applies only to later typing.
    ''' </summary>
    Private Sub AmtBox2_Leave(sender As Object, e As EventArgs)
        Dim tb As TextBox = CType(sender, TextBox)
        Dim amount As String = tb.Text
        tb.MaxLength = 16
        amount = Replace(amount, ",", String.Empty)
        tb.Text = ValidationList.FormatNumber(amount, True)
    End Sub

    ''' <summary>
    ''' Runs on every key release. When the typed code matches, it overwrites the state ID with the
    ''' trimmed StateID of the first matching row, and the lookup runs a second time to read it.
    ''' </summary>
    Private Sub txtStateName_KeyUp(sender As Object, e As KeyEventArgs) Handles txtStateName.KeyUp
        Dim stateCodeVm As New StateCodeVm
        If stateCodeVm.GetStateByStateCode(txtStateName.Text, _payerId).Rows.Count > 0 Then
            txtStateId.Text = stateCodeVm.GetStateByStateCode(txtStateName.Text, _payerId).Rows(0).Item("StateID").ToString().Trim
        End If
    End Sub
    Private Sub txtStateName_TextChanged(sender As Object, e As EventArgs) Handles txtStateName.TextChanged

    End Sub
    ''' <summary>
    ''' A blank state name also clears the ID. When the payer has no entry for the state, the name
    ''' is cleared and the StateId dialog opens modally for that payer, then is disposed.
    ''' </summary>
    Private Sub txtStateName_Leave(sender As Object, e As EventArgs) Handles txtStateName.Leave
        If txtStateName.Text.Trim() = "" Then
            txtStateId.Text = String.Empty
            Return
        End If
        Dim stateCodeVm As New StateCodeVm
        If stateCodeVm.GetStateByStateCode(txtStateName.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
            txtStateName.Text = ""
            Dim stateId As New StateId(_payerId)
            stateId.ShowDialog(Me)
            stateId.Dispose()
        End If
        ' Fills the ID only if the ID box is empty, so an ID the user typed is kept. KeyUp, by
        ' contrast, always overwrites it.
        If stateCodeVm.GetStateByStateCode(txtStateName.Text, _payerId).Rows.Count > 0 Then
            If txtStateId.Text.Trim() = "" Then
                txtStateId.Text = stateCodeVm.GetStateByStateCode(txtStateName.Text, _payerId).Rows(0).Item("StateID").ToString().Trim
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only warns about a mismatched ID and leaves the text unchanged. A blank ID, or a state with
    ''' no stored entry, produces no message.
    ''' </summary>
    Private Sub txtStateId_Leave(sender As Object, e As EventArgs) Handles txtStateId.Leave
        Dim stateCodeVm As New StateCodeVm
        If stateCodeVm.GetStateByStateCode(txtStateName.Text, _payerId).Rows.Count > 0 Then
            If txtStateId.Text.Trim() <> "" And txtStateId.Text.Trim() <> stateCodeVm.GetStateByStateCode(txtStateName.Text, _payerId).Rows(0).Item("StateID").ToString().Trim() Then
                MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
            End If
        End If
    End Sub

    Private Sub txtWindowTaxId_TextChanged(sender As Object, e As EventArgs) Handles txtWindowTaxId.TextChanged

    End Sub

    Private Sub chkIsCorrected_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsCorrected.CheckedChanged

    End Sub

    ''' <summary>
    ''' By the time Click fires, Checked already holds its new value. Checking clears the tax data
    ''' for a correction. Unchecking reloads the saved data only when a transaction ID exists, then
    ''' sets the box to unchecked.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub txtAmtReportWinnings_TextChanged(sender As Object, e As EventArgs) Handles txtAmtReportWinnings.TextChanged

    End Sub

    Private Sub txtTypeWager_TextChanged(sender As Object, e As EventArgs) Handles txtTypeWager.TextChanged

    End Sub

    Private Sub txtRecipientNameLast_TextChanged(sender As Object, e As EventArgs) Handles txtRecipientNameLast.TextChanged

    End Sub

    Private Sub txtAmtFederalTax_TextChanged(sender As Object, e As EventArgs) Handles txtAmtFederalTax.TextChanged

    End Sub
End Class
