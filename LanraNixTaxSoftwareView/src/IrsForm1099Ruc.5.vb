' Partial code for a Windows Forms user control that edits a 1099-R record. FillPayerData copies
' the payer from the first row of the shared BaseIrsFormVm.DtFiler table into Vm.CurrRecipientVm
' and the payer text boxes, and ResetOnlyRecipientData blanks the recipient inputs. The event
' handlers keep the distribution checkboxes apart, confirm and carry out voiding, and switch
' correction mode. They also look up state IDs through StateCodeVm for the payer in _payerId, and
' insert slashes into the payment date. The date handlers share _changeCode: KeyDown records the
' last key and TextChanged reads it.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Partial Public Class IrsForm1099Ruc
    Inherits System.Windows.Forms.UserControl

#Region "Controls"
#End Region

#Region "Methods"

    ''' <summary>
    ''' Missing view-model objects are created first so the assignments below never dereference
    ''' Nothing. Only row 0 of the filer table is read, whatever the row count.
    ''' </summary>
    Private Sub FillPayerData()
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If

        ' With an empty filer table nothing is copied, and the payer text boxes keep whatever they
        ' showed before.
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            ' Filer Info
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If
            ' The table holds TaxId encrypted. The decrypted value goes to both the view model and
            ' txtFederalNum.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()

            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are always joined by a space, so EntityName1 "Acme" with an empty
            ' EntityName2 shows "Acme " with a trailing space.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            End If

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Dim Country As String
            ' UCase makes "us" and "Us" count as domestic as well. For US, City "Austin", State
            ' "TX" and Postal "78701" give "Austin, TX 78701". For country code "CA" the text
            ' becomes "Toronto, ON , " plus the name from Vm.GetCountry, then ", M5V".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                Country = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                Country = ""
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " &
                                               Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & " " & Country &
                                               Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode


            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If

            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            ' The contact name is stored only in the view model; no text box on this control shows
            ' it.
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()

            ' filerId is converted to text and then to Integer with CType, so an empty or
            ' non-numeric value throws InvalidCastException here after every other field has been
            ' filled.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CType(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString(), Integer)

        End If

    End Sub
    ''' <summary>
    ''' Only the recipient's name, TIN, address and company boxes are cleared. Payer fields, amounts
    ''' and the view model keep their values.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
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
#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Checking this box unchecks total distribution. Unchecking it leaves the other box alone, so
    ''' both can end up unchecked but never both checked.
    ''' </summary>
    Private Sub IrsForm1099rUC_Deterclick(sender As Object, e As EventArgs) Handles chkIsNotDetermined.Click
        If chkIsNotDetermined.CheckState = CheckState.Checked Then
            chkIsNotDetermined.CheckState = CheckState.Checked
            chkIsTotalDistribution.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the handler above: checking total distribution unchecks the not-determined box.
    ''' </summary>
    Private Sub IrsForm1099rUC_Distclick(sender As Object, e As EventArgs) Handles chkIsTotalDistribution.Click
        If chkIsTotalDistribution.CheckState = CheckState.Checked Then
            chkIsTotalDistribution.CheckState = CheckState.Checked
            chkIsNotDetermined.CheckState = CheckState.Unchecked
        End If
    End Sub


    ''' <summary>
    ''' Voiding is treated as deleting the transaction, and only after the user confirms with Yes.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged

        If chkIsVoid.Checked Then
            Dim Result = MsgBox("Are you sure you want to delete this 1099-R transaction?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "1099-R")
            If Result = MsgBoxResult.Yes Then
                Delete()

                ' After the delete, the host form must be a DataList. Its recipient list is
                ' rebuilt, the tax fields are cleared, and BChange is reset so no unsaved-change
                ' state remains. The form also disables this control and its Save button, so the
                ' deleted record cannot be saved again.
                Dim f As DataList = TryCast(ParentForm, DataList)
                f.CollectingRecipients()
                ResetTaxData()
                BChange = False
                f.IrsForm1099Ruc1.Enabled = False
                f.btnSave.Enabled = False
            Else
                ' Declining unchecks the box. That raises CheckedChanged again with Checked False,
                ' so the prompt does not repeat.
                chkIsVoid.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub


    ''' <summary>
    ''' The lookup runs on every key release for the current state text and this payer. On a match,
    ''' the StateID from the first row overwrites the ID box; with no match the ID box is left as it
    ''' was.
    ''' </summary>
    Private Sub txtState1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtState1.KeyUp
        Dim vmStateCode As New StateCodeVm
        If vmStateCode.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
            txtStateIdNo1.Text = vmStateCode.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString.Trim
        End If
    End Sub

    Private Sub txtState2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtState2.KeyUp
        Dim vmStateCode As New StateCodeVm
        If vmStateCode.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
            txtStateIdNo2.Text = vmStateCode.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString.Trim
        End If
    End Sub

    ''' <summary>
    ''' Checking Corrected clears the tax data for a correction and then shows CorrectMessage
    ''' modally.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
            Dim correctMsg As New CorrectMessage
            correctMsg.ShowDialog(Me)
        Else
            ' Unchecking reloads the stored tax data only when a transaction id exists; a new,
            ' unsaved record keeps its current entries.
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.CheckState = CheckState.Unchecked
        End If

    End Sub

    ''' <summary>
    ''' Leaving with a blank state clears its ID. An unknown state clears the state text and opens
    ''' the StateId dialog for this payer so a list can be created.
    ''' </summary>
    Private Sub txtState1_Leave(sender As Object, e As EventArgs) Handles txtState1.Leave
        If txtState1.Text.Trim = "" Then
            txtStateIdNo1.Text = String.Empty
            Exit Sub
        Else

            Dim vmStateCode As New StateCodeVm
            If vmStateCode.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count = 0 Then
                Dim Msg = MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, Title:="State ID List")
                txtState1.Text = ""
                Dim FrmStateId As New StateId(_payerId)
                FrmStateId.ShowDialog(Me)
                FrmStateId.Dispose()
            End If


            ' This second lookup uses the text as it stands now, which is empty after the dialog
            ' path. A state ID the user already typed is never replaced here.
            If vmStateCode.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
                If txtStateIdNo1.Text.Trim = "" Then
                    txtStateIdNo1.Text = vmStateCode.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString.Trim
                End If
            End If

        End If
    End Sub


    ''' <summary>
    ''' Only warns when a typed ID differs from the stored ID for the state. The typed value is kept
    ''' and focus still moves on.
    ''' </summary>
    Private Sub txtStateIdNo1_Leave(sender As Object, e As EventArgs) Handles txtStateIdNo1.Leave
        Dim vmStateCode As New StateCodeVm
        If vmStateCode.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
            If txtStateIdNo1.Text.Trim <> "" And txtStateIdNo1.Text.Trim <> vmStateCode.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString.Trim Then
                Dim msg = MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, Title:="State ID")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same flow as txtState1_Leave, applied to the second state and its ID box.
    ''' </summary>
    Private Sub txtState2_Leave(sender As Object, e As EventArgs) Handles txtState2.Leave
        If txtState2.Text.Trim = "" Then
            txtStateIdNo2.Text = String.Empty
            Exit Sub
        Else
            Dim vmStateCode As New StateCodeVm
            If vmStateCode.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count = 0 Then
                Dim Msg = MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, Title:="State ID List")
                txtState2.Text = ""
                Dim FrmStateId As New StateId(_payerId)
                FrmStateId.ShowDialog(Me)
                FrmStateId.Dispose()
            End If

            If vmStateCode.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
                If txtStateIdNo2.Text.Trim = "" Then
                    txtStateIdNo2.Text = vmStateCode.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString.Trim
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same check as for the first state ID, but skipped entirely while the second state box is
    ''' empty.
    ''' </summary>
    Private Sub txtStateId2_Leave(sender As Object, e As EventArgs) Handles txtStateIdNo2.Leave
        If txtState2.Text <> String.Empty Then
            Dim vmStateCode As New StateCodeVm

            If vmStateCode.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
                If txtStateIdNo2.Text.Trim <> "" And txtStateIdNo2.Text.Trim <> vmStateCode.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString.Trim Then
                    Dim Msg = MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, Title:="State ID")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Strips the account number down to letters and digits when the box is left.
    ''' </summary>
    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = StringUtil.AlphaNumericOnly(txtAccountNumber.Text)
        End If

    End Sub

    ''' <summary>
    ''' Masks the date as it is typed, using late binding on sender. After a Backspace nothing is
    ''' inserted, so the user can delete a slash without it coming straight back.
    ''' </summary>
    Private Sub dtpPaymentDate_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpPaymentDate.TextChanged
        If _changeCode = Keys.Back Or String.IsNullOrEmpty(sender.text) Then
            Exit Sub
        End If
        dtpPaymentDate.ForeColor = Color.Black

        ' Slashes are inserted after the 2nd and 4th digit: typing "12" becomes "12/" and "12/31"
        ' becomes "12/31/". The caret then moves to the end so typing continues after the slash.
        If Replace(sender.text, "/", "").Length = 2 Or Replace(sender.text, "/", "").Length = 4 Then
            If sender.text.Substring(sender.text.Length - 1) = "/" Then
            Else
                sender.Text = sender.Text & "/"
                sender.SelectionStart = Len(sender.Text)
            End If
        End If

    End Sub

    Private Sub dtpPaymentDate_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dtpPaymentDate.KeyDown
        ' KeyDown fires before the text changes, so the TextChanged handler above sees the key
        ' that caused the change.
        _changeCode = e.KeyCode
    End Sub

    Private Sub dtpPaymentDate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dtpPaymentDate.Click
        ' The "MM/DD/YYYY" placeholder is removed on the first click. Either way the text turns
        ' black for real input.
        If dtpPaymentDate.Text = "MM/DD/YYYY" Then
            dtpPaymentDate.Text = ""
            dtpPaymentDate.ForeColor = Color.Black
        Else
            dtpPaymentDate.ForeColor = Color.Black
        End If

    End Sub

#End Region

    ''' <summary>
    ''' This handler and the ones after it have empty bodies, so their wired events have no effect.
    ''' </summary>
    Private Sub chkIsNotDetermined_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsNotDetermined.CheckedChanged

    End Sub

    Private Sub txtAccountNumber_TextChanged(sender As Object, e As EventArgs) Handles txtAccountNumber.TextChanged

    End Sub

    Private Sub chkIsCorrected_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsCorrected.CheckedChanged

    End Sub

    Private Sub txtFirstYearOfRoth_TextChanged(sender As Object, e As EventArgs) Handles txtFirstYearOfRoth.TextChanged

    End Sub

    Private Sub txtState1_TextChanged(sender As Object, e As EventArgs) Handles txtState1.TextChanged

    End Sub

    Private Sub lblEfileMsg_Click(sender As Object, e As EventArgs) Handles lblEfileMsg.Click

    End Sub
End Class
