' Loads one payer and one recipient into this form and clears its tax inputs. SetNewViewModel asks
' Vm to retrieve the payer and recipient data and clears the tax and coverage inputs. It then
' records the payer id and calls FillData. FillData copies row 0 of Vm.DtFiler and Vm.DtTax into
' the current recipient view model and its parent filer, and then into the text boxes, decrypting
' each TaxId first. A table with no rows is skipped, and its boxes keep their previous text.
' ResetTaxDataForCorrection clears the same inputs as ResetTaxData but keeps Vm.TransId and the
' corrected check box.
Partial Public Class IrsForm1095Buc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' FillData puts the decrypted filer TaxId here, and ResetPayerAndRecipientData clears it.
    ''' </summary>
    Public WithEvents txtFederalNum As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Whatever its name, FillData writes the GetCountry result, a comma and a space, and then the
    ''' postal code here: country text X with postal 12345 gives "X, 12345".
    ''' </summary>
    Public WithEvents txtFilerAddressState As System.Windows.Forms.TextBox
    ''' <summary>
    ''' FillData puts the filer StateOrProvince here, not the postal code.
    ''' </summary>
    Public WithEvents txtFilerAddressZip As System.Windows.Forms.TextBox
    Public WithEvents txtFilerCity As System.Windows.Forms.TextBox
    Public WithEvents txtFilerAddressLine1 As System.Windows.Forms.TextBox
    Public WithEvents txtFilerPhone As System.Windows.Forms.TextBox
    Public WithEvents txtFilerName As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The employer boxes are cleared by ResetTaxData and ResetTaxDataForCorrection, and FillData
    ''' never fills them.
    ''' </summary>
    Public WithEvents txtEmployerPostal As System.Windows.Forms.TextBox
    Public WithEvents txtEmployerState As System.Windows.Forms.TextBox
    Public WithEvents txtEmployerCity As System.Windows.Forms.TextBox
    Public WithEvents txtEmployerStreet As System.Windows.Forms.TextBox
    Public WithEvents txtEmployerEin As System.Windows.Forms.TextBox
    Public WithEvents txtEmployerName As System.Windows.Forms.TextBox
    ''' <summary>
    ''' As with the filer boxes, FillData writes the country text and the postal code here, joined
    ''' by ", ".
    ''' </summary>
    Public WithEvents txtRecipientAddressState As System.Windows.Forms.TextBox
    ''' <summary>
    ''' FillData puts the recipient StateOrProvince here.
    ''' </summary>
    Public WithEvents txtRecipientAddressZip As System.Windows.Forms.TextBox
    Public WithEvents txtRecipientAddressLine2 As System.Windows.Forms.TextBox
    Public WithEvents txtRecipientAddressLine1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Reads only row 0 of each table, so later rows are ignored. Each value goes through ToString
    ''' before CBool or CInt, so a DBNull in IsTaxIdSSN, Id or filerId becomes an empty string and
    ''' the conversion throws.
    ''' </summary>
    Private Sub FillData()
        ' A new RecipientVm is made only when none exists, so an existing one is updated in place
        ' and keeps any fields not written below.
        If Me.Vm.CurrRecipientVm Is Nothing Then
            Me.Vm.CurrRecipientVm = New ViewModel.RecipientVm
        End If


        ' With no filer row, the filer boxes keep whatever they showed before, because
        ' SetNewViewModel does not clear them.
        If Me.Vm.DtFiler.Rows.Count > 0 Then
            If Me.Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Me.Vm.CurrRecipientVm.ParentFilerVm = New ViewModel.FilerVm
            End If
            Me.Vm.CurrRecipientVm.ParentFilerVm.IsTaxIdSsn = CBool(Me.Vm.DtFiler.Rows(0)("IsTaxIdSSN").ToString())
            ' BusinessEntityId and Id both take the Id column here, and Id is replaced with the
            ' filerId column at the end of this block.
            Me.Vm.CurrRecipientVm.ParentFilerVm.BusinessEntityId = CInt(Me.Vm.DtFiler.Rows(0)("Id").ToString())
            Me.Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(Me.Vm.DtFiler.Rows(0)("Id").ToString())
            ' The table holds the TaxId encrypted, so it is decrypted before it is kept in the
            ' view model and shown in txtFederalNum.
            Me.Vm.CurrRecipientVm.ParentFilerVm.TaxId = LanraNix.Utilities.DataEncryption.Decrypt(Me.Vm.DtFiler.Rows(0)("TaxId").ToString())
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = Me.Vm.DtFiler.Rows(0)("EntityName1").ToString()
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = Me.Vm.DtFiler.Rows(0)("EntityName2").ToString()
            If Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress Is Nothing Then
                Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress = New ViewModel.AddressInfo()
            End If
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = Me.Vm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = Me.Vm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = Me.Vm.DtFiler.Rows(0)("AddressCity").ToString()
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = Me.Vm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = Me.Vm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            ' An existing filer view model may have no Phone object, so one is made here; Number
            ' can then be set.
            If Me.Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Me.Vm.CurrRecipientVm.ParentFilerVm.Phone = New ViewModel.PhoneNumberVm()
            End If
            Me.Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = Me.Vm.DtFiler.Rows(0)("Phone").ToString()
            Me.Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = Me.Vm.DtFiler.Rows(0)("CompContactName").ToString()
            Me.txtFederalNum.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.TaxId
            Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = Me.Vm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            ' If both names are empty, the box is cleared here, because
            ' SetNewViewModel does not clear filer fields first. With only EntityName2 set, the
            ' text begins with a space.
            If (Not String.IsNullOrEmpty(Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName1)) Or (Not String.IsNullOrEmpty(Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName2)) Then
                Me.txtFilerName.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName1 + " " + Me.Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            Else
                Me.txtFilerName.Text = String.Empty
            End If
            ' AddressLine1 and AddressLine2 were just set from ToString results, so the ToString
            ' calls here run on non-null strings.
            Me.txtFilerAddressLine1.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1.ToString
            Me.txtFilerAddressLine2.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2.ToString
            ' Either outcome of this test writes the city, then StateOrProvince into the zip box
            ' and "country, postal" into the state box. For example, an empty state, country text
            ' X and postal 12345 give an empty zip box and "X, 12345".
            If String.IsNullOrEmpty(Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince) Then
                Me.txtFilerCity.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City
                Me.txtFilerAddressZip.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince
                Me.txtFilerAddressState.Text = Me.Vm.GetCountry(Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) + ", " + Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            Else
                Me.txtFilerCity.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City
                Me.txtFilerAddressZip.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince
                Me.txtFilerAddressState.Text = Me.Vm.GetCountry(Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode) + ", " + Me.Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode
            End If
            Me.txtFilerPhone.Text = Me.Vm.CurrRecipientVm.ParentFilerVm.Phone.Number.ToString()
            ' Id ends up as the filerId column, replacing the Id column value set above, while
            ' BusinessEntityId keeps that earlier value.
            Me.Vm.CurrRecipientVm.ParentFilerVm.Id = CType(Me.Vm.DtFiler.Rows(0)("filerId").ToString(), Integer)
        End If


        ' With no tax row, the recipient boxes keep their previous text, just as the filer boxes
        ' do when there is no filer row.
        If Me.Vm.DtTax.Rows.Count > 0 Then
            ' ParentCompany and EntityName2 both take the EntityName2 column of the tax row.
            Me.Vm.CurrRecipientVm.ParentCompany = Me.Vm.DtTax.Rows(0)("EntityName2").ToString()
            Me.Vm.CurrRecipientVm.EntityName2 = Me.Vm.DtTax.Rows(0)("EntityName2").ToString()
            ' The recipient IsTaxIdSsn is stored as 1 or 0, converted from the Boolean text in the
            ' row.
            Me.Vm.CurrRecipientVm.IsTaxIdSsn = If(CBool(Me.Vm.DtTax.Rows(0)("IsTaxIdSsn").ToString()), 1, 0)
            Me.Vm.CurrRecipientVm.TaxId = LanraNix.Utilities.DataEncryption.Decrypt(Me.Vm.DtTax.Rows(0)("TaxId").ToString())
            Me.Vm.CurrRecipientVm.Id = CType(Me.Vm.DtTax.Rows(0)("Id").ToString(), Integer)

            Me.Vm.CurrRecipientVm.PersonNameFirst = Me.Vm.DtTax.Rows(0)("PersNameFirst").ToString()
            Me.Vm.CurrRecipientVm.PersonNameMiddle = Me.Vm.DtTax.Rows(0)("PersNameMiddle").ToString()
            Me.Vm.CurrRecipientVm.PersonNameLast = Me.Vm.DtTax.Rows(0)("PersNameLast").ToString()
            Me.Vm.CurrRecipientVm.PersonNameSuffix = Me.Vm.DtTax.Rows(0)("PersNameSuffix").ToString()
            ' The address object is created only when missing, so the writes below have a target.
            If Me.Vm.CurrRecipientVm.EntityAddress Is Nothing Then
                Me.Vm.CurrRecipientVm.EntityAddress = New ViewModel.AddressInfo()
            End If
            Me.Vm.CurrRecipientVm.EntityAddress.AddressLine1 = Me.Vm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            Me.Vm.CurrRecipientVm.EntityAddress.AddressLine2 = Me.Vm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            Me.Vm.CurrRecipientVm.EntityAddress.City = Me.Vm.DtTax.Rows(0)("AddressCity").ToString()
            Me.Vm.CurrRecipientVm.EntityAddress.StateOrProvince = Me.Vm.DtTax.Rows(0)("AddressStateOrProvince").ToString()
            Me.Vm.CurrRecipientVm.EntityAddress.PostalCode = Me.Vm.DtTax.Rows(0)("AddressPostalCode").ToString()
            Me.Vm.CurrRecipientVm.EntityAddress.CountryCode = Me.Vm.DtTax.Rows(0)("AddressCountryCode").ToString()

            ' Unlike the filer block, Phone is not created here, so CurrRecipientVm.Phone must
            ' already exist before this line runs.
            Me.Vm.CurrRecipientVm.Phone.Number = Me.Vm.DtTax.Rows(0)("Phone").ToString()

            ' The recipient phone is kept in the view model but not put into any box.
            Me.txtTaxpayerNo.Text = Me.Vm.CurrRecipientVm.TaxId.ToString
            Me.txtRecipientNameFirst.Text = Me.Vm.CurrRecipientVm.PersonNameFirst.ToString()
            Me.txtRecipientNameMiddleInitial.Text = Me.Vm.CurrRecipientVm.PersonNameMiddle.ToString()
            Me.txtRecipientNameLast.Text = Me.Vm.CurrRecipientVm.PersonNameLast.ToString()
            Me.txtRecipientNameSuffix.Text = Me.Vm.CurrRecipientVm.PersonNameSuffix.ToString()

            Me.txtRecipientAddressLine1.Text = Me.Vm.CurrRecipientVm.EntityAddress.AddressLine1.ToString
            Me.txtRecipientAddressLine2.Text = Me.Vm.CurrRecipientVm.EntityAddress.AddressLine2.ToString

            Me.Vm.CurrRecipientVm.EntityAddress.CountryCode = Me.Vm.DtTax.Rows(0)("AddressCountryCode").ToString()
            ' Vm.RecipientId comes from the row's RecipientId column, which is kept apart from the
            ' recipient view model's own Id.
            Me.Vm.RecipientId = CType(Me.Vm.DtTax.Rows(0)("RecipientId").ToString(), Integer)
            Me.Vm.CurrRecipientVm.Id = CType(Me.Vm.DtTax.Rows(0)("Id").ToString(), Integer)

            ' As for the filer, both outcomes fill city, then StateOrProvince into the zip box and
            ' "country, postal" into the state box.
            If String.IsNullOrEmpty(Me.Vm.CurrRecipientVm.EntityAddress.StateOrProvince) Then
                Me.txtRecipientAddressCity.Text = Me.Vm.CurrRecipientVm.EntityAddress.City.ToString
                Me.txtRecipientAddressZip.Text = Me.Vm.CurrRecipientVm.EntityAddress.StateOrProvince.ToString
                Me.txtRecipientAddressState.Text = Me.Vm.GetCountry(Me.Vm.CurrRecipientVm.EntityAddress.CountryCode.ToString()) + ", " + Me.Vm.CurrRecipientVm.EntityAddress.PostalCode.ToString
            Else
                Me.txtRecipientAddressCity.Text = Me.Vm.CurrRecipientVm.EntityAddress.City.ToString
                Me.txtRecipientAddressZip.Text = Me.Vm.CurrRecipientVm.EntityAddress.StateOrProvince.ToString
                Me.txtRecipientAddressState.Text = Me.Vm.GetCountry(Me.Vm.CurrRecipientVm.EntityAddress.CountryCode.ToString()) + ", " + Me.Vm.CurrRecipientVm.EntityAddress.PostalCode.ToString
            End If
        End If


        ' CountryList runs whether or not either table had rows.
        Me.CountryList()

    End Sub
    ''' <summary>
    ''' Clears every filer and recipient box, including the date-of-birth box that FillData never
    ''' fills; SetNewViewModel does not call it.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        Me.txtFilerName.Text = String.Empty
        Me.txtFilerAddressLine1.Text = String.Empty
        Me.txtFilerAddressLine2.Text = String.Empty
        Me.txtFilerCity.Text = String.Empty
        Me.txtFilerAddressZip.Text = String.Empty
        Me.txtFilerAddressState.Text = String.Empty
        Me.txtFilerPhone.Text = String.Empty
        Me.txtFederalNum.Text = String.Empty

        Me.txtRecipientNameFirst.Text = String.Empty
        Me.txtRecipientNameMiddleInitial.Text = String.Empty
        Me.txtRecipientNameLast.Text = String.Empty
        Me.txtRecipientNameSuffix.Text = String.Empty
        Me.txtTaxpayerNo.Text = String.Empty
        Me.txtRecipientDob.Text = String.Empty
        Me.txtRecipientAddressLine1.Text = String.Empty
        Me.txtRecipientAddressLine2.Text = String.Empty
        Me.txtRecipientAddressCity.Text = String.Empty
        Me.txtRecipientAddressZip.Text = String.Empty
        Me.txtRecipientAddressState.Text = String.Empty

    End Sub

    ''' <summary>
    ''' The order matters. Both retrieves must run before FillData reads DtFiler and DtTax.
    ''' ResetTaxData must also come first, so that FillData's closing CountryList call comes after
    ''' cboCountry's DataSource is set to Nothing.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Me.Vm.RetrievePayerData(filer)
        Me.Vm.RetrieveRecipientData(currentRecipient, filer)
        Me.ResetTaxData()
        ' _payerId stores the filer argument as passed, not a value read from DtFiler.
        Me._payerId = filer
        Me.FillData()
        Me.ResetL17L34Date()
        ' BChange is set to False only after all boxes are filled, so it ends False even if
        ' loading changed it.
        Me.BChange = False
        ' The control is enabled only at the end, after data is loaded and inputs are reset.
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears per-form inputs before a new recipient is loaded. Unlike ResetTaxDataForCorrection,
    ''' it also empties Vm.TransId and unchecks chkIsCorrected.
    ''' </summary>
    Private Sub ResetTaxData()

        ' The void box ends disabled and unchecked.
        Me.chkIsVoid.Enabled = False
        Me.chkIsVoid.CheckState = CheckState.Unchecked
        Me.txtEmployerCity.Text = String.Empty
        Me.txtEmployerEin.Text = String.Empty
        Me.txtEmployerName.Text = String.Empty
        Me.txtEmployerPostal.Text = String.Empty
        Me.txtEmployerState.Text = String.Empty
        Me.txtEmployerStreet.Text = String.Empty

        ' Setting SelectedIndex to 0 needs cbbCodeA to hold at least one item, or the assignment
        ' throws.
        Me.cbbCodeA.SelectedIndex = 0
        Me.cboCountry.DataSource = Nothing
        Me.ResetCoveredData()
        Me.Vm.TransId = String.Empty
        Me.GiveEmpty()
        Me.TabControl1.SelectedTab = Me.TabPage1
        Me.chkIsCorrected.CheckState = CheckState.Unchecked
    End Sub
    ''' <summary>
    ''' Clears the same inputs as ResetTaxData but leaves Vm.TransId and chkIsCorrected as they are,
    ''' so the current transaction id and corrected state survive the reset.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()

        Me.chkIsVoid.Enabled = False
        Me.chkIsVoid.CheckState = CheckState.Unchecked
        Me.txtEmployerCity.Text = String.Empty
        Me.txtEmployerEin.Text = String.Empty
        Me.txtEmployerName.Text = String.Empty
        Me.txtEmployerPostal.Text = String.Empty
        Me.txtEmployerState.Text = String.Empty
        Me.txtEmployerStreet.Text = String.Empty

        Me.cbbCodeA.SelectedIndex = 0
        Me.cboCountry.DataSource = Nothing
        Me.ResetCoveredData()
        Me.GiveEmpty()
        Me.TabControl1.SelectedTab = Me.TabPage1
    End Sub

End Class
