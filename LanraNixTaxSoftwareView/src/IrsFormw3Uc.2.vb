' Part of the W-3 user control: it fills the filer block and the summary amount boxes from the
' first rows of BaseIrsFormVm.DtFiler and BaseIrsFormVm.DtTax, and handles the keyboard filtering
' and change tracking for the inputs. FillData copies filer columns into
' Vm.CurrRecipientVm.ParentFilerVm and from there into text boxes and the payer and employer
' checkboxes. FillTaxData copies tax columns straight into text boxes, formatting amounts through
' GetNumEmpty and blanking zero amounts. BChange is set by the change handlers and cleared at the
' end of Load and after FillTaxData reads a row, so filling fields programmatically does not leave
' the control marked as edited.
Imports LanraNix.Utilities.View.WinForms
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsFormw3Uc
    Inherits UserControl

#Region "PROPERTIES"
#End Region

#Region "METHODS"
#Region "Fill Controls"
    ''' <summary>
    ''' Only row 0 of DtFiler is read; with an empty table nothing happens and the text boxes keep
    ''' whatever they showed before. Missing CurrRecipientVm, ParentFilerVm, EntityAddress and Phone
    ''' objects are created on demand. filerId must convert with CInt, e.g. "12" gives 12, and there
    ''' is no Try here, so a non-numeric id raises to the caller.
    ''' </summary>
    Private Sub FillData(filerId As String)
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If

            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(filerId)
            ' TaxId is held encrypted in the table and decrypted here, so both the view model and
            ' txtFilerEIN carry the readable value.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()

            txtFilerEIN.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            ' The two name parts are joined with one space, so an empty EntityName2 leaves a
            ' trailing space in the box.
            txtFilerName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2

            If Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New AddressInfo()
            End If
            txtFaxNum.Text = BaseIrsFormVm.DtFiler.Rows(0)("Fax").ToString()
            txtEmail.Text = BaseIrsFormVm.DtFiler.Rows(0)("Email").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Dim country As String
            ' UCase makes the check case-insensitive, so "us" and "US" both skip the country.
            ' Trace: City "Austin", state "TX", code "US", postal "78701" gives "Austin, TX
            ' 78701"; for a non-US code the result is City, ", ", state, " , ", the name from
            ' Vm.GetCountry, ", " and then the postal code.
            If Not (UCase(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) = "US") Then
                country = ", " & Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) & ", "
            Else
                country = ""
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince & " " & country & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode

            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            txtContactPerson.Text = Vm.CurrRecipientVm.ParentFilerVm.ContactPerson
            Vm.CurrRecipientVm.ParentFilerVm.ContactEmail = BaseIrsFormVm.DtFiler.Rows(0)("CompContactEmail").ToString()
            txtEmail.Text = Vm.CurrRecipientVm.ParentFilerVm.ContactEmail

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            ' The one phone number fills both txtFilerPhone and txtPhoneNum.
            txtPhoneNum.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number


            Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfPayer").ToString()
            ' KindOfPayer is stored as an enum description string and compared with each
            ' description in turn; the first match checks its box. An unmatched value checks
            ' nothing, and this method never unchecks a box that is already checked.
            If Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.IsForm941) Then
                cbIs941.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.IsMilitary) Then
                cbIsMilitary.CheckState = CheckState.Checked
            ElseIf (Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.IsForm943)) Then
                cbIs943.CheckState = CheckState.Checked
            ElseIf (Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.IsForm944)) Then
                cbIs944.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.IsCT1) Then
                cbIsCT1.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.IsHshld) Then
                cbIsHshld.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer = EnumUtil.GetEnumDescription(KindOfPayerEnum.IsMedicare) Then
                cbIsMedicare.CheckState = CheckState.Checked
            End If
            Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = BaseIrsFormVm.DtFiler.Rows(0)("CompKindOfEmployer").ToString()
            ' Same matching as the payer block, against KindOfEmployerEnum descriptions.
            If Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.None) Then
                cbIsNoneApply.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.IsForm501c) Then
                cbIs501c.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.IsStateNon501c) Then
                cbIsStateLocalNon501c.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.IsState501c) Then
                cbIsStateLocal501c.CheckState = CheckState.Checked
            ElseIf Vm.CurrRecipientVm.ParentFilerVm.KindOfEmployer = EnumUtil.GetEnumDescription(KindOfEmployerEnum.IsFederal) Then
                cbIsFederal.CheckState = CheckState.Checked
            End If

            ' Keeps the loaded payer description string in _selectedKindOfPayer.
            _selectedKindOfPayer = Vm.CurrRecipientVm.ParentFilerVm.KindOfPayer
        End If
    End Sub

    ''' <summary>
    ''' Setup order: colors, event wiring, tax year label, then the checkbox lists. BChange is reset
    ''' last, so the control starts out unedited whatever the earlier steps did.
    ''' </summary>
    Private Sub IrsFormw3UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Style.ChangeFormColors(Me)
        Call Style.ChangeControlColors(Me)
        SetEventHandlers()
        lblFormYear.Text = BaseVm.SoftwareTaxYear

        LoadCheckBoxes()

        BChange = False

    End Sub

    ''' <summary>
    ''' Each call appends to _kindOfPayers and _kindOfEmployers, so running it twice would put every
    ''' box in its list twice.
    ''' </summary>
    Private Sub LoadCheckBoxes()
        _kindOfPayers.Add(cbIs941)
        _kindOfPayers.Add(cbIsMilitary)
        _kindOfPayers.Add(cbIs943)
        _kindOfPayers.Add(cbIs944)
        _kindOfPayers.Add(cbIsCT1)
        _kindOfPayers.Add(cbIsHshld)
        _kindOfPayers.Add(cbIsMedicare)

        _kindOfEmployers.Add(cbIsNoneApply)
        _kindOfEmployers.Add(cbIs501c)
        _kindOfEmployers.Add(cbIsStateLocal501c)
        _kindOfEmployers.Add(cbIsStateLocalNon501c)
        _kindOfEmployers.Add(cbIsFederal)

    End Sub

    Private Sub LoadStates()
        ' The combo is bound only when DtTaxStates has more than one row; with zero or one row it
        ' stays unbound. It shows StateCode and uses Id as the value.
        If Vm.DtTaxStates.Rows.Count > 1 Then
            cbbState.DisplayMember = "StateCode"
            cbbState.ValueMember = "Id"
            cbbState.DataSource = Vm.DtTaxStates
        End If
    End Sub

    ''' <summary>
    ''' Reads row 0 of DtTax. A row with an empty FilerId fills nothing. Any exception, for example
    ''' a non-numeric amount or a DBNull IsSickPay, is shown in a "W-3" message box, and boxes
    ''' filled before the failure keep their new text.
    ''' </summary>
    Private Sub FillTaxData()
        Try
            If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
                If Not BaseIrsFormVm.DtTax.Rows(0)("FilerId").ToString() = String.Empty Then
                    ' Vm.Id takes the FilerId from the tax row.
                    Vm.Id = CInt(BaseIrsFormVm.DtTax.Rows(0)("FilerId").ToString())

                    txtControlNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlNo").ToString()
                    ' CBool on the raw column value; a DBNull here throws and ends in the Catch.
                    _cbIsThirdPartySickPay.CheckState = If(CBool(BaseIrsFormVm.DtTax.Rows(0)("IsSickPay")), CheckState.Checked, CheckState.Unchecked)
                    txtTotalNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("W2Num").ToString()
                    txtEstablishmentNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("Establishment").ToString()

                    txtWages.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumWages").ToString())
                    txtFedIncomeTWH.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumFedIncomeTWH").ToString())
                    txtSSWages.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumSSWages").ToString())
                    txtSSTWH.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumSSTWH").ToString())
                    txtMedicareWagesTips.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumMedicareWagesTips").ToString())
                    txtMedicareTWH.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumMedicareTWH").ToString())
                    txtSSTips.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumSSTips").ToString())
                    txtAllocatedTips.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumAllocatedTips").ToString())
                    txtDependentCareBenefits.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumDependentCareBenefits").ToString())
                    txtNonqualifiedPlans.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumNonqualifiedPlans").ToString())
                    ' ThirdPartySickPay is shown raw without GetNumEmpty formatting, as is
                    ' OtherEIN below.
                    txtThirdPartySickPay.Text = BaseIrsFormVm.DtTax.Rows(0)("ThirdPartySickPay").ToString()

                    txtIncomeBySickPay.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("AmtThirdPartyIncomeTax").ToString())
                    txtOtherEIN.Text = BaseIrsFormVm.DtTax.Rows(0)("OtherEIN").ToString()
                    txtDeferredCompensation.Text = GetNumEmpty(BaseIrsFormVm.DtTax.Rows(0)("SumDeferred").ToString())


                    ' Val reads only the leading numeric part of the formatted text. "0.00" gives
                    ' 0 and is blanked, and "" stays blank. "1,234.00" stops at the comma and
                    ' gives 1, which is not zero, so the box keeps it.
                    If Val(txtWages.Text) = 0 Then
                        txtWages.Text = String.Empty
                    End If
                    If Val(txtFedIncomeTWH.Text) = 0 Then
                        txtFedIncomeTWH.Text = String.Empty
                    End If

                    If Val(txtSSWages.Text) = 0 Then
                        txtSSWages.Text = String.Empty
                    End If
                    If Val(txtSSTWH.Text) = 0 Then
                        txtSSTWH.Text = String.Empty
                    End If

                    If Val(txtMedicareWagesTips.Text) = 0 Then
                        txtMedicareWagesTips.Text = String.Empty
                    End If
                    If Val(txtMedicareTWH.Text) = 0 Then
                        txtMedicareTWH.Text = String.Empty
                    End If

                    If Val(txtSSTips.Text) = 0 Then
                        txtSSTips.Text = String.Empty
                    End If
                    If Val(txtAllocatedTips.Text) = 0 Then
                        txtAllocatedTips.Text = String.Empty
                    End If
                    If Val(txtDependentCareBenefits.Text) = 0 Then
                        txtDependentCareBenefits.Text = String.Empty
                    End If
                    If Val(txtNonqualifiedPlans.Text) = 0 Then
                        txtNonqualifiedPlans.Text = String.Empty
                    End If
                    If Val(txtDeferredCompensation.Text) = 0 Then
                        txtDeferredCompensation.Text = String.Empty
                    End If
                End If
                ' Runs whenever the table has a row, including a row with an empty FilerId. The
                ' text assignments above can raise TextChanged, which sets BChange.
                BChange = False
            Else
                ' With no tax row every box and the sick-pay checkbox are cleared, so values from
                ' a previously shown filer do not stay on screen.
                txtControlNumber.Text = String.Empty

                _cbIsThirdPartySickPay.CheckState = CheckState.Unchecked

                txtTotalNumber.Text = String.Empty
                txtEstablishmentNumber.Text = String.Empty
                txtWages.Text = String.Empty
                txtFedIncomeTWH.Text = String.Empty
                txtSSWages.Text = String.Empty
                txtSSTWH.Text = String.Empty
                txtMedicareWagesTips.Text = String.Empty
                txtMedicareTWH.Text = String.Empty
                txtSSTips.Text = String.Empty
                txtAllocatedTips.Text = String.Empty
                txtDependentCareBenefits.Text = String.Empty
                txtNonqualifiedPlans.Text = String.Empty
                txtThirdPartySickPay.Text = String.Empty
                txtIncomeBySickPay.Text = String.Empty
                txtOtherEIN.Text = String.Empty
                txtDeferredCompensation.Text = String.Empty

            End If


        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, "W-3")

        End Try
    End Sub

    ''' <summary>
    ''' Null or empty input gives an empty string. Otherwise CDec parses the text with the current
    ''' culture and formats it with group separators and two decimals: "1234.5" becomes "1,234.50"
    ''' and "0" becomes "0.00". Text CDec cannot parse throws InvalidCastException.
    ''' </summary>
    Public Function GetNumEmpty(dbDataNum As String) As String
        If String.IsNullOrEmpty(dbDataNum) Then
            Return ""
        End If
        Return CDec(dbDataNum).ToString("#,###,###,##0.00")
    End Function

