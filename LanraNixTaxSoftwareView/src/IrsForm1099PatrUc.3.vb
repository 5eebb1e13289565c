' Loads one 1099-PATR record into this control and clears it again. The filer and recipient data
' come from row 0 of ViewModel.BaseIrsFormVm.DtFiler and DtTax and are copied into
' Vm.CurrRecipientVm and the matching boxes. FillData loads names, tax ids and addresses, and
' FillTaxData loads the amounts and flags from the same tax row. Text and check change handlers
' raise BChange, and ResetWithoutRecipient clears every box before setting BChange back to False.
' Amount boxes are filtered on key press and reformatted on leave, and the format depends on
' chkIsCorrected.
Partial Public Class IrsForm1099PatrUc
    Inherits System.Windows.Forms.UserControl

#Region "Method"

    ''' <summary>
    ''' Both sections read only row 0 of their table, and each section is skipped when its table is
    ''' empty. Every nested view-model object is created before it is first written, so a fresh
    ''' RecipientVm can be filled without null checks elsewhere.
    ''' </summary>
    Private Sub FillData()

        ' A missing current recipient is replaced by a new one, because every later assignment in
        ' this method goes through Vm.CurrRecipientVm.
        If (Vm.CurrRecipientVm Is Nothing) Then
            Vm.CurrRecipientVm = New ViewModel.RecipientVm()
        End If
        'fill the filer data
        If ViewModel.BaseIrsFormVm.DtFiler.Rows.Count > 0 Then

            If (Vm.CurrRecipientVm.ParentFilerVm Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm = New ViewModel.FilerVm()
            End If
            ' The stored TaxId is encrypted, so it is passed through
            ' Utilities.DataEncryption.Decrypt and converted to String before it is kept or shown.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = CStr(Utilities.DataEncryption.Decrypt(ViewModel.BaseIrsFormVm.DtFiler.Rows(0).Item("TaxId").ToString()))
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName2").ToString()
            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with one space, so an empty EntityName2 leaves a
            ' trailing space in the box.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If (Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New ViewModel.AddressInfo()
            End If

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = ViewModel.BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = ViewModel.BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = ViewModel.BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = ViewModel.BaseIrsFormVm.DtFiler.Rows(0).Item("AddressPostalCode").ToString()
            Dim strCountry As String
            ' The comparison is case-insensitive through UCase. For a non-US code such as "CA"
            ' with city "Toronto", state "ON" and postal "M5V", the box reads "Toronto, ON , X,
            ' M5V", where X is Vm.GetCountry's result. A US address gets no country text.
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                strCountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                strCountry = ""
            End If

            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & " " & strCountry & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If (Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New ViewModel.PhoneNumberVm()
            End If

            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = ViewModel.BaseIrsFormVm.DtFiler.Rows(0).Item("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            ''fill Contact data
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = ViewModel.BaseIrsFormVm.DtFiler.Rows(0).Item("CompContactName").ToString()

            ' The filer id is parsed with CInt from its string form, so an empty or non-numeric
            ' cell throws here.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(ViewModel.BaseIrsFormVm.DtFiler.Rows(0).Item("filerId").ToString())
        End If

        'fill the transmitter data
        If ViewModel.BaseIrsFormVm.DtTax.Rows.Count > 0 Then

            ' The recipient's EntityName2 column fills both ParentCompany and EntityName2, and the
            ' company box shows that value.
            Vm.CurrRecipientVm.ParentCompany = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("EntityName2").ToString()
            Vm.CurrRecipientVm.EntityName2 = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("EntityName2").ToString()
            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany

            Vm.CurrRecipientVm.TaxId = CStr(Utilities.DataEncryption.Decrypt(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("TaxId").ToString()))
            txtFederalNum.Text = Vm.CurrRecipientVm.TaxId

            Vm.CurrRecipientVm.PersonNameFirst = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("PersNameFirst").ToString()
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString()

            Vm.CurrRecipientVm.PersonNameMiddle = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("PersNameMiddle").ToString()
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString()

            Vm.CurrRecipientVm.PersonNameLast = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("PersNameLast").ToString()
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString()

            Vm.CurrRecipientVm.PersonNameSuffix = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("PersNameSuffix").ToString()
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString()

            If (Vm.CurrRecipientVm.EntityAddress Is Nothing) Then
                Vm.CurrRecipientVm.EntityAddress = New ViewModel.AddressInfo()
            End If

            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString()

            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString()

            Vm.CurrRecipientVm.EntityAddress.City = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString()
            ' Non-US addresses put the country after the postal code. US addresses use the "City,
            ' ST 12345" form.
            Vm.CurrRecipientVm.EntityAddress.CountryCode = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.EntityAddress.PostalCode = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()

            If UCase(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()) <> "US" Then
                Dim country As String = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString() & ", " & ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString() & ", " & ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString() & country
            Else
                txtRecipientAddressCityStateZip.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString() & ", " & ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString() & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString()
            End If
            ' Removing " ," closes the gap left by an empty part. For example, a non-US row with
            ' postal code empty first yields "City, ST, , X" and becomes "City, ST, X".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")

            ' RecipientId goes on Vm itself, while the row's own Id goes on the current recipient.
            ' FillTaxData also sets Vm.RecipientId from the same column.
            Vm.RecipientId = CInt(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("RecipientId").ToString())
            Vm.CurrRecipientVm.Id = CInt(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("Id").ToString())
            Vm.CurrRecipientVm.Phone.Number = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("Phone").ToString()

            ' ControlId is only a fallback. An account number already in the box, such as one set
            ' by FillTaxData, is kept, while a box cleared by ResetTaxData receives ControlId.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                txtAccountNumber.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("ControlId").ToString()
            End If
        End If

    End Sub

#End Region

#Region "Common Function"

    ''' <summary>
    ''' Formats a stored amount for display. Blank or whitespace input gives "", so unset amounts
    ''' stay empty instead of showing 0.00. Commas are removed before CDec, so "1,234.5" becomes
    ''' "1,234.50", and "0.5" becomes "0.50" because of the "##0.00" tail. Text that CDec cannot
    ''' parse throws, and the input must not be Nothing because Trim is called on it.
    ''' </summary>
    Public Function GetNumEmpty(dbDataNum As String) As String
        If String.IsNullOrEmpty(dbDataNum.Trim()) Then
            Return ""
        Else
            dbDataNum = Replace(dbDataNum, ",", String.Empty)
            Return CDec(dbDataNum).ToString("#,###,###,##0.00")
        End If
    End Function

#End Region

#Region "Reset Control Data"

    ''' <summary>
    ''' Disables the whole control and clears both the identity boxes and the tax boxes. BChange is
    ''' set to False last, because clearing the boxes can raise TextBox_TextChanged or
    ''' CheckBox_CheckedChanged, which set it to True.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub
    Private Sub ResetPayerAndRecipientData()
        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtCompanyName.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty

        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtFederalNum.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Besides the amounts, this clears chkIsCorrected, the account number and Vm.TransId. It also
    ''' disables chkIsVoid, which FillTaxData enables again only when a tax row exists.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        chkIsCoop.CheckState = CheckState.Unchecked
        txtAmtPatronage.Text = String.Empty
        txtAmtNonPatronage.Text = String.Empty
        txtAmtPerUnit.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtAmtNonqualified.Text = String.Empty
        txtAmtRedemption.Text = String.Empty
        txtAmtDomestic.Text = String.Empty
        txtQualifiedPayments.Text = String.Empty
        txtAmtInvestment.Text = String.Empty
        txtAmtWorkCredit.Text = String.Empty
        txtAmtAdjustment.Text = String.Empty
        txtAmtOtherCredits.Text = String.Empty
        txtOtherCredits.Text = String.Empty
        txtAccountNumber.Text = String.Empty
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked
        Vm.TransId = String.Empty
    End Sub
    ''' <summary>
    ''' Same as ResetTaxData except that chkIsCorrected, txtAccountNumber and Vm.TransId keep their
    ''' values. A correction keeps its identity and corrected state while its amounts are
    ''' re-entered.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        chkIsCoop.CheckState = CheckState.Unchecked
        txtAmtPatronage.Text = String.Empty
        txtAmtNonPatronage.Text = String.Empty
        txtAmtPerUnit.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtAmtNonqualified.Text = String.Empty
        txtAmtRedemption.Text = String.Empty
        txtAmtDomestic.Text = String.Empty
        txtQualifiedPayments.Text = String.Empty
        txtAmtInvestment.Text = String.Empty
        txtAmtWorkCredit.Text = String.Empty
        txtAmtAdjustment.Text = String.Empty
        txtAmtOtherCredits.Text = String.Empty
        txtOtherCredits.Text = String.Empty
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked
    End Sub

