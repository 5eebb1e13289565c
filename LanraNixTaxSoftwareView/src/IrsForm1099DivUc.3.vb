' Fills and clears a dividend-form user control that shows one payer and one recipient. FillData
' reads only the first row of DtFiler and of DtTax. It decrypts the tax ids, copies each field
' into Vm.CurrRecipientVm and its ParentFilerVm, and mirrors the same values into the textboxes.
' The reset routines clear the boxes and set BChange to False. The change handlers set BChange to
' True on any edit, and AmtBox_Leave reformats amount boxes as the user leaves them.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.ViewModel.BaseIrsFormVm

Partial Public Class IrsForm1099DivUc
    Inherits UserControl

#Region "Property"

#End Region

#Region "Private Method"
    ''' <summary>
    ''' FillData
    ''' </summary>
    Private Sub FillData()
        ' Creates the recipient view-model when none exists, so the field assignments below never
        ' run against Nothing.
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New ViewModel.RecipientVm
        End If
        If DtFiler.Rows.Count > 0 Then
            ' Only row 0 of DtFiler is read; any further rows are ignored. The parent filer
            ' view-model is created on demand, like the address and phone objects further down.
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New ViewModel.FilerVm
            ' The stored value is decrypted before use, so both the view-model and the textbox
            ' hold the plain tax id.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = Utilities.DataEncryption.Decrypt(DtFiler.Rows(0)("TaxId").ToString)
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = DtFiler.Rows(0)("EntityName1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = DtFiler.Rows(0)("EntityName2").ToString

            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are always joined with a space, so an empty EntityName2 leaves a
            ' trailing space in the box.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New ViewModel.AddressInfo
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = DtFiler.Rows(0)("AddressStreetLine1").ToString
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = DtFiler.Rows(0)("AddressStreetLine2").ToString
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = DtFiler.Rows(0)("AddressCity").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = DtFiler.Rows(0)("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = DtFiler.Rows(0)("AddressCountryCode").ToString
            Dim strFilerCountry As String
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = DtFiler.Rows(0)("AddressPostalCode").ToString
            ' Only a non-US country code adds the country name, and UCase makes "us" and "US"
            ' equal. Austin, TX, US, 78701 shows "Austin, TX 78701". Toronto, ON, a non-US code,
            ' M5V shows "Toronto, ON , " followed by the GetCountry result, ", M5V".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                strFilerCountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                strFilerCountry = ""
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & " " & strFilerCountry & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New ViewModel.PhoneNumberVm
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = DtFiler.Rows(0)("Phone").ToString
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = DtFiler.Rows(0)("CompContactName").ToString
            ' The filer id is kept as text. The state lookup further down reads the same filerId
            ' column straight from the row.
            Vm.CurrRecipientVm.ParentFilerVm.Id = DtFiler.Rows(0)("filerId").ToString
        End If

        If DtTax.Rows.Count > 0 Then
            ' ParentCompany and EntityName2 both come from the EntityName2 column, and the company
            ' box shows that value.
            Vm.CurrRecipientVm.ParentCompany = DtTax.Rows(0)("EntityName2").ToString
            Vm.CurrRecipientVm.EntityName2 = DtTax.Rows(0)("EntityName2").ToString
            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany
            Vm.CurrRecipientVm.TaxId = Utilities.DataEncryption.Decrypt(DtTax.Rows(0)("TaxId").ToString)
            txtFederalNum.Text = Vm.CurrRecipientVm.TaxId
            Vm.CurrRecipientVm.PersonNameFirst = DtTax.Rows(0)("PersNameFirst").ToString
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString
            Vm.CurrRecipientVm.PersonNameMiddle = DtTax.Rows(0)("PersNameMiddle").ToString
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString
            Vm.CurrRecipientVm.PersonNameLast = DtTax.Rows(0)("PersNameLast").ToString
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString
            Vm.CurrRecipientVm.PersonNameSuffix = DtTax.Rows(0)("PersNameSuffix").ToString
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString

            ' The recipient address object is created on demand before its fields are set.
            If Vm.CurrRecipientVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.EntityAddress = New ViewModel.AddressInfo

            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = DtTax.Rows(0)("AddressStreetLine1").ToString
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString

            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = DtTax.Rows(0)("AddressStreetLine2").ToString
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString

            Vm.CurrRecipientVm.EntityAddress.CountryCode = DtTax.Rows(0)("AddressCountryCode").ToString

            Vm.CurrRecipientVm.EntityAddress.City = DtTax.Rows(0)("AddressCity").ToString
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = DtTax.Rows(0)("AddressStateOrProvince").ToString

            Vm.CurrRecipientVm.EntityAddress.PostalCode = DtTax.Rows(0)("AddressPostalCode").ToString

            Vm.CurrRecipientVm.EntityAddress.CountryCode = DtTax.Rows(0)("AddressCountryCode").ToString

            Dim strCountry As String
            ' The country test reads the raw column rather than the view-model. Non-US addresses
            ' are shown as city, state, postal code, country. US addresses use "City, ST ZIP".
            If UCase(DtTax.Rows(0)("AddressCountryCode").ToString) <> "US" Then
                strCountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = DtTax.Rows(0)("AddressCity").ToString & ", " & DtTax.Rows(0)("AddressStateOrProvince").ToString & ", " & DtTax.Rows(0)("AddressPostalCode").ToString & strCountry
            Else
                txtRecipientAddressCityStateZip.Text = DtTax.Rows(0)("AddressCity").ToString & ", " & DtTax.Rows(0)("AddressStateOrProvince").ToString & " " & DtTax.Rows(0)("AddressPostalCode").ToString
            End If
            ' Removes every space-comma pair. For Paris with an empty state, "Paris, , 75001,
            ' France" becomes "Paris, 75001, France".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")
            Vm.RecipientId = DtTax.Rows(0)("RecipientId").ToString
            Vm.CurrRecipientVm.Id = DtTax.Rows(0)("Id").ToString
            Vm.CurrRecipientVm.Phone.Number = DtTax.Rows(0)("Phone").ToString
            ' Takes the filer id from DtFiler, so the state lookup is skipped when DtFiler has no
            ' rows.
            Dim dtState = If(DtFiler.Rows.Count > 0, (New StateCodeVm).GetStateByStateCode(DtTax.Rows(0)("AddressStateOrProvince").ToString.Trim, DtFiler.Rows(0)("filerId").ToString), Nothing)

            ' The state box is filled only while it is blank, so a state already entered is kept.
            ' It also needs a matching lookup row and a US country code. The state id comes from
            ' the StateID column of that row.
            If txtState1.Text.Trim = "" Then
                If dtState IsNot Nothing AndAlso dtState.Rows.Count > 0 Then
                    If DtTax.Rows(0)("AddressCountryCode").ToString.ToUpper.Trim = "US" Then
                        txtState1.Text = DtTax.Rows(0)("AddressStateOrProvince").ToString.ToUpper.Trim
                        txtStateIDNo1.Text = dtState.Rows(0)("StateID").ToString.Trim
                    End If
                End If
            End If

            ' The account number falls back to the ControlId column only when the box is empty.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then txtAccountNumber.Text = DtTax.Rows(0)("ControlId").ToString
        End If

    End Sub

#End Region
#Region "Public Method"

#Region "Methods used for Ui to Vm."
    ''' <summary>
    ''' Format the text as a decimal amount, or empty if no value exists in textbox.
    ''' </summary>
    ''' <param name="dbDataNum">Text from the textBox</param>
    ''' <returns>Formated decimal value</returns>
    ''' <remarks></remarks>
    Public Function GetNumEmpty(ByVal dbDataNum As String) As String
        ' Blank or whitespace-only input gives an empty string instead of a number. A Nothing
        ' argument fails at Trim.
        If String.IsNullOrEmpty(dbDataNum.Trim) Then
            Return ""
        End If
        ' Commas are stripped so that already formatted text such as "1,234.5" converts. CDec
        ' throws on other non-numeric text.
        dbDataNum = Replace(dbDataNum, ",", String.Empty)
        ' Uses thousands separators and two decimals, so "1234.5" gives "1,234.50" and "0" gives
        ' "0.00".
        Return CDec(dbDataNum).ToString("#,###,###,##0.00")
    End Function
#End Region

#Region "Methods used for Reset screens to default"
    ''' <summary>
    ''' Reset All Controls and data variables to default
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        ' The control is disabled first so nothing can be edited while it is blank. Clearing the
        ' boxes can raise the change handlers, which set BChange, so the flag is reset only after
        ' both reset routines.
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub

    ''' <summary>
    ''' Reset Payer Details and Recipient data by setting text of corrosponding textbox to empty
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        'Payer Details
        txtFilerName.Text = String.Empty
        ' Only the textboxes are cleared here. The payer and recipient view-models keep their
        ' values until FillData overwrites them.
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtCompanyName.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty

        'Recipient Details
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
    ''' Reset Tax Information data by setting text of corrosponding textbox to empty
    ''' </summary>
    Private Sub ResetTaxData()
        'Tax Information
        chkIsCorrected.CheckState = CheckState.Unchecked
        ' The void checkbox is both unchecked and disabled, so it cannot be ticked again until it
        ' is enabled elsewhere.
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAccountNumber.Text = String.Empty
        txtAmtTotalDividends.Text = String.Empty
        txtAmtQualifiedDividends.Text = String.Empty
        txtAmtTotalCapital.Text = String.Empty
        txtAmtSec1250Gain.Text = String.Empty
        txtAmtSec1202Gain.Text = String.Empty
        txtAmtCollectibles.Text = String.Empty
        txtAmtForeignTax.Text = String.Empty
        txtAmtNonDividend.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtSection199A.Text = String.Empty
        txtAmtExpenses.Text = String.Empty
        txtAmtForeignTax.Text = String.Empty
        txtCountryPossession.Text = String.Empty
        txtAmtCashLiquidation.Text = String.Empty
        txtAmtNonCashLiquidation.Text = String.Empty
        txtAmtExemptInterest.Text = String.Empty
        txtAmtBondInterest.Text = String.Empty
        txtState1.Text = String.Empty
        txtState2.Text = String.Empty
        txtStateIDNo1.Text = String.Empty
        txtStateIDNo2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        chkIsFatcaFilingRequirement.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked

        'Vm.Variables
        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' Same clearing as ResetTaxData, except that the corrected checkbox, the account number and
    ''' Vm.TransId keep their values.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAmtTotalDividends.Text = String.Empty
        txtAmtQualifiedDividends.Text = String.Empty
        txtAmtTotalCapital.Text = String.Empty
        txtAmtSec1250Gain.Text = String.Empty
        txtAmtSec1202Gain.Text = String.Empty
        txtAmtCollectibles.Text = String.Empty
        txtAmtForeignTax.Text = String.Empty
        txtAmtNonDividend.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtSection199A.Text = String.Empty
        txtAmtExpenses.Text = String.Empty
        txtAmtForeignTax.Text = String.Empty
        txtCountryPossession.Text = String.Empty
        txtAmtCashLiquidation.Text = String.Empty
        txtAmtNonCashLiquidation.Text = String.Empty
        txtAmtExemptInterest.Text = String.Empty
        txtAmtBondInterest.Text = String.Empty
        txtState1.Text = String.Empty
        txtState2.Text = String.Empty
        txtStateIDNo1.Text = String.Empty
        txtStateIDNo2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        chkIsFatcaFilingRequirement.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Open Instruction document
    ''' </summary>
    ''' <param name="sender">lbInstruction</param>
    ''' <param name="e">Click event</param>
    Private Sub lbInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ' The path is relative to the application folder. ShellUtil.Open opens the file with its
        ' associated program.
        ShellUtil.Open(My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.F1099DivInstruction)
        ' Puts the cursor back to the default after the document is handed to the shell.
        Me.Cursor = Cursors.Default
    End Sub

#End Region

    ''' <summary>
    ''' Check the change of textbox value for cancel button
    ''' </summary>
    ''' <param name="sender">Textbox</param>
    ''' <param name="e">Textchanged event</param>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        ' Records that a box was edited, so the cancel logic knows unsaved changes exist.
        BChange = True
    End Sub

    ''' <summary>
    ''' Check the change of checkbox value for cancel button
    ''' </summary>
    ''' <param name="sender">Checkbox</param>
    ''' <param name="e">CheckedChange event</param>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        ' Sets the same BChange flag as the textbox handler, so edits to checkboxes count too.
        BChange = True
    End Sub

    ''' <summary>
    ''' Shared leave handler for the amount boxes. It strips commas and reformats through
    ''' ValidationList.FormatNumber, passing whether the corrected checkbox is ticked.
    ''' </summary>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim strAmt As String
        ' The sender is assumed to be a TextBox, and any other control type fails on this
        ' conversion.
        Dim tAmtBox As TextBox = sender

        strAmt = tAmtBox.Text
        ' Setting MaxLength limits later typing to 16 characters. It does not shorten text already
        ' in the box or text set from code.
        tAmtBox.MaxLength = 16

        strAmt = Replace(strAmt, ",", String.Empty)
        ' The corrected state is read at the moment of leaving, so toggling it later does not
        ' reformat boxes already left.
        If chkIsCorrected.Checked Then
            tAmtBox.Text = ValidationList.FormatNumber(strAmt, True)
        Else
            tAmtBox.Text = ValidationList.FormatNumber(strAmt, False)
        End If
    End Sub

#End Region

End Class
