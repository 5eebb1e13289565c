' Edits one payer/company or one recipient in a Windows Forms dialog whose caption, visible panels
' and enabled buttons depend on the entity type given to the constructor. The constructor reduces
' the caller-specific entity types to Filer or Recipient and records the caller context in
' GetFormType. It then picks or creates the view model, fills the country and kind-of lookup lists
' from the SQLite database, and calls CopyVmToView. Both save buttons call SaveData, which copies
' the controls back through CopyViewToVm and collects validation messages in a dictionary; it
' calls the view model's Update only when that dictionary is empty. The view model's Reload value
' is set by buttons, text edits and closing, and is read after the window closes.
Imports System.Threading
Imports System.Configuration
Imports System.ComponentModel
Imports System.Data.SQLite

Friend Class Filer
    ''' <summary>
    ''' Each member carries a Description attribute that holds its display text.
    ''' </summary>
    Public Enum CustomerType
        <Description("Corporate Customer")> CorpCustomer
        <Description("Individual or Family")> IndividualorFamily
        <Description("School or University")> SchoolorUniversity
        <Description("Charity")> Charity
        <Description("Kingdom")> Kingdom
    End Enum

    ''' <summary>
    ''' Key code from the last KeyDown on txtPhone or txtPostalCode. The phone TextChanged handler
    ''' and the postal KeyPress handler read it to skip auto-formatting after Backspace.
    ''' </summary>
    Dim _changeCode As Integer
    ''' <summary>
    ''' Host view model, refreshed by GetData in the constructor. It supplies the state/province
    ''' list, software version, help files and tax software name.
    ''' </summary>
    ReadOnly _currMdiHostVm As ViewModel.MdiHostVm
    ''' <summary>
    ''' Payer passed in by the caller, which may be Nothing when a new payer is created. New
    ''' recipients are attached to it, and its recipient data is reloaded after a save.
    ''' </summary>
    ReadOnly _currFilerVm As ViewModel.FilerVm
    ''' <summary>
    ''' Entity being edited, either a FilerVm or a RecipientVm. Save and Set New replaces it with a
    ''' fresh entity after a successful save.
    ''' </summary>
    Dim _vm As ViewModel.BaseBusinessEntityVm
    ReadOnly _isNewEntity As Boolean
    ''' <summary>
    ''' After the constructor this is only ever Filer or Recipient, because the caller-specific
    ''' values are folded into those two.
    ''' </summary>
    ReadOnly _entityType As EntityTypeEnum
    ''' <summary>
    ''' Scratch view model, created only to run the lookup of an existing recipient by tax id.
    ''' </summary>
    Dim _currentRecipientVm As ViewModel.RecipientVm
    ''' <summary>
    ''' Values the callers pass in. The Faca and F-prefixed values are mapped in the constructor to
    ''' Filer or Recipient, and most of them also set GetFormType.
    ''' </summary>
    Public Enum EntityTypeEnum
        FacaRecipient
        FacaFiler
        Filer
        Recipient
        FFiler
        FRecipient
        Fw2Recipient
        Fw2CRecipient
        F1099Recipient
    End Enum
    Public Vm As New ViewModel.StateCodeVm
    Public Fileruc As FilerUc
    ''' <summary>
    ''' Set to 0 by a click on the country combo. It is set to 1 once the ACA country check has run,
    ''' so the check shows its message at most once per click.
    ''' </summary>
    Public GetIfMsgbox As Integer
    ''' <summary>
    ''' Passed through unchanged to the view model's CheckSave in CopyViewToVm.
    ''' </summary>
    Public CheckSave As String
    ''' <summary>
    ''' Copied to the view model's IsFormLink and passed as the third argument of IsValidTaxId when
    ''' the SSN option loses focus.
    ''' </summary>
    Public FormLink As Boolean = False

#Region "IsChangeMade"
    Private _IsChangeMade As Boolean = False
    Public Property IsChangeMade() As Boolean
        Get
            Return _IsChangeMade
        End Get
        Set(ByVal Value As Boolean)
            _IsChangeMade = Value
        End Set
    End Property
#End Region

#Region "GetFormType"
    ''' <summary>
    ''' Caller context string. The constructor sets "ACACompany", "ACA", "save", "w2" or "w2c", and
    ''' SaveData can overwrite it with "ACA". It stays empty for FFiler, F1099Recipient and plain
    ''' Filer/Recipient. Several checks compare it by exact text, so a value is only recognised if
    ''' it is spelled exactly.
    ''' </summary>
    Private _GetFormType As String = String.Empty
    Public Property GetFormType() As String
        Get
            Return _GetFormType
        End Get
        Set(ByVal Value As String)
            _GetFormType = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Builds the form for one entity. It maps the entity type, chooses between a new and an
    ''' existing view model, loads the lookup lists, and sets the captions and panels. CopyVmToView
    ''' runs last so that the country and state selections find their entries in the lists that were
    ''' just bound.
    ''' </summary>
    Sub New(currentMdiHostVm As ViewModel.MdiHostVm, currentFilerVm As ViewModel.FilerVm, currentRecipientVm As ViewModel.RecipientVm, entityType As EntityTypeEnum)
        InitializeComponent()
        _currMdiHostVm = currentMdiHostVm
        ' Wait cursor while the host view model reloads its data, which the state list and
        ' captions below depend on.
        Cursor = Cursors.WaitCursor
        _currMdiHostVm.GetData()
        Cursor = Cursors.Default
        _currFilerVm = currentFilerVm
        Dim ds As DataSet
        Dim dataBase As String
        ' Every caller-specific type disables Delete and Save and Set New, then becomes Filer or
        ' Recipient. For example, Fw2Recipient becomes Recipient with GetFormType "w2", and
        ' F1099Recipient becomes Recipient with no form type.
        If entityType = EntityTypeEnum.FFiler Then
            btnDelete.Enabled = False
            btnSaveAndSetNew.Enabled = False
            entityType = EntityTypeEnum.Filer
        ElseIf entityType = EntityTypeEnum.FacaFiler Then
            btnDelete.Enabled = False
            btnSaveAndSetNew.Enabled = False
            entityType = EntityTypeEnum.Filer
            GetFormType = "ACACompany"
        ElseIf entityType = EntityTypeEnum.FacaRecipient Then
            btnDelete.Enabled = False
            btnSaveAndSetNew.Enabled = False
            entityType = EntityTypeEnum.Recipient
            GetFormType = "ACA"
        ElseIf entityType = EntityTypeEnum.FRecipient Then
            btnDelete.Enabled = False
            btnSaveAndSetNew.Enabled = False
            entityType = EntityTypeEnum.Recipient
            GetFormType = "save"
        ElseIf entityType = EntityTypeEnum.Fw2Recipient Then
            btnDelete.Enabled = False
            btnSaveAndSetNew.Enabled = False
            entityType = EntityTypeEnum.Recipient
            GetFormType = "w2"
        ElseIf entityType = EntityTypeEnum.Fw2CRecipient Then
            btnDelete.Enabled = False
            btnSaveAndSetNew.Enabled = False
            entityType = EntityTypeEnum.Recipient
            GetFormType = "w2c"
        ElseIf entityType = EntityTypeEnum.F1099Recipient Then
            btnDelete.Enabled = False
            btnSaveAndSetNew.Enabled = False
            entityType = EntityTypeEnum.Recipient
        End If
        _entityType = entityType
        ' The entity is new when the view model matching the mapped type is Nothing. For example,
        ' Recipient with no recipient view model creates a RecipientVm with id 0 owned by
        ' currentFilerVm. A Filer with an existing payer edits that payer object directly.
        _isNewEntity = (entityType = EntityTypeEnum.Filer AndAlso currentFilerVm Is Nothing) Or
                       (entityType = EntityTypeEnum.Recipient AndAlso currentRecipientVm Is Nothing)
        If _isNewEntity Then
            btnDelete.Enabled = False
            _vm = If(entityType = EntityTypeEnum.Filer, New ViewModel.FilerVm(_currMdiHostVm, 0), CType(New ViewModel.RecipientVm(_currMdiHostVm, currentFilerVm, 0), ViewModel.BaseBusinessEntityVm))
        Else
            If entityType = EntityTypeEnum.Filer Then
                _vm = currentFilerVm
            Else
                _vm = currentRecipientVm
            End If
        End If
        Thread.Sleep(50)
        '1-The dropdown list populate is too fast. let's add a delay of say 50 msec to make life easier.
        '2-Populate Country Combo values ( United States, Canada, China, ... )
        '3-Populate State Or Provinces based on the Country
        dataBase = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
        ' Standard country list first. ACA mode, or an ACA form type, replaces it with the ACA
        ' country list from the same database.
        ds = Utilities.DbUtils.ExecuteSqLiteDataset(dataBase, Utilities.QueryBuilder.GetCountryCode)
        If _currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.AcaMode Or Me.GetFormType = "ACACompany" Or Me.GetFormType = "ACARecipient" Then
            dataBase = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
            ds = Utilities.DbUtils.ExecuteSqLiteDataset(dataBase, Utilities.QueryBuilder.GetAcaCountryCode)
        End If
        ' The combo is bound only when rows came back. Otherwise its DataSource stays Nothing, and
        ' CopyVmToView then skips selecting a country.
        If ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
            cboCountry.DisplayMember = "Name"
            cboCountry.ValueMember = "Code"
            cboCountry.DataSource = ds.Tables(0)
        End If
        ' Member names are set now, and SetListOfStateOrProvince binds the filtered list later
        ' once a country is selected.
        cboStateOrProvince.DisplayMember = "Name"
        cboStateOrProvince.ValueMember = "Code"

        'Kind of payer
        cboKindOfPayer.DataSource = Utilities.EnumUtil.GetListEnumDescriptions(Of Enums.KindOfPayerEnum)()
        cboKindOfPayer.DisplayMember = "Value"
        cboKindOfPayer.ValueMember = "Key"

        'Kind of employer
        cboKindOfEmployer.DataSource = Utilities.EnumUtil.GetListEnumDescriptions(Of Enums.KindOfEmployerEnum)()
        cboKindOfEmployer.DisplayMember = "Value"
        cboKindOfEmployer.ValueMember = "Key"

        Thread.Sleep(100)
        'set header text
        Me.Text = $"{If(_isNewEntity, "New", "Edit")} {If(entityType = EntityTypeEnum.Filer, "Payer/Company", "Recipient")}"
        If _currMdiHostVm.TaxSoftware.Contains("ACA Software") Then
            Me.Text = $"{If(_isNewEntity, "New", "Edit")} {If(Me.GetFormType = "ACACompany", "Company", "Employee")}"
        End If
        'set tax id text label
        lbTaxId.Text = $"{If(entityType = EntityTypeEnum.Filer, "Payer/Company", "Recipient")} Tax Id:"
        If _currMdiHostVm.TaxSoftware.Contains("ACA Software") Then
            lbTaxId.Text = $"{If(Me.GetFormType = "ACACompany", "Company Tax Id:", "Employee TIN:")}"
        End If
        'set ein  and ssn controls visible/invis for aca recipient form
        If _currMdiHostVm.TaxSoftware.Contains("ACA Software") AndAlso entityType = EntityTypeEnum.Recipient Then
            optEIN.Visible = False
            optSSN.Checked = True
        End If
        If Me.GetFormType = "ACARecipient" Then
            optEIN.Visible = False
            optSSN.Checked = True
        End If
        'set what to display
        Dim displayRecipient As Boolean = entityType <> EntityTypeEnum.Filer
        splitFilerVsRecipientName.Panel1Collapsed = displayRecipient
        splitFilerVsRecipientName.Panel2Collapsed = Not displayRecipient
        splitFilerVsRecipientContactInfo.Panel1Collapsed = displayRecipient
        splitFilerVsRecipientContactInfo.Panel2Collapsed = Not displayRecipient

        CopyVmToView()
    End Sub

    ''' <summary>
    ''' Limits the phone text control from accepting any character other than numeric or a  dot value.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IrsFormFilerPhone_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone.KeyPress
        ' ChrW(Keys.Delete) is character 46, the period, so digits, Backspace and "." get through.
        ' The parentheses, space and dash come from txtPhone_TextChanged rather than from typing.
        If (Not Char.IsNumber(e.KeyChar)) AndAlso (e.KeyChar <> ChrW(Keys.Back)) AndAlso (e.KeyChar <> ChrW(Keys.Delete)) Then
            e.Handled = True
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Digits and Backspace only. Dashes in the tax id are added by GetFormattedTaxId when the
    ''' field loses focus or the SSN/EIN option changes.
    ''' </summary>
    Private Sub IrsFormFiler_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtContactNumber.KeyPress, txtTaxId.KeyPress
        If (Not Char.IsNumber(e.KeyChar)) AndAlso (e.KeyChar <> ChrW(Keys.Back)) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Lets the caller refresh the controls from the current view model without rebuilding the
    ''' form.
    ''' </summary>
    Public Sub GetData()
        CopyVmToView()
    End Sub

    ''' <summary>
    ''' Rebinds the state combo to the states of the selected country and tries to keep the previous
    ''' choice. The previous value is taken from SelectedValue, or from the typed text when nothing
    ''' is selected. A country with no states switches to the free-text province box.
    ''' </summary>
    Private Sub SetListOfStateOrProvince()
        Dim code As String = If(cboStateOrProvince.SelectedValue Is Nothing, cboStateOrProvince.Text, cboStateOrProvince.SelectedValue.ToString())
        cboStateOrProvince.SelectedItem = Nothing
        ' With no country selected the method returns early, so the previous state list stays
        ' bound.
        If cboCountry.Items.Count = 0 OrElse cboCountry.SelectedIndex < 0 Then Exit Sub
        ' Filters the host's full list by the selected country's code. For example, selecting the
        ' code of a country with no entries gives an empty list and the text box path below.
        Dim states As List(Of ViewModel.StateOrProvinceInfo) = _currMdiHostVm.ListOfStatesOrProvinces.Where(Function(s) s.CountryCode = cboCountry.SelectedValue).ToList()
        cboStateOrProvince.DataSource = states
        If states.Count = 0 Then
            tbProvince.Text = ""
            tbProvince.Visible = True
            cboStateOrProvince.Visible = False
        Else

            ' Only a non-empty remembered code is reselected. Otherwise the list shows with
            ' nothing chosen.
            If code <> String.Empty Then
                Thread.Sleep(50)
                cboStateOrProvince.SelectedValue = code
                cboStateOrProvince.Visible = True
                tbProvince.Visible = False
            Else
                cboStateOrProvince.DisplayMember = "Name"
                cboStateOrProvince.ValueMember = "Code"
                cboStateOrProvince.SelectedItem = Nothing
                cboStateOrProvince.Visible = True
                tbProvince.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts a saved state into whichever control is in use: the combo when it has items, otherwise
    ''' the free-text province box.
    ''' </summary>
    Private Sub SetStateOrProvince(Optional ByVal selectedStateOrProvince As String = "")
        If cboStateOrProvince.Items.Count = 0 Then
            tbProvince.Text = selectedStateOrProvince
            cboStateOrProvince.Visible = False
            tbProvince.Visible = True
        Else
            cboStateOrProvince.SelectedValue = selectedStateOrProvince
            ' A state that isn't in the list leaves no state chosen; Mono would leave the first entry.
            If cboStateOrProvince.SelectedValue <> selectedStateOrProvince Then cboStateOrProvince.SelectedIndex = -1
            cboStateOrProvince.Visible = True
            tbProvince.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the controls from _vm. The payer branch reads shared members through _vm and
    ''' payer-only members through the FilerVm cast. The recipient branch reads everything through
    ''' the RecipientVm cast and also records _businessId for the tax id lookup.
    ''' </summary>
    Private Sub CopyVmToView()
        If _entityType = EntityTypeEnum.Filer Then
            Dim filerVm As ViewModel.FilerVm = TryCast(_vm, ViewModel.FilerVm)
            txtTaxId.text = _vm.TaxIdFormatted
            optEIN.Checked = Not _vm.IsTaxIdSsn
            optSSN.Checked = _vm.IsTaxIdSsn

            txtOfficeLocationCode.Text = _vm.OfficeLocationCode


            ' An empty office location code is shown as "0001", the same default CopyViewToVm
            ' applies to a new record.
            If txtOfficeLocationCode.Text = "" Then
                txtOfficeLocationCode.Text = "0001"
            End If

            txtAddressLine1.Text = _vm.EntityAddress.AddressLine1
            txtAddressLine2.Text = _vm.EntityAddress.AddressLine2


            ' Looks up the saved country code in the standard or ACA table and selects the
            ' returned Code. If no row matches, the selection is cleared and the raw code is shown
            ' as the combo text.
            If Not cboCountry.DataSource Is Nothing Then

                Dim ds As DataSet
                Dim dataBase As String
                'added for aca code
                If _currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.AcaMode Or Me.GetFormType = "ACACompany" Or Me.GetFormType = "ACARecipient" Then
                    Dim countryCode As SQLiteParameter() = New SQLiteParameter(1) {}

                    countryCode(1) = New SQLiteParameter("@CountryCode", _vm.EntityAddress.CountryCode)
                    dataBase = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
                    ds = Utilities.DbUtils.ExecuteSqLiteDataset(dataBase, Utilities.QueryBuilder.GetAcaCountryName, countryCode)
                    If ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                        cboCountry.SelectedValue = ds.Tables(0).Rows(0)("Code").ToString()
                    Else
                        cboCountry.SelectedValue = String.Empty
                        cboCountry.Text = _vm.EntityAddress.CountryCode
                    End If
                Else
                    Dim countryCode As SQLiteParameter() = New SQLiteParameter(1) {}
                    countryCode(1) = New SQLiteParameter("@CountryCode", _vm.EntityAddress.CountryCode)
                    dataBase = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
                    ds = Utilities.DbUtils.ExecuteSqLiteDataset(dataBase, Utilities.QueryBuilder.GetCountryName, countryCode)
                    If ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                        cboCountry.SelectedValue = ds.Tables(0).Rows(0)("Code").ToString()
                    Else
                        cboCountry.SelectedValue = String.Empty
                        cboCountry.Text = _vm.EntityAddress.CountryCode
                    End If
                End If
            End If

            txtCity.text = _vm.EntityAddress.City

            txtPostalCode.Text = _vm.EntityAddress.PostalCode

            txtPhone.Text = _vm.Phone.Number

            txtFilerName1.Text = _vm.EntityName1

            txtFilerName2.Text = _vm.EntityName2

            ' SSN payers cannot have a kind of payer or kind of employer, so both combos are
            ' disabled. The same rule is kept by optTax_CheckedChanged.
            If _vm.IsTaxIdSsn Then
                cboKindOfPayer.Enabled = False
                cboKindOfEmployer.Enabled = False
            Else
                cboKindOfPayer.Enabled = True
                cboKindOfEmployer.Enabled = True
            End If

            ' The state list must be rebuilt for the chosen country before SetStateOrProvince
            ' selects the saved state in it.
            SetListOfStateOrProvince()
            SetStateOrProvince(_vm.EntityAddress.StateOrProvince)
            If filerVm IsNot Nothing Then
                txtContactName.Text = filerVm.ContactPerson
                txtContactEmail.Text = filerVm.ContactEmail
                txtContactNumber.Text = filerVm.Fax
                cboKindOfPayer.Text = filerVm.KindOfPayer
                cboKindOfEmployer.Text = filerVm.KindOfEmployer

                lbRecipientEmail.Visible = False
                txtEmail.Visible = False

                lbAccount.Visible = False
                txtAccount.Visible = False

            End If
            ' A saved value longer than two characters, such as a spelled-out province name,
            ' cannot be a code, so it is shown as combo text.
            If Len(_vm.EntityAddress.StateOrProvince) > 2 Then
                cboStateOrProvince.Text = _vm.EntityAddress.StateOrProvince
            End If
        ElseIf _entityType = EntityTypeEnum.Recipient Then
            Dim recipientVm As ViewModel.RecipientVm = TryCast(_vm, ViewModel.RecipientVm)
            txtTaxId.Text = recipientVm.TaxIdFormatted
            ' In VB, comparing a string with Nothing treats Nothing as "". An empty tax id
            ' therefore falls to the Else branch and defaults to SSN.
            If recipientVm.TaxIdFormatted <> Nothing Then
                optEIN.Checked = Not recipientVm.IsTaxIdSsn
                optSSN.Checked = recipientVm.IsTaxIdSsn
            Else
                optSSN.Checked = True
            End If

            txtOfficeLocationCode.Text = recipientVm.OfficeLocationCode

            If txtOfficeLocationCode.Text = "" Then
                txtOfficeLocationCode.Text = "0001"
            End If

            txtAddressLine1.Text = recipientVm.EntityAddress.AddressLine1
            txtAddressLine2.Text = recipientVm.EntityAddress.AddressLine2

            ' Recipients always use the standard country query, even in ACA mode.
            If Not cboCountry.DataSource Is Nothing Then

                Dim countryCode As SQLiteParameter() = New SQLiteParameter(1) {}
                countryCode(1) = New SQLiteParameter("@CountryCode", _vm.EntityAddress.CountryCode)
                Dim dataBase As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
                Dim ds As DataSet = Utilities.DbUtils.ExecuteSqLiteDataset(dataBase, Utilities.QueryBuilder.GetCountryName, countryCode)
                If ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                    cboCountry.SelectedValue = ds.Tables(0).Rows(0)("Code").ToString()
                Else
                    cboCountry.SelectedValue = String.Empty
                    cboCountry.Text = _vm.EntityAddress.CountryCode
                End If
            End If

            txtCity.Text = recipientVm.EntityAddress.City

            txtPostalCode.Text = recipientVm.EntityAddress.PostalCode

            txtPhone.Text = recipientVm.Phone.Number

            If recipientVm IsNot Nothing Then
                txtRecipientNameFirst.text = recipientVm.PersonNameFirst.Trim
                ' The middle name is shown upper-cased, matching how CopyViewToVm stores it.
                txtRecipientNameMiddle.text = recipientVm.PersonNameMiddle.ToUpper
                txtRecipientNameLast.text = recipientVm.PersonNameLast
                txtRecipientNameSuffix.text = recipientVm.PersonNameSuffix
                SetListOfStateOrProvince()
                SetStateOrProvince(recipientVm.EntityAddress.StateOrProvince)
                txtRecipientNameAlternate.Text = recipientVm.EntityName2
                txtEmail.Text = recipientVm.Email
                txtAccount.Text = recipientVm.ControlId
                ' Scopes the recipient lookup by tax id in optTax_CheckedChanged and
                ' txtTaxId_Leave.
                _businessId = recipientVm.BusinessEntityId
            End If
            If Len(recipientVm.EntityAddress.StateOrProvince) > 2 Then
                cboStateOrProvince.Text = recipientVm.EntityAddress.StateOrProvince
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the controls into _vm before validation and Update. Address lines, city and names go
    ''' through RemoveDupSpaces, and recipient text fields are trimmed.
    ''' </summary>
    Private Sub CopyViewToVm()
        _vm.CheckSave = CheckSave
        _vm.TaxId = txtTaxId.text
        _vm.IsTaxIdSsn = optSSN.Checked
        _vm.IsFormLink = Me.FormLink

        ' Relies on the caption set in the constructor. A new record with a blank code is saved as
        ' "0001".
        If Me.Text.Contains("New") AndAlso txtOfficeLocationCode.text = String.Empty Then
            'user form new no location code by default

            txtOfficeLocationCode.Text = "0001"
        End If
        _vm.OfficeLocationCode = txtOfficeLocationCode.Text

        _vm.EntityAddress.AddressLine1 = Utilities.StringUtil.RemoveDupSpaces(txtAddressLine1.Text)
        _vm.EntityAddress.AddressLine2 = Utilities.StringUtil.RemoveDupSpaces(txtAddressLine2.Text)

        _vm.EntityAddress.CountryCode = cboCountry.SelectedValue

        ' The state comes from the combo when a list is bound, with an empty string if nothing is
        ' selected. Otherwise it comes from the free-text province box.
        If cboStateOrProvince.Items.Count > 0 Then
            _vm.EntityAddress.StateOrProvince = If(cboStateOrProvince.SelectedValue Is Nothing, String.Empty, cboStateOrProvince.SelectedValue)
        Else
            _vm.EntityAddress.StateOrProvince = tbProvince.Text
        End If

        _vm.EntityAddress.City = Utilities.StringUtil.RemoveDupSpaces(txtCity.text)

        _vm.EntityAddress.PostalCode = txtPostalCode.Text

        _vm.Phone.Number = txtPhone.Text
        ' Written for both entity types. For a payer it is overwritten below with the
        ' duplicate-space-free value.
        _vm.ContactPerson = txtContactName.Text
        If _entityType = EntityTypeEnum.Filer Then
            Dim filerVm As ViewModel.FilerVm = TryCast(_vm, ViewModel.FilerVm)
            _vm.EntityName1 = Utilities.StringUtil.RemoveDupSpaces(txtFilerName1.Text)
            _vm.EntityName2 = Utilities.StringUtil.RemoveDupSpaces(txtFilerName2.Text)
            If filerVm IsNot Nothing Then
                filerVm.ContactPerson = Utilities.StringUtil.RemoveDupSpaces(txtContactName.Text)
                filerVm.ContactEmail = txtContactEmail.text
                filerVm.Fax = txtContactNumber.Text
                filerVm.KindOfPayer = cboKindOfPayer.Text
                filerVm.KindOfEmployer = cboKindOfEmployer.Text
                filerVm.OfficeLocationCode = txtOfficeLocationCode.text
            End If
        ElseIf _entityType = EntityTypeEnum.Recipient Then
            Dim recipientVm As ViewModel.RecipientVm = TryCast(_vm, ViewModel.RecipientVm)
            If recipientVm IsNot Nothing Then
                recipientVm.PersonNameFirst = Utilities.StringUtil.RemoveDupSpaces(txtRecipientNameFirst.Text.Trim)
                recipientVm.PersonNameMiddle = txtRecipientNameMiddle.Text.Trim.ToUpper
                recipientVm.PersonNameLast = Utilities.StringUtil.RemoveDupSpaces(txtRecipientNameLast.Text.Trim)
                recipientVm.PersonNameSuffix = txtRecipientNameSuffix.Text.Trim
                ' Built from the raw text boxes. For example, tax id "12-3456789", first name
                ' "Ann", last name "Lee" and an empty alternate name give "12-3456789 Ann Lee "
                ' before Trim removes the trailing space.
                recipientVm.Description = (txtTaxId.Text & " " & txtRecipientNameFirst.Text & " " & txtRecipientNameLast.Text & " " & txtRecipientNameAlternate.Text).Trim
                recipientVm.EntityName2 = Utilities.StringUtil.RemoveDupSpaces(txtRecipientNameAlternate.text.Trim)
                recipientVm.Email = txtEmail.Text.Trim
                recipientVm.ControlId = txtAccount.Text
            End If
        End If

    End Sub

    ''' <summary>
    ''' A US ZIP+4 such as "12345-6789" is 10 characters. Other countries get up to 15. The state
    ''' list is then rebuilt for the new country.
    ''' </summary>
    Private Sub cboCountry_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cboCountry.SelectedValueChanged
        If (cboCountry.Text.ToUpper = "UNITED STATES") Then
            txtPostalCode.MaxLength = 10
        Else
            txtPostalCode.MaxLength = 15
        End If
        SetListOfStateOrProvince()
    End Sub

    ''' <summary>
    ''' Reload 0 tells the caller nothing needs refreshing. Closing a record that is not dirty also
    ''' sets Reload to 0.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        _vm.Reload = 0

        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates and saves _vm. It returns Nothing when it has already shown the messages itself.
    ''' Otherwise it returns the validation messages, or the result of Update when validation
    ''' passed. Message keys take the form "text|tag".
    ''' </summary>
    Function SaveData() As Dictionary(Of String, String)
        Dim ErrorMsg As New Dictionary(Of String, String)

        'Validate Tax Id
        If txtTaxId.text.Length = 11 AndAlso Not ViewModel.ValidationTaxId.IsValidTaxId(txtTaxId.text, optSSN.Checked, False) Then
            ErrorMsg.Add("Validation Tax Id invalid|rfin", "Please enter a valid SSN.   SSN could not be:  First 3-digit: 666.  000-XX-XXXX, XXX-00-XXXX, XXX-XX-0000.  123-45-6789, 219-09-9999, 078-05-1120.   111-11-1111, 222-22-2222, 333-33-3333, etc.")
        End If

        'copy all the view to viewmodel
        CopyViewToVm()

        If _entityType = EntityTypeEnum.Filer Then

            Dim blFilerValid As New ViewModel.RecipientAndFilerValidator
            'Validate the data presented in the form (controls on form)
            ErrorMsg = blFilerValid.PayerValid(_vm, "Filer")

            For Each m In blFilerValid.EmailValid(_vm.ContactEmail) : ErrorMsg(m.Key) = m.Value : Next
        End If
        If _entityType = EntityTypeEnum.Recipient Then
            ' Asks the database how many forms already exist for this recipient. The notes below
            ' are only raised when the W298tcount column is above zero.
            Dim parameters(3) As SQLiteParameter
            parameters(1) = New SQLiteParameter("@RecipientId", _vm.Id)
            Dim dataBase As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
            Dim dsFormcount As DataSet = Utilities.DbUtils.ExecuteSqLiteDataset(dataBase, Utilities.QueryBuilder.GetW298TFormByRecipient, parameters)
            If dsFormcount.Tables(0).Rows.Count > 0 And Integer.Parse(dsFormcount.Tables(0).Rows(0)("W298tcount").ToString) > 0 Then
                ' For W-2, W-2C and ACA contexts, a tax id starting with 9, 000 or 666, or ending
                ' in 00-0000, adds a note about its effect on existing forms.
                If Me.GetFormType = "w2" OrElse Me.GetFormType = "w2c" OrElse Me.GetFormType = "ACA" Then
                    If _vm.TaxId.StartsWith("9") OrElse
                             _vm.TaxId.StartsWith("000") OrElse
                             _vm.TaxId.StartsWith("666") OrElse
                             _vm.TaxId.EndsWith("00-0000") Then
                        ErrorMsg.Add("Validation tax id is ssn|rstate", "NOTE: Changing from using an SSN starts with 9/666/000 may impact forms that may have already been created for this user. Some forms cannot be filed using a recipient with an invalid SSN.")
                    End If
                End If
                If Not _vm.IsTaxIdSsn Then
                    ErrorMsg.Add("Validation tax is ssn|rstate", "NOTE: Changing from using an SSN to an EIN may impact forms that may have already been created for this user. Some forms cannot be filed using a recipient with an EIN.")

                End If
                If Not String.IsNullOrEmpty(_vm.EntityName2) Then
                    ErrorMsg.Add("Validation Tax Id invalid|rfin", "NOTE: Changing from adding Alternate Name may impact forms that may have already been created for this user. Some forms cannot be filed using a recipient with an Alternate Name.")
                End If

                ' Any note is shown here and the save stops with Nothing. Without notes, only the
                ' recipient's email is checked before the general recipient validation.
                If ErrorMsg.Count > 0 Then
                    Dim display As New MessagePresenter(ErrorMsg)
                    display.ShowDialog()
                    Return Nothing
                Else
                    Dim blEmailValid As New ViewModel.RecipientAndFilerValidator
                    ErrorMsg = blEmailValid.EmailValid(_vm.Email)
                    If ErrorMsg.Count > 0 Then
                        Dim display As New MessagePresenter(ErrorMsg)
                        display.ShowDialog()
                        Return Nothing
                    End If
                End If
            End If

            ' Under ACA software the form type is forced to "ACA", so RecipientValid below gets
            ' it.
            If _currMdiHostVm.TaxSoftware.Contains("ACA") Then
                Me.GetFormType = "ACA"
            End If

            Dim blRecipientValid As New ViewModel.RecipientAndFilerValidator
            'Validate the data presented in the form (controls on form)
            'like Account number cannot be empty, etc.
            If Me.GetFormType = "w2" OrElse Me.GetFormType = "w2c" OrElse Me.GetFormType = "ACA" Then
                ErrorMsg = blRecipientValid.RecipientValid(_vm, Me.GetFormType)
            Else
                ErrorMsg = blRecipientValid.RecipientValid(_vm, Nothing)
            End If

        End If

        ' Update runs only when no message was collected, and its own messages become the result.
        If ErrorMsg.Count > 0 Then
            Return ErrorMsg
        Else
            ErrorMsg = _vm.Update()
            Return ErrorMsg
        End If
    End Function

    ''' <summary>
    ''' Saves and closes on success. On failure it shows the messages and leaves the form open with
    ''' Reload 0. Nothing from SaveData means the messages were already shown, so nothing else
    ''' happens.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim ErrorMsg As New Dictionary(Of String, String)

        ErrorMsg = SaveData()
        _vm.Reload = 1
        ' The payer's recipient data is reloaded whatever the outcome, so the caller's lists
        ' reflect any saved changes.
        If _currFilerVm IsNot Nothing Then
            _currFilerVm.GetPayerRecipientData(_currFilerVm.Id)
        End If
        If Not ErrorMsg Is Nothing Then
            If ErrorMsg.Count > 0 Then
                _vm.Reload = 0
                If _currFilerVm IsNot Nothing Then
                    _currFilerVm.GetPayerRecipientData(_currFilerVm.Id)
                End If
                Dim d As New MessagePresenter(ErrorMsg)
                StartPosition = FormStartPosition.CenterParent
                d.ShowDialog()
            Else
                Me.Close()
                ' Set again after Close because closing a record that is not dirty puts Reload
                ' back to 0.
                _vm.Reload = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves, then on success starts a blank entity of the same type in the same window. A new
    ''' recipient is attached to the payer passed in.
    ''' </summary>
    Private Sub btnSaveAndSetNew_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveAndSetNew.Click
        Dim ErrorMsg As New Dictionary(Of String, String)
        ErrorMsg = SaveData()
        If Not ErrorMsg Is Nothing Then
            If ErrorMsg.Count = 0 Then
                If _entityType = EntityTypeEnum.Filer Then
                    _vm = New ViewModel.FilerVm(_currMdiHostVm, 0)

                Else
                    _vm = New ViewModel.RecipientVm(_currMdiHostVm, _currFilerVm, 0)
                End If
                CopyVmToView()
                btnDelete.Enabled = False
            Else
                ' On failure only a payer reloads the recipient data of the payer passed in,
                ' before the messages are shown.
                If _entityType = EntityTypeEnum.Filer AndAlso _currFilerVm IsNot Nothing Then
                    _currFilerVm.GetPayerRecipientData(_currFilerVm.Id)
                End If
                Dim d As New MessagePresenter(ErrorMsg)
                StartPosition = FormStartPosition.CenterParent
                d.ShowDialog()
            End If
        End If
    End Sub

    Private Sub cboCountry_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles cboCountry.TextChanged
        Dim taxId = txtTaxId.text
        If taxId = "" Then
            Return
        End If
    End Sub

#Region "aca changes for close the form"
    ''' <summary>
    ''' State ids belong to a saved payer, so the button stays disabled while the caption says
    ''' "New". Double-click handlers are attached once the controls exist.
    ''' </summary>
    Private Sub frmCompany_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        If Me.Text.Contains("New") Then
            btStateId.Enabled = False

        Else
            btStateId.Enabled = True
        End If

        AddHandlers()

        BringToFront()

    End Sub

    ''' <summary>
    ''' A user close of a record that is not dirty sets Reload to 0. btnSave_Click and
    ''' btnDelete_Click restore their own value after calling Close for this reason.
    ''' </summary>
    Private Sub frmCompany_FormClosing(eventSender As System.Object, eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim cancel As Boolean = eventArgs.Cancel
        Select Case eventArgs.CloseReason  'check to see why we're closing this form
            Case System.Windows.Forms.CloseReason.UserClosing
                If _vm.IsDirty = True Then
                    cancel = True
                    Exit Sub
                Else
                    cancel = False
                    _vm.Reload = 0
                    Exit Sub
                End If
            Case System.Windows.Forms.CloseReason.ApplicationExitCall
                cancel = False
                Exit Sub
            Case Else
                cancel = False
                Exit Sub
        End Select

        If cancel = False Then
            _vm.CancelEdit()
        End If

        eventArgs.Cancel = cancel

    End Sub

#End Region

    ''' <summary>
    ''' An SSN payer cannot have a kind of employer, so any choice is cleared and the combo
    ''' disabled.
    ''' </summary>
    Private Sub cboKindOfEmployer_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboKindOfEmployer.SelectedIndexChanged
        If (optSSN.Checked) Then
            cboKindOfEmployer.Text = ""
            cboKindOfEmployer.Enabled = False
        Else
            cboKindOfEmployer.Enabled = True
        End If

        Dim taxId = txtTaxId.text
        If taxId = "" Then
            Return
        End If
    End Sub

    ''' <summary>
    ''' Nothing happens while the tax id is empty. Otherwise an SSN clears and disables the kind of
    ''' payer.
    ''' </summary>
    Private Sub cboKindOfPayer_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboKindOfPayer.SelectedIndexChanged
        Dim taxId = txtTaxId.text()
        If taxId = "" Then
            Return
        End If

        If (optSSN.Checked) Then
            cboKindOfPayer.Text = ""
            cboKindOfPayer.Enabled = False
        Else
            cboKindOfPayer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reformats the tax id for the new SSN/EIN choice. For EIN it enables the kind combos only
    ''' when they are visible; for SSN it clears and disables them. For a new recipient with a tax
    ''' id it prefills the form from an existing recipient with the same encrypted tax id.
    ''' </summary>
    Private Sub optTax_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optEIN.CheckedChanged, optSSN.CheckedChanged
        txtTaxId.Text = Utilities.StringUtil.GetFormattedTaxId(txtTaxId.Text, optSSN.Checked)

        If (Not optSSN.Checked()) Then
            If (cboKindOfPayer.Visible = True) Then
                cboKindOfPayer.Enabled = True
                cboKindOfEmployer.Enabled = True
            End If
        Else
            cboKindOfPayer.Enabled = False
            cboKindOfEmployer.Enabled = False
            cboKindOfPayer.Text = String.Empty
            cboKindOfEmployer.Text = String.Empty
        End If

        ' "000-00-0000" is never looked up, so a placeholder tax id cannot prefill another
        ' recipient's data.
        If (txtTaxId.text <> "000-00-0000") Then
            If _entityType = EntityTypeEnum.Recipient Then
                If txtTaxId.Text() <> String.Empty AndAlso Me.Text.Contains("New") Then
                    _currentRecipientVm = New ViewModel.RecipientVm
                    ' The lookup passes the encrypted tax id and _businessId. Only the first
                    ' returned row is used.
                    Dim recipientByTaxId As DataTable = _currentRecipientVm.GetRecipientByTaxId(Utilities.DataEncryption.Encrypt(txtTaxId.Text), _businessId)
                    If recipientByTaxId.Rows.Count > 0 Then
                        txtRecipientNameFirst.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("PersNameFirst").ToString), "", recipientByTaxId.Rows(0)("PersNameFirst"))
                        txtRecipientNameMiddle.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("PersNameMiddle").ToString), "", recipientByTaxId.Rows(0)("PersNameMiddle"))
                        txtRecipientNameLast.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("PersNameLast").ToString), "", recipientByTaxId.Rows(0)("PersNameLast"))
                        txtRecipientNameSuffix.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("PersNameSuffix").ToString), "", recipientByTaxId.Rows(0)("PersNameSuffix"))
                        txtRecipientNameAlternate.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("EntityName2").ToString), "", recipientByTaxId.Rows(0)("EntityName2"))

                        txtAddressLine1.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("AddressStreetLine1").ToString), "", recipientByTaxId.Rows(0)("AddressStreetLine1"))
                        txtAddressLine2.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("AddressStreetLine2").ToString), "", recipientByTaxId.Rows(0)("AddressStreetLine2"))

                        ' Setting the country raises SelectedValueChanged, which rebuilds the
                        ' state list before the state is applied below.
                        cboCountry.SelectedValue = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("AddressCountryCode").ToString), "", recipientByTaxId.Rows(0)("AddressCountryCode"))
                        If cboCountry.SelectedValue <> "US" Then
                            cboStateOrProvince.DisplayMember = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("AddressStateOrProvince").ToString), "", recipientByTaxId.Rows(0)("AddressStateOrProvince"))
                        Else
                            cboStateOrProvince.SelectedValue = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("AddressStateOrProvince").ToString), "", recipientByTaxId.Rows(0)("AddressStateOrProvince"))
                        End If
                        txtCity.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("AddressCity").ToString), "", recipientByTaxId.Rows(0)("AddressCity"))
                        txtPostalCode.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("AddressPostalCode").ToString), "", recipientByTaxId.Rows(0)("AddressPostalCode"))
                        txtPhone.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("Phone").ToString), "", recipientByTaxId.Rows(0)("Phone"))

                        txtEmail.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("Email").ToString), "", recipientByTaxId.Rows(0)("Email"))
                        ' The account field is cleared so the prefilled recipient does not reuse
                        ' another record's account value.
                        txtAccount.Text = String.Empty
                    End If
                End If


            End If
        End If

    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        ' The confirmation warns that deleting a payer removes all its payees and forms, and that
        ' deleting a recipient removes its forms.
        Dim entityName As Object = If(_entityType = EntityTypeEnum.Filer, "Do you want to Delete this payer?" & Chr(13) & Chr(10) & "This action will delete ALL its payees' information as well as ALL tax forms.",
                            "Do you want to Delete this Recipient?" & Chr(13) & Chr(10) & "This action will also delete ALL tax forms for this recipient.")
        If MsgBox(entityName, MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Delete?") = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor
            _vm.Delete()
            _vm.Reload = 1
            Cursor = Cursors.Default
        End If

        ' This runs whatever the answer, so choosing No also closes the window. Closing resets
        ' Reload on a clean record, so the value set above is put back.
        Dim reload As Integer = _vm.Reload
        Me.Close()
        _vm.Reload = reload
    End Sub

    ''' <summary>
    ''' Formats the tax id and checks it without blocking focus. "Applied For" and blank values are
    ''' skipped. An SSN must be 11 characters, for example "123-45-6789", and an EIN 10, for example
    ''' "12-3456789". A recipient is then prefilled from a matching tax id, for new and existing
    ''' records alike.
    ''' </summary>
    Private Sub txtTaxId_Leave(sender As System.Object, e As System.EventArgs) Handles txtTaxId.Leave
        txtTaxId.text = Utilities.StringUtil.GetFormattedTaxId(txtTaxId.text, optSSN.Checked)
        If txtTaxId.text = "Applied For" Then
        ElseIf txtTaxId.text.Trim = String.Empty Then

        Else
            If optSSN.Checked Then
                If txtTaxId.Text.Length = 11 Then
                    If Not ViewModel.ValidationTaxId.IsValidTaxId(txtTaxId.Text, optSSN.Checked, False) Then
                        MsgBox("Invalid TIN." & vbCrLf &
                               "-SSN could not be:" & vbCrLf &
                               "*First 3-digit: 666. " & vbCrLf &
                               "*000-XX-XXXX, XXX-00-XXXX, XXX-XX-0000." & vbCrLf &
                               "*123-45-6789, 219-09-9999, 078-05-1120." & vbCrLf &
                               "*111-11-1111, 222-22-2222, 333-33-3333, etc.", MsgBoxStyle.Exclamation, "Error")
                    End If
                ElseIf txtTaxId.Text.Length <> 11 Then
                    MsgBox("Invalid TIN.", MsgBoxStyle.Exclamation, "Error")
                End If
            End If

            If optSSN.Checked = False Then
                If txtTaxId.Text.Length = 10 Then
                    Dim onlySsn As Boolean = False
                    If Not ViewModel.ValidationTaxId.IsValidTaxId(txtTaxId.Text, onlySsn, False) Then
                        MsgBox("Invalid EIN.", MsgBoxStyle.Exclamation, "Error")
                    End If
                Else
                    MsgBox("Invalid EIN.", MsgBoxStyle.Exclamation, "Error")
                End If
            End If
            ' The lookup runs even after an invalid-format message has been shown, as long as the
            ' value is not the all-zero placeholder.
            If (txtTaxId.text <> "000-00-0000" AndAlso _entityType = EntityTypeEnum.Recipient) Then
                _currentRecipientVm = New ViewModel.RecipientVm
                Dim recipientByTaxId As DataTable = _currentRecipientVm.GetRecipientByTaxId(Utilities.DataEncryption.Encrypt(txtTaxId.Text), _businessId)
                If recipientByTaxId.Rows.Count > 0 Then

                    txtRecipientNameFirst.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("PersNameFirst").ToString), "", recipientByTaxId.Rows(0)("PersNameFirst"))
                    txtRecipientNameMiddle.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("PersNameMiddle").ToString), "", recipientByTaxId.Rows(0)("PersNameMiddle"))
                    txtRecipientNameLast.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("PersNameLast").ToString), "", recipientByTaxId.Rows(0)("PersNameLast"))
                    txtRecipientNameSuffix.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("PersNameSuffix").ToString), "", recipientByTaxId.Rows(0)("PersNameSuffix"))

                    txtRecipientNameAlternate.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("EntityName2").ToString), "", recipientByTaxId.Rows(0)("EntityName2"))

                    txtAddressLine1.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("AddressStreetLine1").ToString), "", recipientByTaxId.Rows(0)("AddressStreetLine1"))
                    txtAddressLine2.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("AddressStreetLine2").ToString), "", recipientByTaxId.Rows(0)("AddressStreetLine2"))

                    cboCountry.SelectedValue = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("AddressCountryCode").ToString), "", recipientByTaxId.Rows(0)("AddressCountryCode"))
                    If cboCountry.SelectedValue <> "US" Then
                        cboStateOrProvince.DisplayMember = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("AddressStateOrProvince").ToString), "", recipientByTaxId.Rows(0)("AddressStateOrProvince"))
                    Else
                        cboStateOrProvince.SelectedValue = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("AddressStateOrProvince").ToString), "", recipientByTaxId.Rows(0)("AddressStateOrProvince"))
                    End If
                    txtCity.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("AddressCity").ToString), "", recipientByTaxId.Rows(0)("AddressCity"))
                    txtPostalCode.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("AddressPostalCode").ToString), "", recipientByTaxId.Rows(0)("AddressPostalCode"))
                    txtPhone.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("Phone").ToString), "", recipientByTaxId.Rows(0)("Phone"))

                    txtEmail.Text = IIf(String.IsNullOrEmpty(recipientByTaxId.Rows(0)("Email").ToString), "", recipientByTaxId.Rows(0)("Email"))
                    txtAccount.Text = String.Empty

                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Attaches the select-all double-click handler to text boxes on the form and up to two levels
    ''' of nested containers. Text boxes nested deeper than that are not reached.
    ''' </summary>
    Private Sub AddHandlers()

        For Each top As Control In Me.Controls
            If TypeOf top Is TextBox Then
                AddHandler CType(top, TextBox).DoubleClick, AddressOf txt_DoubleClick
            End If
            If top.HasChildren Then
                For Each prev As Control In top.Controls
                    If TypeOf prev Is TextBox Then
                        AddHandler CType(prev, TextBox).DoubleClick, AddressOf txt_DoubleClick
                    End If
                    If prev.HasChildren Then
                        For Each ctl As Control In prev.Controls
                            If TypeOf ctl Is TextBox Then
                                AddHandler CType(ctl, TextBox).DoubleClick, AddressOf txt_DoubleClick
                            End If
                        Next
                    End If
                Next
            End If
        Next

    End Sub
    Private Sub txt_DoubleClick(sender As Object, e As EventArgs)
        Dim textBox = TryCast(sender, TextBox)
        If textBox Is Nothing Then
            Return
        End If
        textBox.SelectAll()
    End Sub
    ''' <summary>
    ''' A new FilerVm is created only for its autocomplete helper, which receives the combo and the
    ''' key event.
    ''' </summary>
    Private Sub cboCountry_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cboCountry.KeyUp
        Dim autoCompleteVm As New ViewModel.FilerVm()
        autoCompleteVm.AutoCompleteCombo_KeyUp(cboCountry, e)
    End Sub
    Private Sub cboCountry_Leave(sender As System.Object, e As System.EventArgs) Handles cboCountry.Leave
        Dim autoCompleteVm As New ViewModel.FilerVm()
        ' Leaving the country combo empty puts "UNITED STATES" back before autocomplete resolves
        ' the text. The state list is then rebuilt for the result.
        If cboCountry.Text = String.Empty Then
            cboCountry.Text = "UNITED STATES"
        End If
        autoCompleteVm.AutoCompleteCombo_Leave(cboCountry)
        SetListOfStateOrProvince()
    End Sub

    Private Sub cboStateOrProvince_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cboStateOrProvince.KeyUp
        Dim autoCompleteVm As New ViewModel.FilerVm()
        autoCompleteVm.AutoCompleteCombo_KeyUp(cboStateOrProvince, e)
    End Sub
    Private Sub cboStateOrProvince_Leave(sender As System.Object, e As System.EventArgs) Handles cboStateOrProvince.Leave
        Dim autoCompleteVm As New ViewModel.FilerVm()

        autoCompleteVm.AutoCompleteCombo_Leave(cboStateOrProvince)
    End Sub

    ''' <summary>
    ''' Selects the whole country text on entry so typing replaces it.
    ''' </summary>
    Private Sub cboCountry_Enter(sender As Object, e As EventArgs) Handles cboCountry.Enter
        cboCountry.SelectionStart = 0
        cboCountry.SelectionLength = cboCountry.Text.Length
    End Sub

    ''' <summary>
    ''' Formats the phone number as it is typed, skipped after Backspace. Typing 5551234567 gives
    ''' "(5", then "(555) " at length 4, then "(555) 123-" at length 9, ending as "(555) 123-4567".
    ''' The late-bound sender.text relies on sender being a TextBox.
    ''' </summary>
    Private Sub txtPhone_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPhone.TextChanged
        If _changeCode = Keys.Back Or String.IsNullOrEmpty(sender.text) Then
        Else
            If ((sender.text.Length = 1) And (sender.text.StartsWith("(") = False)) Then
                sender.text = "(" + sender.text
                sender.SelectionStart = Len(sender.Text)
            End If
            If sender.text.Length = 4 And Len(sender.Text) - Len(Replace(sender.text, ")", "")) = 0 Then
                sender.text = sender.text + ") "
                sender.SelectionStart = Len(sender.Text)
            End If

            If sender.text.Length = 9 And Len(sender.Text) - Len(Replace(sender.text, "-", "")) = 0 Then
                sender.text = sender.text + "-"
                sender.SelectionStart = Len(sender.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records the key for both fields before their KeyPress or TextChanged handlers read it.
    ''' </summary>
    Private Sub txtPhone_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPhone.KeyDown, txtPostalCode.KeyDown
        _changeCode = e.KeyCode
    End Sub
    ''' <summary>
    ''' For a US address, only digits, Backspace and "." (character 46) are kept. When five
    ''' characters and no dash are present, a dash is appended and the caret moved to the end. For
    ''' example, typing 6 after "12345" gives "12345-6".
    ''' </summary>
    Private Sub IrsFormFilerChange_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPostalCode.KeyPress

        'Only numbers + "-" are allowed.

        If _changeCode <> Keys.Back Then
            If _entityType = EntityTypeEnum.Fw2Recipient OrElse cboCountry.Text.ToUpper = "UNITED STATES" Then
                If (Not Char.IsNumber(e.KeyChar)) AndAlso (e.KeyChar <> ChrW(Keys.Back)) AndAlso (e.KeyChar <> ChrW(Keys.Delete)) AndAlso (e.KeyChar <> "."c) Then
                    e.Handled = True
                End If

                'Automatically add a "-" in the zip code if USA.
                If (sender.text.Length = 5 And Len(sender.Text) - Len(Replace(sender.text, "-", "")) = 0) AndAlso e.KeyChar <> ChrW(Keys.Back) AndAlso (e.KeyChar <> ChrW(Keys.Delete)) AndAlso (e.KeyChar <> "."c) Then
                    sender.text = sender.text + "-"
                    sender.SelectionStart = Len(sender.Text)
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Checks the SSN again when the option loses focus, this time passing FormLink to
    ''' IsValidTaxId. The message also lists first digits 900-999.
    ''' </summary>
    Private Sub optSSN_Leave(sender As System.Object, e As System.EventArgs) Handles optSSN.Leave
        If txtTaxId.Text.Length = 11 AndAlso Not ViewModel.ValidationTaxId.IsValidTaxId(txtTaxId.Text, optSSN.Checked, FormLink) Then
            MsgBox("Please enter a valid SSN." & vbCrLf &
                  "-SSN could not be:" & vbCrLf &
                  "*First 3-digit:666. " & vbCrLf &
                  "*000-XX-XXXX,XXX-00-XXXX,XXX-XX-0000." & vbCrLf &
                  "*First 3-digit 900-999." & vbCrLf &
                  "*123-45-6789,219-09-9999,078-05-1120." & vbCrLf &
                  "*111-11-1111,222-22-2222,333-33-3333,etc", MsgBoxStyle.Exclamation, "Error")
        End If


    End Sub

    ''' <summary>
    ''' Chooses the help file by software version: AcaMode uses HelpFileAca, TfpMode uses Helpfile,
    ''' and any other mode uses HelpfileTfp. It then opens the payer or recipient topic from the
    ''' application's directory.
    ''' </summary>
    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        Dim fileName As String
        If _currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.AcaMode Then
            fileName = _currMdiHostVm.HelpFileAca
        ElseIf _currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.TfpMode Then
            fileName = _currMdiHostVm.Helpfile
        Else
            fileName = _currMdiHostVm.HelpfileTfp
        End If
        If _entityType = EntityTypeEnum.Filer Then
            Windows.Forms.Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\" & fileName, HelpNavigator.Topic, _currMdiHostVm.PayerHelpTopic)
        Else
            Windows.Forms.Help.ShowHelp(Me, My.Application.Info.DirectoryPath & "\" & fileName, HelpNavigator.Topic, _currMdiHostVm.RecipientHelpTopic)
        End If

    End Sub

    ''' <summary>
    ''' Not wired with Handles; cboCountry_Click attaches it on each click. For an ACA payer it
    ''' checks the chosen country against the ACA country table and warns if there is no match.
    ''' GetIfMsgbox limits the check to once per click.
    ''' </summary>
    Private Sub cboCountry_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
        If _currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.AcaMode Or Me.GetFormType = "ACACompany" Or Me.GetFormType = "ACARecipient" Then
            If _entityType = EntityTypeEnum.Filer Then
                If GetIfMsgbox = 0 Then
                    Dim countryCode As SQLiteParameter() = New SQLiteParameter(1) {}
                    countryCode(1) = New SQLiteParameter("@CountryCode", cboCountry.SelectedValue.ToString)
                    Dim dataBase As String = ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString
                    Dim ds As DataSet = Utilities.DbUtils.ExecuteSqLiteDataset(dataBase, Utilities.QueryBuilder.GetAcaSelfCountryName, countryCode)
                    If ds.Tables(0) Is Nothing OrElse ds.Tables(0).Rows.Count <= 0 Then
                        MsgBox("ACA Forms can not be filed with this country.", MsgBoxStyle.Information, "ACA Forms")
                    End If
                    GetIfMsgbox = 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' In ACA contexts the codes AS, GU, MP, PR and VI are refused with a message, and the state
    ''' selection is cleared.
    ''' </summary>
    Private Sub cboStateOrProvince_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboStateOrProvince.SelectedIndexChanged
        If _currMdiHostVm.SoftwareVersion = Enums.ApplicationPermissionEnum.AcaMode Or Me.GetFormType = "ACACompany" Or Me.GetFormType = "ACARecipient" Then
            If Me.cboStateOrProvince.SelectedValue IsNot Nothing AndAlso (Me.cboStateOrProvince.SelectedValue.ToString = "AS" Or Me.cboStateOrProvince.SelectedValue.ToString = "GU" Or Me.cboStateOrProvince.SelectedValue.ToString = "MP" Or Me.cboStateOrProvince.SelectedValue.ToString = "PR" Or Me.cboStateOrProvince.SelectedValue.ToString = "VI") Then
                MsgBox("ACA Forms cannot be filed with these states: AS, GU, MP, PR and VI.", MsgBoxStyle.Information, "Payer Data")
                cboStateOrProvince.SelectedIndex = 0
                cboStateOrProvince.SelectedValue = ""
                cboStateOrProvince.Text = String.Empty
                Return
            End If
        End If
    End Sub
    Private Sub cboCountry_Click(sender As System.Object, e As System.EventArgs) Handles cboCountry.Click
        GetIfMsgbox = 0
        AddHandler cboCountry.SelectedIndexChanged, AddressOf cboCountry_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Opens the state id dialog for the payer passed in, and only when the caption says "Edit".
    ''' The dialog is disposed after it closes.
    ''' </summary>
    Private Sub btStateId_Click(sender As Object, e As EventArgs) Handles btStateId.Click
        If Me.Text.Contains("Edit") Then
            Dim fiForm As New StateId(_currFilerVm.Id)
            fiForm.ShowDialog(Me)
            fiForm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' TextChanged also fires when CopyVmToView fills these boxes with changed text, so loading a
    ''' record can already set Reload to 1.
    ''' </summary>
    Private Sub txtFilerName1_TextChanged(sender As Object, e As EventArgs) Handles txtFilerName1.TextChanged
        _vm.Reload = 1
    End Sub

    Private Sub txtFilerName2_TextChanged(sender As Object, e As EventArgs) Handles txtFilerName2.TextChanged
        _vm.Reload = 1
    End Sub

    Private Sub txtOfficeLocationCode_TextChanged(sender As Object, e As EventArgs) Handles txtOfficeLocationCode.TextChanged
        _vm.Reload = 1
    End Sub

    ''' <summary>
    ''' Widens the drop-down to the widest item string, measured with the combo's own font. The
    ''' width is left unchanged when the list has no items.
    ''' </summary>
    Private Sub cboStateOrProvince_DropDown(sender As Object, e As EventArgs) Handles cboStateOrProvince.DropDown
        ' Create a graphics object to measure the text's width.
        Dim gr As Graphics = DirectCast(sender, ComboBox).CreateGraphics()
        Dim max_width As Single = 0
        For i As Integer = 0 To DirectCast(sender, ComboBox).Items.Count - 1
            ' Measure this item.
            Dim sz As SizeF = gr.MeasureString(DirectCast(sender, ComboBox).Items(i).ToString(), DirectCast(sender, ComboBox).Font)

            ' See if it's wider than the others.
            If sz.Width > max_width Then _
                max_width = sz.Width
        Next i

        ' Display the width.
        If max_width > 0 Then
            DirectCast(sender, ComboBox).DropDownWidth = CInt(max_width)
        End If
    End Sub
#Region "ACA Code"
    ''' <summary>
    ''' Set from the recipient view model in CopyVmToView and used to scope the tax id lookup. It
    ''' stays 0 for payers.
    ''' </summary>
    Dim _businessId As Integer = 0
#End Region
End Class