#End Region

#Region "Control Events"


    Private Sub lbInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ' The instructions file is looked up under the application folder, inside Vm.StrFolder.
        ' ShellUtil.Open opens it with the program associated with its type.
        Dim strPath As String = My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.F1099PatrInstruction
        ShellUtil.Open(strPath)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' This handler and CheckBox_CheckedChanged have no Handles clause. They run only for controls
    ''' they are attached to with AddHandler, and they mark the form as changed.
    ''' </summary>
    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        BChange = True
    End Sub
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' Suppresses every key except digits, Backspace and the decimal point, so commas and minus
    ''' signs cannot be typed. Char.IsNumber also accepts Unicode digits from other scripts.
    ''' </summary>
    Private Sub AmtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "."c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Commas are stripped before ViewModel.ValidationList.FormatNumber is called, and its second
    ''' argument follows chkIsCorrected. Setting MaxLength to 16 here limits only later edits of the
    ''' box, not the text just formatted.
    ''' </summary>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim Amount As String
        Dim txtAmount As TextBox
        txtAmount = CType(sender, TextBox)
        Amount = txtAmount.Text
        txtAmount.MaxLength = 16
        Amount = Replace(Amount, ",", String.Empty)
        If chkIsCorrected.Checked Then
            txtAmount.Text = ViewModel.ValidationList.FormatNumber(Amount, True)
        Else
            txtAmount.Text = ViewModel.ValidationList.FormatNumber(Amount, False)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Reads amounts and flags from row 0 of DtTax. Each amount goes through GetNumEmpty, so empty
    ''' cells stay blank and others gain thousands separators and two decimals. CBool is applied
    ''' directly to the IsCorrected, IsCoop, IsVoid and IsSecondTaxIdNoticed cells.
    ''' </summary>
    Private Sub FillTaxData()
        If ViewModel.BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            chkIsVoid.Enabled = True
            chkIsCorrected.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            Vm.RecipientId = CInt(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("RecipientId").ToString())
            ' The transaction id comes from the ClientId column, and ResetTaxData clears it again.
            Vm.TransId = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("ClientId").ToString()
            txtAmtPatronage.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AmtPatronage").ToString())
            txtAmtNonPatronage.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AmtNonPatronage").ToString())
            txtAmtPerUnit.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AmtPerUnit").ToString())
            txtAmtFederalTax.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AmtFederalTax").ToString())
            txtAmtNonqualified.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AmtNonqualified").ToString())
            txtAmtRedemption.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AmtRedemption").ToString())
            txtAmtDomestic.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AmtDomestic").ToString())
            txtQualifiedPayments.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AmtQualifiedPayment").ToString())
            txtAmtInvestment.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AmtInvestment").ToString())
            txtAmtWorkCredit.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AmtWorkCredit").ToString())
            txtAmtAdjustment.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AmtAdjustment").ToString())
            txtAmtOtherCredits.Text = GetNumEmpty(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AmtOtherCredits").ToString())
            ' OtherCredits is trimmed and then passed to Utilities.StringUtil.GetLeft with a limit
            ' of 15 before it is shown.
            txtOtherCredits.Text = Utilities.StringUtil.GetLeft(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("OtherCredits").ToString().Trim(), 15)
            chkIsCoop.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("IsCoop")), CheckState.Checked, CheckState.Unchecked)
            ' The handler is detached while chkIsVoid is set from stored data, so loading a record
            ' does not run chkIsVoid_CheckedChanged as if the user had clicked it. It is attached
            ' again right afterwards.
            RemoveHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
            chkIsVoid.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("IsVoid")), CheckState.Checked, CheckState.Unchecked)
            AddHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
            txtAccountNumber.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("AccountNumber").ToString()
            chkIsSecondTaxIdNotice.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0).Item("IsSecondTaxIdNoticed")), CheckState.Checked, CheckState.Unchecked)

        End If
    End Sub

End Class
