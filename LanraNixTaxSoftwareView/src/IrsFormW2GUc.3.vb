' Fills and clears a W-2G gambling-winnings form held in a user control. FillData reads the first
' row of BaseIrsFormVm.DtFiler and of DtTax, decrypts the tax IDs, and copies each value into
' Vm.CurrRecipientVm and its ParentFilerVm before showing it in the text boxes. The reset routines
' empty the on-screen fields, and ResetWithoutRecipient also clears the BChange flag that the
' change handlers set. The key-press and leave handlers limit what can be typed into amount and
' date boxes and reformat amounts.
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsFormW2GUc
    Inherits UserControl

    Private Sub FillData()

        ' A recipient view model is created only when none exists; an existing one is reused and
        ' its fields are overwritten by the rows below.
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If

        ' Only row 0 of DtFiler is read. With no rows, the filer fields and text boxes keep
        ' whatever they already held.
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            ' ToString turns a DBNull column into an empty string, so missing columns values
            ' arrive as "" rather than Nothing.
            Vm.CurrRecipientVm.ParentFilerVm.IsTaxIdSsn = BaseIrsFormVm.DtFiler.Rows(0)("IsTaxIdSSN").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.BusinessEntityId = BaseIrsFormVm.DtFiler.Rows(0)("Id").ToString
            ' Id is set again from the filerId column at the end of this block, so the Id column's
            ' value lasts only in BusinessEntityId.
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0)("Id").ToString
            ' The TaxId column holds encrypted text. Only the decrypted value is stored in the
            ' view model and later shown in txtFederalNum.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = Utilities.DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfPayer").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfEmployer").ToString()
            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            txtFilerName1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1
            txtFilerName2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1.ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2.ToString()
            Dim sCountry As String
            ' UCase lets "us" match as well. For a US address the state and postal code are
            ' separated by one space, giving "Austin, TX 78701". For any other code the country
            ' name from Vm.GetCountry sits between commas before the postal code, as in "Toronto,
            ' ON, <country>, M5V".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                sCountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                sCountry = " "
            End If

            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " _
              & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & sCountry _
              & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number.ToString()
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()

        End If

        ' Only row 0 of DtTax is read. It supplies the recipient shown on the form.
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then

            ' ParentCompany and the recipient's EntityName2 both come from the same EntityName2
            ' column.
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString

            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString

            Vm.CurrRecipientVm.IsTaxIdSsn = BaseIrsFormVm.DtTax.Rows(0)("IsTaxIdSsn").ToString

            Vm.CurrRecipientVm.TaxId = Utilities.DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString())

            txtWindowTaxId.Text = Utilities.DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString())

            Vm.CurrRecipientVm.Id = BaseIrsFormVm.DtTax.Rows(0)("Id").ToString

            Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString

            Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString

            Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString

            Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString

            If Vm.CurrRecipientVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.EntityAddress = New AddressInfo()
            End If

            Vm.CurrRecipientVm.EntityAddress.AddressLine1 =
                    BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            Vm.CurrRecipientVm.EntityAddress.AddressLine2 =
                    BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince =
                    BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            ' Phone is not created here the way EntityAddress is, so the recipient must already
            ' carry a PhoneNumberVm.
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString()

            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString()
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString()
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString()
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()

            ' The RecipientId column goes onto the form view model, separate from
            ' CurrRecipientVm.Id, which takes the Id column.
            Vm.RecipientId = BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString
            Vm.CurrRecipientVm.Id = BaseIrsFormVm.DtTax.Rows(0)("Id").ToString

            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            Dim sCountry As String
            ' Unlike the filer line, a non-US recipient gets the country name at the end, after
            ' the postal code, as in "Toronto, ON, M5V, <country>".
            If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()) <> "US" Then
                sCountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() & ", " _
                    & BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & ", " _
                    & BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString() & sCountry
            Else
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() & ", " _
                    & BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & " " _
                    & BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            End If

            ' Removing " ," closes gaps left by empty parts. For example, a blank state turns
            ' "Toronto, , M5V, X" into "Toronto, M5V, X".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")

            ' The state lookup needs filerId from DtFiler. When there is no filer row, an empty
            ' table stands in, so the state fields below stay untouched.
            Dim dtStateName As DataTable = If(BaseIrsFormVm.DtFiler.Rows.Count > 0,
                   New StateCodeVm().GetStateByStateCode(
                            BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().Trim(),
                            BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()),
                   New DataTable())
            ' A state name already on the form is never overwritten. Only a US recipient with a
            ' matching state code fills txtStateName with the upper-cased code and txtStateId with
            ' the first match's StateID.
            If txtStateName.Text = "" AndAlso dtStateName.Rows.Count > 0 _
                        AndAlso BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString().ToUpper().Trim() = "US" Then
                txtStateName.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().
                    ToUpper().Trim()
                txtStateId.Text = dtStateName.Rows(0)("StateID").ToString().Trim()
            End If
        End If

    End Sub

    ''' <summary>
    ''' GetNum Empty
    ''' </summary>
    ''' <param name="dbDataNum">DB data text</param>
    ''' <returns>String</returns>
    ''' <remarks>Get Num Empty</remarks>
    Public Function GetNumEmpty(dbDataNum As String) As String
        ' Null or empty input returns "". Otherwise commas are stripped and the text is parsed
        ' with CDec, so "1,000" becomes "1,000.00" and "1234.5" becomes "1,234.50". Non-numeric
        ' text makes CDec throw.
        Dim strNum As String
        If String.IsNullOrEmpty(dbDataNum) Then
            strNum = ""
        Else
            dbDataNum = Replace(dbDataNum, ",", String.Empty)
            strNum = CDec(dbDataNum).ToString("#,###,###,##0.00")
        End If
        Return strNum
    End Function

    ''' <summary>
    ''' BChange is cleared last, so change events raised while the fields are emptied do not leave
    ''' the control marked as changed. The control stays disabled until something enables it again.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub

    ''' <summary>
    ''' This clears both tax ID boxes: txtWindowTaxId holds the recipient's decrypted ID and
    ''' txtFederalNum the filer's. The view model objects are left as they are.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        txtFilerName1.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerName2.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtWindowTaxId.Text = String.Empty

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
    ''' Setting cboWagerType.SelectedIndex to 0 needs the combo to hold at least one item.
    ''' Vm.TransId is cleared so the next save is not tied to the previous transaction.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsVoid.Enabled = False


        txtAmtReportWinnings.Text = String.Empty
        dptDateWon.Text = String.Empty

        chkIsVoid.CheckState = CheckState.Unchecked
        cboWagerType.SelectedIndex = 0
        txtTypeWager.Text = String.Empty

        txtAmtFederalTax.Text = String.Empty
        txtTransactionName.Text = String.Empty
        txtRaceName.Text = String.Empty
        txtAmtWagerWinnings.Text = String.Empty
        txtCashierNumber.Text = String.Empty
        txtWindowNumber.Text = String.Empty
        txtFirstId.Text = String.Empty
        txtSecondId.Text = String.Empty
        txtStateName.Text = String.Empty
        txtStateId.Text = String.Empty
        txtStateWinnings.Text = String.Empty
        txtStateTaxWithheld.Text = String.Empty
        txtLocalWinnings.Text = String.Empty
        txtLocalTaxWithheld.Text = String.Empty
        txtLocalName.Text = String.Empty
        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' This clears the same box fields as ResetTaxData but leaves chkIsCorrected and Vm.TransId
    ''' alone, so a correction keeps its corrected flag and transaction.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAmtReportWinnings.Text = String.Empty
        dptDateWon.Text = String.Empty
        cboWagerType.SelectedIndex = 0
        txtTypeWager.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtTransactionName.Text = String.Empty
        txtRaceName.Text = String.Empty
        txtAmtWagerWinnings.Text = String.Empty
        txtCashierNumber.Text = String.Empty
        txtWindowNumber.Text = String.Empty
        txtFirstId.Text = String.Empty
        txtSecondId.Text = String.Empty
        txtStateName.Text = String.Empty
        txtStateId.Text = String.Empty
        txtStateWinnings.Text = String.Empty
        txtStateTaxWithheld.Text = String.Empty
        txtLocalWinnings.Text = String.Empty
        txtLocalTaxWithheld.Text = String.Empty
        txtLocalName.Text = String.Empty
    End Sub

    Private Sub lbInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ' The path is built as application directory\StrFolder\Fw2GInstruction. The cursor is then
        ' set back to the default.
        ShellUtil.Open(My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.Fw2GInstruction)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' BChange marks the form as edited. Any text edit sets it; only ResetWithoutRecipient clears
    ''' it here.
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

    ''' <summary>
    ''' Digits, Backspace and '.' pass through; minus signs, commas and letters are swallowed. More
    ''' than one '.' can still be typed, and Char.IsNumber also accepts non-ASCII numeric
    ''' characters.
    ''' </summary>
    Private Sub AmtBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not Char.IsNumber(e.KeyChar) _
                AndAlso e.KeyChar <> ChrW(Keys.Back) _
                AndAlso e.KeyChar <> "."c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only digits and Backspace are allowed, so separators such as '/' or '-' cannot be typed into
    ''' a date box.
    ''' </summary>
    Private Sub DateBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not Char.IsNumber(e.KeyChar) _
                AndAlso e.KeyChar <> ChrW(Keys.Back) _
                Then
            e.Handled = True
        End If
    End Sub

    Private Sub AmtBox_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Dim tb = CType(sender, TextBox)
        Dim strText As String = tb.Text
        ' MaxLength affects only later typing. Text already in the box is not cut to 16
        ' characters.
        tb.MaxLength = 16
        ' Commas are stripped before formatting so that text already formatted, such as
        ' "1,234.50", can be formatted again.
        strText = Replace(strText, ",", String.Empty)
        ' ValidationList.FormatNumber gets True when the form is marked as corrected and False
        ' otherwise.
        If (chkIsCorrected.Checked) Then
            tb.Text = ValidationList.FormatNumber(strText, True)
        Else
            tb.Text = ValidationList.FormatNumber(strText, False)
        End If
    End Sub

End Class
