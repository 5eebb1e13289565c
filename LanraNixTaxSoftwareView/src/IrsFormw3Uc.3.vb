' Wires and handles the W-3 summary control's events, copies its fields into the IrsFormW3Vm view
' model for validation and saving, and clears the form. Editing is allowed only when the parent
' DataList form's cbGetEfile text contains "Paper". Otherwise, clicks on checkboxes are undone and
' the text fields are set read-only with a warning. The kind-of-payer and kind-of-employer boxes
' act as two exclusive groups, kept that way by the reset methods. CopyViewToVm reads the first
' checked box of each group into the view model. Choosing a state reloads tax data through the
' view model and fills the state and local amounts from the matching DtTaxStates row.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View

Partial Public Class IrsFormw3Uc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Kind-of-payer and kind-of-employer boxes run their exclusive-selection logic on Click
    ''' rather than CheckedChanged. Setting CheckState in code, as the reset methods do, raises no
    ''' Click, so those resets never re-enter that logic.
    ''' </summary>
    Private Sub SetEventHandlers()

        ' Every checkbox and text box here shares one CheckedChanged or TextChanged handler. Those
        ' handlers run for changes made by the user and for changes made in code, including the
        ' resets below.
        AddHandler cbIs941.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsMilitary.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIs943.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIs944.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsCT1.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsHshld.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsMedicare.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsNoneApply.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIs501c.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsStateLocalNon501c.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsStateLocal501c.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsFederal.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler cbIsThirdPartySickPay.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler txtControlNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtContactPerson.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPhoneNum.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFaxNum.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtEmail.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtThirdPartySickPay.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtIncomeBySickPay.TextChanged, AddressOf TextBox_TextChanged


        ' Payer boxes 941 through Medicare form one exclusive group. The remaining five boxes form
        ' the employer group, matching the _kindOfPayers and _kindOfEmployers collections the
        ' reset methods walk.
        AddHandler cbIs941.Click, AddressOf cbKindOfPayers_Click
        AddHandler cbIsMilitary.Click, AddressOf cbKindOfPayers_Click
        AddHandler cbIs943.Click, AddressOf cbKindOfPayers_Click
        AddHandler cbIs944.Click, AddressOf cbKindOfPayers_Click
        AddHandler cbIsCT1.Click, AddressOf cbKindOfPayers_Click
        AddHandler cbIsHshld.Click, AddressOf cbKindOfPayers_Click
        AddHandler cbIsMedicare.Click, AddressOf cbKindOfPayers_Click
        AddHandler cbIsNoneApply.Click, AddressOf cbKindOfEmployers_Click
        AddHandler cbIs501c.Click, AddressOf cbKindOfEmployers_Click
        AddHandler cbIsStateLocalNon501c.Click, AddressOf cbKindOfEmployers_Click
        AddHandler cbIsStateLocal501c.Click, AddressOf cbKindOfEmployers_Click
        AddHandler cbIsFederal.Click, AddressOf cbKindOfEmployers_Click
        ' Only the sick-pay amount gets the amount Leave and KeyPress handlers. The other editable
        ' boxes get the numeric or tax-id key filters below.
        AddHandler txtIncomeBySickPay.Leave, AddressOf AmtBox_Leave
        AddHandler cbIsThirdPartySickPay.Click, AddressOf cbIsThirdPartySickPay_Click
        ' Clicking any of these eight boxes re-evaluates the read-only state of all eight at once,
        ' based on the filing method.
        AddHandler txtContactPerson.Click, AddressOf ReadOnly_Click
        AddHandler txtPhoneNum.Click, AddressOf ReadOnly_Click
        AddHandler txtFaxNum.Click, AddressOf ReadOnly_Click
        AddHandler txtEmail.Click, AddressOf ReadOnly_Click
        AddHandler txtOtherEIN.Click, AddressOf ReadOnly_Click
        AddHandler txtEstablishmentNumber.Click, AddressOf ReadOnly_Click
        AddHandler txtControlNumber.Click, AddressOf ReadOnly_Click
        AddHandler txtIncomeBySickPay.Click, AddressOf ReadOnly_Click

        AddHandler txtEstablishmentNumber.KeyPress, AddressOf Numeric_KeyPress
        AddHandler txtControlNumber.KeyPress, AddressOf Numeric_KeyPress
        AddHandler txtIncomeBySickPay.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtOtherEIN.KeyPress, AddressOf TaxId_KeyPress
    End Sub

#Region "Clear form"

    ''' <summary>
    ''' Disables the whole control, so the user cannot edit it again until it is enabled elsewhere,
    ''' then clears the payer and recipient data and the tax data.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        'Fields has state
        Me.Enabled = False

        ResetPayerAndRecipientData()

        ResetTaxData()

        ' Cleared last, after every reset has set its fields, so the form does not report unsaved
        ' changes once it has been emptied.
        BChange = False
    End Sub

