' Shows one filer and one recipient on a benefits reporting form and handles the form's amount
' boxes. FillData reads the first row of the filer table and the first row of the tax table from
' BaseIrsFormVm. It copies each value into the current recipient view model, and then into the
' matching text box. The reset routines clear the boxes in groups, and the correction reset keeps
' the account number and corrected flag. The change handlers raise BChange, which
' ResetWithoutRecipient lowers again after clearing.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Partial Public Class IrsForm1099LtcUc
    Inherits UserControl


    Private Sub FillData()
        ' A recipient view model is created up front because both the filer block and the tax
        ' block below write through Vm.CurrRecipientVm.
        If Vm.CurrRecipientVm Is Nothing Then Vm.CurrRecipientVm = New RecipientVm
        ' Only row 0 of DtFiler is read, and an empty table leaves the filer view model and boxes
        ' as they were.
        If (BaseIrsFormVm.DtFiler.Rows.Count > 0) Then

            ' Nested objects are created only when absent, so an existing filer view model is
            ' reused and its other fields survive.
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm

            ' The tax id is stored encrypted in the table and is decrypted before it reaches the
            ' view model and the box.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with one space, so an empty EntityName2 leaves a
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
            Dim UcountryCode As String
            ' UCase makes the test case-insensitive, so "us" is handled like "US". A foreign
            ' country name goes between state and postal code, as in "City, ST, Country, 12345",
            ' while a US address reads "City, ST 12345".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                UcountryCode = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                UcountryCode = " "
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City + ", " + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince + UcountryCode + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number

            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            ' The filer id comes from the "filerId" column, not from an "Id" column.
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()
        End If
        ' The recipient block does not depend on the filer block and runs even when DtFiler has no
        ' rows.
        If (BaseIrsFormVm.DtTax.Rows.Count > 0) Then
            ' ParentCompany and EntityName2 are both filled from the same EntityName2 column of
            ' the tax row.
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany

            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString())
            txtFederalNum.Text = Vm.CurrRecipientVm.TaxId
            Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString()
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString()
            Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString()
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString()
            Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString()
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString()
            Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString()
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString()

            If Vm.CurrRecipientVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.EntityAddress = New AddressInfo()
            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString()

            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString()
            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            Dim uCountryName As String
            ' For the recipient the country name is appended after the postal code, unlike the
            ' filer line, where it sits before the postal code.
            If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()) <> "US" Then
                uCountryName = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString() + uCountryName
            Else
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() + " " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString
            End If
            ' Removing " ," collapses an empty part. For example, an empty state gives "Austin, ,
            ' 78701", which becomes "Austin, 78701".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")


            ' The view model's RecipientId and the recipient's own Id come from two different
            ' columns of the same row.
            Vm.RecipientId = BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString()
            Vm.CurrRecipientVm.Id = BaseIrsFormVm.DtTax.Rows(0)("Id").ToString()
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString()
            ' The ControlId default is applied only when the box is empty, so an account number
            ' already in the box is kept.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString()
            End If
        End If
        ' Keeps the third and fourth characters of the tax year, so a four-digit year shows only
        ' its last two digits.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString.Substring(2, 2)
    End Sub

    ''' <summary>
    ''' Strips thousands separators and reformats with two decimals, so "1,234.5" becomes "1,234.50"
    ''' and "0.5" becomes "0.50". Blank or whitespace input returns an empty string, and text that
    ''' CDec cannot parse raises an exception.
    ''' </summary>
    Public Function GetNumEmpty(ByVal dbDataNum As String) As String
        If String.IsNullOrEmpty(dbDataNum.Trim) Then
            GetNumEmpty = ""
        Else
            dbDataNum = Replace(dbDataNum, ",", String.Empty)
            GetNumEmpty = CDec(dbDataNum).ToString("#,###,###,##0.00")
        End If
    End Function

    ''' <summary>
    ''' Disables the whole control before clearing, so nothing can be edited while no recipient is
    ''' loaded.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        ' Lowered after the clears, so that changes made by the reset itself are not counted as
        ' pending edits.
        BChange = False
        txtYear.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Clears only displayed text. The view model fields that FillData wrote are left untouched.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtCompanyName.Text = String.Empty
        txtFederalNum.Text = String.Empty
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
        txtYear.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Full clear of the tax boxes, including the corrected flag, account number and Vm.TransId.
    ''' The void box is disabled here as well as unchecked.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = System.Windows.Forms.CheckState.Unchecked
        txtAccountNumber.Text = String.Empty
        chkIsQualifiedContract.CheckState = System.Windows.Forms.CheckState.Unchecked
        txtAmtGrossBenefits.Text = String.Empty
        txtAmtDeathBenefits.Text = String.Empty
        chkIsPerDiem.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkIsReimbursed.CheckState = System.Windows.Forms.CheckState.Unchecked
        txtInsuredTaxId.Text = String.Empty
        txtInsuredName1.Text = String.Empty
        txtInsuredAddress1.Text = String.Empty
        txtInsuredCity.Text = String.Empty
        txtInsuredProvince.Text = String.Empty
        ' Dropping the data source empties the state list entirely, so it has to be bound again
        ' before the next use.
        cboInsuredState.DataSource = Nothing
        txtInsuredZip.Text = String.Empty
        chkIsChronically.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkIsTerminally.CheckState = System.Windows.Forms.CheckState.Unchecked
        DtpCertified.Text = String.Empty
        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' Same as ResetTaxData, except that the corrected checkbox, the account number and Vm.TransId
    ''' keep their values.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkIsQualifiedContract.CheckState = System.Windows.Forms.CheckState.Unchecked
        txtAmtGrossBenefits.Text = String.Empty
        txtAmtDeathBenefits.Text = String.Empty
        chkIsPerDiem.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkIsReimbursed.CheckState = System.Windows.Forms.CheckState.Unchecked
        txtInsuredTaxId.Text = String.Empty
        txtInsuredName1.Text = String.Empty
        txtInsuredAddress1.Text = String.Empty
        txtInsuredCity.Text = String.Empty
        txtInsuredProvince.Text = String.Empty
        cboInsuredState.DataSource = Nothing
        txtInsuredZip.Text = String.Empty
        chkIsChronically.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkIsTerminally.CheckState = System.Windows.Forms.CheckState.Unchecked
        DtpCertified.Text = String.Empty
    End Sub

    Private Sub lbInstruction_Click(sender As Object, e As System.EventArgs) Handles lblInstruction.Click
        ' The instruction file's path is built from the application directory, Vm.StrFolder and
        ' Vm.F1099LtcInstruction, joined with backslashes.
        ShellUtil.Open(My.Application.Info.DirectoryPath + "\" + Vm.StrFolder + "\" + Vm.F1099LtcInstruction)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shared handlers for text, combo and check changes. Each one only raises BChange, to mark
    ''' that the form has unsaved edits.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    Private Sub ComboBox_SelectedValueChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Accepts digits, backspace and the period, and suppresses every other key, including
        ' minus and comma. Commas are added back by the formatting on Leave.
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> Chr(Keys.Back) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Reformats an amount box when focus leaves it. Commas typed or pasted earlier are removed
    ''' first, so the formatter sees plain digits.
    ''' </summary>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim amtBox As TextBox = DirectCast(sender, TextBox)
        Dim strAmt As String = amtBox.Text
        ' The length limit is set on each leave, so it applies to later typing in this box.
        amtBox.MaxLength = 16
        strAmt = Replace(strAmt, ",", String.Empty)
        ' The formatting flag follows the corrected checkbox, so the same digits may format
        ' differently when the form is marked corrected.
        If chkIsCorrected.Checked Then
            amtBox.Text = ValidationList.FormatNumber(strAmt, True)
        Else
            amtBox.Text = ValidationList.FormatNumber(strAmt, False)
        End If
    End Sub
End Class
