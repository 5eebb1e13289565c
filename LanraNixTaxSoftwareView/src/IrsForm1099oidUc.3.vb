' Moves 1099-OID data between this control's boxes and its view model Vm, in both directions.
' SetNewViewModel and SetViewModel load the payer and recipient through Vm. SetViewModel also
' loads stored tax data. Both clear the tax fields, then FillData copies the first rows of the
' shared filer and tax tables into Vm and the controls. Save runs the other way: CopyViewToVm
' reads the controls into Vm, a Validator1099Oid checks it, and only an empty error set lets
' Vm.UpdateTaxData run. BChange is cleared after each load, each reset and each save that reaches
' the update step.
Option Explicit On

Imports System.Data.SQLite
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.UpdateCheck
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1099OidUc
    Inherits UserControl

    ''' <summary>
    ''' Returns Nothing when no recipient is shown, the validator's errors if there are any, and
    ''' otherwise whatever Vm.UpdateTaxData returns, so callers must handle Nothing apart from an
    ''' empty dictionary.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)

        ' txtFederalNum is filled only by FillData, from the decrypted TaxId of the tax row, so an
        ' empty box means no recipient has been loaded yet.
        If String.IsNullOrEmpty(txtFederalNum.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1099-OID")
            Return Nothing
        End If
        CopyViewToVm()
        Dim errors As Dictionary(Of String, String) = New Validator1099Oid().Valid(Vm)
        ' Validation errors end the save before anything is written, and BChange keeps its current
        ' value.
        If errors.Count > 0 Then
            Return errors
        End If

        If errors.Count = 0 Then
            ' BChange is cleared after UpdateTaxData whatever that call returns.
            errors = Vm.UpdateTaxData()
            BChange = False
        End If
        Return errors
    End Function


    ''' <summary>
    ''' Loads payer and recipient but no stored tax data. ResetTaxData runs before FillData, so the
    ''' boxes FillData fills only when empty (state 1, its state ID and the account number) take its
    ''' defaults.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        ResetTaxData()
        FillData()
        ' Kept for CopyViewToVm, which writes it to Vm.CurrFilerId at save time.
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' FillTaxData runs after FillData, so whatever it writes to the same boxes replaces FillData's
    ''' defaults.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ResetTaxData()
        FillData()
        FillTaxData()
        _payerId = filer
        BChange = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Sets colours, zeroes mintCount and clears BChange before SetEventHandlers attaches the
    ''' handlers.
    ''' </summary>
    Private Sub IrsFor1099OIDUC_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        mintCount = 0
        BChange = False
        SetEventHandlers()
    End Sub

    ''' <summary>
    ''' Amount boxes go through ValidationList.CheckAmtField before being stored. Other text is
    ''' trimmed, and the account number is also upper-cased. State1 and State2 are copied untrimmed.
    ''' Void and Corrected take the CheckState value, while FATCA and second-TIN notice take the
    ''' Boolean Checked.
    ''' </summary>
    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId
        Vm.IsVoid = chkIsVoid.CheckState
        Vm.IsCorrected = chkIsCorrected.CheckState
        Vm.AccountNumber = txtAccountNumber.Text.Trim().ToUpper
        Vm.AmtOriginalIssue = ValidationList.CheckAmtField(txtAmtOriginalIssue.Text)
        Vm.AmtPeriodicInterest = ValidationList.CheckAmtField(txtAmtPeriodicInterest.Text)
        Vm.AmtPenalty = ValidationList.CheckAmtField(txtAmtPenalty.Text)
        Vm.AmtFederalTax = ValidationList.CheckAmtField(txtAmtFederalTax.Text)
        Vm.AmtMaketDiscount = ValidationList.CheckAmtField(txtAmtMaketDiscount.Text)
        Vm.AmtAcquisition = ValidationList.CheckAmtField(txtAmtAcquisition.Text)
        Vm.Description1 = txtDescription1.Text.Trim
        Vm.Description2 = txtDescription2.Text.Trim
        Vm.AmtUsTreasury = ValidationList.CheckAmtField(txtAmtUsTreasury.Text)
        Vm.AmtExpenses = ValidationList.CheckAmtField(txtAmtExpenses.Text)
        Vm.AmtBondPremium = ValidationList.CheckAmtField(txtAmtBondPremium.Text)
        Vm.AmtExemptOid = ValidationList.CheckAmtField(txtAmtExemptOID.Text)
        Vm.State1 = txtState1.Text
        Vm.State2 = txtState2.Text
        Vm.StateIdNo1 = txtStateIDNo1.Text.Trim
        Vm.StateIdNo2 = txtStateIDNo2.Text.Trim
        Vm.StateTaxWithheld1 = ValidationList.CheckAmtField(txtStateTaxWithheld1.Text)
        Vm.StateTaxWithheld2 = ValidationList.CheckAmtField(txtStateTaxWithheld2.Text)
        Vm.IsFatca = chkIsFATCA.Checked
        Vm.IsSecondTaxIdNoticed = chkIsSecondTaxIdNoticed.Checked
    End Sub

    ''' <summary>
    ''' Reads only row 0 of BaseIrsFormVm.DtFiler and DtTax, and skips each block when its table is
    ''' empty, which leaves those controls unchanged. Missing nested objects (recipient, parent
    ''' filer, addresses, filer phone) are created before they are written. Stored tax IDs are
    ''' decrypted with DataEncryption.Decrypt before display.
    ''' </summary>
    Private Sub FillData()
        If IsNothing(Vm.CurrRecipientVm) Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If

        If BaseIrsFormVm.DtFiler.Rows().Count > 0 Then
            If IsNothing(Vm.CurrRecipientVm.ParentFilerVm) Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0).Item("TaxId").ToString)
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName2").ToString

            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If IsNothing(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress) Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine1").ToString
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine2").ToString
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCity").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCountryCode").ToString
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressPostalCode").ToString
            Dim strCountry As String

            ' The filer line puts the country name between state and postal code. A non-US address
            ' reads "City, ST , Country, 12345", and a US one reads "City, ST 12345". This line is
            ' not passed through the " ," removal that the recipient line gets.
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                strCountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                strCountry = ""
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & " " & strCountry & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If IsNothing(Vm.CurrRecipientVm.ParentFilerVm.Phone) Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0).Item("Phone").ToString
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0).Item("CompContactName").ToString
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(BaseIrsFormVm.DtFiler.Rows(0).Item("filerId").ToString)
        End If


        ' Each value is written to the recipient view model first, then shown from there, so Vm
        ' and the boxes hold the same text.
        If BaseIrsFormVm.DtTax.Rows().Count > 0 Then
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0).Item("EntityName2").ToString
            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0).Item("EntityName2").ToString
            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany
            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0).Item("TaxId").ToString)
            txtFederalNum.Text = Vm.CurrRecipientVm.TaxId
            Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameFirst").ToString
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString
            Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameMiddle").ToString
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString
            Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameLast").ToString
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString
            Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameSuffix").ToString
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString
            If IsNothing(Vm.CurrRecipientVm.EntityAddress) Then
                Vm.CurrRecipientVm.EntityAddress = New AddressInfo()
            End If

            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine1").ToString
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString
            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine2").ToString
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString
            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString
            Dim strCountry As String
            ' The country test reads the raw table value, upper-cased but untrimmed. For non-US
            ' recipients the country name goes after the postal code: "City, ST, 12345, Country".
            If UCase(BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString) <> "US" Then
                strCountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString & ", " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString & ", " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString & strCountry
            Else
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString & ", " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString & " " & BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString
            End If
            ' Removes " ," left by an empty part. For example, "City, , 12345" from an empty state
            ' becomes "City, 12345".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")

            ' RecipientId and Id must hold integer text, because CInt raises an exception on
            ' anything else.
            Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0).Item("RecipientId").ToString)
            Vm.CurrRecipientVm.Id = CInt(BaseIrsFormVm.DtTax.Rows(0).Item("Id").ToString)
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0).Item("Phone").ToString


            ' The state lookup takes its filer id from DtFiler row 0, so this step expects the
            ' filer table to have a row as well.
            Dim dtState As DataTable = (New StateCodeVm).GetStateByStateCode(BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString.Trim, CInt(BaseIrsFormVm.DtFiler.Rows(0).Item("filerId").ToString))
            ' Fills state 1 and its state ID only when the box is empty, the recipient's country
            ' is US and the lookup found the state code. After ResetTaxData the box is always
            ' empty here.
            If txtState1.Text = "" AndAlso dtState.Rows.Count > 0 AndAlso BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString().ToUpper().Trim = "US" Then
                txtState1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString.ToUpper.Trim
                txtStateIDNo1.Text = dtState.Rows(0).Item("StateID").ToString.Trim
            End If


            ' The account number falls back to the tax row's ControlId when the box is blank.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0).Item("ControlId").ToString
            End If

        End If

        ' Takes characters three and four of the tax-year text, so a four-digit year shows as its
        ' last two digits.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString.Substring(2, 2)

    End Sub

    ''' <summary>
    ''' Whitespace-only input gives "". Otherwise commas are stripped, CDec parses the rest, and the
    ''' result gets grouping and two decimals, e.g. "1234567.5" gives "1,234,567.50" and "0" gives
    ''' "0.00". Trim is called first, so Nothing is not accepted, and CDec raises an exception on
    ''' non-numeric text.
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
    ''' Disables the whole control so nothing can be edited or saved until SetNewViewModel or
    ''' SetViewModel enables it again.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Me.Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
        txtYear.Text = String.Empty

    End Sub

    Private Sub ResetPayerAndRecipientData()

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
        txtYear.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Clears every tax box and check box and empties Vm.TransId. It does not touch payer or
    ''' recipient boxes, so the load methods can call it before FillData.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        ' The Void box is disabled as well as unchecked, and neither reset method here enables it
        ' again.
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAccountNumber.Text = String.Empty
        txtAmtOriginalIssue.Text = String.Empty
        txtAmtPeriodicInterest.Text = String.Empty
        txtAmtPenalty.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty
        txtAmtMaketDiscount.Text = String.Empty
        txtAmtAcquisition.Text = String.Empty
        txtDescription1.Text = String.Empty
        txtDescription2.Text = String.Empty
        txtAmtUsTreasury.Text = String.Empty
        txtAmtExpenses.Text = String.Empty
        txtAmtBondPremium.Text = String.Empty
        txtAmtExemptOID.Text = String.Empty
        txtState1.Text = String.Empty
        txtState2.Text = String.Empty
        txtStateIDNo1.Text = String.Empty
        txtStateIDNo2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        chkIsFATCA.CheckState = CheckState.Unchecked
        chkIsSecondTaxIdNoticed.CheckState = CheckState.Unchecked
        Vm.TransId = String.Empty
    End Sub

End Class
