' Part of a Windows Forms user control that shows one 1099-G record: it copies payer and recipient
' details from the first rows of the shared filer and tax tables into the current recipient view
' model and the on-screen text boxes. Tax IDs are decrypted on the way in. The reset routines
' clear those boxes. The small event handlers set the BChange flag on edits, limit which keys
' amount boxes accept and reformat amounts when focus leaves a box. FillData expects
' BaseIrsFormVm.DtFiler and DtTax to be loaded before it runs.
Option Explicit On
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099GUc
    Inherits System.Windows.Forms.UserControl

#Region "Private Methods"
    ''' <summary>
    ''' Reads only row 0 of each table. Each value is stored in the view model first and then shown
    ''' from there, so the model and the screen hold the same text.
    ''' </summary>
    Private Sub FillData()
        ' Creating the recipient here lets both blocks below write into it even when only one of
        ' the tables has rows.
        If Vm.currRecipientVm Is Nothing Then Vm.currRecipientVm = New RecipientVm
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.currRecipientVm.ParentFilerVm Is Nothing Then Vm.currRecipientVm.ParentFilerVm = New FilerVm
            ' Tax IDs are stored encrypted and are decrypted before display. Names and address
            ' parts are read as plain text.
            Vm.currRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.currRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.currRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            txtFederalNum.Text = Vm.currRecipientVm.ParentFilerVm.TaxId
            txtFilerName.Text = Vm.currRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.currRecipientVm.ParentFilerVm.EntityName2
            If Vm.currRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then Vm.currRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            Vm.currRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.currRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.currRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.currRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.currRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.currRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.currRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.currRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Dim country As String
            ' US payers show "City, ST Zip", for example "Austin, TX 78701". For any other country
            ' the name from GetCountry goes between the state and the postal code, wrapped in ", "
            ' on both sides, giving "City, Prov , X, Postal" when the name is X.
            If UCase(Vm.currRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                country = ", " + Me.Vm.GetCountry(Vm.currRecipientVm.ParentFilerVm.EntityAddress.CountryCode) + ", "
            Else
                country = ""
            End If
            txtFilerAddressCityStateZip.Text = Vm.currRecipientVm.ParentFilerVm.EntityAddress.City + ", " + Vm.currRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince + " " + country + Vm.currRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            If Vm.currRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.currRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            Vm.currRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.currRecipientVm.ParentFilerVm.Phone.Number
            Vm.currRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            ' CInt throws if filerId is empty or not numeric.
            Vm.currRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())
        End If
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            ' Company name and recipient EntityName2 both come from the same EntityName2 column.
            Vm.currRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            Vm.currRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            txtCompanyName.Text = Vm.currRecipientVm.ParentCompany
            Vm.currRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString())
            txtTaxpayerNo.Text = Vm.currRecipientVm.TaxId
            Vm.currRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString()
            txtRecipientNameFirst.Text = Vm.currRecipientVm.PersonNameFirst.ToString
            Vm.currRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString()
            txtRecipientNameMiddleInitial.Text = Vm.currRecipientVm.PersonNameMiddle.ToString
            Vm.currRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString()
            txtRecipientNameLast.Text = Vm.currRecipientVm.PersonNameLast.ToString
            Vm.currRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString()
            txtRecipientNameSuffix.Text = Vm.currRecipientVm.PersonNameSuffix.ToString
            If Vm.currRecipientVm.EntityAddress Is Nothing Then Vm.currRecipientVm.EntityAddress = New AddressInfo
            Vm.currRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.currRecipientVm.EntityAddress.AddressLine1.ToString
            Vm.currRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.currRecipientVm.EntityAddress.AddressLine2.ToString
            Vm.currRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            Vm.currRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString()
            Vm.currRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString()
            Vm.currRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            Vm.currRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            Dim country As String
            ' Non-US recipients get "City, Prov, Postal, X", with the country name X appended at
            ' the end. This differs from the payer layout above.
            If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()) <> "US" Then
                country = ", " & Me.Vm.GetCountry(Vm.currRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString() + country
            Else
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() + " " + BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()

            End If
            ' Strips every " ," pair left by empty parts. For example, "Paris, , 75001, X" with an
            ' empty province becomes "Paris, 75001, X".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")
            Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString())
            Vm.currRecipientVm.Id = CInt(BaseIrsFormVm.DtTax.Rows(0)("Id").ToString())
            Vm.currRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString()
            ' The state ID is looked up by the recipient's trimmed state code and by the payer's
            ' filerId.
            Dim dt As DataTable = New StateCodeVm().GetStateByStateCode(BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString.Trim, CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()))
            ' The state boxes are filled only when the lookup finds a row and the recipient's
            ' country code, upper-cased and trimmed, is US. Otherwise they keep their current
            ' text.
            If dt.Rows.Count > 0 Then
                If BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString().ToUpper().Trim() = "US" Then
                    txtState1.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().ToUpper().Trim()
                    txtStateIDNo1.Text = dt.Rows(0)("StateID").ToString().Trim()

                End If
            End If
            ' ControlId fills the account number only when the box is empty, so an existing entry
            ' is never overwritten.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString()
        End If
    End Sub

    ''' <summary>
    ''' Turns stored amount text into display text. Whitespace-only input gives "". Otherwise commas
    ''' are removed before CDec, so "1,234.5" becomes 1234.5 and is shown as "1,234.50", and 0 is
    ''' shown as "0.00". The argument must not be Nothing, because Trim is called on it, and
    ''' non-numeric text makes CDec throw.
    ''' </summary>
    Public Function GetNumEmpty(ByVal dbDataNum As String) As String
        If String.IsNullOrEmpty(dbDataNum.Trim) Then
            Return ""
        Else
            dbDataNum = Replace(dbDataNum, ",", String.Empty)
            Return CDec(dbDataNum).ToString("#,###,###,##0.00")
        End If
    End Function

    ''' <summary>
    ''' Clears and disables the form when no recipient is selected. BChange is cleared last, so any
    ''' change flag set while the boxes were being emptied is dropped.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub

    ''' <summary>
    ''' Clears only the display boxes. The view model's filer and recipient objects keep their
    ''' values.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        'filer 
        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtCompanyName.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty

        'recipient 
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
    ''' Full reset of the tax section, including the corrected flag, account number and Vm.TransId.
    ''' The void box is both unchecked and disabled.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAccountNumber.Text = String.Empty

        txtAmtUnemployment.Text = String.Empty
        txtAmtStateRefunds.Text = String.Empty

        txtBox2TaxYear.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty


        txtAmtRTAA.Text = String.Empty
        txtAmtGrants.Text = String.Empty
        txtAmtAgriculture.Text = String.Empty

        txtAmtMarketGain.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtState1.Text = String.Empty
        txtState2.Text = String.Empty
        txtStateIDNo1.Text = String.Empty
        txtStateIDNo2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty

        chkIsTradeIncome.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked

        Vm.TransId = String.Empty

    End Sub

    ''' <summary>
    ''' Same clearing as ResetTaxData, except that chkIsCorrected, txtAccountNumber and Vm.TransId
    ''' are left untouched, so the identity of the record being corrected is kept.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked

        txtAmtUnemployment.Text = String.Empty
        txtAmtStateRefunds.Text = String.Empty

        txtBox2TaxYear.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty


        txtAmtRTAA.Text = String.Empty
        txtAmtGrants.Text = String.Empty
        txtAmtAgriculture.Text = String.Empty

        txtAmtMarketGain.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtState1.Text = String.Empty
        txtState2.Text = String.Empty
        txtStateIDNo1.Text = String.Empty
        txtStateIDNo2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty

        chkIsTradeIncome.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNotice.CheckState = CheckState.Unchecked

    End Sub

    Private Sub lbInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ' Opens the instruction file from a folder under the application's install directory. The
        ' folder and file names come from the view model. The cursor is set back to the default
        ' afterward.
        ShellUtil.Open(My.Application.Info.DirectoryPath + "\" + Vm.strFolder + "\" + Vm.F1099GInstruction)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Any text edit marks the form as changed. ResetWithoutRecipient clears this flag.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' Checkbox toggles mark the form as changed in the same way as text edits.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Accepts digits, Backspace and "." only. Minus signs, commas and letters are swallowed by
        ' setting Handled, so commas can appear only through reformatting on Leave.
        If Char.IsNumber(e.KeyChar) = False AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "."c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves an amount box. It strips the grouping commas and then lets
    ''' ValidationList.FormatNumber produce the displayed text.
    ''' </summary>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim tb = CType(sender, TextBox)
        Dim number = tb.Text
        ' MaxLength is set back to the shared IrsFormVm.MaxLength each time focus leaves the box.
        tb.MaxLength = IrsFormVm.MaxLength
        number = Replace(number, ",", String.Empty)

        ' When the corrected box is checked, every amount box is formatted with the second
        ' argument set to True.
        If chkIsCorrected.Checked Then
            tb.Text = ValidationList.FormatNumber(number, True)
            Return
        End If

        ' Outside corrections, only the federal tax box gets True. All other boxes fall through to
        ' the False call below.
        If sender.name = "txtAmtFederalTax" Then
            tb.Text = ValidationList.FormatNumber(number, True)
            Return
        End If
        tb.Text = ValidationList.FormatNumber(number, False)

    End Sub


#End Region


End Class
