' Drives the interactive parts of the 1099-MISC entry control: editing the payer through a modal
' filer dialog, voiding a transaction, toggling a correction, and checking the two state code and
' state ID pairs. The state fields share one pattern: each lookup goes through StateCodeVm by code
' and the payer id in _payerId, and every state code change ends in EnabledStateDirect. That
' method keeps each state filing checkbox in step with its code. Dialogs opened here are modal and
' disposed after they close. Afterwards the control reloads or resets its own fields.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099MiscUc
    Inherits System.Windows.Forms.UserControl


#Region " Member Variables"


#End Region ' Member Variables


#Region " Methods "
    ''' <summary>
    ''' Clicking any payer field opens a modal filer editor for the current recipient's parent
    ''' filer. After it closes, the control reloads so the edits show.
    ''' </summary>
    Private Sub Payer_Click(sender As System.Object, e As System.EventArgs) Handles txtFilerAddressLine1.Click, txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click, txtFilerFederalTaxId.Click, txtFilerEntityName2.Click, txtFilerEntityName1.Click


        ' Edit Filer info
        ' Create Filer VM and give it values here (copy only)
        Dim filerVm As New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)

        ' Create a Filer object
        Dim fEditor As New Filer(_currMdiHostVm,
                                 filerVm,
                                 Nothing,
                                 Filer.EntityTypeEnum.FFiler)


        ' Filer's existing KindOfPayer:
        fEditor.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of Enums.KindOfPayerEnum)()
        ' The data source is a list of key and description pairs, so the combo box shows each enum
        ' description and returns the enum key as its value.
        fEditor.cboKindOfPayer.DisplayMember = "Value"
        fEditor.cboKindOfPayer.ValueMember = "Key"

        ' Bound the same way as the payer list, from KindOfEmployerEnum.
        fEditor.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of Enums.KindOfEmployerEnum)()
        fEditor.cboKindOfEmployer.DisplayMember = "Value"
        fEditor.cboKindOfEmployer.ValueMember = "Key"

        ' Both combo boxes are bound before GetData runs, so any value it selects has a matching
        ' item.
        fEditor.GetData()

        fEditor.StartPosition = FormStartPosition.CenterParent
        ' Show the Modal dialog and give it an owner.
        fEditor.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        fEditor.Dispose()

        ' With both the recipient first name and the company name blank, no recipient is on
        ' screen, so a new view model is set for the filer. Otherwise the payer and recipient are
        ' reread and FillData repaints the fields.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)

        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            Call FillData()
        End If


    End Sub

    ''' <summary>
    ''' Checking the void box is handled as a delete request. Unchecking it does nothing here.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged

        If chkIsVoid.Checked = True Then

            Dim Answer = MsgBox("Are you sure you want to delete this 1099-MISC transaction?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "1099-MISC")

            ' After the delete, the parent DataList recollects its recipients and the tax fields
            ' are cleared. BChange is reset so no unsaved change is flagged, and the form and the
            ' Save button are disabled.
            If Answer = vbYes Then
                Delete()
                Dim par As DataList = TryCast(Me.ParentForm, DataList)
                par.CollectingRecipients()
                ResetTaxData()
                BChange = False
                par.IrsForm1099MiscUc1.Enabled = False
                par.btnSave.Enabled = False


            Else

                ' Declining reverts the box. This raises CheckedChanged again, but with Checked
                ' False that pass does nothing.
                chkIsVoid.CheckState = CheckState.Unchecked

            End If

        End If


    End Sub

    ''' <summary>
    ''' Runs on every key release. When the code exists for this payer, the ID comes from the
    ''' StateID column of the first matching row. Otherwise the ID field keeps its text.
    ''' </summary>
    Private Sub txtStateCode2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtStateCode2.KeyUp
        Dim stateCodeVm As New StateCodeVm
        If stateCodeVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 Then
            txtStateId2.Text = stateCodeVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString.Trim
        End If

        'Enable state filing
        EnabledStateDirect()

    End Sub

    ''' <summary>
    ''' Same lookup as for the second state pair, applied to the first.
    ''' </summary>
    Private Sub txtStateCode1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtStateCode1.KeyUp
        Dim stateCodeVm As New StateCodeVm
        If stateCodeVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 Then
            txtStateId1.Text = stateCodeVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString.Trim
        End If
        'Enable state filing
        EnabledStateDirect()

    End Sub

    ''' <summary>
    ''' Checking clears the tax data for a correction and shows the CorrectMessage dialog.
    ''' Unchecking restores the saved tax data, but only when a transaction id exists.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        If chkIsCorrected.Checked = True Then
            ResetTaxDataForCorrection()
            Dim frm As New CorrectMessage
            frm.ShowDialog(Me)
            frm.Dispose()
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' A blank code clears its ID. A code unknown for this payer is cleared, and the StateId dialog
    ''' opens so the payer's list can be created.
    ''' </summary>
    Private Sub txtStateCode1_Leave(sender As Object, e As EventArgs) Handles txtStateCode1.Leave
        If txtStateCode1.Text.Trim = "" Then
            txtStateId1.Text = String.Empty
            Exit Sub
        End If

        Dim stateCodeVm As New StateCodeVm
        Dim objStateId As StateId
        If stateCodeVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
            txtStateCode1.Text = ""
            objStateId = New StateId(_payerId)
            objStateId.ShowDialog(Me)
            objStateId.Dispose()
        End If

        ' This second lookup runs after any dialog. It fills the ID only when the field is blank,
        ' so an ID the user typed is kept.
        If stateCodeVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 Then
            If txtStateId1.Text.Trim = "" Then
                txtStateId1.Text = stateCodeVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString.Trim
            End If
        End If
        'Enable state filing
        EnabledStateDirect()


    End Sub
    ''' <summary>
    ''' Warns without blocking when the typed ID differs from the one stored for the state. For
    ''' example, stored "123" and typed "124" warns, while a blank field does not.
    ''' </summary>
    Private Sub txtStateId1_Leave(sender As Object, e As EventArgs) Handles txtStateId1.Leave
        Dim stateCodeVm As New StateCodeVm
        If stateCodeVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 Then
            If txtStateId1.Text.Trim <> "" And txtStateId1.Text.Trim <> stateCodeVm.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString.Trim Then
                MsgBox("Please use the same State ID for this state.", vbExclamation, "State ID")
            End If
        End If

    End Sub

    Private Sub txtStateCode2_Leave(sender As Object, e As EventArgs) Handles txtStateCode2.Leave
        If txtStateCode2.Text.Trim = "" Then
            txtStateId2.Text = String.Empty
            Exit Sub
        End If

        Dim stateCodeVm As New StateCodeVm
        Dim objStateId As StateId
        If stateCodeVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count = 0 Then
            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
            txtStateCode2.Text = ""
            objStateId = New StateId(_payerId)
            objStateId.ShowDialog(Me)
            objStateId.Dispose()
        End If

        If stateCodeVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 Then
            If txtStateId2.Text.Trim = "" Then
                txtStateId2.Text = stateCodeVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString.Trim
            End If
        End If

        'Enable state filing
        EnabledStateDirect()

    End Sub
    ''' <summary>
    ''' Same check as for the first ID, skipped when the state code is empty.
    ''' </summary>
    Private Sub txtStateId2_Leave(sender As Object, e As EventArgs) Handles txtStateId2.Leave
        If txtStateCode2.Text <> String.Empty Then
            Dim stateCodeVm As New StateCodeVm
            If stateCodeVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 Then
                If txtStateId2.Text.Trim <> "" And txtStateId2.Text.Trim <> stateCodeVm.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString.Trim Then
                    MsgBox("Please use the same State ID for this state.", vbExclamation, "State ID")
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Strips the account number down to letters and digits on leave. Empty text is left untouched.
    ''' </summary>
    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = StringUtil.AlphaNumericOnly(txtAccountNumber.Text)
        End If

    End Sub
    ''' <summary>
    ''' Each state filing checkbox is enabled only when StateFilingDirect accepts its upper-cased
    ''' code. Otherwise the box is unchecked before it is disabled, so a disabled box never stays
    ''' checked.
    ''' </summary>
    Private Sub EnabledStateDirect()
        Dim rfv As New RecipientAndFilerValidator
        If rfv.StateFilingDirect(UCase(txtStateCode1.Text)) Then
            chkStateFiling1.Enabled = True
        Else
            chkStateFiling1.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkStateFiling1.Enabled = False
        End If
        If rfv.StateFilingDirect(UCase(txtStateCode2.Text)) Then
            chkStateFiling2.Enabled = True
        Else
            chkStateFiling2.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkStateFiling2.Enabled = False
        End If

    End Sub
    Private Sub txtStateTaxWithheld1_TextChanged(sender As Object, e As EventArgs) Handles txtStateTaxWithheld1.TextChanged

    End Sub

    Private Sub chkIsCorrected_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsCorrected.CheckedChanged

    End Sub

    Private Sub txtStateId2_TextChanged(sender As Object, e As EventArgs) Handles txtStateId2.TextChanged

    End Sub

    Private Sub txtStateId1_TextChanged(sender As Object, e As EventArgs) Handles txtStateId1.TextChanged

    End Sub

    Private Sub txtAccountNumber_TextChanged(sender As Object, e As EventArgs) Handles txtAccountNumber.TextChanged

    End Sub

#End Region ' Methods

End Class
