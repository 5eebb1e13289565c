' Fills the payer section of the W-2 control from the first filer row and mirrors each value into
' the current recipient's parent filer view model. It also handles voiding, which deletes the W-2
' after confirmation and refreshes the hosting DataList form. It manages two state code / state ID
' pairs: each code is looked up for the payer in _payerId, the dialog for building the payer's
' state list opens when the code has no entry, and the state filing checkboxes are enabled only
' for codes the validator accepts. The state handlers therefore rely on _payerId being set before
' the user edits the state fields.
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsFormw2Uc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Only Rows(0) of DtFiler is read. Any missing CurrRecipientVm, ParentFilerVm, EntityAddress
    ''' or Phone object is created before it is assigned to, so each property set has a target. When
    ''' the table is empty, the recipient view model may still be created, but no payer field or
    ''' text box is touched.
    ''' </summary>
    Private Sub FillPayerData()
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If

        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            ' TaxId is kept encrypted in the table and is decrypted before it reaches both the
            ' view model and txtFilerEIN.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = CStr(LanraNix.Utilities.DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString()))
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            txtFilerEIN.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with a single space, so an empty EntityName2 leaves a
            ' trailing space in the box.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Dim strContryName As String

            ' UCase makes "us" and "US" both count as domestic. For a domestic address nothing is
            ' added between state and postal code. Any other code inserts the country name wrapped
            ' in ", ". For example, city "X", state "Y", a non-US code and postal "Z" give "X, Y ,
            ' <country>, Z".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                strContryName = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                strContryName = ""
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & " " & strContryName & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfPayer").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfEmployer").ToString()
            ' CInt throws if the filerId column text is empty or not numeric.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())
        End If
    End Sub

    ''' <summary>
    ''' Clears only the recipient's identity and address boxes and leaves the payer section and
    ''' amounts as they are.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        txtRecipientSSN.Text = String.Empty
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Only the checked transition acts. Answering No unchecks the box, which raises this event
    ''' again, and that second call falls through without doing anything.
    ''' </summary>
    Private Sub cbIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles cbIsVoid.CheckedChanged
        If cbIsVoid.Checked Then
            If MsgBox("Are you sure you want to delete this W-2 transaction?", vbYesNo + MsgBoxStyle.Critical, "W-2") = MsgBoxResult.Yes Then
                Vm.CurrFilerId = _payerId
                Delete()
                ' After the delete, the parent DataList rebuilds its recipient list, the tax
                ' fields are cleared, and BChange is reset. The W-2 control and the Save button on
                ' the form are then disabled.
                Dim f = TryCast(Me.ParentForm, DataList)
                f.CollectingRecipients()
                ResetTaxData()
                BChange = False
                f.ucIrsFormW2.Enabled = False
                f.btnSave.Enabled = False
            Else
                cbIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' The lookup runs on every key release. When a match is found the query runs a second time and
    ''' overwrites the state ID. The checkboxes are re-evaluated even without a match, so erasing
    ''' the code disables and unchecks filing.
    ''' </summary>
    Private Sub txtStateCode1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStateCode1.KeyUp
        Dim stateCode = New ViewModel.StateCodeVm
        If stateCode.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 Then
            txtStateId1.Text = stateCode.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString.Trim
        End If
        EnabledStateDirectForW2()
    End Sub

    Private Sub txtStateCode2_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStateCode2.KeyUp
        Dim stateCode = New ViewModel.StateCodeVm
        If stateCode.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 Then
            txtStateId2.Text = stateCode.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString.Trim
        End If
        EnabledStateDirectForW2()
    End Sub

    ''' <summary>
    ''' An empty code clears its ID. For an unknown code, the code is blanked and the StateId dialog
    ''' opens modally for this payer. After it closes, the lookup runs again on the now-blank code.
    ''' An ID is filled only when the ID box is blank, so a value the user typed is kept and is then
    ''' checked by txtStateId1_Leave.
    ''' </summary>
    Private Sub txtStateCode1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStateCode1.Leave
        If txtStateCode1.Text.Trim = "" Then
            txtStateId1.Text = String.Empty
        Else
            Dim stateCode = New ViewModel.StateCodeVm
            If stateCode.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count = 0 Then
                MsgBox("Please create State Id list for this payer in the State ID form.", vbInformation + vbOKOnly, "State ID List")
                txtStateCode1.Text = ""
                Dim frmState As New StateId(_payerId)
                frmState.ShowDialog(Me)
                frmState.Dispose()
            End If
            If stateCode.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 AndAlso txtStateId1.Text.Trim = "" Then
                txtStateId1.Text = stateCode.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString.Trim
            End If
            EnabledStateDirectForW2()
        End If
    End Sub

    ''' <summary>
    ''' This handler only warns when the typed ID differs from the one stored for the code. The box
    ''' keeps the typed value either way.
    ''' </summary>
    Private Sub txtStateId1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStateId1.Leave
        Dim stateCode = New ViewModel.StateCodeVm
        If stateCode.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 AndAlso (txtStateId1.Text.Trim <> "" And txtStateId1.Text.Trim <> stateCode.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString.Trim) Then
            MsgBox("Please use the same State ID for this state.", vbExclamation + vbOKOnly, "State ID")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors txtStateCode1_Leave for the second state pair, including the dialog and the rule
    ''' that an existing ID is not overwritten.
    ''' </summary>
    Private Sub txtStateCode2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStateCode2.Leave
        If txtStateCode2.Text.Trim = "" Then
            txtStateId2.Text = String.Empty
        Else
            Dim stateCode = New ViewModel.StateCodeVm
            If stateCode.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count = 0 Then
                MsgBox("Please create State Id list for this payer in the State ID form.", vbInformation + vbOKOnly, "State ID List")
                txtStateCode2.Text = ""
                Dim frmState As New StateId(_payerId)
                frmState.ShowDialog(Me)
                frmState.Dispose()
            End If
            If stateCode.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 AndAlso txtStateId2.Text.Trim = "" Then
                txtStateId2.Text = stateCode.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString.Trim
            End If
            EnabledStateDirectForW2()
        End If
    End Sub

    ''' <summary>
    ''' Makes the same mismatch check as txtStateId1_Leave, but skips it when the second state code
    ''' is empty.
    ''' </summary>
    Private Sub txtStateId2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStateId2.Leave
        If txtStateCode2.Text <> String.Empty Then
            Dim stateCode = New ViewModel.StateCodeVm
            If stateCode.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 AndAlso (txtStateId2.Text.Trim <> "" And txtStateId2.Text.Trim <> stateCode.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString.Trim) Then
                MsgBox("Please use the same State ID for this state.", vbExclamation + vbOKOnly, "State ID")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each checkbox is driven by its own state code, uppercased before validation. A rejected
    ''' state is unchecked before it is disabled, so a disabled box is never left checked.
    ''' </summary>
    Private Sub EnabledStateDirectForW2()
        Dim stateFilingDirect = New RecipientAndFilerValidator()
        If stateFilingDirect.StateFilingDirectForW2(UCase(txtStateCode1.Text)) Then
            chkStateFiling1.Enabled = True
        Else
            chkStateFiling1.CheckState = CheckState.Unchecked
            chkStateFiling1.Enabled = False
        End If

        If stateFilingDirect.StateFilingDirectForW2(UCase(txtStateCode2.Text)) Then
            chkStateFiling2.Enabled = True
        Else
            chkStateFiling2.CheckState = CheckState.Unchecked
            chkStateFiling2.Enabled = False
        End If
    End Sub

    Private Sub txtWages_TextChanged(sender As Object, e As EventArgs) Handles txtWages.TextChanged

    End Sub

    Private Sub txtStateCode1_TextChanged(sender As Object, e As EventArgs) Handles txtStateCode1.TextChanged

    End Sub
End Class