#End Region

#Region "UI Events"

    Private Sub lblInstruction_Click(sender As System.Object, e As System.EventArgs) Handles lblInstruction.Click
        ' The path is the application folder, then StrFolder, then the instruction file name.
        ' ShellUtil.Open opens the file in whatever program is associated with it.
        ShellUtil.Open(My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.Fw2Instruction)
        ' Puts the cursor back to the default after the file is handed to the shell.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' ' set change Flag ' in order to refresh form field
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        ' The method has no Handles clause, so it runs only for controls it was attached to with
        ' AddHandler.
        BChange = True
    End Sub

    ''' <summary>
    ''' ' set change Flag ' in order to refresh form field
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        ' Like TextBox_TextChanged, this fires only where it was attached with AddHandler.
        BChange = True
    End Sub

    Private Sub Numeric_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Setting Handled to True drops the key, so only digits and backspace reach the box.
        ' Char.IsNumber also accepts other Unicode numeric characters, and text pasted from the
        ' clipboard does not pass through KeyPress.
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TaxId_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Same filter as Numeric_KeyPress plus the hyphen, so a value typed as "12-3456789" is
        ' accepted.
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) AndAlso e.KeyChar <> "-"c Then
            e.Handled = True
        End If
    End Sub
    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        'Allow only numbers and decimal
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ChrW(Keys.Back) AndAlso e.KeyChar <> "."c Then
            ' Any number of dots can be typed, e.g. "1.2.3". The filter does not check the format;
            ' AmtBox_Leave reformats the text when focus leaves.
            e.Handled = True
        End If
    End Sub
    Private Sub AmtBox_Leave(sender As Object, e As System.EventArgs)
        'Format the number in Amount boxes and display
        Dim mtextbox As TextBox = CType(sender, TextBox)
        Dim strNumber As String = mtextbox.Text

        ' MaxLength limits only what the user types afterwards; it does not trim the text assigned
        ' on the next line.
        mtextbox.MaxLength = 16
        mtextbox.Text = ValidationList.FormatNumber(strNumber, False)

    End Sub
    ''' <summary>
    ''' Clears only the filer text boxes; the view-model fields and the payer and employer
    ''' checkboxes keep their values.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        txtFilerEIN.Text = String.Empty
        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty

    End Sub

#End Region
#End Region


End Class
