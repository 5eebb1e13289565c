' Loads a payer's data and a recipient's data from the first rows of BaseIrsFormVm.DtFiler and
' BaseIrsFormVm.DtTax into the form's text boxes and into Vm.CurrRecipientVm, decrypting the
' stored tax IDs on the way. FillData loads both rows, while FillPayerData repeats only the payer
' part. SetNewViewModelByBtn changes the payer: it calls Vm.RetrievePayerData, runs FillPayerData,
' clears the recipient and tax fields and records the payer id. All three methods share
' Vm.CurrRecipientVm, which is created on demand, and they ignore any row after row 0.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Partial Public Class IrsForm1099NecUc
	Inherits System.Windows.Forms.UserControl

	''' <summary>
	''' Loads the payer and then the recipient, and skips either block when its table has no rows,
	''' so the fields of that block keep what they held before.
	''' </summary>
	Private Sub FillData()
		' Creates the current recipient only when it is missing, so the assignments below never
		' hit Nothing; an existing one is reused and overwritten field by field.
		If Vm.CurrRecipientVm Is Nothing Then Vm.CurrRecipientVm = New RecipientVm
		If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
			If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
			' The stored tax ID is encrypted; it is decrypted once here, and the plain value goes
			' to both the view model and the text box.
			Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())	'tax id(tin)
			txtFilerFederalTaxId.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
			Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString		'payer name1
			txtFilerEntityName1.Text = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString
			txtFilerEntityName2.Text = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString	'payer name2
			If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
			Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString	'payer address1
			txtFilerAddressLine1.Text = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString
			Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString	'payer address2
			txtFilerAddressLine2.Text = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString
			Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString	'CityNm	'payer city
			Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString	'USStateCd	'payer state
			Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString	'payer country
			Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString	 'payer postal code
			Dim country As String
			' UCase makes the check case-insensitive; a non-US code is wrapped in commas around
			' the name from Vm.GetCountry, while a US code only puts a space before the postal
			' code.
			If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
				country = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
			Else
				country = " "
			End If
			txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & country & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
			If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
			Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString	'payer ph num
			txtFilerPhone.Text = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString
			Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString   'contact person
			' CInt on the string form throws if filerId is empty or not numeric, so a filer row
			' must carry a numeric id.
			Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString)
		End If
		'tax table
		If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
			' The parent company and the recipient's second entity name both come from the same
			' EntityName2 column of the tax row.
			Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString
			Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString
			txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany	'Company's name
			Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString())	'recipient tax id (tin)
			txtRecipientTaxId.Text = Vm.CurrRecipientVm.TaxId
			' CBool throws on a DBNull value, so isTaxIdSSN must be filled; the checkbox mirrors
			' the same flag.
			Vm.CurrRecipientVm.IsTaxIdSsn = CBool(BaseIrsFormVm.DtTax.Rows(0)("isTaxIdSSN"))
			chkIsSsnRecipient.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("isTaxIdSSN")), CheckState.Checked, CheckState.Unchecked)
			Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString	'recipient personNameFirst
			txtRecipientNameFirst.Text = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString
			Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString 'recipient personNameMiddle
			txtRecipientNameMiddleInitial.Text = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString
			Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString   'recipient personNameLast
			txtRecipientNameLast.Text = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString
			Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString 	'recipientNameSuffix
			txtRecipientNameSuffix.Text = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString
			If Vm.CurrRecipientVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.EntityAddress = New AddressInfo
			Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString 	'recipient address1
			txtRecipientAddressLine1.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString
			Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString	'recipient address2
			txtRecipientAddressLine2.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString
			Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString	'recipient country
			Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString	'CityNm	'recipient city
			Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString	'USStateCd	'recipient state
			Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString	 'recipient postal code
			Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString	'recipient country
			Dim country As String
			' The branch tests the raw country column of the tax row, ignoring case. For a
			' recipient the country name comes last, after the postal code, unlike the payer line,
			' where it sits before it.
			If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()) <> "US" Then
				country = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
				'if it is international address
				txtRecipientAddressCityStateCountryPostalCode.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString & ", " &
				BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString & ", " &
				BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString & country
			Else
				'for usa address
				txtRecipientAddressCityStateCountryPostalCode.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString & ", " &
				BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString & " " &
				BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString
			End If
			' Removes each space-comma pair left by a blank part: with an empty state, the
			' international line "City, , 12345, <country>" becomes "City, 12345, <country>".
			txtRecipientAddressCityStateCountryPostalCode.Text = Replace(txtRecipientAddressCityStateCountryPostalCode.Text, " ,", "")
			' RecipientId goes to the form view model and the label, while the row's Id column
			' becomes the current recipient's own Id; CInt throws on either if the text is not
			' numeric.
			Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString)
			lbId.Text = BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString
			Vm.CurrRecipientVm.Id = CInt(BaseIrsFormVm.DtTax.Rows(0)("Id").ToString)
			' Phone is not created here, so CurrRecipientVm must already hold a PhoneNumberVm
			' before this runs.
			Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString	   '-- phone number of recipient
			' An account number already typed in is kept; ControlId only fills an empty box.
			If String.IsNullOrEmpty(txtAccountNumber.Text) Then
				txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString	'-- account number
			End If
			' The state lookup needs the filer id, so it runs only when a filer row is also
			' present.
			If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
				Dim state = (New StateCodeVm).GetStateByStateCode(BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString.Trim, CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString))
				' The state code and state ID are filled only when the first state box is blank,
				' the lookup found the code and the recipient's country is US; otherwise any
				' existing entries stay.
				If txtStateCode1.Text.Trim = "" AndAlso state.Rows.Count > 0 AndAlso BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString.ToUpper.Trim = "US" Then
					txtStateCode1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString.ToUpper.Trim
					txtStateId1.Text = state.Rows(0).Item("StateID").ToString.Trim
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Payer fields are filled right after the retrieval and before the recipient and tax resets,
	''' so the control ends up showing the chosen payer with empty recipient and tax parts. filer is
	''' passed ByRef but is only read here.
	''' </summary>
	Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
		Vm.RetrievePayerData(filer)
		FillPayerData()
		ResetOnlyRecipientData()
		ResetTaxData()
		_payerId = filer
		' BChange is set to False only after the fills and resets, so the field changes made by
		' this switch leave it False.
		BChange = False
		Enabled = True
	End Sub
	''' <summary>
	''' Loads the payer the same way as the first block of FillData, but leaves the recipient and
	''' tax fields alone, so SetNewViewModelByBtn can reset those separately.
	''' </summary>
	Private Sub FillPayerData()
		If Vm.CurrRecipientVm Is Nothing Then Vm.CurrRecipientVm = New RecipientVm
		If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
			If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
			Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())	'tax id
			txtFilerFederalTaxId.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
			Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString		'payer name1
			txtFilerEntityName1.Text = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString
			txtFilerEntityName2.Text = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString	'payer name2
			If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
			Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString	'payer address1
			txtFilerAddressLine1.Text = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString
			Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString	'payer address2
			txtFilerAddressLine2.Text = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString
			Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString
			Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString	'CityNm	'payer city
			Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString	'USStateCd	'payer state
			Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString	 'payer postal code
			Dim country As String
			' The country code is set above before this test reads it, so the formatting below
			' always uses the code from the current filer row.
			If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
				country = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
			Else
				country = " "
			End If
			' Worked example: a US address gives "City, ST 12345", and a foreign one gives "City,
			' ST, <country>, 12345", as in FillData.
			txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & country & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
			If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
			Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString	'payer ph num
			txtFilerPhone.Text = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString
			Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString   'contact person
			' The filer id is parsed with CInt, which throws on empty or non-numeric text.
			Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString)
		End If
	End Sub
End Class