#End Region

#Region "Save Data"
    ''' <summary>
    ''' Returns the validator's error codes, and an empty dictionary means success. The screen must
    ''' be copied into Vm first, or the validator would check stale values. Tax data is updated and
    ''' BChange cleared only when there are no errors.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        CopyViewToVm()

        Dim w3Validator = New W3Validator()
        Dim errorCodes = w3Validator.Valid(Vm)
        If errorCodes.Count > 0 Then
            Return errorCodes
        ElseIf errorCodes.Count = 0 Then
            Vm.UpdateTaxData()
            BChange = False
        End If

        Return errorCodes
    End Function

    ''' <summary>
    ''' Every CheckState comparison is against 0, which is CheckState.Unchecked, so both Checked and
    ''' Indeterminate count as selected.
    ''' </summary>
    Private Sub CopyViewToVm()
        Const checkboxValue As UInt32 = 0
        Vm.ControlNo = txtControlNumber.Text

        Vm.IsThirdPartySickPay = (cbIsThirdPartySickPay.CheckState <> checkboxValue)
        ' The first checked box in this chain wins. If several payer boxes were checked, only the
        ' earliest one in this order is stored.
        If (cbIs941.CheckState <> checkboxValue) Then
            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Form941)
        Else
            If (cbIsMilitary.CheckState <> checkboxValue) Then
                Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Military)
            Else
                If (cbIs943.CheckState <> checkboxValue) Then
                    Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Form943)
                Else
                    If (cbIs944.CheckState <> checkboxValue) Then
                        Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Form944)
                    Else
                        If (cbIsCT1.CheckState <> checkboxValue) Then
                            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Form105)
                        Else
                            If (cbIsHshld.CheckState <> checkboxValue) Then
                                Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Form95)
                            Else
                                If (cbIsMedicare.CheckState <> checkboxValue) Then
                                    Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Medicare)
                                ElseIf Vm.IsThirdPartySickPay Then
                                    Vm.KindOfPayer = String.Empty
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' If no employer box is checked, KindOfEmployer keeps its previous value in Vm.
        If (cbIsNoneApply.CheckState <> checkboxValue) Then
            Vm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.None)
        Else
            If (cbIs501c.CheckState <> checkboxValue) Then
                Vm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.Form501)
            Else
                If (cbIsStateLocalNon501c.CheckState <> checkboxValue) Then
                    Vm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.StateOrLocalnonsect401c)
                Else
                    If (cbIsStateLocal501c.CheckState <> checkboxValue) Then
                        Vm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.StateOrLocal)
                    Else
                        If (cbIsFederal.CheckState <> checkboxValue) Then
                            Vm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.Federal)
                        End If
                    End If
                End If
            End If
        End If

        Vm.Establishment = txtEstablishmentNumber.Text
        Vm.OtherEin = txtOtherEIN.Text
        Vm.ContactPerson = txtContactPerson.Text
        Vm.PhoneNum = txtPhoneNum.Text
        Vm.FaxNum = txtFaxNum.Text
        Vm.Email = txtEmail.Text
        Vm.OfficeOnly = txtOfficeOnly.Text

        Vm.Wages = txtWages.Text
        Vm.FedTax = txtFedIncomeTWH.Text
        Vm.SsWages = txtSSWages.Text
        Vm.SsTax = txtSSTWH.Text
        Vm.MedicareWagesTips = txtMedicareWagesTips.Text
        Vm.MedicareTax = txtMedicareTWH.Text
        Vm.SsTips = txtSSTips.Text
        Vm.AllocatedTips = txtAllocatedTips.Text
        Vm.DependentCareBenefits = txtDependentCareBenefits.Text
        Vm.NonqualifiedPlans = txtNonqualifiedPlans.Text
        Vm.DeferredCompensation = txtDeferredCompensation.Text
        Vm.IncomeBySickPay = txtIncomeBySickPay.Text

        ' The assignment below from cbbState.Text runs later and is the value that remains in
        ' StateCode.
        Vm.StateCode = cbbState.SelectedText
        Vm.StateWages = txtStateWages.Text
        Vm.StateIncome = txtStateIncome.Text
        Vm.LocalWages = txtLocalWages.Text
        Vm.LocalIncome = txtLocalIncome.Text
        Vm.StateCode = cbbState.Text
        Vm.TotalW2 = txtTotalNumber.Text
    End Sub

    Private Sub ResetTaxData()
        ' Replaces the view model with a fresh one built from the current recipient, dropping any
        ' tax values loaded before. The controls are then blanked to match.
        Vm = New IrsFormW3Vm(_currentRecipientVm)
        txtControlNumber.Text = String.Empty
        ResetKindOfPayer()
        ResetKindOfEmployers()
        ' Setting CheckState in code raises CheckedChanged but not Click, so the sick-pay Click
        ' logic and its Paper check are not triggered here.
        cbIsThirdPartySickPay.CheckState = CheckState.Unchecked
        txtControlNumber.Text = String.Empty
        txtWages.Text = String.Empty
        txtFedIncomeTWH.Text = String.Empty
        txtSSWages.Text = String.Empty
        txtSSTWH.Text = String.Empty
        txtMedicareWagesTips.Text = String.Empty
        txtMedicareTWH.Text = String.Empty
        txtSSTips.Text = String.Empty
        txtAllocatedTips.Text = String.Empty
        txtDependentCareBenefits.Text = String.Empty
        txtNonqualifiedPlans.Text = String.Empty
        txtDeferredCompensation.Text = String.Empty
        txtThirdPartySickPay.Text = String.Empty
        txtIncomeBySickPay.Text = String.Empty

        txtOtherEIN.Text = String.Empty
        txtStateId.Text = String.Empty
        txtStateWages.Text = String.Empty
        txtStateIncome.Text = String.Empty
        txtLocalWages.Text = String.Empty
        txtLocalIncome.Text = String.Empty
        txtContactPerson.Text = String.Empty
        txtPhoneNum.Text = String.Empty
        txtFaxNum.Text = String.Empty
        txtEmail.Text = String.Empty
        txtOfficeOnly.Text = String.Empty
        txtTotalNumber.Text = String.Empty
        ' Clearing the combo's text does not change its selected index, so
        ' cbbState_SelectedIndexChanged need not run here.
        cbbState.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Unchecks every payer box whose caption differs from checkedCb. With no argument, all are
    ''' unchecked. Boxes are matched by Text, so two boxes with the same caption would both be
    ''' spared.
    ''' </summary>
    Public Sub ResetKindOfPayer(Optional checkedCb As CheckBox = Nothing)
        For Each cb As CheckBox In _kindOfPayers
            If checkedCb Is Nothing OrElse cb.Text <> checkedCb.Text Then
                cb.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub

    Public Sub ResetKindOfEmployers(Optional checkedCb As CheckBox = Nothing)
        For Each cb As CheckBox In _kindOfEmployers
            If checkedCb Is Nothing OrElse cb.Text <> checkedCb.Text Then
                cb.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub

    ''' <summary>
    ''' The Paper check comes before any state change. When it passes, the whole group is cleared
    ''' except the clicked box, which is then forced to Checked. Clicking a checked box therefore
    ''' cannot uncheck it.
    ''' </summary>
    Private Sub cbKindOfPayers_Click(sender As System.Object, e As System.EventArgs)
        If (CType(Me.ParentForm, DataList)).cbGetEfile.Text.Contains("Paper") = False Then
            ' By the time Click is raised, the click has already toggled the box, so flipping it
            ' back undoes the user's change. The late-bound "checked" member needs Option Strict
            ' Off. The parent form must be a DataList, or the cast throws.
            sender.checked = Not sender.checked
            MsgBox("The 'Paper' filing method must be selected in order to edit this field.", MsgBoxStyle.Exclamation, "W-3")
            Return
        End If
        ' The reset skips the clicked box, and the next line checks it explicitly. Its click may
        ' already have toggled it off, so it must be set back on.
        Dim cb = CType(sender, CheckBox)
        ResetKindOfPayer(cb)
        cb.CheckState = CheckState.Checked
    End Sub

    ''' <summary>
    ''' Same flow as the payer handler, applied to the employer group. Exactly one employer box
    ''' stays checked after a permitted click.
    ''' </summary>
    Private Sub cbKindOfEmployers_Click(sender As System.Object, e As System.EventArgs)
        If (CType(Me.ParentForm, DataList)).cbGetEfile.Text.Contains("Paper") = False Then
            sender.checked = Not sender.checked
            MsgBox("The 'Paper' filing method must be selected in order to edit this field.", MsgBoxStyle.Exclamation, "W-3")
            Return
        End If
        Dim cb = CType(sender, CheckBox)
        ResetKindOfEmployers(cb)
        cb.CheckState = CheckState.Checked
    End Sub

    Private Sub cbIsThirdPartySickPay_Click(sender As Object, e As System.EventArgs)
        ' This handler is wired to Click. When Paper filing is not selected, the click's toggle
        ' is undone here.
        If (CType(Me.ParentForm, DataList)).cbGetEfile.Text.Contains("Paper") = False Then
            sender.checked = Not sender.checked
            MsgBox("The 'Paper' filing method must be selected in order to edit this field.", MsgBoxStyle.Exclamation, "W-3")
            Return
        End If
        ' Checking the box unlocks and enables the amount field. Unchecking it while enabled
        ' leaves the field's current state untouched. If the checkbox itself is disabled, the
        ' amount is made read-only.
        If cbIsThirdPartySickPay.Enabled = True Then
            If cbIsThirdPartySickPay.CheckState <> CheckState.Unchecked Then
                txtIncomeBySickPay.ReadOnly = False
                txtIncomeBySickPay.Enabled = True
            End If
        Else
            txtIncomeBySickPay.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Only shows the Paper warning when that method is not selected. It changes no state and
    ''' undoes no toggle.
    ''' </summary>
    Private Sub PaperSelected_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If (CType(Me.ParentForm, DataList)).cbGetEfile.Text.Contains("Paper") = False Then
            MsgBox("The 'Paper' filing method must be selected in order to edit this field.", MsgBoxStyle.Exclamation, "W-3")
            Return
        End If

    End Sub

    Private Sub txtOtherEIN_Leave(sender As Object, e As EventArgs) Handles txtOtherEIN.Leave
        ' Reformats whatever was typed into the tax-id layout when focus leaves the box. The False
        ' argument is passed through to StringUtil as is.
        txtOtherEIN.Text = StringUtil.GetFormattedTaxId(txtOtherEIN.Text, False)
    End Sub

    ''' <summary>
    ''' Get infor on ComboBox, and Get data on DataBase and fill on screen
    ''' </summary>
    Private Sub cbbState_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbState.SelectedIndexChanged
        ' Scans every state row and acts on the one whose Id equals the selected value. The
        ' comparison is late bound, so its types are resolved at run time.
        For Each row As DataRow In Vm.DtTaxStates.Rows
            If row("Id") = cbbState.SelectedValue Then
                txtStateId.Text = row("StateId").ToString()
                ' A selected value of 0 reloads tax data with empty state name and id. Any other
                ' value passes the combo text and the row's StateId.
                If cbbState.SelectedValue = 0 Then
                    Vm.RetrieveTaxData(_filer, _notEfileFiling, "", "")
                Else
                    Vm.RetrieveTaxData(_filer, _notEfileFiling, cbbState.Text, txtStateId.Text)
                End If
                ' FillTaxData runs before the four amounts are set, so these row values override
                ' whatever FillTaxData put into those boxes.
                FillTaxData()
                txtStateIncome.Text = GetNumEmpty(row("StateTax").ToString())
                txtStateWages.Text = GetNumEmpty(row("StateWages").ToString())
                txtLocalWages.Text = GetNumEmpty(row("LocalWages").ToString())
                txtLocalIncome.Text = GetNumEmpty(row("LocalTax").ToString())
            End If
        Next
    End Sub

    Private Sub txtPhone_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _
        txtPhoneNum.KeyPress,
        txtFaxNum.KeyPress
        ' Numbers, Backspace and period are the only valid keys
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) AndAlso e.KeyChar <> "."c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the (xxx) xxx-xxxx mask as digits arrive. Typing 5 gives "(5", "(555" becomes "(555)
    ''' " and "(555) 123" becomes "(555) 123-". Each assignment to sender.text raises this handler
    ''' again. The new lengths are 2, 6 and 10, so none of the three rules fire twice.
    ''' </summary>
    Private Sub txtPhone_TextChanged(sender As Object, e As EventArgs) Handles _
        txtPhoneNum.TextChanged,
        txtFaxNum.TextChanged

        ' _changeCode comes from KeyDown, which fires before the text changes. After Backspace, no
        ' punctuation is re-added, so the user can delete it.
        If _changeCode = Keys.Back Or String.IsNullOrEmpty(sender.text) Then
            Return
        Else
            If sender.text.Length = 1 And sender.text.StartsWith("(") = False Then

                sender.text = "(" & sender.text
                sender.SelectionStart = Len(sender.Text)
            End If
            ' The length difference is zero only when ") " is absent. This avoids appending a
            ' second one at length 4.
            If sender.text.Length = 4 And Len(sender.text) - Len(Replace(sender.text, ") ", "")) = 0 Then

                sender.text += ") "
                sender.SelectionStart = Len(sender.Text)
            End If
            If sender.text.Length = 9 And Len(sender.text) - Len(Replace(sender.text, "-", "")) = 0 Then
                sender.text += "-"
                sender.SelectionStart = Len(sender.Text)
            End If
        End If
    End Sub

    Private Sub txtPhone_KeyDown(sender As Object, e As KeyEventArgs) Handles _
        txtPhoneNum.KeyDown,
        txtFaxNum.KeyDown
        ' Remembers the last key for the TextChanged handler above. Keys not seen by KeyDown, such
        ' as a paste, leave the earlier value in place.
        _changeCode = e.KeyCode
    End Sub

    ''' <summary>
    ''' Whichever of the eight boxes is clicked, all eight are locked or unlocked together according
    ''' to the filing method.
    ''' </summary>
    Private Sub ReadOnly_Click(sender As System.Object, e As System.EventArgs)
        Dim dL = CType(Me.ParentForm, DataList)
        Dim strMsgLimit = "The 'Paper' filing method must be selected"
        Dim strLastMsg As String = " in order to edit this field."
        Dim strNewMsgPrefix = " and Third-party Sick pay must be checked"

        If Not dL.cbGetEfile.Text.Contains("Paper") Then
            ' The sick-pay amount gets a longer warning, because it also depends on the
            ' third-party sick pay box.
            If sender.name = "txtIncomeBySickPay" Then
                MsgBox(strMsgLimit & strNewMsgPrefix & strLastMsg, MsgBoxStyle.Exclamation, "W-3")
            Else
                MsgBox(strMsgLimit & strLastMsg, MsgBoxStyle.Exclamation, "W-3")
            End If

            txtContactPerson.ReadOnly = True
            txtPhoneNum.ReadOnly = True
            txtFaxNum.ReadOnly = True
            txtEmail.ReadOnly = True

            txtOtherEIN.ReadOnly = True
            txtEstablishmentNumber.ReadOnly = True
            txtControlNumber.ReadOnly = True
            txtIncomeBySickPay.ReadOnly = True

            BChange = False         'this line makes Changes to write protected fields not raise the savechanges message.

        Else
            ' In Paper mode all eight fields are enabled, whichever field was clicked. All are
            ' unlocked, except the sick-pay amount, which needs third-party sick pay checked.
            txtContactPerson.ReadOnly = False
            txtPhoneNum.ReadOnly = False
            txtFaxNum.ReadOnly = False
            txtEmail.ReadOnly = False

            txtOtherEIN.ReadOnly = False
            txtEstablishmentNumber.ReadOnly = False
            txtControlNumber.ReadOnly = False
            txtIncomeBySickPay.ReadOnly = (cbIsThirdPartySickPay.CheckState = CheckState.Unchecked)

            txtContactPerson.Enabled = True
            txtPhoneNum.Enabled = True
            txtFaxNum.Enabled = True
            txtEmail.Enabled = True

            txtOtherEIN.Enabled = True
            txtEstablishmentNumber.Enabled = True
            txtControlNumber.Enabled = True
            txtIncomeBySickPay.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Empty. Editing this box is still handled by the shared TextChanged handler added in
    ''' SetEventHandlers.
    ''' </summary>
    Private Sub txtControlNumber_TextChanged(sender As Object, e As EventArgs) Handles txtControlNumber.TextChanged

    End Sub

    Private Sub txtEmail_TextChanged(sender As Object, e As EventArgs) Handles txtEmail.TextChanged

    End Sub

    Private Sub txtEstablishmentNumber_TextChanged(sender As Object, e As EventArgs) Handles txtEstablishmentNumber.TextChanged

    End Sub

    ''' <summary>
    ''' Empty. The sick-pay box's shared CheckedChanged handler and its Click handler do the work.
    ''' </summary>
    Private Sub cbIsThirdPartySickPay_CheckedChanged_1(sender As Object, e As EventArgs) Handles cbIsThirdPartySickPay.CheckedChanged

    End Sub

    Private Sub txtContactPerson_TextChanged(sender As Object, e As EventArgs) Handles txtContactPerson.TextChanged

    End Sub

    Private Sub txtIncomeBySickPay_TextChanged(sender As Object, e As EventArgs) Handles txtIncomeBySickPay.TextChanged

    End Sub

    ''' <summary>
    ''' Clicking the form-year label has no effect.
    ''' </summary>
    Private Sub lblFormYear_Click(sender As Object, e As EventArgs) Handles lblFormYear.Click

    End Sub
#End Region
End Class
