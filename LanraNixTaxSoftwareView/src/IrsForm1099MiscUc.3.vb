' Fills the 1099-MISC user control and its view model from the first row of two shared tables:
' DtFiler holds the payer, DtTax holds the recipient. FillData copies both payer and recipient
' values. FillPayerData copies only the payer block. SetNewViewModelByBtn loads a payer by id,
' shows it through FillPayerData and then clears the recipient and tax inputs. Most values are
' written twice, once into Vm.CurrRecipientVm (or its ParentFilerVm) and once into the matching
' text box, so the screen and the view model start out equal.
Partial Class IrsForm1099MiscUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Fills both the payer and recipient sections from row 0 of ViewModel.BaseIrsFormVm.DtFiler
    ''' and DtTax; any later rows are ignored.
    ''' </summary>
    Private Sub FillData()

        ' Creates the recipient view model on demand so that every following property assignment
        ' has an object to write into.
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New ViewModel.RecipientVm()
        End If

        ' When DtFiler is empty, the payer fields in both the view model and the form are left as
        ' they were.
        If ViewModel.BaseIrsFormVm.DtFiler.Rows.Count > 0 Then

            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New ViewModel.FilerVm
            End If

            ' The stored TaxId column is passed through Utilities.DataEncryption.Decrypt, so the
            ' view model and text box hold the decrypted value.
            Dim str As String = Utilities.DataEncryption.Decrypt(ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString)

            Vm.CurrRecipientVm.ParentFilerVm.TaxId = str
            txtFilerFederalTaxId.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId

            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            txtFilerEntityName1.Text = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            ' EntityName2 goes only to the text box; the filer view model receives EntityName1 but
            ' not this second name line.
            txtFilerEntityName2.Text = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New ViewModel.AddressInfo
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Dim addCityStateZip As String
            ' UCase makes the check case-insensitive, so "us" also counts as US. For US, City
            ' "Austin", State "TX", Postal "78701" give "Austin, TX 78701". Otherwise the
            ' separator wraps the name from Vm.GetCountry, giving "City, State, <country>,
            ' Postal".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                addCityStateZip = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                addCityStateZip = " "
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & addCityStateZip & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New ViewModel.PhoneNumberVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            ' CInt on the string form throws InvalidCastException if filerId is empty or not
            ' numeric.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString)

        End If

        ' Recipient values come only from row 0 of DtTax; when that table is empty, the whole
        ' recipient section keeps its current contents.
        If ViewModel.BaseIrsFormVm.DtTax.Rows.Count > 0 Then

            ' The EntityName2 column fills both ParentCompany and EntityName2 on the recipient;
            ' the company text box shows it through ParentCompany.
            Vm.CurrRecipientVm.ParentCompany = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()     '  Recipient
            Vm.CurrRecipientVm.EntityName2 = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()     '  Recipient

            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany

            Vm.CurrRecipientVm.TaxId = Utilities.DataEncryption.Decrypt(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString)    '   recipient tax Id
            txtRecipientTaxId.Text = Vm.CurrRecipientVm.TaxId
            ' CBool throws if isTaxIdSSN holds DBNull or text that is not a Boolean; the checkbox
            ' mirrors the same value.
            Vm.CurrRecipientVm.IsTaxIdSsn = CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("isTaxIdSSN"))
            chkIsSsnRecipient.CheckState = If(CBool(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("isTaxIdSSN")), CheckState.Checked, CheckState.Unchecked)


            Vm.CurrRecipientVm.PersonNameFirst = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString()
            txtRecipientNameFirst.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString()

            Vm.CurrRecipientVm.PersonNameMiddle = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString()
            txtRecipientNameMiddleInitial.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString()

            Vm.CurrRecipientVm.PersonNameLast = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString()
            txtRecipientNameLast.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString()

            Vm.CurrRecipientVm.PersonNameSuffix = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString()
            txtRecipientNameSuffix.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString()

            If Vm.CurrRecipientVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.EntityAddress = New ViewModel.AddressInfo
            End If
            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()

            Vm.CurrRecipientVm.EntityAddress.CountryCode = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.City = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString()

            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString()

            Vm.CurrRecipientVm.EntityAddress.PostalCode = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()

            Vm.CurrRecipientVm.EntityAddress.CountryCode = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()

            Dim addCityStateCountryZip As String
            ' The order differs from the payer line: the country goes last. Non-US City "Lyon",
            ' State "ARA", Postal "69001" give "Lyon, ARA, 69001, <country>", where <country> is
            ' whatever Vm.GetCountry returns. For US data the result is "City, ST 12345".
            If UCase(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString) <> "US" Then
                addCityStateCountryZip = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateCountryPostalCode.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() & ", " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & ", " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString() & addCityStateCountryZip
            Else
                txtRecipientAddressCityStateCountryPostalCode.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() & ", " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & " " & ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            End If

            ' Removes every " ," pair left by an empty part. With an empty state, "City, , 123, X"
            ' becomes "City, 123, X". Only the text box is changed, not the view model address.
            txtRecipientAddressCityStateCountryPostalCode.Text = Replace(txtRecipientAddressCityStateCountryPostalCode.Text, " ,", "")

            ' Vm.RecipientId and the label both take RecipientId. The recipient view model's own
            ' Id takes the separate Id column. Both go through CInt, so a non-numeric value
            ' throws.
            Vm.RecipientId = CInt(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString)   '   recipient Id
            lbId.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString
            Vm.CurrRecipientVm.Id = CInt(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Id").ToString)   '   recipient Id
            Vm.CurrRecipientVm.Phone.Number = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString()

            ' An account number already typed or loaded is kept; ControlId is only a default for
            ' an empty box.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                txtAccountNumber.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString
            End If

            Dim stcode As New ViewModel.StateCodeVm
            ' Looks up the state by the recipient's trimmed state code together with the filer id
            ' from DtFiler row 0.
            Dim sdt As DataTable = stcode.GetStateByStateCode(ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString.Trim, ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString)
            ' The state code and state id are filled only when the user has not entered a state
            ' code. Both are also required: the lookup must return a row and the trimmed,
            ' upper-cased country must be US.
            If txtStateCode1.Text.Trim = "" Then
                If sdt.Rows.Count > 0 Then

                    If ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString.ToUpper.Trim = "US" Then
                        txtStateCode1.Text = ViewModel.BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString.ToUpper.Trim
                        txtStateId1.Text = sdt.Rows(0)("StateID").ToString.Trim
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Switches the control to the payer identified by filer. That payer's data is loaded into the
    ''' view model first, and then the payer fields are shown. After that the recipient and tax
    ''' inputs are cleared, so no values from the previous payer stay on screen.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        ' Runs before FillPayerData, which reads the shared DtFiler table that this call receives
        ' the filer id for.
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        ' Recording the payer id and resetting BChange after the resets keeps the freshly cleared
        ' form from counting as an unsaved change. The control is then enabled for input.
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Payer-only counterpart of the first block of FillData: the same DtFiler row 0 columns go to
    ''' the same view model properties and text boxes, and recipient fields are not touched.
    ''' </summary>
    Private Sub FillPayerData()

        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New ViewModel.RecipientVm()
        End If

        If ViewModel.BaseIrsFormVm.DtFiler.Rows.Count > 0 Then

            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New ViewModel.FilerVm
            End If

            Dim str As String = Utilities.DataEncryption.Decrypt(ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString)
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = str
            txtFilerFederalTaxId.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId

            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            txtFilerEntityName1.Text = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            txtFilerEntityName2.Text = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New ViewModel.AddressInfo
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Dim addCityStateZip As String
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                addCityStateZip = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                addCityStateZip = ""
            End If

            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & If(addCityStateZip = "", " ", addCityStateZip) & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New ViewModel.PhoneNumberVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            ' The payer id is parsed with CInt, so an empty or non-numeric filerId throws
            ' InvalidCastException.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(ViewModel.BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString)

        End If

    End Sub

End Class
