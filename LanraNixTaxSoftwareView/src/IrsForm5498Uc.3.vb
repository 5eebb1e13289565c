' Fills a 5498 entry control with filer and recipient details taken from the first row of two
' shared data tables, clears that display, and reformats amount text. FillData reads
' BaseIrsFormVm.dtFiler and BaseIrsFormVm.dtTax. It copies row 0 of each into the view model under
' Vm.CurrRecipientVm, decrypting tax ids, and from there into the text boxes. The reset methods
' blank the boxes, and ResetWithoutRecipient also disables the control and clears BChange, which
' the change handlers set. AmtBox_Leave and GetNumEmpty both strip commas before they format an
' amount.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities


Partial Public Class IrsForm5498Uc
    Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' Each table block runs only when its table has rows, so an empty dtFiler leaves the filer
        ''' boxes and filer view model as they were. Nested objects are created only when they are
        ''' Nothing, so existing instances are reused and overwritten field by field.
        ''' </summary>
        Private Sub FillData()

            ' Both blocks below dereference CurrRecipientVm, so it must exist before either one
            ' runs.
            If Vm.CurrRecipientVm Is Nothing Then
                Vm.CurrRecipientVm = New RecipientVm()
            End If

            ' Filer Information 
            If BaseIrsFormVm.dtFiler.Rows.Count > 0 Then
                ' is Recipient Empty
                If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                    Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
                End If
                ' The stored TaxId is decrypted first, so the view model and txtTaxpayerNo hold
                ' the plain value.
                Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.dtFiler.Rows(0)("TaxId").ToString)
                Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.dtFiler.Rows(0)("EntityName1").ToString
                Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.dtFiler.Rows(0)("EntityName2").ToString
                ' set Federal Num
                txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
                ' The two name parts are joined with one space, so an empty EntityName2 leaves a
                ' trailing space in the box.
                txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2


                If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                    Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
                End If

                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.dtFiler.Rows(0)("AddressStreetLine1").ToString
                txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.dtFiler.Rows(0)("AddressStreetLine2").ToString
                txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2

                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.dtFiler.Rows(0)("AddressCity").ToString
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.dtFiler.Rows(0)("AddressStateOrProvince").ToString
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.dtFiler.Rows(0)("AddressCountryCode").ToString
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.dtFiler.Rows(0)("AddressPostalCode").ToString
                Dim tempCountryFiler As String
                ' UCase makes the check case-insensitive, so "us" also counts as domestic. For
                ' code "US" the line reads "Austin, TX 78701". For other codes the name from
                ' GetCountry is inserted between state and postal code, as "City, ST , name,
                ' postal".
                If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then

                    tempCountryFiler = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
                Else
                    tempCountryFiler = ""
                End If

                txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " _
                                                   & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & " " _
                                                   & tempCountryFiler _
                                                   & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode


                ' Phone is created here before Number is written, so the assignment below cannot
                ' hit a missing object.
                If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                    Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
                End If

                Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.dtFiler.Rows(0)("Phone").ToString
                txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number

                Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.dtFiler.Rows(0)("CompContactName").ToString
                Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.dtFiler.Rows(0)("filerId").ToString

                ' Company Information 
            End If
            ' ParentCompany and EntityName2 both come from the EntityName2 column, so
            ' txtCompanyName shows that column.
            If BaseIrsFormVm.dtTax.Rows.Count > 0 Then
                Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.dtTax.Rows(0)("EntityName2").ToString
                Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.dtTax.Rows(0)("EntityName2").ToString
                txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany

                ' The recipient tax id is decrypted the same way as the filer's before it reaches
                ' txtFederalNum.
                Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.dtTax.Rows(0)("TaxId").ToString)
                ' Set Federal Num
                txtFederalNum.Text = Vm.CurrRecipientVm.TaxId


                Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.dtTax.Rows(0)("PersNameFirst").ToString
                txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString()


                Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.dtTax.Rows(0)("PersNameMiddle").ToString
                txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString

                Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.dtTax.Rows(0)("PersNameLast").ToString
                txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString
                Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.dtTax.Rows(0)("PersNameSuffix").ToString
                txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString

                ' Recipient Address Information
                If Vm.CurrRecipientVm.EntityAddress Is Nothing Then
                    Vm.CurrRecipientVm.EntityAddress = New AddressInfo()
                End If
                Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.dtTax.Rows(0)("AddressStreetLine1").ToString
                txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString

                Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.dtTax.Rows(0)("AddressStreetLine2").ToString
                txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString

                Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.dtTax.Rows(0)("AddressCity").ToString
                Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.dtTax.Rows(0)("AddressCountryCode").ToString
                Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.dtTax.Rows(0)("AddressStateOrProvince").ToString
                Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.dtTax.Rows(0)("AddressPostalCode").ToString


                ' Concatinate the RecipientAddress1,Recipient City, Recipient State/Prov, CountryCode, Postal Code

                Dim tempCountryRecipient As String = ""

                Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.dtTax.Rows(0)("AddressCountryCode").ToString


                ' The country check reads the raw column rather than the view model. Non-US lines
                ' put the country name last, after the postal code, unlike the filer line, which
                ' puts it before the postal code.
                If UCase(BaseIrsFormVm.dtTax.Rows(0)("AddressCountryCode").ToString) <> "US" Then
                    tempCountryRecipient = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                    txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.dtTax.Rows(0)("AddressCity").ToString & ", " & BaseIrsFormVm.dtTax.Rows(0)("AddressStateOrProvince").ToString & ", " & BaseIrsFormVm.dtTax.Rows(0)("AddressPostalCode").ToString & tempCountryRecipient
                Else
                    txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.dtTax.Rows(0)("AddressCity").ToString & ", " & BaseIrsFormVm.dtTax.Rows(0)("AddressStateOrProvince").ToString & " " & BaseIrsFormVm.dtTax.Rows(0)("AddressPostalCode").ToString
                End If

                ' Every " ," pair is removed so that an empty field does not leave a loose
                ' separator. For example, "Paris", an empty state and "75001" first give "Paris, ,
                ' 75001", which becomes "Paris, 75001". The filer line gets no such cleanup.
                txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")

                '  Recipient ID
                Vm.RecipientId = BaseIrsFormVm.dtTax.Rows(0)("RecipientId").ToString

                ' Company ID
                Vm.CurrRecipientVm.Id = BaseIrsFormVm.dtTax.Rows(0)("Id").ToString
                Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.dtTax.Rows(0)("Phone").ToString

                ' ControlId fills the account number only when the box is empty, so a value
                ' already typed or loaded is kept.
                If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                    ' Set the account number
                    txtAccountNumber.Text = BaseIrsFormVm.dtTax.Rows(0)("ControlId").ToString
                End If

            End If
        End Sub

    ''' <summary>
    ''' Blank or whitespace input returns "". Any other input has its commas removed and is parsed
    ''' by Convert.ToDecimal with the current culture, so non-numeric text throws. For example,
    ''' "1,234.5" becomes "1234.5" and then "1,234.50", and "0.5" becomes "0.50".
    ''' </summary>
    Public Function GetNumEmpty(ByVal dbDataNum As String) As String

        If String.IsNullOrEmpty(dbDataNum.Trim()) Then
            Return ""
        Else
            ' remove formating before convert to decimal
            dbDataNum = Replace(dbDataNum, ",", String.Empty)
            Return Convert.ToDecimal(dbDataNum).ToString("#,###,###,##0.00")
        End If


    End Function

    'Neither Company, nor Employee is assigned
    Public Sub ResetWithoutRecipient()
        ' Disabling the control also disables its child controls. BChange is cleared last so that
        ' any change events raised while the boxes are cleared do not leave the form marked as
        ' edited.
        Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
    End Sub
    'Reset Panel2 to empty
    Private Sub ResetPayerAndRecipientData()
        ' Only the displayed text is cleared here. The values that FillData stored in the view
        ' model stay in place.
        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty
        txtCompanyName.Text = String.Empty
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtFederalNum.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
    End Sub

    'Reset Tax Data to empty
    Private Sub ResetTaxData()
        ' This full reset also unchecks the correction flag and clears the account number and
        ' Vm.TransId, which ResetTaxDataForCorrection leaves alone.
        chkIsCorrected.CheckState = CheckState.Unchecked
        ' The void box is both unchecked and disabled, so it cannot be ticked again until other
        ' code enables it.
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked


        txtAccountNumber.Text = String.Empty
        txtAmtIraContributions.Text = String.Empty
        txtAmtRollover.Text = String.Empty
        txtAmtRothIraConversion.Text = String.Empty
        txtAmtRecharacterized.Text = String.Empty
        txtAmtFairMarket.Text = String.Empty
        txtAmtLifeInsurance.Text = String.Empty
        chkIsIRA.Checked = False
        chkIsSEP.Checked = False
        chkIsSIMPLE.Checked = False
        chkIsRothIRA.Checked = False
        txtAmtSEP.Text = String.Empty
        txtAmtSIMPLE.Text = String.Empty
        txtAmtRothIRA.Text = String.Empty
        chkIsRMD.Checked = False
        dptDateRMD.Text = String.Empty
        txtAmtRMD.Text = String.Empty
        txtAmtPostponed.Text = String.Empty
        txtYearPostponed.Text = String.Empty
        txtCodePostponed.Text = String.Empty
        txtAmtRepayments.Text = String.Empty
        txtCodeRepayments.Text = String.Empty
        txtAmtAssetFairMarket.Text = String.Empty
        txtCodeAsset.Text = String.Empty

        ' Clearing TransId here means the view model no longer carries the previous transaction's
        ' id after a full reset.
        Vm.TransId = String.Empty
    End Sub

    'Reset Tax Data to empty
    Private Sub ResetTaxDataForCorrection()
        ' Unlike ResetTaxData, this keeps chkIsCorrected, txtAccountNumber and Vm.TransId and
        ' clears only the amounts, codes and option boxes.
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked

        txtAmtIraContributions.Text = String.Empty
        txtAmtRollover.Text = String.Empty
        txtAmtRothIraConversion.Text = String.Empty
        txtAmtRecharacterized.Text = String.Empty
        txtAmtFairMarket.Text = String.Empty
        txtAmtLifeInsurance.Text = String.Empty
        chkIsIRA.Checked = False
        chkIsSEP.Checked = False
        chkIsSIMPLE.Checked = False
        chkIsRothIRA.Checked = False
        txtAmtSEP.Text = String.Empty
        txtAmtSIMPLE.Text = String.Empty
        txtAmtRothIRA.Text = String.Empty
        chkIsRMD.Checked = False
        dptDateRMD.Text = String.Empty
        txtAmtRMD.Text = String.Empty
        txtAmtPostponed.Text = String.Empty
        txtYearPostponed.Text = String.Empty
        txtCodePostponed.Text = String.Empty
        txtAmtRepayments.Text = String.Empty
        txtCodeRepayments.Text = String.Empty
        txtAmtAssetFairMarket.Text = String.Empty
        txtCodeAsset.Text = String.Empty


    End Sub

    Private Sub lbInstruction_Click(sender As Object, _
                                    e As EventArgs) Handles lblInstruction.Click
        ' The path is the application directory, then StrFolder, then the instruction file name.
        ' ShellUtil.Open opens it with its associated program.
        ShellUtil.Open(My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.F1099RInstruction)
        ' The cursor is restored only after ShellUtil.Open returns.
        Cursor = Cursors.Default
    End Sub


    Private Sub TextBox_TextChanged(sender As Object,
                                    e As EventArgs)
        ' Any text edit marks the form as changed. Within this code only ResetWithoutRecipient
        ' sets BChange back to False.
        BChange = True
    End Sub

    Private Sub CheckBox_CheckedChanged(sender As Object,
                                    e As EventArgs)
        ' Check box toggles mark the form as changed the same way text edits do.
        BChange = True
    End Sub


    ''' <summary>
    ''' move the validation code into one spot so can call it from several different place in the code.
    ''' </summary>
    ''' <param name="sender">The sender object.</param>
    ''' <param name="e">The data.</param>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim tempAmount As String

        ' The cast throws if the sender is not a TextBox, so this handler suits amount text boxes
        ' only.
        Dim amountBox As TextBox = CType(sender, TextBox)
        tempAmount = amountBox.Text

        ' MaxLength is set again on each leave. It limits later typing but does not shorten text
        ' that is already in the box.
        amountBox.MaxLength = 16

        ' With no view model the text stays unformatted, though MaxLength has already been
        ' applied.
        If Vm Is Nothing Then Exit Sub
        'remove formating before convert to decimal
        tempAmount = Replace(tempAmount, ",", String.Empty)


        ' The second argument to ValidationList.FormatNumber follows the correction check box, so
        ' the same text can be formatted differently on corrected forms.
        If chkIsCorrected.Checked Then

            amountBox.Text = ValidationList.FormatNumber(tempAmount, True)
        Else
            amountBox.Text = ValidationList.FormatNumber(tempAmount, False)
        End If
    End Sub
End Class
