' Part of a WinForms user control for 1099-OID entry. It copies the first filer row of the shared
' BaseIrsFormVm.DtFiler into the current recipient view model and the payer text boxes. It also
' clears recipient boxes, handles the void and corrected check boxes, and keeps the two state code
' / state ID pairs in line with a per-payer list. That list is read through
' StateCodeVm.GetStateByStateCode using _payerId. The Leave handlers fill or check an ID, and a
' missing list sends the user to the StateId dialog.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms
Imports LanraNix.Utilities

Partial Public Class IrsForm1099OidUc
    Inherits UserControl

    ''' <summary>
    ''' These boxes are declared WithEvents so the Handles clauses below can attach to txtState1,
    ''' txtState2, txtStateIDNo1 and txtStateIDNo2.
    ''' </summary>
    Public WithEvents txtRecipientAddressCityStateZip As TextBox
    Public WithEvents txtFederalNum As TextBox
    Public WithEvents txtFilerName As TextBox
    Public WithEvents txtFilerAddressLine1 As TextBox
    Public WithEvents txtFilerAddressLine2 As TextBox
    Public WithEvents txtFilerAddressCityStateZip As TextBox
    Public WithEvents txtFilerPhone As TextBox
    Public WithEvents txtState2 As TextBox
    Public WithEvents txtState1 As TextBox
    Public WithEvents txtStateIDNo2 As TextBox
    Public WithEvents txtStateIDNo1 As TextBox

    ''' <summary>
    ''' Only row 0 of DtFiler is read. An empty table leaves everything alone except creating
    ''' CurrRecipientVm when it is Nothing. Nested filer, address and phone objects are created only
    ''' when missing, so existing instances are overwritten field by field rather than replaced.
    ''' </summary>
    Private Sub FillPayerData()

        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            ' The stored TaxId is decrypted before it is kept, so both the view model and
            ' txtTaxpayerNo hold the readable value.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString)
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString

            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two names are always joined by a space, so an empty EntityName2 leaves a
            ' trailing space in the box.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Dim sCountryCode As String
            ' UCase makes the check case-insensitive, so "us" and "Us" also count as domestic and
            ' get no country segment.
            If Not UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) = "US" Then
                sCountryCode = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                sCountryCode = ""
            End If
            ' Example: Austin, TX, US, 78701 gives "Austin, TX 78701". A non-US code gives "City,
            ' ST , <GetCountry result>, Postal", with the country between the state and the postal
            ' code.
            txtFilerAddressCityStateZip.Text = _
               (Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City + ", " + _
               Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince + " " + _
                sCountryCode + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode)
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            ' CInt on the string form throws if filerId is empty or not numeric, so the filer Id
            ' must be present in row 0.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())
        End If
    End Sub

    ''' <summary>
    ''' Clears only the recipient name, TIN, address and company boxes. Payer boxes and tax amounts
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

    ''' <summary>
    ''' Only checking acts. After confirmation, the record is deleted, the parent DataList rebuilds
    ''' its recipient list, tax data is reset, and the form control and Save button are disabled.
    ''' Declining unchecks the box. That raises this event again, but with Checked False it does
    ''' nothing.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged
        If chkIsVoid.Checked Then
            If MsgBox("Are you sure you want to delete this 1099-OID transaction?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "1099-OID") = MsgBoxResult.Yes Then
                Delete()
                Dim frm As DataList = TryCast(Me.ParentForm, DataList)
                frm.CollectingRecipients()
                ResetTaxData()
                BChange = False
                frm.IrsForm1099OidUc1.Enabled = False
                frm.btnSave.Enabled = False
            Else
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every key release. Whenever the typed code matches the payer's list, the State ID
    ''' box is overwritten with the stored ID, trimmed.
    ''' </summary>
    Private Sub txtState1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtState1.KeyUp
        Dim scd As New StateCodeVm

        Dim dt As DataTable = scd.GetStateByStateCode(txtState1.Text, _payerId)
        If dt.Rows.Count > 0 Then
            txtStateIDNo1.Text = scd.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub

    Private Sub txtState2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtState2.KeyUp
        Dim scd As New StateCodeVm
        Dim dt As DataTable = scd.GetStateByStateCode(txtState2.Text, _payerId)
        If dt.Rows.Count > 0 Then
            txtStateIDNo2.Text = scd.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub

    ''' <summary>
    ''' On leaving with a code that has no list entry, the code is cleared and the StateId dialog
    ''' opens modally for this payer, then is disposed. An empty code also clears the ID box.
    ''' </summary>
    Private Sub txtState1_Leave(sender As Object, e As EventArgs) Handles txtState1.Leave
        If Not txtState1.Text.Trim() = "" Then
            Dim scd As New StateCodeVm

            Dim dt As DataTable = scd.GetStateByStateCode(txtState1.Text, _payerId)
            If dt.Rows.Count = 0 Then
                MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
                txtState1.Text = ""
                Dim frm As New StateId(_payerId)
                frm.ShowDialog(Me)
                frm.Dispose()
            End If
            ' The lookup is repeated after the dialog may have changed the list. The ID is filled
            ' only when the box is blank, so an ID the user typed is kept.
            If scd.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
                If txtStateIDNo1.Text.Trim() = "" Then
                    txtStateIDNo1.Text = scd.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString().Trim()
                End If
            End If
        Else
            txtStateIDNo1.Text = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' Warns when a typed ID differs from the stored ID for the state but keeps the typed value.
    ''' And evaluates both sides, so the second lookup runs even for a blank ID.
    ''' </summary>
    Private Sub txtStateIdNo1_Leave(sender As Object, e As EventArgs) Handles txtStateIDNo1.Leave
        Dim scd As New StateCodeVm
        Dim dt As DataTable = scd.GetStateByStateCode(txtState1.Text, _payerId)
        If dt.Rows.Count > 0 Then
            If txtStateIDNo1.Text.Trim() <> "" And txtStateIDNo1.Text.Trim() <> scd.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString().Trim() Then
                MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the first state box, applied to txtState2 and txtStateIDNo2.
    ''' </summary>
    Private Sub txtState2_Leave(sender As Object, e As EventArgs) Handles txtState2.Leave
        If Not txtState2.Text.Trim() = "" Then
            Dim scd As New StateCodeVm
            Dim dt As DataTable = scd.GetStateByStateCode(txtState2.Text, _payerId)

            If dt.Rows.Count = 0 Then
                MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
                txtState2.Text = ""
                Dim frm As New StateId(_payerId)
                frm.ShowDialog(Me)
                frm.Dispose()
            End If
            If scd.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
                If txtStateIDNo2.Text.Trim() = "" Then
                    txtStateIDNo2.Text = scd.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString().Trim()
                End If
            End If
        Else
            txtStateIDNo2.Text = String.Empty
        End If
    End Sub


    ''' <summary>
    ''' Unlike the first ID box, this check is skipped entirely when the state code is empty.
    ''' </summary>
    Private Sub txtStateId2_Leave(sender As Object, e As EventArgs) Handles txtStateIDNo2.Leave
        If txtState2.Text <> String.Empty Then
            Dim scd As New StateCodeVm

            Dim dt As DataTable = scd.GetStateByStateCode(txtState2.Text, _payerId)
            If dt.Rows.Count > 0 Then
                If txtStateIDNo2.Text.Trim() <> "" And txtStateIDNo2.Text.Trim() <> scd.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString().Trim() Then
                    MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' On leave, the account number is replaced with the result of StringUtil.AlphaNumericOnly. An
    ''' empty box is left as is.
    ''' </summary>
    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = StringUtil.AlphaNumericOnly(txtAccountNumber.Text)
        End If
    End Sub

    ''' <summary>
    ''' Uses Click, so it reacts only to user clicks. Checking prepares the form for a corrected
    ''' return. Unchecking reloads the saved tax data only when a transaction id exists, then forces
    ''' the box unchecked.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked = True Then
            ResetTaxDataForCorrection()
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub IrsForm1099OidUC_KeyPressletter(sender As Object, e As KeyPressEventArgs) Handles txtState2.KeyPress, txtState1.KeyPress, Me.KeyPress
        ' Every character that is not a letter is discarded, control keys other than Backspace
        ' included, for both state boxes and for the control itself.
        If Not Char.IsLetter(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Together with the KeyDown handler this blocks all keyboard edits to the year. Handling
    ''' KeyPress drops typed characters, which KeyDown's Handled alone does not suppress.
    ''' </summary>
    Private Sub txtYear_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtYear.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Marks key-down events such as Delete as handled, so they do not change the year.
    ''' </summary>
    Private Sub txtYear_KeyDown(sender As Object, e As KeyEventArgs) Handles txtYear.KeyDown
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Empty handler; text changes in the first state box are acted on only by the KeyUp and Leave
    ''' handlers above.
    ''' </summary>
    Private Sub txtState1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtState1.TextChanged

    End Sub
End Class
