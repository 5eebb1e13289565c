Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsFormW3CUc
    Inherits UserControl

#Region "Constructor(s)"
    ''' <summary>
    ''' Runs when focus leaves the EIN box. The text is first reformatted by
    ''' StringUtil.GetFormattedTaxId, and the validity check runs only when the result is exactly 11
    ''' characters long; text of any other length gets no warning here. The message does not keep
    ''' focus in the box or undo the text.
    ''' </summary>
    Private Sub txtTaxId_Leave(sender As Object, e As EventArgs) Handles txtFilerEIN.Leave
        txtFilerEIN.Text = StringUtil.GetFormattedTaxId(txtFilerEIN.Text, False)
        If txtFilerEIN.Text.Length() = 11 Then
            If Not ValidationTaxId.IsValidTaxId(txtFilerEIN.Text, False, False) Then
                MsgBox("Please enter a valid EIN.", MsgBoxStyle.Exclamation, "Error")
            End If
        End If

        ' When the EIN now in the box differs from the filer's stored TaxId, the stored value is
        ' copied into the reported-EIN box. CopyViewToVm later sends txtFilerEIN to EinCorrect and
        ' txtEinReported to EinReported, so the original is kept as reported and the typed one as
        ' corrected. ParentFilerVm must already be set by FillData, or this line throws.
        If Not txtFilerEIN.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId Then
            Me.txtEinReported.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
        End If
    End Sub

#End Region

