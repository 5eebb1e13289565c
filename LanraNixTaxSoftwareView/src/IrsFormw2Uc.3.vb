' Loads the filer and recipient rows of a W-2 form into the recipient view-model and the form's
' text boxes, fills in state and control numbers only where blank, clears every tax box for a new
' entry, and flags unsaved edits. FillData reads only the first row of BaseIrsFormVm.DtFiler and
' DtTax. If the filer's kind of payer or kind of employer is blank afterwards, it opens a modal
' Filer dialog so the user can enter them, then reloads the payer data. BChange is the shared
' dirty flag: the load handler clears it, and the change handlers below set it.
Option Explicit On
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms
Partial Public Class IrsFormw2Uc
    Inherits UserControl

#Region "Method"


    Private Sub FillData()
        ' Creates an empty recipient when none is loaded, so every later assignment to
        ' CurrRecipientVm has an object to write into.
        If Vm.CurrRecipientVm Is Nothing Then Vm.CurrRecipientVm = New RecipientVm()
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            ' The tax id column holds encrypted text; it is decrypted before it is stored on the
            ' view-model and shown in txtFilerEIN.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            'filer data
            txtFilerEIN.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with one space, so an empty EntityName2 leaves a
            ' trailing space in the box.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()

            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()

            Dim addressCountry As String
            ' UCase makes the check case-insensitive, so "us" and "US" both count as domestic and
            ' get no country text.
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) <> "US" Then
                addressCountry = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                addressCountry = ""
            End If
            ' For a non-US filer the line reads City, State, then the country wrapped in commas,
            ' then the postal code. For example, Toronto, ON, a country description of Canada and
            ' M5V give "Toronto, ON , Canada, M5V". A US filer gets "City, ST 12345".
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & " " & addressCountry & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfPayer").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfEmployer").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()


        End If

        'Get Tax data
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            ' CBool on the column text accepts "True", "False" or numeric text such as "1"; empty
            ' or other text throws InvalidCastException.
            Vm.CurrRecipientVm.IsTaxIdSsn = CBool(BaseIrsFormVm.DtTax.Rows(0)("IsTaxIdSsn").ToString())
            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString())
            txtRecipientSSN.Text = Vm.CurrRecipientVm.TaxId
            Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString()
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst.ToString()
            Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString()
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle.ToString()
            Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString()
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast.ToString()
            Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString()
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix.ToString()
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString()
            If Vm.CurrRecipientVm.EntityAddress Is Nothing Then Vm.CurrRecipientVm.EntityAddress = New AddressInfo()
            Vm.CurrRecipientVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString()
            Vm.CurrRecipientVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString()
            Vm.CurrRecipientVm.EntityAddress.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.EntityAddress.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.EntityAddress.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()

            ' Non-US recipients have the country description put after the postal code, with
            ' commas between all parts. US recipients use the "City, ST ZIP" layout.
            If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()) <> "US" Then
                Dim countryDescription = ", " & Vm.GetCountry(Vm.CurrRecipientVm.EntityAddress.CountryCode)
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString() & countryDescription
            Else
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & " " & BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            End If

            ' Removes the " ," that an empty state leaves in the non-US layout. For example,
            ' "Toronto, , M5V" becomes "Toronto, M5V".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")

            Vm.RecipientId = BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString()
            Vm.CurrRecipientVm.Id = BaseIrsFormVm.DtTax.Rows(0)("Id").ToString()

            ' Looks up the recipient's trimmed state code, scoped to the filer id from the first
            ' filer row.
            Dim dtStateCode As DataTable = (New StateCodeVm()).GetStateByStateCode(BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().Trim(), BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())
            ' The state code and state id are filled only when the box is still empty, so a value
            ' already there is kept. They also need a lookup match and a US address.
            If txtStateCode1.Text = "" Then
                If dtStateCode.Rows.Count > 0 Then
                    If BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString().ToUpper().Trim() = "US" Then
                        txtStateCode1.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().ToUpper().Trim()
                        txtStateId1.Text = dtStateCode.Rows(0)("StateID").ToString().Trim()
                    End If
                End If
            End If

            ' The control number from the tax row is used only when the box is empty, so existing
            ' text is not overwritten.
            If String.IsNullOrEmpty(txtControlNumber.Text) Then
                txtControlNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString()
            End If
        End If
        ' Both fields must be non-blank; whitespace-only counts as missing. The dialog opened here
        ' lets the user supply them before the form goes on.
        If String.IsNullOrWhiteSpace(Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer) OrElse String.IsNullOrWhiteSpace(Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer) Then
            MsgBox("'Kind of Payer' and 'Kind of Employer' are required to file Form W-2.", MsgBoxStyle.Critical, "W-2")
            Dim oVm = New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
            Dim frmFiler As New Filer(_currMdiHostVm, oVm, Nothing, Filer.EntityTypeEnum.FFiler)
            With frmFiler.cboKindOfPayer
                ' Each combo box is bound to a list of enum descriptions, showing the "Value" text
                ' and keeping the "Key". The binding is set before GetData runs.
                .DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
                .DisplayMember = "Value"
                .ValueMember = "Key"
            End With
            With frmFiler.cboKindOfEmployer
                .DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
                .DisplayMember = "Value"
                .ValueMember = "Key"
            End With
            frmFiler.GetData()
            frmFiler.StartPosition = FormStartPosition.CenterParent
            ' ShowDialog blocks until the user closes the filer form. Because of this, the reload
            ' below sees whatever was saved there.
            frmFiler.ShowDialog(Me)
            frmFiler.Dispose()
            ' Payer data is retrieved again by filer id and redrawn. This way the screen reflects
            ' the values entered in the dialog.
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillPayerData()
        End If

    End Sub
    ''' <summary>
    ''' Applies the shared colour styling, then marks the form unchanged before SetEventHandlers
    ''' runs and the tax year label is set.
    ''' </summary>
    Private Sub IrsFormw2cUC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)

        pnlFilingDirect.BackColor = Color.Beige
        BChange = False
        SetEventHandlers()
        lblFormYear.Text = BaseVm.SoftwareTaxYear
    End Sub

    ''' <summary>
    ''' Clears every tax box, including Box 12, the checkboxes, the other lines and both state/local
    ''' rows, so a new form starts blank. It also disables the void and state-filing checkboxes and
    ''' clears TransId.
    ''' </summary>
    Private Sub ResetTaxData()
        cbIsVoid.Enabled = False
        cbIsVoid.CheckState = CheckState.Unchecked
        txtControlNumber.Text = String.Empty
        txtWages.Text = String.Empty
        txtFedIncomeTWH.Text = String.Empty
        txtSSWages.Text = String.Empty
        txtSSTWH.Text = String.Empty
        txtMedicareWagesTips.Text = String.Empty
        txtMedicareTWH.Text = String.Empty
        txtSSTips.Text = String.Empty
        txtAllocatedTips.Text = String.Empty
        txtVerificationCode.Text = String.Empty
        txtDependentCareBenefits.Text = String.Empty
        txtNonqualifiedPlans.Text = String.Empty
        '********************* Box 12 *********************
        cbbCodeA.SelectedIndex = 0
        txtAmtA.Text = String.Empty
        cbbCodeB.SelectedIndex = 0
        txtAmtB.Text = String.Empty
        cbbCodeC.SelectedIndex = 0
        txtAmtC.Text = String.Empty
        cbbCodeD.SelectedIndex = 0
        txtAmtD.Text = String.Empty
        '********************* End Box 12 *********************
        cbIsStatutoryEmployee.CheckState = CheckState.Unchecked
        cbIsRetirementPlan.CheckState = CheckState.Unchecked
        cbIsThirdPartySickPay.CheckState = CheckState.Unchecked
        txtOtherLine1.Text = String.Empty
        txtOtherAmt1.Text = String.Empty
        txtOtherLine2.Text = String.Empty
        txtOtherAmt2.Text = String.Empty
        txtOtherLine3.Text = String.Empty
        txtOtherAmt3.Text = String.Empty

        txtStateCode1.Text = String.Empty
        txtStateCode2.Text = String.Empty
        txtStateId1.Text = String.Empty
        txtStateId2.Text = String.Empty
        chkStateFiling1.CheckState = CheckState.Unchecked
        chkStateFiling2.CheckState = CheckState.Unchecked
        chkStateFiling1.Enabled = False
        chkStateFiling2.Enabled = False
        txtStateWages1.Text = String.Empty
        txtStateWages2.Text = String.Empty
        txtStateIncomeTax1.Text = String.Empty
        txtStateIncomeTax2.Text = String.Empty
        txtLocalWages1.Text = String.Empty
        txtLocalWages2.Text = String.Empty
        txtLocalIncomeTax1.Text = String.Empty
        txtLocalIncomeTax2.Text = String.Empty
        txtLocalityName1.Text = String.Empty
        txtLocalityName2.Text = String.Empty
        Vm.TransId = String.Empty
    End Sub
    Private Sub lbInstruction_Click(sender As Object, e As EventArgs) Handles lblInstruction.Click
        ' ShellUtil.Open opens the file in its associated program.
        ShellUtil.Open(My.Application.Info.DirectoryPath + "\" + Vm.StrFolder + "\" + Vm.Fw2Instruction)
        ' Puts the cursor back to the default after the shell call returns.
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' These three handlers have no Handles clause, so they only fire once attached at run time.
    ''' Each one only marks the form dirty.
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
    ''' Filters keystrokes in amount boxes. Digits, backspace and "." pass, so "12.50" can be typed,
    ''' while "-", "," and letters are dropped. Char.IsNumber also accepts non-ASCII numeric
    ''' characters, and nothing limits the number of dots.
    ''' </summary>
    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        'Allow to input number, backspace key and dot (. key)
        If (Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "."c) Then
            e.Handled = True
        End If
    End Sub

#End Region

End Class
