' Fills, formats and clears the 1099-INT entry control for one payer and one recipient. FillData
' copies the first row of BaseIrsFormVm.DtFiler and BaseIrsFormVm.DtTax into Vm.CurrRecipientVm
' and mirrors each value into its text box, decrypting both tax IDs on the way. The reset routines
' blank the boxes in two scopes: a full reset and a narrower one that keeps the corrected flag,
' account number and Vm.TransId. Leave and KeyPress handlers normalize amount and alphanumeric
' input. The change handlers set the shared BChange flag, which ResetWithoutRecipient clears last.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities

''' <summary>
''' 1099 Int form control
''' </summary>
Partial Public Class IrsForm1099IntUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    '''   fill business info
    ''' </summary>
    Private Sub FillData()
        ' Missing view-model objects are created lazily here and below, so FillData can run on a
        ' fresh Vm or refill one that already holds data.
        If (Vm.CurrRecipientVm Is Nothing) Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If
        ' Only the first filer row is read, and the filer block is skipped entirely when the table
        ' is empty.
        If (BaseIrsFormVm.DtFiler.Rows.Count > 0) Then
            If (Vm.CurrRecipientVm.ParentFilerVm Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            ' The stored TaxId is encrypted; the decrypted value goes both to the view model and
            ' to txtTaxpayerNo.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())

            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()

            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with one space, so an empty EntityName2 leaves a
            ' trailing space in the box.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If (Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            ' For a non-US filer the country name sits between state and postal code, e.g.
            ' "Austin, TX 78701" for US but "Toronto, ON, Canada, M5V" otherwise. The comparison
            ' upper-cases the code, so "us" also counts as US.
            Dim country = If(UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US", ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", ", " ")
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & country & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If (Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            ' The filer id is read through its string form and converted with CType, which needs
            ' the column to hold an integer value.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CType(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString(), Integer)
        End If
        If (BaseIrsFormVm.DtTax.Rows.Count > 0) Then
            ' The recipient's company display and EntityName2 both come from the same EntityName2
            ' column.
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany

            ' As with the filer, the recipient TaxId is decrypted before it is shown in
            ' txtFederalNum.
            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString())
            txtFederalNum.Text = Vm.CurrRecipientVm.TaxId

            Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString()
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString

            Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString()
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString

            Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString()
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString

            Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString()
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString

            If (Vm.CurrRecipientVm.EntityAddress Is Nothing) Then
                Vm.CurrRecipientVm.EntityAddress = New AddressInfo()
            End If
            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString

            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString

            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()

            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()

            ' Unlike the filer line, the recipient's country name is appended after the postal
            ' code rather than placed before it.
            Dim country = If(UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()) <> "US", ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode), "")
            If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()) <> "US" Then
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString() + country
            Else
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() + " " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            End If
            ' Removing " ," collapses an empty part: a non-US row with no state gives "City, ,
            ' 12345, Canada", which becomes "City, 12345, Canada".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")

            ' RecipientId is kept on Vm itself, while the row's Id goes to the current recipient
            ' view model.
            Vm.RecipientId = CType(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString(), Integer)
            Vm.CurrRecipientVm.Id = CType(BaseIrsFormVm.DtTax.Rows(0)("Id").ToString(), Integer)
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString()


            ' The state lookup takes the trimmed state code and the filer id, so it reads
            ' DtFiler's first row even inside the recipient block.
            Dim stateTable As DataTable = (New StateCodeVm).GetStateByStateCode(BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().Trim(), CType(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString(), Integer))
            ' State 1 is pre-filled only when the user left it blank, the lookup found a row and
            ' the recipient is in the US, so an entered state is never overwritten.
            If (txtState1.Text.Trim() = String.Empty AndAlso stateTable.Rows.Count > 0 AndAlso BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString.ToUpper.Trim = "US") Then
                txtState1.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().ToUpper().Trim()
                txtStateIDNo1.Text = stateTable.Rows(0)("StateID").ToString().Trim()
            End If

            ' The account number defaults to the row's ControlId only when the box is empty,
            ' keeping any value already typed.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString()
            End If
        End If

    End Sub

    ''' <summary>
    ''' To set Null value in DB  to string.Empty
    ''' </summary>
    ''' <param name="dbDataNum">Numeric data to be formatted if not null</param>
    ''' <returns>string.Empty in case of null value</returns>
    Public Function GetNumEmpty(ByVal dbDataNum As String) As String
        ' Turns a stored numeric string into display text with thousands separators and two
        ' decimals, e.g. "1,234.5" becomes "1,234.50". Blank or whitespace-only input yields
        ' String.Empty.
        Dim returnVal As String
        If (String.IsNullOrEmpty(dbDataNum.Trim())) Then
            returnVal = String.Empty
        Else
            ' Commas are stripped first so an already formatted value can be parsed again; text
            ' that still isn't a number makes the Decimal conversion throw.
            dbDataNum = Replace(dbDataNum, ",", String.Empty)
            returnVal = CType(dbDataNum, Decimal).ToString("#,###,###,##0.00")
        End If
        Return returnVal
    End Function
    ''' <summary>
    ''' Reset Record Data withoutRecipient
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        ' The control is disabled before clearing, so it stays read-only until something enables
        ' it again.
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        ' BChange is cleared last, so any change events raised by the clears above are not counted
        ' as user edits.
        BChange = False
    End Sub

    ''' <summary>
    ''' Reset payer's and receipient's  data
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        ' Clears only the displayed payer and recipient text; the view-model objects filled by
        ' FillData keep their values.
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
    ''' Reset Tax Information data
    ''' </summary>
    Private Sub ResetTaxData()
        ' Full reset of the tax boxes, also clearing the corrected and void flags, the account
        ' number and Vm.TransId.
        chkIsCorrected.CheckState = CheckState.Unchecked
        ' The void box is disabled as well as unchecked, so a reset form can't be marked void
        ' until something re-enables it.
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAccountNumber.Text = String.Empty
        txtPayerRTN.Text = String.Empty
        txtInterestIncome.Text = String.Empty
        txtEarlyWithdrawal.Text = String.Empty
        txtUSSavingsAndTreas.Text = String.Empty
        txtFederalIncome.Text = String.Empty
        txtInvestment.Text = String.Empty
        txtForeignTax.Text = String.Empty
        txtForeignOrUSpossession.Text = String.Empty
        txtTaxExempt.Text = String.Empty
        txtSpecifiedPrivate.Text = String.Empty
        txtMarketDiscount.Text = String.Empty
        txtBondPremium.Text = String.Empty
        txtBondPremiumOnTreasury.Text = String.Empty
        txtBondPremiumOnTaxExempt.Text = String.Empty
        txtTaxExemptAndCUSIPNo.Text = String.Empty
        txtState1.Text = String.Empty
        txtState2.Text = String.Empty
        txtStateIDNo1.Text = String.Empty
        txtStateIDNo2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty

        chkIsFatcaFilingRequirement.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked
        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' Narrower reset than ResetTaxData: it leaves chkIsCorrected, txtAccountNumber and Vm.TransId
    ''' untouched, so the corrected state and the record's identity survive while the amounts are
    ''' cleared.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked

        chkIsFatcaFilingRequirement.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked

        txtPayerRTN.Text = String.Empty
        txtInterestIncome.Text = String.Empty
        txtEarlyWithdrawal.Text = String.Empty
        txtUSSavingsAndTreas.Text = String.Empty
        txtFederalIncome.Text = String.Empty
        txtInvestment.Text = String.Empty
        txtForeignTax.Text = String.Empty
        txtForeignOrUSpossession.Text = String.Empty
        txtTaxExempt.Text = String.Empty
        txtSpecifiedPrivate.Text = String.Empty
        txtMarketDiscount.Text = String.Empty
        txtBondPremium.Text = String.Empty
        txtBondPremiumOnTreasury.Text = String.Empty
        txtBondPremiumOnTaxExempt.Text = String.Empty
        txtTaxExemptAndCUSIPNo.Text = String.Empty
        txtState1.Text = String.Empty
        txtState2.Text = String.Empty
        txtStateIDNo1.Text = String.Empty
        txtStateIDNo2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty

    End Sub

    ''' <summary>
    '''   open 1099INT form instruction file
    ''' </summary>
    Private Sub lbInstruction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInstruction.Click
        ' The instruction file path is built from the application directory plus Vm.StrFolder and
        ' Vm.F1099IntInstruction, and handed to ShellUtil.Open.
        ShellUtil.Open(My.Application.Info.DirectoryPath + "\" + Vm.StrFolder + "\" + Vm.F1099IntInstruction)
        ' The cursor is put back to the default after the open call returns.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' set change flag if any control is changed.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        ' Any text edit marks the form as changed; ResetWithoutRecipient sets the flag back to
        ' False.
        BChange = True
    End Sub

    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub
    ''' <summary>
    ''' On leaving an amount box, commas are removed and the text is reformatted with
    ''' ValidationList.FormatNumber. The second argument is True only while chkIsCorrected is
    ''' checked.
    ''' </summary>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim thisBox As TextBox = CType(sender, TextBox)

        Dim amt As String = thisBox.Text
        ' MaxLength is set on each leave rather than once, so the 16-character limit holds only
        ' after the box has been left the first time.
        thisBox.MaxLength = 16
        amt = Replace(amt, ",", String.Empty)
        If chkIsCorrected.Checked Then
            thisBox.Text = ValidationList.FormatNumber(amt, True)
        Else
            thisBox.Text = ValidationList.FormatNumber(amt, False)
        End If
    End Sub

    ''' <summary>
    ''' Same as AmtBox_Leave, except it always passes True, the argument AmtBox_Leave uses for a
    ''' corrected form.
    ''' </summary>
    Private Sub AmtBoxWithZero_Leave(sender As Object, e As EventArgs)
        Dim thisBox As TextBox = CType(sender, TextBox)

        Dim amt As String = thisBox.Text
        thisBox.MaxLength = 16
        amt = Replace(amt, ",", String.Empty)
        thisBox.Text = ValidationList.FormatNumber(amt, True)
    End Sub

    Private Sub AlphaNumeric_Leave(sender As Object, e As EventArgs)
        Dim thisBox As TextBox = CType(sender, TextBox)

        Dim checkAlphaNumericOnly As String = thisBox.Text
        ' Empty boxes are skipped; otherwise the text is replaced by StringUtil.AlphaNumericOnly's
        ' result.
        If Not String.IsNullOrEmpty(thisBox.Text) Then
            thisBox.Text = StringUtil.AlphaNumericOnly(checkAlphaNumericOnly)
        End If
    End Sub
    ''' <summary>
    ''' Keystroke filter for amount boxes: digits, Backspace and "." pass, everything else is
    ''' swallowed, including commas and a minus sign. More than one period is not blocked, and
    ''' pasted text bypasses this handler, so the Leave handlers still have to normalize the value.
    ''' </summary>
    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Not (Char.IsNumber(e.KeyChar) OrElse e.KeyChar = ControlChars.Back OrElse e.KeyChar = ".") Then
            e.Handled = True
        End If
    End Sub
End Class
