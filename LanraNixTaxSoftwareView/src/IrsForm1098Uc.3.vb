' Loads a mortgage-interest form control from the first row of two shared tables,
' BaseIrsFormVm.DtFiler and BaseIrsFormVm.DtTax. FillData copies filer and recipient identity and
' address into Vm.CurrRecipientVm and the matching text boxes, and FillTaxData loads the flags,
' amounts, dates and property descriptions. Tax ids pass through DataEncryption.Decrypt before
' display. Amounts are normalized by GetNumEmpty on load and by ValidationList.FormatNumber when
' an amount box loses focus. The reset methods clear the controls, and BChange records edits
' through the change handlers.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities


Partial Public Class IrsForm1098Uc
    Inherits UserControl


    ''' <summary>
    ''' Only row 0 of each table is read. When a table has no rows its whole section is skipped, so
    ''' the view model and controls keep whatever values they already held.
    ''' </summary>
    Private Sub FillData()
        '##########Initialize the current recipient if none#########
        If Vm.CurrRecipientVm Is Nothing Then Vm.CurrRecipientVm = New RecipientVm
        '###Select and fill Filer info if having###

        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            ' Nested objects (filer, address, phone) are created only when missing, so an existing
            ' FilerVm is reused and overwritten field by field.
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            ' The decrypted id is stored on the view model and then shown in txtFederalNum, so the
            ' view model holds the plain value rather than the encrypted column.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())

            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()

            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two names are always joined with a space, so an empty EntityName2 leaves a
            ' trailing space in the text box.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Dim veCountry As String
            ' UCase makes the test case-insensitive, so "us" also counts as domestic. For example,
            ' "Austin", "TX", "US", "78701" gives "Austin, TX 78701". If GetCountry returned
            ' "Canada" for "CA", then "Toronto", "ON", "M5V" would give "Toronto, ON , Canada,
            ' M5V"; the " ," cleanup used for the recipient line is not applied here.
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                veCountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                veCountry = ""
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & " " & veCountry & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm

            ' The phone number is copied as stored, with no formatting.
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number

            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            ' ContactPerson and Id are kept on the view model only; no control shows them.
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()
        End If

        '############select Recipient data and fill into controls###########
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            ' ParentCompany and EntityName2 both come from the same EntityName2 column, and the
            ' text box shows that value.
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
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

            If Vm.CurrRecipientVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.EntityAddress = New AddressInfo

            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString()

            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString()

            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()

            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            ' For a foreign address the country is appended after the postal code, unlike the
            ' filer line, where it comes before it.
            If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString) <> "US" Then
                Dim Country As String = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString() & Country

            Else
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & " " & BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            End If
            ' Removes every " ," sequence, which collapses an empty part. For example, "Paris"
            ' with an empty state, "75001" and ", France" builds "Paris, , 75001, France", which
            ' becomes "Paris, 75001, France".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")

            ' RecipientId is also set by FillTaxData from the same column.
            Vm.RecipientId = BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString()

            Vm.CurrRecipientVm.Id = BaseIrsFormVm.DtTax.Rows(0)("Id").ToString()

            ' CurrRecipientVm.Phone must already exist, because unlike the filer phone it is not
            ' created here when Nothing.
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString()
            ' ControlId is used only when the account box is empty, so an account number already
            ' typed in or loaded by FillTaxData is kept.
            If String.IsNullOrEmpty(txtAccontNum.Text) Then txtAccontNum.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString()
        End If
    End Sub

    ''' <summary>
    ''' Turns a stored amount into display text. Empty input stays empty. Otherwise commas are
    ''' stripped and the value is converted to Decimal and formatted with group separators and two
    ''' decimals: "1234567.5" gives "1,234,567.50", and "0" gives "0.00". Non-numeric text makes the
    ''' CType conversion throw.
    ''' </summary>
    Public Function GetNumEmpty(ByVal dbDataNum As String) As String
        If String.IsNullOrEmpty(dbDataNum) Then
            Return ""
        Else
            dbDataNum = Replace(dbDataNum, ",", String.Empty)
            Return CType(dbDataNum, Decimal).ToString("#,###,###,##0.00")
        End If
    End Function

    ''' <summary>
    ''' The control is disabled before clearing, and BChange is reset last because clearing text can
    ''' raise TextChanged handlers that set it to True.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub
    ''' <summary>
    ''' Only the displayed filer and recipient text is cleared; Vm.CurrRecipientVm keeps its values.
    ''' The account number is cleared in ResetTaxData instead.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        'Filer own data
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
    ''' chkIsVoid stays disabled until FillTaxData loads a tax row. Vm.TransId is cleared too, so no
    ''' earlier transaction id survives the reset.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAccontNum.Text = String.Empty
        chkHasSameAddress.CheckState = CheckState.Unchecked
        txtMortage.Text = String.Empty
        txtOutStandingMor.Text = String.Empty
        dtpOrigination.Text = String.Empty
        txtRefundOverpaid.Text = String.Empty
        txtMortgageIns.Text = String.Empty
        txtPointPaid.Text = String.Empty
        txtPropetyDescription1.Text = String.Empty
        txtPropetyDescription2.Text = String.Empty
        txtPropetyDescription3.Text = String.Empty
        txtPropetyDescription4.Text = String.Empty
        txtMortgagedNum.Text = String.Empty
        txtOther1.Text = String.Empty
        txtOther2.Text = String.Empty
        dtpAcquisition.Text = String.Empty
        Vm.TransId = String.Empty
    End Sub
    ''' <summary>
    ''' Matches ResetTaxData except that chkIsCorrected, txtAccontNum and Vm.TransId are left
    ''' unchanged.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        chkHasSameAddress.CheckState = CheckState.Unchecked
        txtMortage.Text = String.Empty
        txtOutStandingMor.Text = String.Empty
        dtpOrigination.Text = String.Empty
        txtRefundOverpaid.Text = String.Empty
        txtMortgageIns.Text = String.Empty
        txtPointPaid.Text = String.Empty
        txtPropetyDescription1.Text = String.Empty
        txtPropetyDescription2.Text = String.Empty
        txtPropetyDescription3.Text = String.Empty
        txtPropetyDescription4.Text = String.Empty
        txtMortgagedNum.Text = String.Empty
        txtOther1.Text = String.Empty
        txtOther2.Text = String.Empty
        dtpAcquisition.Text = String.Empty
    End Sub
    Private Sub lbInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ' The instructions file is looked up under the application directory and opened with its
        ' associated program through ShellUtil.Open.
        Dim strIrsFolder As String = My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\"
        ShellUtil.Open(strIrsFolder & Vm.F1098Instruction)
        ' Restores the default cursor after the open call returns.
        Me.Cursor = Cursors.Default
    End Sub

#Region "Update Data Information"
    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        BChange = True
    End Sub
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        BChange = True
    End Sub
    ''' <summary>
    ''' Commas are removed before formatting so text that was already formatted, such as "1,200.00",
    ''' is parsed again cleanly.
    ''' </summary>
    Private Sub AmtBox_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Dim strAmountBox As String
        Dim amtBx As TextBox = DirectCast(sender, TextBox)
        strAmountBox = amtBx.Text
        ' Limits further typing in this box to 16 characters.
        amtBx.MaxLength = 16
        strAmountBox = Replace(strAmountBox, ",", String.Empty)
        ' The one-argument FormatNumber call is used when the form is marked corrected; otherwise
        ' False is passed as a second argument.
        If chkIsCorrected.Checked Then
            amtBx.Text = ValidationList.FormatNumber(strAmountBox)
        Else
            amtBx.Text = ValidationList.FormatNumber(strAmountBox, False)
        End If
    End Sub
    Private Sub AmtBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Only digits, backspace and "." get through, so minus signs and commas cannot be typed,
        ' while more than one period can. KeyPress does not see pasted text.
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) AndAlso e.KeyChar <> "." Then e.Handled = True
    End Sub

#End Region
#Region "Public Functions"
    ''' <summary>
    ''' Requires non-null IsCorrected, IsVoid and IsSameAddress columns, since CBool is applied to
    ''' them directly.
    ''' </summary>
    Private Sub FillTaxData()
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            chkIsVoid.Enabled = True
            chkIsCorrected.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            Vm.RecipientId = BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString()
            ' TransId is read from the ClientId column, and ResetTaxData clears it again.
            Vm.TransId = BaseIrsFormVm.DtTax.Rows(0)("ClientId").ToString()
            ' The handler is detached so that loading the stored void flag does not run
            ' chkIsVoid_CheckedChanged as if the user had clicked it. It is attached again right
            ' after.
            RemoveHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
            chkIsVoid.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsVoid")), CheckState.Checked, CheckState.Unchecked)
            AddHandler chkIsVoid.CheckedChanged, AddressOf chkIsVoid_CheckedChanged
            chkHasSameAddress.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsSameAddress")), CheckState.Checked, CheckState.Unchecked)
            txtMortage.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtMortgageInterest").ToString())
            txtOutStandingMor.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtOutstanding").ToString())
            ' A stored date is shown as MM/dd/yyyy. An empty date leaves the picker text
            ' unchanged, so a later reset is what clears it.
            If Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0)("OriginationDate").ToString()) Then dtpOrigination.Text = CDate(BaseIrsFormVm.DtTax.Rows(0)("OriginationDate").ToString()).ToString("MM/dd/yyyy")
            txtRefundOverpaid.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtOverPaid").ToString())
            txtMortgageIns.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtInsurance").ToString())
            txtPointPaid.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtPointPaid").ToString())
            txtPropetyDescription1.Text = BaseIrsFormVm.DtTax.Rows(0)("PropertyDesc1").ToString().Trim
            txtPropetyDescription2.Text = BaseIrsFormVm.DtTax.Rows(0)("PropertyDesc2").ToString().Trim
            txtPropetyDescription3.Text = BaseIrsFormVm.DtTax.Rows(0)("PropertyDesc3").ToString().Trim
            txtPropetyDescription4.Text = BaseIrsFormVm.DtTax.Rows(0)("PropertyDesc4").ToString().Trim
            txtMortgagedNum.Text = BaseIrsFormVm.DtTax.Rows(0)("NumberOfMortgage").ToString()

            txtOther1.Text = BaseIrsFormVm.DtTax.Rows(0)("Other1").ToString().Trim
            txtOther2.Text = BaseIrsFormVm.DtTax.Rows(0)("Other2").ToString().Trim

            If Not String.IsNullOrEmpty(BaseIrsFormVm.DtTax.Rows(0)("AcquisitionDate").ToString()) Then
                dtpAcquisition.Text = CDate(BaseIrsFormVm.DtTax.Rows(0)("AcquisitionDate").ToString()).ToString("MM/dd/yyyy")
            End If

            ' The account number is always overwritten here from AccountNumber, unlike FillData,
            ' which fills only an empty box from ControlId.
            txtAccontNum.Text = BaseIrsFormVm.DtTax.Rows(0)("AccountNumber").ToString()
            ' Both date pickers are forced to black text once a tax row has been loaded.
            dtpOrigination.ForeColor = Color.Black
            dtpAcquisition.ForeColor = Color.Black
        End If
    End Sub
#End Region

End Class
