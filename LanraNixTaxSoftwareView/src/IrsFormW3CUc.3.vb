' Loads filer and tax data from view-model tables into this user control, tracks whether the user
' has edited anything, and normalizes some input when a box loses focus. FillData copies the first
' filer row into the current recipient's parent filer view model and mirrors it into the filer
' text boxes and the kind-of-payer and kind-of-employer check boxes. FillTaxData then fills the
' reported and corrected amounts, formatting money through GetNumEmpty, and reads the filer TaxId
' that FillData stored. The Load handler applies colors, clears BChange, wires handlers and fills
' the two check-box lists. Change handlers set BChange, and Leave handlers reformat amount and
' state text.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsFormW3CUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Uses only row 0 of DtFiler. With no filer rows it only makes sure CurrRecipientVm exists and
    ''' leaves ParentFilerVm and every control untouched. The filer Id comes from the argument, not
    ''' from the table.
    ''' </summary>
    Private Sub FillData(filerId As String)

        ' Creating the recipient here lets every later step dereference CurrRecipientVm without a
        ' null check.
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New TaxSoftware.ViewModel.RecipientVm()
        End If
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New TaxSoftware.ViewModel.FilerVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Id = filerId
            ' The stored TaxId is decrypted here, so the view model and txtFilerEIN both hold the
            ' readable value.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt((BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString()))
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            txtFilerEIN.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with one space, so an empty EntityName2 leaves a
            ' trailing space.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            ' txtEmail is overwritten further down with CompContactEmail, so the contact email is
            ' the value that ends up shown.
            txtFaxNum.Text = BaseIrsFormVm.DtFiler.Rows(0)("Fax").ToString()
            txtEmail.Text = BaseIrsFormVm.DtFiler.Rows(0)("Email").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Dim strCountry As String
            ' UCase makes "us" and "US" match. For a US address the line reads "City, ST 12345".
            ' Otherwise it reads "City, ST , <name from Vm.GetCountry>, Postal", with a space
            ' before that first comma because the state is followed by " " and then strCountry.
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                strCountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                strCountry = ""
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & " " & strCountry & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            txtContactPerson.Text = Vm.CurrRecipientVm.ParentFilerVm.ContactPerson
            Vm.CurrRecipientVm.ParentFilerVm.ContactEmail = BaseIrsFormVm.DtFiler.Rows(0)("CompContactEmail").ToString()
            txtEmail.Text = Vm.CurrRecipientVm.ParentFilerVm.ContactEmail
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtPhoneNum.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number

            Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfPayer").ToString()
            ' The stored text is compared with each enum description, and only the first match
            ' gets checked. Nothing is unchecked here, so boxes checked earlier stay checked
            ' unless the reset methods run first.
            If Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.t941) Then
                cbIs941.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.tMilitary) Then
                cbIsMilitary.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.t943) Then
                cbIs943.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.t944) Then
                cbIs944.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.tCT1) Then
                cbIsCT1.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.tHshld) Then
                cbIsHshld.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.tMedicare) Then
                cbIsMedicare.CheckState = CheckState.Checked
            End If

            ' Same matching as for the payer kind: one box at most is checked from the stored
            ' description, and a value matching no description checks none.
            Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfEmployer").ToString()
            If Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.NONE) Then
                cbIsNoneApply.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.t501c) Then
                cbIs501c.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.tStateLocalNon501c) Then
                cbIsStateLocalNon501c.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.tStateLocal501c) Then
                cbIsStateLocal501c.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.tFederal) Then
                cbIsFederal.CheckState = CheckState.Checked
            End If
            ' Keeps the stored description string rather than a check box, so later code can
            ' compare it with enum descriptions.
            _SelectedKindOfPayer = Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer


        End If

    End Sub

    ''' <summary>
    ''' The order matters: colors first, then BChange is cleared, then handlers are attached and the
    ''' check-box lists are built.
    ''' </summary>
    Private Sub IrsFormW3cUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Style.ChangeFormColors(Me)
        Call Style.ChangeControlColors(Me)
        BChange = False
        SetEventHandlers()
        LoadCheckBoxes()
    End Sub

    ''' <summary>
    ''' Fills the lists used to treat each group of check boxes as a set. Each call appends, so the
    ''' lists hold each box once only if this runs once per control.
    ''' </summary>
    Private Sub LoadCheckBoxes()
        _kindOfPayers.Add(cbIs941)
        _kindOfPayers.Add(cbIsMilitary)
        _kindOfPayers.Add(cbIs943)
        _kindOfPayers.Add(cbIs944)
        _kindOfPayers.Add(cbIsCT1)
        _kindOfPayers.Add(cbIsHshld)
        _kindOfPayers.Add(cbIsMedicare)

        _kindOfEmployers.Add(cbIsNoneApply)
        _kindOfEmployers.Add(cbIs501c)
        _kindOfEmployers.Add(cbIsStateLocal501c)
        _kindOfEmployers.Add(cbIsStateLocalNon501c)
        _kindOfEmployers.Add(cbIsFederal)
    End Sub

    ''' <summary>
    ''' Binds the year combo only when the table has rows. It then selects the row whose
    ''' YearCorrected equals the software tax year by setting Text. If no row matches, the binding's
    ''' default selection stays.
    ''' </summary>
    Private Sub LoadYear()
        If Vm.DtYearCorrected.Rows.Count > 0 Then
            cbbYearCorrect.DisplayMember = "YearCorrected"
            cbbYearCorrect.ValueMember = "Id"
            cbbYearCorrect.DataSource = Vm.DtYearCorrected
            For index As Integer = 0 To Vm.DtYearCorrected.Rows.Count - 1
                If Vm.DtYearCorrected.Rows(index)("YearCorrected") = BaseVm.SoftwareTaxYear Then
                    cbbYearCorrect.Text = BaseVm.SoftwareTaxYear
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' With an empty table the combo keeps whatever data source it already had.
    ''' </summary>
    Private Sub LoadStates()
        If Vm.DtTaxStates.Rows.Count > 0 Then
            cbbStateCorrect.DisplayMember = "StateCodeCorrect"
            cbbStateCorrect.ValueMember = "Id"
            cbbStateCorrect.DataSource = Vm.DtTaxStates
        End If
    End Sub

    ''' <summary>
    ''' Reads row 0 of DtOtherData and row 0 of DtTax on their own terms, so either table may be
    ''' empty. It needs ParentFilerVm to exist when DtOtherData has rows, which FillData ensures
    ''' only when DtFiler has rows.
    ''' </summary>
    Private Sub FillTaxData()
        If Vm.DtOtherData.Rows.Count > 0 Then
            ' A DBNull sick-pay value leaves the box as it was. Otherwise True maps to 1 (Checked)
            ' and False to 0 (Unchecked) through the integer-to-CheckState conversion.
            If Vm.DtOtherData.Rows(0)("IsSickPay") IsNot DBNull.Value Then
                cbIsThirdPartySickPay.CheckState = If(CBool(Vm.DtOtherData.Rows(0)("IsSickPay")), 1, 0)
            End If
            ' When no corrected EIN is stored, the EIN box falls back to the decrypted filer
            ' TaxId.
            If (Vm.DtOtherData.Rows(0)("EinCorrect").ToString() = String.Empty) Then
                txtFilerEIN.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            End If
            txtEinReported.Text = Vm.DtOtherData.Rows(0)("EinReported").ToString()
            txtEstablishmentReported.Text = Vm.DtOtherData.Rows(0)("EstablishmentReported").ToString()
            txtEstablishmentCorrect.Text = Vm.DtOtherData.Rows(0)("EstablishmentCorrect").ToString()
            txtThirdPartyTaxReported.Text = GetNumEmpty(Vm.DtOtherData.Rows(0)("ThirdPartyTaxReported").ToString())
            txtThirdPartyTaxCorrect.Text = GetNumEmpty(Vm.DtOtherData.Rows(0)("ThirdPartyTaxCorrect").ToString())
            txtExplanation1.Text = Vm.DtOtherData.Rows(0)("Explanation1").ToString()
            txtExplanation2.Text = Vm.DtOtherData.Rows(0)("Explanation2").ToString()
            ' Yes and No are set independently from their own columns. The Click-based exclusivity
            ' handler does not run for these assignments.
            cbIsYes.CheckState = If(CBool(Vm.DtOtherData.Rows(0)("IsYes")), 1, 0)
            cbIsNo.CheckState = If(CBool(Vm.DtOtherData.Rows(0)("IsNo")), 1, 0)
            ' CDate parses the stored text with the current culture, and the result is redisplayed
            ' in MM/dd/yyyy form. The black fore color marks the picker as holding a real value.
            If Not String.IsNullOrEmpty(Vm.DtOtherData.Rows(0)("ReturnDate").ToString()) Then
                dptReturnDate.Text = CDate(Vm.DtOtherData.Rows(0)("ReturnDate").ToString()).ToString("MM/dd/yyyy")
                dptReturnDate.ForeColor = Color.Black
            End If
        End If
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            txtTotalFormCount.Text = BaseIrsFormVm.DtTax.Rows(0)("TotalFormCount").ToString()
            txtWagesReported.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("WagesReported").ToString())
            txtFederalTaxReported.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("FederalTaxReported").ToString())
            txtSSwagesReported.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SSWagesReported").ToString())
            txtSStaxReported.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SStaxReported").ToString())
            txtMedicareWagesReported.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("MedicareWagesReported").ToString())
            txtMedicareTaxReported.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("MedicareTaxReported").ToString())
            txtSStipsReported.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SSTipsReported").ToString())
            txtAllocatedTipsReported.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AllocatedTipsReported").ToString())
            txtDependentCareReported.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("DependentCareReported").ToString())
            txtNonqualifiedPlansReported.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("NonqualifiedPlansReported").ToString())
            txtDeferredCompReported.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("DeferredCompReported").ToString())
            txtWagesCorrect.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("WagesCorrect").ToString())
            txtFederalTaxCorrect.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("FederalTaxCorrect").ToString())
            txtSSwagesCorrect.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SSWagesCorrect").ToString())
            txtSStaxCorrect.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SStaxCorrect").ToString())
            txtMedicareWagesCorrect.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("MedicareWagesCorrect").ToString())
            txtMedicareTaxCorrect.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("MedicareTaxCorrect").ToString())
            txtSStipsCorrect.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SSTipsCorrect").ToString())
            txtAllocatedTipsCorrect.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AllocatedTipsCorrect").ToString())
            txtDependentCareCorrect.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("DependentCareCorrect").ToString())
            txtNonqualifiedPlansCorrect.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("NonqualifiedPlansCorrect").ToString())
            txtDeferredCompCorrect.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("DeferredCompCorrect").ToString())
            ' After formatting, a zero amount reads "0.00". When both deferred-comp amounts are
            ' zero, both boxes are cleared so the pair shows blank rather than zeros.
            If (txtDeferredCompCorrect.Text.ToString() = "0.00" AndAlso txtDeferredCompReported.Text.ToString() = "0.00") Then
                txtDeferredCompCorrect.Text = String.Empty
                txtDeferredCompReported.Text = String.Empty
            End If
        End If
    End Sub


    ''' <summary>
    ''' Empty input returns "". Anything else is parsed with CDec and formatted with group
    ''' separators and exactly two decimals, for example "1234567.5" becomes "1,234,567.50" and "0"
    ''' becomes "0.00" because the trailing 0 placeholders are always printed. Non-numeric text
    ''' makes CDec throw.
    ''' </summary>
    Public Function GetNumEmpty(ByVal dbDataNum As String) As String
        If String.IsNullOrEmpty(dbDataNum) Then
            Return ""
        Else
            Return CDec(dbDataNum).ToString("#,###,###,##0.00")
        End If

    End Function

    ''' <summary>
    ''' Builds the path as application directory, then StrFolder, then the instruction file name,
    ''' joined with backslashes. The cursor is reset after the open call returns.
    ''' </summary>
    Private Sub lblInstruction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInstruction.Click
        ShellUtil.Open(My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.Fw2Instruction)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Edits to these two boxes mark the control as changed.
    ''' </summary>
    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtThirdPartyTaxCorrect.TextChanged, txtFilerName.TextChanged
        BChange = True
    End Sub

    ''' <summary>
    ''' No Handles clause is attached, so this runs only for check boxes wired to it with
    ''' AddHandler.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' MaxLength limits further typing to 16 characters but does not trim text already present. The
    ''' text is then replaced by ValidationList.FormatNumber's result.
    ''' </summary>
    Private Sub AmtBoxAllowedZero_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' DirectCast requires the sender to be a TextBox; any other control throws.
        Dim txt As TextBox = DirectCast(sender, TextBox)
        Dim ValueText As String = txt.Text
        txt.MaxLength = 16
        txt.Text = ValidationList.FormatNumber(ValueText, True)
    End Sub

    ''' <summary>
    ''' Clears only the on-screen filer details and check boxes; the filer view model keeps its
    ''' values.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()

        ResetKindOfPayer(Nothing)
        ResetKindOfEmployers(Nothing)
        txtFilerEIN.Text = String.Empty
        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtContactPerson.Text = String.Empty
        txtPhoneNum.Text = String.Empty
        txtFaxNum.Text = String.Empty
        txtEmail.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Uses Click rather than CheckedChanged, so code that sets Checked, as FillTaxData does, does
    ''' not trigger it. Checking one box unchecks the other, and unchecking either leaves both
    ''' clear. Boxes are told apart by Name, so renaming a control breaks the pairing.
    ''' </summary>
    Private Sub CheckYesNo_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbIsYes.Click, cbIsNo.Click
        Dim Chk As CheckBox = DirectCast(sender, CheckBox)
        If Chk.Checked Then
            If Chk.Name = "cbIsYes" Then
                cbIsNo.Checked = False
            End If
            If Chk.Name = "cbIsNo" Then
                cbIsYes.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uppercases the text on leave, so "tx" becomes "TX". It has no Handles clause and runs only
    ''' where attached with AddHandler.
    ''' </summary>
    Private Sub StateBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim txt As TextBox = DirectCast(sender, TextBox)
        Dim ValueText As String = txt.Text
        txt.Text = UCase(ValueText)
    End Sub

End Class
