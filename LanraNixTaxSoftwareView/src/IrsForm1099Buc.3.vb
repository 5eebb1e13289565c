' Loads one filer and one recipient record into the IrsForm1099Buc user control, and clears the
' control again. FillData reads only the first row of BaseIrsFormVm.DtFiler and DtTax. It copies
' each column into Vm.CurrRecipientVm and its ParentFilerVm, creating any nested objects that are
' missing, and then shows the values in the text boxes. State ID boxes are filled through
' StateCodeVm lookups, both inside FillData and while the user types a state code. BChange is the
' shared change flag: TextBox_TextChanged sets it, and ResetWithoutRecipient clears it after
' wiping the party and tax fields.
Imports System.Windows.Forms
Imports LanraNix.Utilities
Imports CrEnums = LanraNix.TaxSoftware.Enums
Imports SystemPath = System.IO.Path
Imports SystemText = System.Text
Imports LanraNix.TaxSoftware.ViewModel
Imports CompRight = LanraNix.Utilities.View.WinForms
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1099Buc
    Inherits System.Windows.Forms.UserControl
#Region "Methods"


    ''' <summary>
    ''' Fills the view model and the form from row 0 of each table, so any extra rows are ignored.
    ''' If a table has no rows, its whole section is skipped and the matching boxes keep whatever
    ''' they held before. Each value is written to the view model first, and the text box is then
    ''' fed from the view model, so the two always match after this runs.
    ''' </summary>
    Private Sub FillData()
        'Create a New Recipient VM if it does not already exist
        If (Vm.CurrRecipientVm Is Nothing) Then
            ' Every later line goes through CurrRecipientVm without a check, so it must exist
            ' before either table is read.
            Vm.CurrRecipientVm = New RecipientVm
        End If
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            'Create a New Filer VM if it does not already exist
            If (Vm.CurrRecipientVm.ParentFilerVm Is Nothing) Then
                ' ParentFilerVm is reused if present. Only its fields are overwritten, so any
                ' other state it carries survives the refill.
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If

            '.----- Filer Address ----
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0).Item("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0).Item("EntityName2").ToString()
            ' The box shows the decrypted tax ID. The table column holds the value that Decrypt
            ' reverses.
            txtFederalNum.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two names are joined with one space. An empty EntityName2 therefore leaves a
            ' trailing space in the box.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Vm.CurrRecipientVm.ParentFilerVm.EntityName2


            ' EntityAddress, like Phone below, is created on demand so the property writes that
            ' follow cannot hit Nothing.
            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo
            End If
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0).Item("AddressPostalCode").ToString()
            Dim sCountry As String

            ' The country comparison ignores case through UCase. Example: city "Austin", state
            ' "TX", code "us", postal "78701" gives "Austin, TX 78701". A non-US code puts the
            ' name from Vm.GetCountry between state and postal code, giving "City, ST , <country>,
            ' postal".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                sCountry = ", " + Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) + ", "
            Else
                sCountry = ""
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City + ", " + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince + " " + sCountry + Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            'End Address
            '.--- Phone No ---
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0).Item("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number


            '.--- Contact Person ---
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0).Item("CompContactName").ToString()
            ' The filer Id is kept as the column's string form, with no numeric conversion.
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0).Item("filerId").ToString()
        End If

        ' The recipient section depends only on DtTax. It runs even when DtFiler is empty, in
        ' which case the filer boxes are left untouched.
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            '.--- Company Name Declaration ---
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0).Item("EntityName2").ToString()
            ' ParentCompany and the recipient's EntityName2 both take the tax row's EntityName2,
            ' and that is the value the company name box shows.
            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0).Item("EntityName2").ToString()
            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany
            '.---------------------- Recipient Info ----------------------
            '.--- Tax ID No ---
            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0).Item("TaxId").ToString())
            txtTaxpayerNo.Text = Vm.CurrRecipientVm.TaxId

            '.--- First Name ---
            Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameFirst").ToString()
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString()

            '.--- Middle Name ---
            Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameMiddle").ToString()
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString()

            '.--- Last Name ---
            Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameLast").ToString()
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString()

            '.--- Suffix Name ---
            Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0).Item("PersNameSuffix").ToString()
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString()

            'Recipient Address Information
            If Vm.CurrRecipientVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.EntityAddress = New AddressInfo
            End If

            ' The recipient address mirrors the filer block. The city/state/zip box, however, is
            ' built from the raw row values rather than from the view model.
            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString()

            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString()

            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString()
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()

            ' For a non-US address, the country name goes last and the postal code gets a comma
            ' before it. Example: "Toronto", "ON", "M5V" with a country name X gives "Toronto, ON,
            ' M5V, X".
            If (UCase(BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString()) <> "US") Then
                Dim sCountryCode As String = ", " + Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString() + sCountryCode
            Else
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressCity").ToString() + ", " + BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString() + " " + BaseIrsFormVm.DtTax.Rows(0).Item("AddressPostalCode").ToString()
            End If
            ' Removing every " ," collapses the gap left by an empty field. Example: non-US with
            ' an empty state builds "Lyon, , 69001, X", and this turns it into "Lyon, 69001, X".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")
            ' CInt throws if the RecipientId column is empty or not a whole number. In that case
            ' the lines below are not reached.
            Vm.RecipientId = CInt(BaseIrsFormVm.DtTax.Rows(0).Item("RecipientId").ToString())
            Vm.CurrRecipientVm.Id = BaseIrsFormVm.DtTax.Rows(0).Item("Id").ToString()
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0).Item("Phone").ToString()

            Dim dtState As DataTable
            Dim objStateCodeVm As New StateCodeVm
            ' The state lookup needs the filerId from the filer row, so it runs only when DtFiler
            ' has a row.
            If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
                dtState = objStateCodeVm.GetStateByStateCode(BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString().Trim(), BaseIrsFormVm.DtFiler.Rows(0).Item("filerId").ToString())

                ' Auto-fill happens only if the user or an earlier load has not already put a
                ' value in txtState1. The lookup must also return a row, and the recipient's
                ' country must be US once case and spaces are ignored. The state code is stored
                ' upper-cased and trimmed.
                If txtState1.Text.Trim() = "" AndAlso dtState.Rows.Count > 0 AndAlso BaseIrsFormVm.DtTax.Rows(0).Item("AddressCountryCode").ToString().ToUpper.Trim = "US" Then
                    txtState1.Text = BaseIrsFormVm.DtTax.Rows(0).Item("AddressStateOrProvince").ToString().ToUpper().Trim()
                    txtStateIdNo1.Text = dtState.Rows(0)("StateID").ToString().Trim()
                End If
            End If

            'Control Id
            txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0).Item("ControlId").ToString()

        End If
    End Sub

    ''' <summary>
    ''' Runs on every key release and queries GetStateByStateCode twice, once to test and once to
    ''' read. It uses _payerId rather than the filerId from DtFiler. If the code matches nothing,
    ''' the state ID box keeps its previous value.
    ''' </summary>
    Private Sub txtState1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtState1.KeyUp
        Dim objStateCodeVm As New StateCodeVm
        If objStateCodeVm.GetStateByStateCode(txtState1.Text, _payerId).Rows.Count > 0 Then
            txtStateIdNo1.Text = objStateCodeVm.GetStateByStateCode(txtState1.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub

    ''' <summary>
    ''' The same lookup as for the first state, applied to the second state pair of boxes.
    ''' </summary>
    Private Sub txtState2_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtState2.KeyUp
        Dim objStateCodeVm As New StateCodeVm
        If objStateCodeVm.GetStateByStateCode(txtState2.Text, _payerId).Rows.Count > 0 Then
            txtStateIdNo2.Text = objStateCodeVm.GetStateByStateCode(txtState2.Text, _payerId).Rows(0)("StateID").ToString().Trim()
        End If
    End Sub
    ''' <summary>
    ''' Formats an amount string for display. Blank or whitespace input returns an empty string. The
    ''' argument must not be Nothing, because Trim is called before the emptiness test.
    ''' </summary>
    Public Function GetNumEmpty(ByVal dbDataNum As String) As String


        If String.IsNullOrEmpty(dbDataNum.Trim()) Then
            Return ""
        Else
            ' Existing thousands separators are stripped so that CDec can parse a value that was
            ' already formatted. Text that still is not a number makes CDec throw.
            dbDataNum = Replace(dbDataNum, ",", String.Empty)
            ' Positive values get grouping and two decimals. Negative values are shown in
            ' parentheses without a minus sign. Examples: "1,234" gives "1,234.00", "-1234.5"
            ' gives "(1,234.50)", and "0" gives "0.00".
            Return String.Format("{0:#,###,###,##0.00;(#,###,###,##0.00)}", CDec(dbDataNum))
        End If


    End Function

    ''' <summary>
    ''' Puts the control into the no-recipient state. It is disabled so nothing can be edited until
    ''' it is enabled again elsewhere.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        ' BChange is cleared after both resets. Any TextChanged handling raised by emptying the
        ' boxes therefore cannot leave the control marked as changed.
        BChange = False
    End Sub

    ''' <summary>
    ''' Clears only the filer, payer and recipient text boxes. The view model objects keep their
    ''' values, and the account number and state boxes are left to ResetTaxData.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        ' Reset Filer Information

        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty


        'Reset Payer Information
        txtFederalNum.Text = String.Empty
        txtCompanyName.Text = String.Empty

        'Reset Recipient Information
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
    ''' Clears every tax field, including the correction checkbox, the account number and
    ''' Vm.TransId. Afterwards chkIsVoid is unchecked and disabled.
    ''' </summary>
    Private Sub ResetTaxData()
        ' Tax Data

        ' Reset Correction
        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsVoid.Enabled = False
        ' Setting SelectedIndex to 0 requires cbb8949 to hold at least one item. On an empty list
        ' it throws ArgumentOutOfRangeException.
        cbb8949.SelectedIndex = 0

        chkIsVoid.CheckState = CheckState.Unchecked
        txtPropertyDescription.Text = String.Empty

        txtAccountNumber.Text = String.Empty
        txtCUSIP.Text = String.Empty
        txtDateAcquired.Text = String.Empty
        txtDateSold.Text = String.Empty
        txtAmtProceeds.Text = String.Empty
        txtAmtCost.Text = String.Empty
        txtAmtMarketDiscount.Text = String.Empty
        txtAmtWashSales.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty

        txtAmtCurrentClosedContract.Text = String.Empty
        txtAmtPriorOpenContract.Text = String.Empty
        txtAmtCurrentOpenContract.Text = String.Empty
        txtAmtAggregateProfit.Text = String.Empty
        txtAmtBartering.Text = String.Empty


        txtState1.Text = String.Empty
        txtState2.Text = String.Empty
        txtStateIdNo1.Text = String.Empty
        txtStateIdNo2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty

        txtFORM8949CodeDescription.Text = String.Empty
        chkIsSecondTaxIdNoted.CheckState = CheckState.Unchecked

        chkIsIrsReported.CheckState = CheckState.Unchecked

        chkIsLongTerm.CheckState = CheckState.Unchecked

        chkIsOrdinary.CheckState = CheckState.Unchecked

        chkIsShortTerm.CheckState = CheckState.Unchecked

        chkIsNoncovered.CheckState = CheckState.Unchecked

        chkIsLossNotAllowed.CheckState = CheckState.Unchecked

        chkIsGrossProceeds.CheckState = CheckState.Unchecked

        chkIsNetProceeds.CheckState = CheckState.Unchecked

        chkIsCollectibles.CheckState = CheckState.Unchecked

        chkIsQOF.CheckState = CheckState.Unchecked

        chkIsFATCA.CheckState = CheckState.Unchecked

        ' Clearing TransId detaches the form from any transaction that was previously loaded.
        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' A narrower reset than ResetTaxData. It keeps chkIsCorrected, txtAccountNumber and
    ''' Vm.TransId, so the form still points at the same record and account while the amounts,
    ''' dates, states and checkboxes are emptied.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        ' This has the same precondition as in ResetTaxData: cbb8949 must contain at least one
        ' item.
        cbb8949.SelectedIndex = 0
        txtPropertyDescription.Text = String.Empty

        txtCUSIP.Text = String.Empty
        txtDateAcquired.Text = String.Empty
        txtDateSold.Text = String.Empty
        txtAmtProceeds.Text = String.Empty
        txtAmtCost.Text = String.Empty
        txtAmtMarketDiscount.Text = String.Empty
        txtAmtWashSales.Text = String.Empty
        txtAmtFederalTax.Text = String.Empty

        txtAmtCurrentClosedContract.Text = String.Empty
        txtAmtPriorOpenContract.Text = String.Empty
        txtAmtCurrentOpenContract.Text = String.Empty
        txtAmtAggregateProfit.Text = String.Empty
        txtAmtBartering.Text = String.Empty
        txtState1.Text = String.Empty
        txtState2.Text = String.Empty
        txtStateIdNo1.Text = String.Empty
        txtStateIdNo2.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty

        txtFORM8949CodeDescription.Text = String.Empty
        chkIsSecondTaxIdNoted.CheckState = CheckState.Unchecked

        chkIsIrsReported.CheckState = CheckState.Unchecked

        chkIsLongTerm.CheckState = CheckState.Unchecked

        chkIsOrdinary.CheckState = CheckState.Unchecked

        chkIsShortTerm.CheckState = CheckState.Unchecked

        chkIsNoncovered.CheckState = CheckState.Unchecked

        chkIsLossNotAllowed.CheckState = CheckState.Unchecked

        chkIsGrossProceeds.CheckState = CheckState.Unchecked

        chkIsNetProceeds.CheckState = CheckState.Unchecked


        chkIsCollectibles.CheckState = CheckState.Unchecked

        chkIsQOF.CheckState = CheckState.Unchecked

        chkIsFATCA.CheckState = CheckState.Unchecked

    End Sub

    ''' <summary>
    ''' Builds the instruction file path from the application folder, Vm.StrFolder and
    ''' Vm.F1099BInstruction, joined with backslashes. The file's existence is not checked before it
    ''' is opened.
    ''' </summary>
    Private Sub lbInstruction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInstruction.Click

        Dim sFileName As String

        'File Path for viewing instruction
        sFileName = My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.F1099BInstruction
        ' ShellUtil.Open opens the file in the program the desktop associates with it.
        ShellUtil.Open(sFileName)
        ' The cursor is set back to Default after the open call returns.
        Me.Cursor = Cursors.Default
    End Sub

#Region "General"
    ''' <summary>
    ''' Marks the form as changed. It has no Handles clause, so it runs only for controls that it is
    ''' attached to with AddHandler.
    ''' </summary>
    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        BChange = True
    End Sub

#End Region

#End Region

End Class
