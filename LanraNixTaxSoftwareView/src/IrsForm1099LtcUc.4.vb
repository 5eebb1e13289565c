' The control fills one 1099 entry screen from the view model and keeps it in step with the payer
' and recipient records. FillTaxData and FillPayerData copy row 0 of BaseIrsFormVm.DtTax and
' DtFiler into the controls. Clicking a recipient or payer field opens a modal Filer dialog, then
' reloads data through Vm and redraws the screen. An empty Vm.TransId routes grid work to
' dgvRecipFormsNotReadyForFiling, and a set one routes it to dgvRecipFormsReadyForFiling. _fillNum
' and _readyFillNum carry the selected row index across the grid rebuild done by
' CollectingRecipients.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099LtcUc
    Inherits UserControl

    ''' <summary>
    ''' Only the first DtTax row is read. When the table is empty, the tax controls keep their
    ''' current values, but the year box is still set.
    ''' </summary>
    Private Sub FillTaxData()
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            chkIsVoid.Enabled = True
            ' Each checkbox mirrors a boolean column through CBool: True gives Checked and False
            ' gives Unchecked.
            chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            Vm.RecipientId = BaseIrsFormVm.DtTax.Rows(0).Item("RecipientId").ToString()
            ' TransId comes from the ClientId column. Recipient_Click treats a non-empty TransId
            ' as a filed form and uses the ready-for-filing grid.
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0).Item("ClientId").ToString()
            txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString().Trim()
            chkIsQualifiedContract.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsQualifiedContract")), CheckState.Checked, CheckState.Unchecked)
            chkIsPerDiem.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsPerDiem")), CheckState.Checked, CheckState.Unchecked)
            chkIsReimbursed.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsReimbursed")), CheckState.Checked, CheckState.Unchecked)
            chkIsChronically.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsChronically")), CheckState.Checked, CheckState.Unchecked)
            chkIsTerminally.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsTerminally")), CheckState.Checked, CheckState.Unchecked)
            txtAmtGrossBenefits.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtGrossBenefits").ToString().Trim())
            txtAmtDeathBenefits.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtDeathBenefits").ToString().Trim())
            txtInsuredTaxId.Text = BaseIrsFormVm.DtTax.Rows(0)("InsuredTaxId").ToString().Trim()
            txtInsuredName1.Text = BaseIrsFormVm.DtTax.Rows(0)("InsuredName1").ToString().Trim()
            txtInsuredAddress1.Text = BaseIrsFormVm.DtTax.Rows(0)("InsuredAddress1").ToString().Trim()
            txtInsuredCity.Text = BaseIrsFormVm.DtTax.Rows(0)("InsuredCity").ToString().Trim()
            txtInsuredProvince.Text = BaseIrsFormVm.DtTax.Rows(0)("InsuredProvince").ToString().Trim()
            txtInsuredZip.Text = BaseIrsFormVm.DtTax.Rows(0)("InsuredPostal").ToString().Trim().ToUpper()
            ' The date is parsed only when the column text is non-empty. It is rewritten as
            ' MM/dd/yyyy, which is the same slash layout the TextChanged auto-formatter builds.
            If Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0)("DateCertified").ToString()) Then
                DtpCertified.Text = CDate(BaseIrsFormVm.DtTax.Rows(0)("DateCertified").ToString()).ToString("MM/dd/yyyy")
            End If
            ' Black is set even when no date was loaded. dtpOrigination_Click also forces black
            ' text.
            DtpCertified.ForeColor = Color.Black
        End If
        ' Keeps the last two digits of the four-digit tax year, so 2023 becomes "23". Substring(2,
        ' 2) needs at least four characters.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString.Substring(2, 2)
    End Sub

    ''' <summary>
    ''' Each call adds another subscription, so calling this more than once makes every handler run
    ''' once per call. Some controls get two handlers, which run in the order they were attached.
    ''' </summary>
    Private Sub SetEventHandlers()

        'CheckBoxes
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsQualifiedContract.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsPerDiem.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsReimbursed.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsChronically.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsTerminally.CheckedChanged, AddressOf CheckBox_CheckedChanged

        'TextBoxes
        AddHandler DtpCertified.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAccountNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtGrossBenefits.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtDeathBenefits.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtInsuredTaxId.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtInsuredName1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtInsuredAddress1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtInsuredCity.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtInsuredProvince.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtInsuredZip.TextChanged, AddressOf TextBox_TextChanged

        'Amount Fields
        AddHandler txtAmtGrossBenefits.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtDeathBenefits.KeyPress, AddressOf AmtBox_KeyPress

        'Checkbox Rules
        AddHandler chkIsPerDiem.CheckedChanged, AddressOf CheckBox3And5_Checked
        AddHandler chkIsChronically.CheckedChanged, AddressOf CheckBox3And5_Checked
        AddHandler chkIsReimbursed.CheckedChanged, AddressOf CheckBox3And5_Checked
        AddHandler chkIsTerminally.CheckedChanged, AddressOf CheckBox3And5_Checked

        'Format Amount Leave Event
        AddHandler txtAmtGrossBenefits.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtDeathBenefits.Leave, AddressOf AmtBox_Leave


    End Sub
    Private Sub Recipient_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtFederalNum.Click, txtRecipientAddressLine1.Click, txtRecipientAddressLine2.Click, txtRecipientAddressCityStateZip.Click, txtCompanyName.Click, txtRecipientNameSuffix.Click, txtRecipientNameFirst.Click, txtRecipientNameLast.Click, txtRecipientNameMiddleInitial.Click
        ' TryCast gives Nothing when the parent form is not a DataList. All grid access below goes
        ' through baseForm.
        Dim baseForm As DataList = TryCast(Me.ParentForm, DataList)
        Dim recipient As Object
        ' Remembers which grid row was current before any dialog runs. For the not-ready grid, no
        ' current cell gives row 0.
        If String.IsNullOrEmpty(Vm.TransId) Then 'irs forms
            If baseForm.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _fillNum = 0
            Else
                _fillNum = baseForm.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        Else 'filed forms
            _readyFillNum = baseForm.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex
        End If

        ' A blank last name together with a blank city/state/zip line is taken to mean no
        ' recipient is loaded. The dialog then opens with no RecipientVm, so it creates a new
        ' recipient.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            Dim rec As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {.CheckSave = "save", .StartPosition = FormStartPosition.CenterParent}

            ' Any result other than Cancel refreshes the recipient list, blanks the payer and
            ' recipient fields, and disables the control until SetNewViewModelByBtn enables it
            ' again.
            If rec.ShowDialog <> DialogResult.Cancel Then
                TryCast(Me.ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Me.Enabled = False
            End If
            ' Switched only after the modal dialog has closed, before SaveData is inspected.
            rec.CheckSave = "return"

            ' With nothing in SaveData, the first not-ready row is selected. Cell 0 of that row
            ' supplies the recipient id, and column 1 becomes the current cell. The method exits
            ' early, after disposing the dialog, so the branch below is skipped.
            If rec.SaveData.Count = 0 Then
                baseForm.CollectingRecipients()
                If baseForm.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    baseForm.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    recipient = baseForm.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = baseForm.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value

                    baseForm.dgvRecipFormsNotReadyForFiling.CurrentCell = baseForm.dgvRecipFormsNotReadyForFiling.Item(1, 0)
                    Vm.RetrieveRecipientData(CInt(recipient), baseForm.SelectedFiler.Id)
                    FillData()
                    rec.Dispose()
                    Exit Sub
                End If
            End If
            rec.Dispose()
        Else
            ' Edit path. The dialog is built around a RecipientVm for the current Vm.RecipientId,
            ' so it opens on the existing recipient.
            Dim currentRecipientVm = New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim rec As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, currentRecipientVm, Filer.EntityTypeEnum.F1099Recipient)
            rec.ShowDialog()
            rec.Dispose()
            ' Payer data is loaded before recipient data, and both are loaded before FillData
            ' redraws the screen.
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            ' CollectingRecipients rebuilds the grids, so the selection is restored from the index
            ' saved before the dialog opened.
            baseForm.CollectingRecipients()
            ' For filed forms, the row is reselected and the recipient reloaded from its cell 0.
            ' For unfiled forms, only the row selection is restored.
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                baseForm.dgvRecipFormsReadyForFiling.Rows(_readyFillNum).Selected = True

                baseForm.dgvRecipFormsReadyForFiling.CurrentCell = baseForm.dgvRecipFormsReadyForFiling.Item(1, _readyFillNum)
                recipient = baseForm.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = baseForm.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RetrieveRecipientData(CInt(recipient), baseForm.SelectedFiler.Id)
                FillData()
            Else
                baseForm.dgvRecipFormsNotReadyForFiling.Rows(_fillNum).Selected = True
            End If
        End If
    End Sub

    Private Sub Payer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtFilerName.Click, txtFilerAddressLine1.Click, txtFilerAddressLine2.Click, txtFilerAddressCityStateZip.Click, txtFilerPhone.Click, txtTaxpayerNo.Click
        ' The dialog edits the payer that owns the current recipient. Both combos list enum
        ' descriptions, showing Value and storing Key.
        Dim payerVm = New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim payer As New Filer(_currMdiHostVm, payerVm, Nothing, Filer.EntityTypeEnum.FFiler)
        payer.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        payer.cboKindOfPayer.DisplayMember = "Value"
        payer.cboKindOfPayer.ValueMember = "Key"
        payer.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        payer.cboKindOfEmployer.DisplayMember = "Value"
        payer.cboKindOfEmployer.ValueMember = "Key"

        ' GetData runs after the combo sources are bound and before the dialog is shown.
        payer.GetData()
        payer.StartPosition = FormStartPosition.CenterParent
        payer.ShowDialog(Me)
        payer.Dispose()

        ' No first name and no company name means no recipient is on screen. In that case only the
        ' payer is reloaded and the recipient and tax fields are cleared.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then

            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub
    ''' <summary>
    ''' The filer id is not reassigned here despite being ByRef. RetrievePayerData must run first
    ''' because FillPayerData reads the DtFiler table it populates.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        ' Clears the pending-change flag after the reset. Enabling the control undoes the disable
        ' applied in Recipient_Click.
        BChange = False 'ready to save
        Me.Enabled = True
    End Sub
    Private Sub FillPayerData()
        ' Missing RecipientVm, FilerVm, AddressInfo and PhoneNumberVm objects are created on
        ' demand, so a first load does not hit a null reference.
        If Vm.CurrRecipientVm Is Nothing Then Vm.CurrRecipientVm = New RecipientVm()
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then

            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If

            ' The stored tax id is decrypted before it reaches the view model and the screen.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()

            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.CurrRecipientVm.ParentFilerVm.EntityName2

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
            ' Non-US addresses get the country name between the state and the postal code, and US
            ' addresses get a single space. The UCase comparison means "us" also counts as US.
            ' Example: Austin, TX, US, 78701 gives "Austin, TX 78701".
            Dim cntr = If(UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US", ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", ", " ")
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City + ", " + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince + cntr + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number

            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()

            ' The filer id is copied last, from the filerId column, through a string-to-integer
            ' conversion.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())
        End If
    End Sub

    Private Sub ResetOnlyRecipientData()
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty

        ' Payer fields are left untouched.
        txtFederalNum.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
        txtCompanyName.Text = String.Empty
    End Sub

    Private Sub dtpOrigination_KeyUp(ByVal sender As Object, ByVal e As EventArgs) Handles DtpCertified.TextChanged
        ' Skipping the auto-slash while deleting lets the user remove
        ' a slash instead of having it put back at once.
        If Not (_changeCode = Keys.Back Or String.IsNullOrEmpty(sender.text)) Then
            DtpCertified.ForeColor = Color.Black
            ' A slash is appended when the text holds 2 or 4 non-slash characters and does not
            ' already end in "/". Example: "12" becomes "12/", then "12/25" becomes "12/25/".
            If ((Replace(sender.text, "/", "").Length = 2) Or
                (Replace(sender.text, "/", "").Length = 4)) AndAlso
                (sender.text.Substring(sender.text.Length - 1) = "/") = False Then
                ' Setting Text raises TextChanged again. On that pass the text ends in "/", so no
                ' second slash is added.
                sender.Text = sender.Text + "/"
                ' Moves the caret to the end so typing continues after the inserted slash.
                sender.SelectionStart = Len(sender.Text)
            End If
        End If
    End Sub

    Private Sub dtpOrigination_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DtpCertified.KeyDown
        ' Only the key code is stored here. The text reaction happens in the TextChanged handler.
        _changeCode = e.KeyCode
    End Sub

    Private Sub dtpOrigination_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DtpCertified.Click
        ' Clicking replaces the "MM/DD/YYYY" placeholder with empty text. The empty text passes
        ' through TextChanged without any slash being added.
        If DtpCertified.Text = "MM/DD/YYYY" Then
            DtpCertified.Text = ""
            DtpCertified.ForeColor = Color.Black
        Else
            DtpCertified.ForeColor = Color.Black
        End If
    End Sub
End Class
