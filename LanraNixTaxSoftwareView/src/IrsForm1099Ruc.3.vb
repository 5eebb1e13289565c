' Fills a tax form user control from two data tables and keeps it in a known state. FillData reads
' only the first row of BaseIrsFormVm.DtFiler into the payer view model and boxes, and the first
' row of DtTax into the recipient view model and boxes, decrypting tax ids on the way. The reset
' routines clear the boxes: ResetWithoutRecipient clears everything and disables the control,
' while ResetTaxDataForCorrection keeps the account number, the corrected check and Vm.TransId.
' The change handlers set the shared BChange flag, and the amount handlers limit keys and reformat
' values when focus leaves a box.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.Winforms.Control.CustomControls

Partial Public Class IrsForm1099Ruc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Each table is handled only when it has rows, so an empty table leaves its boxes and view
    ''' model members as they were. CurrRecipientVm is created first so both branches can write into
    ''' it.
    ''' </summary>
    Private Sub FillData()

        'Payer's information
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If
        'Check if filer/payer data is not empty
        If (BaseIrsFormVm.DtFiler.Rows.Count > 0) Then

            'set payer data
            If (Vm.CurrRecipientVm.ParentFilerVm Is Nothing) Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If

            ' The tax id column holds an encrypted value, so it is decrypted before it goes into
            ' the view model and the federal number box.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()

            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with one space, so an empty EntityName2 leaves a
            ' trailing space in the box.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()

            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()

            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()


            Dim sCountry As String

            ' UCase makes "us" match too. For US the line reads "City, ST 12345"; for any other
            ' code the country name is put between state and postal code, as "City, Prov,
            ' <country>, Postal".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                sCountry = ", " + Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) + ", "
            Else
                sCountry = " "
            End If

            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City + ", " +
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince + sCountry +
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If

            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()

            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number

            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            ' CInt parses the text of filerId, so an empty or non-numeric value raises a
            ' conversion error.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())

        End If

        'Check if recipient data is not empty
        If (BaseIrsFormVm.DtTax.Rows.Count > 0) Then
            'Recipient's information
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            ' ParentCompany and EntityName2 both come from the EntityName2 column, and the company
            ' box shows that value.
            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()

            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany

            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString())
            txtTaxpayerNo.Text = Vm.CurrRecipientVm.TaxId

            Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString()
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString()
            Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString()
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString()
            Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString()
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString()
            Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString()
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString()

            'set address data
            If Vm.CurrRecipientVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.EntityAddress = New AddressInfo()
            End If

            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString()

            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString()
            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString()

            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()

            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString()

            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()

            ' CountryCode gets the same column value it was given a few lines above.
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()

            Dim sCountry As String
            ' Unlike the payer line, the recipient's country name goes after the postal code,
            ' giving "City, ST, 12345, <country>" for non-US and "City, ST 12345" for US.
            If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()) <> "US" Then
                sCountry = ", " + Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString() + sCountry
            Else
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() + " " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            End If

            ' Removing " ," drops the empty slot an empty part leaves behind: with no state,
            ' "City, , 12345, X" becomes "City, 12345, X". It also removes the comma after a city
            ' with a trailing space, so "Austin , TX 78701" becomes "Austin TX 78701".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")

            'set recipient record id
            Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString())
            ' Two different ids are kept: Vm.RecipientId from the RecipientId column and the
            ' recipient view model's Id from the Id column.
            Vm.CurrRecipientVm.Id = CInt(BaseIrsFormVm.DtTax.Rows(0)("Id").ToString())

            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString()


            'Get the state Id
            Dim dtState As DataTable

            ' The state lookup needs the filer id from the payer row, so it runs only when DtFiler
            ' has a row; the state code is trimmed before the lookup.
            If (BaseIrsFormVm.DtFiler.Rows.Count > 0) Then
                dtState = (New StateCodeVm()).GetStateByStateCode(BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().Trim(), CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()))

                ' A default state id is filled in only when the box is still empty, the lookup
                ' found a row and the recipient's country, trimmed and upper-cased, is US, so a
                ' value already present is never overwritten.
                If (txtStateIdNo1.Text = "" AndAlso dtState.Rows.Count > 0 AndAlso BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString().ToUpper().Trim() = "US") Then
                    'If state id is undefined then get default state id based on the recipient state
                    txtStateIdNo1.Text = dtState.Rows(0)("StateID").ToString().Trim()
                    ' The state box gets the recipient's state code, upper-cased and trimmed.
                    txtState1.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().ToUpper().Trim()
                End If
            End If
            ' The account number defaults to the ControlId column only when the box is empty, so a
            ' typed value survives a refill.
            If (String.IsNullOrEmpty(txtAccountNumber.Text)) Then
                txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns "" for a blank or all-space value; otherwise strips commas, converts with CDec and
    ''' formats with group separators and two decimals, so "1234.5" gives "1,234.50" and "0.5" gives
    ''' "0.50". Text CDec cannot parse raises a conversion error.
    ''' </summary>
    Public Function GetNumEmpty(ByVal dbDataNum As String) As String
        Dim sReturn As String

        If String.IsNullOrEmpty(dbDataNum.Trim()) Then
            sReturn = ""
        Else
            ' Commas are removed first so an already formatted value such as "1,234.50" can be
            ' converted again.
            dbDataNum = Replace(dbDataNum, ",", String.Empty)
            sReturn = CDec(dbDataNum).ToString("#,###,###,##0.00")
        End If

        Return sReturn
    End Function

    ''' <summary>
    ''' Disables the control and clears every payer, recipient and tax box; BChange is cleared last
    ''' because clearing the boxes can raise the change handlers that set it.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub

    ''' <summary>
    ''' Only the boxes are cleared; the view model objects keep their payer and recipient data.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtFederalNum.Text = String.Empty
        txtCompanyName.Text = String.Empty
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Clears every tax box and check box, disables the void check and empties Vm.TransId.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsVoid.Enabled = False

        txtAccountNumber.Text = String.Empty
        txtPercentOther.Text = String.Empty
        txtState2.Text = String.Empty
        txtState1.Text = String.Empty
        txtLocal2.Text = String.Empty
        txtLocal1.Text = String.Empty
        txtLocalDistribution2.Text = String.Empty
        txtLocalDistribution1.Text = String.Empty
        txtLocalTaxWithheld2.Text = String.Empty
        txtLocalTaxWithheld1.Text = String.Empty
        txtStateDistribution2.Text = String.Empty
        txtStateDistribution1.Text = String.Empty
        txtStateIdNo2.Text = String.Empty
        txtStateIdNo1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtFirstYearOfRoth.Text = String.Empty
        txtAmtTotalContribution.Text = String.Empty
        txtAmtToIRR.Text = String.Empty
        txtYourPercentage.Text = String.Empty
        txtAmtOther.Text = String.Empty
        txtDistributionCode.Text = String.Empty
        txtAmtSecurities.Text = String.Empty
        txtAmtInsurance.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtAmtCapitalGain.Text = String.Empty
        txtAmtGrossDistribution.Text = String.Empty
        txtAmtTaxable.Text = String.Empty
        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsNotDetermined.CheckState = CheckState.Unchecked
        chkIsTotalDistribution.CheckState = CheckState.Unchecked
        chkIsIRASEPSIMPLE.CheckState = CheckState.Unchecked
        chkIsFATCA.CheckState = CheckState.Unchecked
        chkIsVoid.CheckState = CheckState.Unchecked
        dtpPaymentDate.Text = String.Empty
        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' Same clearing as ResetTaxData except that the account number, the corrected check and
    ''' Vm.TransId are kept.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False

        txtPercentOther.Text = String.Empty
        txtState2.Text = String.Empty
        txtState1.Text = String.Empty
        txtLocal2.Text = String.Empty
        txtLocal1.Text = String.Empty
        txtLocalDistribution2.Text = String.Empty
        txtLocalDistribution1.Text = String.Empty
        txtLocalTaxWithheld2.Text = String.Empty
        txtLocalTaxWithheld1.Text = String.Empty
        txtStateDistribution2.Text = String.Empty
        txtStateDistribution1.Text = String.Empty
        txtStateIdNo2.Text = String.Empty
        txtStateIdNo1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtFirstYearOfRoth.Text = String.Empty
        txtAmtTotalContribution.Text = String.Empty
        txtAmtToIRR.Text = String.Empty
        txtYourPercentage.Text = String.Empty
        txtAmtOther.Text = String.Empty
        txtDistributionCode.Text = String.Empty
        txtAmtSecurities.Text = String.Empty
        txtAmtInsurance.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtAmtCapitalGain.Text = String.Empty
        txtAmtGrossDistribution.Text = String.Empty
        txtAmtTaxable.Text = String.Empty
        chkIsNotDetermined.CheckState = CheckState.Unchecked
        chkIsTotalDistribution.CheckState = CheckState.Unchecked
        chkIsIRASEPSIMPLE.CheckState = CheckState.Unchecked
        chkIsFATCA.CheckState = CheckState.Unchecked
        chkIsVoid.CheckState = CheckState.Unchecked
        dtpPaymentDate.Text = String.Empty
    End Sub

    Private Sub lbInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ' The instructions file sits under the application folder in Vm.StrFolder.
        ' ShellUtil.Open opens it with the program the desktop associates with it.
        ShellUtil.Open(My.Application.Info.DirectoryPath + "\" + Vm.StrFolder + "\" + Vm.F1099RInstruction)
        ' The cursor is put back to the default once the open call returns.
        Cursor = Cursors.Default
    End Sub

    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        ' BChange records that the user has edited something since the last fill or reset; the
        ' same handler can serve any text box.
        BChange = True
    End Sub

    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        ' Ticking or unticking a check box counts as a change just like typing.
        BChange = True
    End Sub

    ''' <summary>
    ''' Reformats an amount box when focus leaves it; the same handler can serve every amount box
    ''' because it reads the box from sender.
    ''' </summary>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim tb As TextBox = CType(sender, TextBox)
        Dim sAmtVal As String = tb.Text
        ' MaxLength is set here, so the 16 character limit applies to the next typing in this box,
        ' not to the text already there.
        tb.MaxLength = 16
        ' Commas from an earlier formatting are stripped so the value is parsed as a plain number.
        sAmtVal = Replace(sAmtVal, ",", String.Empty)
        ' When the form is marked corrected, every amount box is formatted with True; otherwise
        ' only gross distribution, taxable amount and insurance use True and all other boxes use
        ' False.
        If chkIsCorrected.Checked Then
            tb.Text = ValidationList.FormatNumber(sAmtVal, True)
        Else
            ' The box is chosen by control name through late binding, so renaming one of these
            ' controls silently moves it to the False branch.
            If sender.name = "txtAmtGrossDistribution" Then
                tb.Text = ValidationList.FormatNumber(sAmtVal, True)
            ElseIf sender.name = "txtAmtTaxable" Then
                tb.Text = ValidationList.FormatNumber(sAmtVal, True)
            ElseIf sender.name = "txtAmtInsurance" Then
                tb.Text = ValidationList.FormatNumber(sAmtVal, True)
            Else
                tb.Text = ValidationList.FormatNumber(sAmtVal, False)
            End If
        End If
    End Sub

    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Only digits, backspace and the decimal point can be typed, so commas and
        ' minus signs are rejected as keys.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = ControlChars.Back AndAlso Not e.KeyChar = "."c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only digits and backspace pass, so date separators cannot be typed into a box using this
    ''' handler.
    ''' </summary>
    Private Sub DateBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = ControlChars.Back Then
            e.Handled = True
        End If
    End Sub


End Class