#Region "Methods"
    ''' <summary>
    ''' Attaches the handlers that set BChange, keep each Box C group to one check, and format boxes
    ''' on Leave. Load calls it once, after BChange is cleared. A second call would subscribe every
    ''' handler again, so each event would run its handler twice.
    ''' </summary>
    Private Sub SetEventHandlers()
        AddHandler Me.cbIs941.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.cbIsMilitary.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.cbIs943.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.cbIs944.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.cbIsCT1.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.cbIsHshld.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.cbIsMedicare.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.cbIsNoneApply.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.cbIs501c.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.cbIsStateLocalNon501c.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.cbIsStateLocal501c.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.cbIsFederal.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.cbIsThirdPartySickPay.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.cbIsYes.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.cbIsNo.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler Me.txtContactPerson.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtPhoneNum.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtFaxNum.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtEmail.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtOfficeOnly.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtThirdPartyTaxReported.TextChanged, AddressOf TextBox_TextChanged

        ' Click, unlike MouseUp, is raised for a toggle by the space bar too.
        AddHandler Me.cbIs941.Click, AddressOf cbKindOfPayers_Click
        AddHandler Me.cbIsMilitary.Click, AddressOf cbKindOfPayers_Click
        AddHandler Me.cbIs943.Click, AddressOf cbKindOfPayers_Click
        AddHandler Me.cbIs944.Click, AddressOf cbKindOfPayers_Click
        AddHandler Me.cbIsCT1.Click, AddressOf cbKindOfPayers_Click
        AddHandler Me.cbIsHshld.Click, AddressOf cbKindOfPayers_Click
        AddHandler Me.cbIsMedicare.Click, AddressOf cbKindOfPayers_Click
        AddHandler Me.cbIsNoneApply.Click, AddressOf cbKindOfEmployers_Click
        AddHandler Me.cbIs501c.Click, AddressOf cbKindOfEmployers_Click
        AddHandler Me.cbIsStateLocalNon501c.Click, AddressOf cbKindOfEmployers_Click
        AddHandler Me.cbIsStateLocal501c.Click, AddressOf cbKindOfEmployers_Click
        AddHandler Me.cbIsFederal.Click, AddressOf cbKindOfEmployers_Click

        'Added as this clicking of check resets the state & local cbs as well
        AddHandler Me.cbIsYes.CheckedChanged, AddressOf CheckYesNo_Checked
        ' cbIsYes and cbIsNo also reach CheckYesNo_Checked through their Handles Click clause, so
        ' it runs on both Click and CheckedChanged. Unchecking the other box raises that box's
        ' CheckedChanged, but the handler then sees an unchecked sender and does nothing, so the
        ' two boxes never ping-pong.
        AddHandler Me.cbIsNo.CheckedChanged, AddressOf CheckYesNo_Checked

        'GETS CALLED IF EINReported IS CHANGED
        AddHandler Me.txtFilerEIN.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtEinReported.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtEstablishmentReported.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtEstablishmentCorrect.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtStateReported.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtStateIdReported.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtExplanation1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.txtExplanation2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler Me.dptReturnDate.TextChanged, AddressOf TextBox_TextChanged

        'Allow only 0 or greater.
        AddHandler Me.txtThirdPartyTaxReported.Leave, AddressOf Me.AmtBoxAllowedZero_Leave
        AddHandler Me.txtThirdPartyTaxCorrect.Leave, AddressOf Me.AmtBoxAllowedZero_Leave

        ' Only the reported-state box is upper-cased on Leave. The corrected state comes from the
        ' bound combo box instead.
        AddHandler Me.txtStateReported.Leave, AddressOf Me.StateBox_Leave
    End Sub

    ''' <summary>
    ''' Clearing the boxes raises the TextChanged and CheckedChanged handlers, which set BChange to
    ''' True. That is why BChange is cleared last. Moving it earlier would leave an empty, disabled
    ''' form marked as changed.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub

    ''' <summary>
    ''' The result has three cases. A non-empty dictionary comes from the validator or from
    ''' UpdateTaxData. Nothing means a Box C or Box a check failed and a message was shown. An empty
    ''' dictionary means the save succeeded. Callers must test for Nothing before reading Count.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        CopyViewToVm()

        Dim validator As ValidatorW3C = New ValidatorW3C()
        ' CopyViewToVm has just copied the date box text, including this placeholder, into
        ' ReturnDate. The placeholder is blanked only after that copy, so the copy has to stay
        ' first.
        If Me.dptReturnDate.Text = "MM/DD/YYYY" Then
            Vm.ReturnDate = ""
        End If

        ' Field validation runs before the checkbox checks below, so the Box C and Box a messages
        ' appear only once the validator reports no errors.
        Dim dicErrorFields As Dictionary(Of String, String) = validator.Valid(Vm)
        If dicErrorFields.Count > 0 Then
            Return dicErrorFields
        End If
        If dicErrorFields.Count = 0 Then

            ' The checks run in a fixed order: kind of payer, then year, then kind of employer.
            ' Only the first one that fails shows its message, and nothing is saved.
            If Not cbIs941.Checked And Not cbIsMilitary.Checked And Not cbIs943.Checked And Not cbIs944.Checked And
                Not cbIsCT1.Checked And Not cbIsHshld.Checked And Not cbIsMedicare.Checked Then
                MsgBox("Box C - Kind of Payer is a required field.", MsgBoxStyle.OkCancel, "Warning")
                Return Nothing

            ElseIf String.IsNullOrEmpty(Me.cbbYearCorrect.Text) Then
                MsgBox("Box a must contain all 4 digits of the year of the form you are correcting.", MsgBoxStyle.OkCancel, "Warning")
                Return Nothing

            ElseIf Not cbIsNoneApply.Checked And Not cbIs501c.Checked And Not cbIsStateLocalNon501c.Checked And Not cbIsStateLocal501c.Checked And Not cbIsFederal.Checked Then
                MsgBox("Box C - Kind of Employer is a required field.", MsgBoxStyle.OkCancel, "Warning")
                Return Nothing
            Else
                ' UpdateTaxData's result replaces the empty validator dictionary and becomes the
                ' value returned.
                dicErrorFields = Vm.UpdateTaxData()
            End If

            ' The change flag is cleared only when the update reports no errors. A failed update
            ' leaves the form marked as changed.
            If dicErrorFields.Count = 0 Then BChange = False

        End If
        Return dicErrorFields
    End Function


    ''' <summary>
    ''' Copies every box into the view model ahead of validation and saving. An If on a CheckState
    ''' treats Unchecked (0) as False and Checked (1) or Indeterminate (2) as True. In each group
    ''' the first checked box, in the order listed, sets the description.
    ''' </summary>
    Private Sub CopyViewToVm()
        Vm.IsSickPay = cbIsThirdPartySickPay.CheckState
        'Payer
        If cbIs941.CheckState Then
            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Form941)
        ElseIf cbIsMilitary.CheckState Then
            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Military)
        ElseIf cbIs943.CheckState Then
            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Form943)
        ElseIf cbIs944.CheckState Then
            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Form944)
        ElseIf cbIsCT1.CheckState Then
            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.CT1)
        ElseIf cbIsHshld.CheckState Then
            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Household)
        ElseIf cbIsMedicare.CheckState Then
            Vm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.Medicare)
        ElseIf Vm.IsSickPay Then
            Vm.KindOfPayer = String.Empty
        End If

        'Employer
        If cbIsNoneApply.CheckState Then
            Vm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.NoneApply)
        ElseIf cbIs501c.CheckState Then
            Vm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.Form501c)
        ElseIf cbIsStateLocalNon501c.CheckState Then
            Vm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.StateLocalNon501c)
        ElseIf cbIsStateLocal501c.CheckState Then
            Vm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.StateLocal501c)
        ElseIf cbIsFederal.CheckState Then
            Vm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.Federal)
        End If

        ' Amount boxes are copied as displayed text, separators included. For example
        ' "1,234,567.50" is passed as is, and any parsing is left to the view model.
        Vm.EstablishmentCorrect = txtEstablishmentCorrect.Text
        Vm.ThirdPartyTaxReported = txtThirdPartyTaxReported.Text
        Vm.ThirdPartyTaxCorrect = txtThirdPartyTaxCorrect.Text
        Vm.ContactPerson = txtContactPerson.Text
        Vm.PhoneNum = txtPhoneNum.Text
        Vm.FaxNum = txtFaxNum.Text
        Vm.Email = txtEmail.Text
        Vm.OfficeOnly = txtOfficeOnly.Text

        'Total Form Count
        Vm.WagesReported = txtWagesReported.Text
        Vm.FederalTaxReported = txtFederalTaxReported.Text
        Vm.SSwagesReported = txtSSwagesReported.Text
        Vm.SStaxReported = txtSStaxReported.Text
        Vm.MedicareWagesReported = txtMedicareWagesReported.Text
        Vm.MedicareTaxReported = txtMedicareTaxReported.Text
        Vm.SStipsReported = txtSStipsReported.Text
        Vm.AllocatedTipsReported = txtAllocatedTipsReported.Text
        Vm.DependentCareReported = txtDependentCareReported.Text
        Vm.NonqualifiedPlansReported = txtNonqualifiedPlansReported.Text

        Vm.StateCodeCorrect = cbbStateCorrect.Text
        Vm.StateIdCorrect = txtStateIdCorrect.Text
        Vm.AmtStateWagesReported = txtAmtStateWagesReported.Text
        Vm.AmtStateTaxReported = txtAmtStateTaxReported.Text
        Vm.AmtLocalWagesReported = txtAmtLocalWagesReported.Text
        Vm.AmtLocalTaxReported = txtAmtLocalTaxReported.Text

        Vm.WagesCorrect = txtWagesCorrect.Text
        Vm.FederalTaxCorrect = txtFederalTaxCorrect.Text
        Vm.SSwagesCorrect = txtSSwagesCorrect.Text
        Vm.SStaxCorrect = txtSStaxCorrect.Text
        Vm.MedicareWagesCorrect = txtMedicareWagesCorrect.Text
        Vm.MedicareTaxCorrect = txtMedicareTaxCorrect.Text
        Vm.SStipsCorrect = txtSStipsCorrect.Text
        Vm.AllocatedTipsCorrect = txtAllocatedTipsCorrect.Text
        Vm.DependentCareCorrect = txtDependentCareCorrect.Text
        Vm.NonqualifiedPlansCorrect = txtNonqualifiedPlansCorrect.Text

        Vm.StateIdCorrect = txtStateIdCorrect.Text
        Vm.AmtStateWagesCorrect = txtAmtStateWagesCorrect.Text
        Vm.AmtStateTaxCorrect = txtAmtStateTaxCorrect.Text
        Vm.AmtLocalWagesCorrect = txtAmtLocalWagesCorrect.Text
        Vm.AmtLocalTaxCorrect = txtAmtLocalTaxCorrect.Text
        Vm.TotalFormCount = txtTotalFormCount.Text

        ' The EIN box holds the corrected EIN, and the reported EIN comes from its own box.
        Vm.EinCorrect = txtFilerEIN.Text
        Vm.EinReported = txtEinReported.Text
        Vm.EstablishmentReported = txtEstablishmentReported.Text
        Vm.StateCodeReported = txtStateReported.Text
        Vm.StateIdReported = txtStateIdReported.Text
        Vm.Explanation1 = txtExplanation1.Text
        Vm.Explanation2 = txtExplanation2.Text
        ' This copies the raw text, so the placeholder arrives here too. Save replaces it with an
        ' empty string afterwards.
        Vm.ReturnDate = dptReturnDate.Text
        ' The CheckState values (0 or 1 for these boxes) are stored as they are.
        Vm.IsYes = cbIsYes.CheckState
        Vm.IsNo = cbIsNo.CheckState
    End Sub

    ''' <summary>
    ''' Clears all tax amounts, state fields and explanation boxes, and unchecks the sick-pay, Yes
    ''' and No boxes. Like the payer reset, each cleared box can raise its change handler and set
    ''' BChange. ResetWithoutRecipient clears the flag afterwards, but
    ''' cbbYearCorrect_SelectedIndexChanged does not.
    ''' </summary>
    Private Sub ResetTaxData()

        'Payer
        Me.cbIsThirdPartySickPay.CheckState = CheckState.Unchecked
        txtWagesReported.Text = String.Empty
        txtFederalTaxReported.Text = String.Empty
        txtSSwagesReported.Text = String.Empty
        txtSStaxReported.Text = String.Empty
        txtMedicareWagesReported.Text = String.Empty
        txtMedicareTaxReported.Text = String.Empty
        txtSStipsReported.Text = String.Empty
        txtAllocatedTipsReported.Text = String.Empty
        txtDependentCareBenefits.Text = String.Empty
        txtDependentCareReported.Text = String.Empty
        txtNonqualifiedPlansReported.Text = String.Empty
        txtDeferredCompReported.Text = String.Empty
        txtThirdPartyTaxReported.Text = String.Empty
        txtStateIdCorrect.Text = String.Empty
        txtAmtStateWagesReported.Text = String.Empty
        txtAmtStateTaxReported.Text = String.Empty
        txtAmtLocalWagesReported.Text = String.Empty
        txtAmtLocalTaxReported.Text = String.Empty
        txtOfficeOnly.Text = String.Empty
        txtTotalFormCount.Text = String.Empty
        cbbStateCorrect.Text = String.Empty
        'Corrected Information
        txtWagesCorrect.Text = String.Empty
        txtFederalTaxCorrect.Text = String.Empty
        txtSSwagesCorrect.Text = String.Empty
        txtSStaxCorrect.Text = String.Empty
        txtMedicareWagesCorrect.Text = String.Empty
        txtMedicareTaxCorrect.Text = String.Empty
        txtSStipsCorrect.Text = String.Empty
        txtAllocatedTipsCorrect.Text = String.Empty
        txtDependentCareBenefits.Text = String.Empty
        txtDependentCareCorrect.Text = String.Empty
        txtNonqualifiedPlansCorrect.Text = String.Empty
        txtDeferredCompCorrect.Text = String.Empty
        txtThirdPartyTaxCorrect.Text = String.Empty
        txtStateIdCorrect.Text = String.Empty
        txtAmtStateWagesCorrect.Text = String.Empty
        txtAmtStateTaxCorrect.Text = String.Empty
        txtAmtLocalWagesCorrect.Text = String.Empty
        txtAmtLocalTaxCorrect.Text = String.Empty
        Me.cbIsYes.CheckState = CheckState.Unchecked
        Me.cbIsNo.CheckState = CheckState.Unchecked
        txtEinReported.Text = String.Empty
        txtEstablishmentReported.Text = String.Empty
        txtEstablishmentCorrect.Text = String.Empty
        txtStateReported.Text = String.Empty
        txtStateIdReported.Text = String.Empty
        txtExplanation1.Text = String.Empty
        txtExplanation2.Text = String.Empty
        dptReturnDate.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Unchecks every box in the payer list except those whose caption matches checkedCb's. The
    ''' match is by Text, not by reference, so two boxes with the same caption are both spared. With
    ''' Nothing, every box is unchecked.
    ''' </summary>
    Public Sub ResetKindOfPayer(Optional ByVal checkedCb As CheckBox = Nothing)
        For Each cbK As CheckBox In _kindOfPayers
            If checkedCb Is Nothing OrElse cbK.Text <> checkedCb.Text Then
                cbK.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub

    ''' <summary>
    ''' Behaves like ResetKindOfPayer, but for the employer list.
    ''' </summary>
    Public Sub ResetKindOfEmployers(Optional ByVal checkedCb As CheckBox = Nothing)
        For Each cbE As CheckBox In Me._kindOfEmployers
            If checkedCb Is Nothing OrElse cbE.Text <> checkedCb.Text Then
                cbE.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub


    'added these new click event handlers for the purpose of allowing the user
    'to be able to uncheck the check boxes on clicking the first time. 
    'Or to avoid too many back and forth clicks if wrongly checked.
    Private Sub cbKindOfPayers_Click(sender As Object, e As EventArgs)

        ' Click is raised after the CheckBox has already toggled its own state. Forcing Checked
        ' here means clicking a checked box leaves it checked rather than clearing it. Together
        ' with the reset, each payer click leaves exactly the clicked box checked, like a radio
        ' group.
        Dim cb = CType(sender, CheckBox)

        ResetKindOfPayer(cb)
        cb.CheckState = CheckState.Checked

    End Sub

    Private Sub cbKindOfEmployers_Click(sender As Object, e As EventArgs)

        ' Same flow for the employer group. Each state change made here raises CheckedChanged and
        ' so sets BChange.
        Dim cb = CType(sender, CheckBox)

        ResetKindOfEmployers(cb)
        cb.CheckState = CheckState.Checked

    End Sub

    ''' <summary>
    ''' Set datagridview with recipients using same formid 
    ''' </summary>
    ''' <remarks></remarks> 
    Private Sub LoadReadyForFilling(ByVal sqlCommand As String)
        Dim sqlToExec As String

        ' This relies on the host form being a DataList. If it is not, dataList is Nothing and
        ' reading SelectedFiler below throws.
        Dim dataList As DataList = TryCast(Me.ParentForm(), DataList)

        ' Selects distinct recipients of the selected filer whose W-2c rows are finished
        ' (IsFinished = 1) and whose isEFile is not 2. sqlCommand is appended after a trailing
        ' "and", so it must be a complete condition, such as "irs.YearCorrected=" followed by the
        ' year text.
        sqlToExec = "Select " &
              "distinct recip.RecipientEntityId As Id, bus.TaxId as RecipientTIN, bus.PersNameFirst as RecipientFirstName, " &
              "bus.PersNameLast as RecipientLastName, bus.EntityName2 as RecipientCompanyName, recip.Id as RecipId, irs.ClientId as ClientId " &
              "from BusinessEntity bus, Recipient recip, IrsFormDataW2c irs " &
              "where recip.RecipientEntityId = bus.Id And irs.RecipientId = recip.Id And irs.IsFinished = 1 " &
              " and recip.FilerId = " & dataList.SelectedFiler.Id & " and irs.isEFile <> 2 and " & sqlCommand

        Dim dtRecipients As DataTable = _currMdiHostVm.GetDetails(sqlToExec)

        For idx As Integer = 0 To dtRecipients.Rows.Count - 1 Step 1
            ' TINs come back encrypted and are decrypted in the table before it is bound, so the
            ' grid shows readable values.
            dtRecipients.Rows(idx)("RecipientTIN") = DataEncryption.Decrypt(CStr(dtRecipients.Rows(idx)("RecipientTIN")))
        Next

        dataList.dgvRecipFormsReadyForFiling.DataSource = dtRecipients
        ' Binding can select the first row, and clearing the selection leaves no recipient looking
        ' chosen.
        dataList.dgvRecipFormsReadyForFiling.ClearSelection()

    End Sub
#End Region

#Region "Event(s)"
    ''' <summary>
    ''' A new corrected year clears the tax area, then finds the year row whose Id equals the
    ''' selected value. An Id of 0 only resets the tax area. Any other Id loads that year's data and
    ''' its states, and filters the grid by year.
    ''' </summary>
    Private Sub cbbYearCorrect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbYearCorrect.SelectedIndexChanged
        'Set value | Area 3
        ResetTaxData()
        ' Fill State, Box 15 from db
        For Each r As DataRow In Vm.DtYearCorrected.Rows
            If r("Id") = Me.cbbYearCorrect.SelectedValue Then
                If Me.cbbYearCorrect.SelectedValue <> 0 Then
                    ' The year's other data is loaded first, then the states reported for the
                    ' filer. LoadStates binds those states last, so the binding always sees the
                    ' freshly retrieved table. The binding may in turn raise
                    ' cbbState_SelectedIndexChanged.
                    Vm.Getw3COtherDataByYear(_filer, Me.cbbYearCorrect.Text)
                    Vm.YearCorrected = Me.cbbYearCorrect.Text

                    ' Fills box 15 with the tax states actually reported for the filer.
                    Vm.RetrieveTaxStates(_filer, _notEfileFiling, Me.cbbYearCorrect.Text)

                    'Load DataGridView on right side
                    LoadReadyForFilling("irs.YearCorrected=" & Me.cbbYearCorrect.Text)

                    LoadStates()
                Else
                    ResetTaxData()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' A row must match on both the state code text and the Id. Several rows can share one
    ''' corrected code, and only the Id picks the intended one.
    ''' </summary>
    Private Sub cbbState_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbStateCorrect.SelectedIndexChanged
        For Each dr As DataRow In Vm.DtTaxStates.Rows
            If dr("StateCodeCorrect") = Me.cbbStateCorrect.Text And dr("Id") = Me.cbbStateCorrect.SelectedValue Then
                Me.txtStateIdCorrect.Text = dr("StateIdCorrect").ToString()
                ' A StateCode of "X" leaves the reported state and state ID boxes blank instead of
                ' copying the code.
                If dr("StateCode").ToString() <> "X" Then
                    Me.txtStateReported.Text = dr("StateCode").ToString()
                    Me.txtStateIdReported.Text = dr("StateId").ToString()
                Else
                    Me.txtStateReported.Text = String.Empty
                    Me.txtStateIdReported.Text = String.Empty
                End If
                ' Tax data is fetched for the exact corrected/reported state pair and year, then
                ' shown by FillTaxData.
                Vm.RetrieveTaxData(_filer, _notEfileFiling,
                    cbbStateCorrect.Text, txtStateIdCorrect.Text, txtStateReported.Text, txtStateIdReported.Text, cbbYearCorrect.Text)

                'Fill Tax Data | Area 3
                FillTaxData()

                ' Unless the corrected code is "X", the grid is narrowed to rows whose first or
                ' second state slot holds this same pair. For example, corrected "TX" with
                ' reported "CA" matches StateCode1Correct='TX' with StateCode1Reported='CA', or
                ' the same pair in slot 2. Single quotes are doubled for the SQL literal.
                If Not cbbStateCorrect.Text.Equals("X") Then 'Load DataGridView on right side
                    LoadReadyForFilling("irs.YearCorrected=" & Me.cbbYearCorrect.Text & " and " &
                            "((" &
                            "irs.StateCode1Correct ='" & Me.cbbStateCorrect.Text.Replace("'", "''") & "' and " &
                            "irs.StateCode1Reported ='" & Me.txtStateReported.Text.ToString().Replace("'", "''") & "' )" &
                            " or (" &
                            "irs.StateCode2Correct ='" & Me.cbbStateCorrect.Text.Replace("'", "''") & "' and " &
                            "irs.StateCode2Reported = '" & Me.txtStateReported.Text.ToString().Replace("'", "''") & "' ))")
                Else
                    ' A corrected code of "X" filters the grid by year only.
                    LoadReadyForFilling("irs.YearCorrected=" & Me.cbbYearCorrect.Text)
                End If
                ' State and local amounts come from the matched tax-state row, not from
                ' FillTaxData. GetNumEmpty leaves empty values blank and formats the rest, so
                ' "1500" shows as "1,500.00".
                txtAmtStateTaxReported.Text = GetNumEmpty(dr("StateTax").ToString())
                txtAmtStateWagesReported.Text = GetNumEmpty(dr("StateWages").ToString())
                txtAmtLocalWagesReported.Text = GetNumEmpty(dr("LocalWages").ToString())
                txtAmtLocalTaxReported.Text = GetNumEmpty(dr("LocalTax").ToString())

                txtAmtStateTaxCorrect.Text = GetNumEmpty(dr("StateTaxCorrected").ToString())
                txtAmtStateWagesCorrect.Text = GetNumEmpty(dr("StateWagesCorrected").ToString())
                txtAmtLocalWagesCorrect.Text = GetNumEmpty(dr("LocalWagesCorrected").ToString())
                txtAmtLocalTaxCorrect.Text = GetNumEmpty(dr("LocalTaxCorrected").ToString())


            End If
        Next
    End Sub

    ''' <summary>
    ''' Typed characters other than digits, backspace and "." are swallowed, and that includes "-"
    ''' and "/". Char.IsNumber also accepts non-ASCII numeric characters, not only 0 to 9.
    ''' </summary>
    Private Sub txtPhone_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFaxNum.KeyPress,
        txtPhoneNum.KeyPress, txtEstablishmentCorrect.KeyPress, txtThirdPartyTaxReported.KeyPress, txtFilerEIN.KeyPress, txtEinReported.KeyPress, txtThirdPartyTaxCorrect.KeyPress, dptReturnDate.KeyPress

        If (Not Char.IsNumber(e.KeyChar)) AndAlso
            (Not e.KeyChar = ControlChars.Back) AndAlso (Not e.KeyChar = "."c) Then
            e.Handled = True
        End If
    End Sub

#End Region
End Class
