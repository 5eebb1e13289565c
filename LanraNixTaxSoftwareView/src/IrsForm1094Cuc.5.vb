' Loads one filer's saved records into this user control's fields. FillData first copies the first
' row of BaseIrsFormVm.DtFiler into Vm.CurrRecipientVm.ParentFilerVm and mirrors those values onto
' the filer controls. It then binds the country list from a SQLite query. Next it reads the first
' row that Vm.RetrieveTaxData returns for the same filer id and spreads its columns over the
' provider, contact, monthly and member-list controls. The country list has to be bound before the
' provider postal value is read, because that value can change the selected country.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.UpdateCheck
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1094Cuc
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Expects filerId to be an integer written as text, because CInt converts it for the filer id
    ''' and text such as "abc" throws. When DtFiler is empty the filer section is skipped, but the
    ''' tax section still runs, since it depends only on RetrieveTaxData returning rows. Every
    ''' column named below must exist in its table, because an unknown column name throws rather
    ''' than leaving a field blank.
    ''' </summary>
    Private Sub FillData(filerId As String)
        ' A new RecipientVm is created only when none is set, so the ParentFilerVm assignments
        ' below have an object to write into. An existing recipient is reused, and its filer data
        ' is overwritten.
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm()
        End If
        ' Only the first filer row is used, and any further rows in DtFiler are ignored.
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then

            ' The parent filer is created only when missing, so an existing FilerVm keeps its
            ' other properties and has just the fields below replaced.
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(filerId)
            ' The TaxId column is stored encrypted. It is decrypted before being kept on the view
            ' model, so FEIN shows the plain value.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = Utilities.DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString)
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityName2 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName2").ToString()
            ' The two name parts are joined with one space. When EntityName2 is empty the text
            ' keeps that trailing space, so "Acme" and "" give "Acme ".
            FName.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityName1 & " " & Vm.CurrRecipientVm.ParentFilerVm.EntityName2
            FEIN.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            FStreet1.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine1
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            FStreet2.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            FCity.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.City
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            ' The state box shows whatever GetStateName returns for the stored code, not the code
            ' itself.
            FState.Text = Vm.GetStateName(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince)
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            ' FPostal joins the country text from GetCountry and the postal code with a comma and
            ' a space. For example, a country text X and postal code 12345 give "X, 12345".
            FPostal.Text = Vm.GetCountry(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.CountryCode.ToString) & ", " & Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.PostalCode.ToString
            ' The total is read from the first row of the table that Get1095CTotalNumber returns
            ' for this filer. That table must contain a row with a CountTotal column, or this line
            ' throws.
            TotalFormCount.Text = Vm.Get1095CTotalNumber(filerId).Rows(0)("CountTotal").ToString()
            ' When the stored state is empty, the display is set to that empty value. This
            ' replaces whatever GetStateName produced above, so FState ends up blank.
            If String.IsNullOrEmpty(Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince) Then
                FState.Text = Vm.CurrRecipientVm.ParentFilerVm.EntityAddress.StateOrProvince
            End If
            ' A PhoneNumberVm is created only when none exists, so Number can be assigned without
            ' a null reference.
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            FPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            ' ContactPerson is stored on the view model only, and no control is filled from it in
            ' this method.
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()

            ' The country list is queried again on every call, using the TaxSoftwareConnection
            ' entry from the application configuration.
            Dim connectionString = System.Configuration.ConfigurationManager.ConnectionStrings("TaxSoftwareConnection").ToString()
            Dim oData As DataSet = Utilities.DbUtils.ExecuteSqLiteDataset(connectionString, Utilities.QueryBuilder.GetAcaCountryCode)
            ' The combo is bound only when the query returns rows. DisplayMember and ValueMember
            ' are set before DataSource, so the binding shows Name and uses Code as the selected
            ' value.
            If oData.Tables(0) IsNot Nothing AndAlso oData.Tables(0).Rows.Count > 0 Then
                cboCountry.DisplayMember = "Name"
                cboCountry.ValueMember = "Code"
                cboCountry.DataSource = oData.Tables(0)
                ' US is the default selection, and the provider postal value read later can
                ' replace it with another code. Selecting by value needs the bound list, which is
                ' why this binding comes before the tax section.
                cboCountry.SelectedValue = "US"

            End If
        End If

        ' This runs whether or not a filer row was found. RetrieveTaxData is called again for
        ' every field below, and only its first row is ever read.
        If Vm.RetrieveTaxData(filerId).Rows.Count > 0 Then
            ' IsCorrected is the only box set both ways, so its state always matches the stored
            ' flag. The test compares against the exact, case-sensitive text "True".
            If Vm.RetrieveTaxData(filerId).Rows(0)("IsCorrected").ToString() = "True" Then
                IsCorrected.Checked = True
            Else
                IsCorrected.Checked = False
            End If
            ' The record id is taken from BaseIrsFormVm.DtTax, not from the RetrieveTaxData
            ' result. DtTax must therefore already hold a first row whose Id converts to an
            ' integer when this runs.
            Vm.Id = Convert.ToInt32(BaseIrsFormVm.DtTax.Rows(0)("Id").ToString())
            ' Contact and provider text is trimmed, so stored values padded with spaces appear
            ' without leading or trailing blanks.
            FContactFirstName.Text = Vm.RetrieveTaxData(filerId).Rows(0)("FilerContactFirstName").ToString().Trim()
            FContactMI.Text = Vm.RetrieveTaxData(filerId).Rows(0)("FilerContactMI").ToString().Trim()
            FContactLastName.Text = Vm.RetrieveTaxData(filerId).Rows(0)("FilerContactLastName").ToString().Trim()
            FContactSuffix.Text = Vm.RetrieveTaxData(filerId).Rows(0)("FilerContactSuffix").ToString().Trim()
            PName.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderName").ToString().Trim()
            PEIN.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderEin").ToString().Trim()
            PStreet.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderStreet").ToString().Trim()
            PCity.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderCity").ToString().Trim()
            PState.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderState").ToString().Trim()
            PContactFirstName.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderContactFirstName").ToString().Trim()
            PContactMI.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderContactMI").ToString().Trim()
            PContactLastName.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderContactLastName").ToString().Trim()
            PContactSuffix.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderContactSuffix").ToString().Trim()
            ' postalParts is sized here, but the array that Split returns replaces it whenever a
            ' pipe is found.
            Dim postalParts(2) As String
            ' A provider postal value containing a pipe carries the country code first and the
            ' postal code second. For example, "CA|K1A 0B1" puts "K1A 0B1" in PPostal and selects
            ' "CA" in the country list, and any text after a second pipe is dropped. Without a
            ' pipe, the whole value is the postal code and the country stays as selected earlier.
            If BaseIrsFormVm.DtTax.Rows(0)("ProviderPostal").ToString().Contains("|") Then
                postalParts = Split(BaseIrsFormVm.DtTax.Rows(0)("ProviderPostal").ToString(), "|")
                PPostal.Text = postalParts(1).Trim()
                cboCountry.SelectedValue = postalParts(0).Trim()
            Else
                PPostal.Text = BaseIrsFormVm.DtTax.Rows(0)("ProviderPostal").ToString().Trim()
            End If
            PPhone.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ProviderPhone").ToString().Trim()
            ' The ALE total is copied as trimmed text with no numeric check.
            TotalALE.Text = Vm.RetrieveTaxData(filerId).Rows(0)("TotalFormForALE").ToString().Trim()
            ' From here on, every flag except IsCorrected only ever checks a box and never clears
            ' one. A box checked before this call therefore stays checked when the stored value is
            ' "False" or empty.
            If Vm.RetrieveTaxData(filerId).Rows(0)("IsAuthoritative").ToString() = "True" Then
                IsAuthoritative.Checked = True
            End If
            ' The group-member flag drives a Yes/No pair of controls. "True" checks Yes, "False"
            ' checks No, and an empty or other value touches neither.
            If Vm.RetrieveTaxData(filerId).Rows(0)("IsMemberALEgroup").ToString() = "True" Then
                IsALEYes.Checked = True
            End If
            If Vm.RetrieveTaxData(filerId).Rows(0)("IsMemberALEgroup").ToString() = "False" Then
                IsALENo.Checked = True
            End If
            If Vm.RetrieveTaxData(filerId).Rows(0)("IsQualifyingOffer").ToString() = "True" Then
                IsQualifying.Checked = True
            End If
            ' Like the flags around it, this one is matched against the exact text "True", so
            ' "true" or "1" leaves the box unchanged.
            If Vm.RetrieveTaxData(filerId).Rows(0)("IsReserved").ToString() = "True" Then
                IsReserved.Checked = True
            End If
            If Vm.RetrieveTaxData(filerId).Rows(0)("IsSection4980h").ToString() = "True" Then
                Is4980h.Checked = True
            End If
            ' Unlike the flags above, this one goes through CBool, so the column must hold text
            ' that converts to a Boolean; an empty value leaves the box as it already was.
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("Is98percent").ToString()) AndAlso CBool(Vm.RetrieveTaxData(filerId).Rows(0)("Is98percent").ToString()) Then
                Is98percent.Checked = True
            End If
            ' The contact title is copied as trimmed text and is not validated.
            ContactTitle.Text = Vm.RetrieveTaxData(filerId).Rows(0)("ContactTitle").ToString().Trim()

            ' For the all-months row, Yes is chosen only for "True", and any other non-empty value
            ' picks No. An empty value leaves both controls untouched.
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3AllMonthsEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3AllMonthsEssentialOffer").ToString() = "True" Then
                    AllEssentialOfferYes.Checked = True
                Else
                    AllEssentialOfferNo.Checked = True
                End If
            End If
            ' The single months reverse that test: No is chosen only for "False", and any other
            ' non-empty value picks Yes. For example, a stored "1" gives Yes for January but No
            ' for the all-months row above.
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3JanEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3JanEssentialOffer").ToString() = "False" Then
                    JanEssentialOfferNo.Checked = True
                Else
                    JanEssentialOfferYes.Checked = True
                End If
            End If
            ' February follows the January rule: an empty value changes nothing, "False" picks No,
            ' and anything else picks Yes.
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3FebEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3FebEssentialOffer").ToString() = "False" Then
                    FebEssentialOfferNo.Checked = True
                Else
                    FebEssentialOfferYes.Checked = True
                End If
            End If
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3MarEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3MarEssentialOffer").ToString() = "False" Then
                    MarEssentialOfferNo.Checked = True
                Else
                    MarEssentialOfferYes.Checked = True
                End If
            End If
            ' The April columns spell out the month as April, while the controls use Apr. Renaming
            ' either side means keeping this mapping in step.
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3AprilEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3AprilEssentialOffer").ToString() = "False" Then
                    AprEssentialOfferNo.Checked = True
                Else
                    AprEssentialOfferYes.Checked = True
                End If
            End If
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3MayEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3MayEssentialOffer").ToString() = "False" Then
                    MayEssentialOfferNo.Checked = True
                Else
                    MayEssentialOfferYes.Checked = True
                End If
            End If
            ' June and July use full month names in both column and control names, unlike the
            ' three-letter months around them.
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3JuneEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3JuneEssentialOffer").ToString() = "False" Then
                    JuneEssentialOfferNo.Checked = True
                Else
                    JuneEssentialOfferYes.Checked = True
                End If
            End If
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3JulyEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3JulyEssentialOffer").ToString() = "False" Then
                    JulyEssentialOfferNo.Checked = True
                Else
                    JulyEssentialOfferYes.Checked = True
                End If
            End If
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3AugEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3AugEssentialOffer").ToString() = "False" Then
                    AugEssentialOfferNo.Checked = True
                Else
                    AugEssentialOfferYes.Checked = True
                End If
            End If
            ' September through December keep the same rule, where only the exact text "False"
            ' selects the No control.
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3SepEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3SepEssentialOffer").ToString() = "False" Then
                    SepEssentialOfferNo.Checked = True
                Else
                    SepEssentialOfferYes.Checked = True
                End If
            End If
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3OctEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3OctEssentialOffer").ToString() = "False" Then
                    OctEssentialOfferNo.Checked = True
                Else
                    OctEssentialOfferYes.Checked = True
                End If
            End If
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3NovEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3NovEssentialOffer").ToString() = "False" Then
                    NovEssentialOfferNo.Checked = True
                Else
                    NovEssentialOfferYes.Checked = True
                End If
            End If
            If Not String.IsNullOrEmpty(Vm.RetrieveTaxData(filerId).Rows(0)("P3DecEssentialOffer").ToString()) Then
                If Vm.RetrieveTaxData(filerId).Rows(0)("P3DecEssentialOffer").ToString() = "False" Then
                    DecEssentialOfferNo.Checked = True
                Else
                    DecEssentialOfferYes.Checked = True
                End If
            End If

            ' Counts are copied as trimmed text without any numeric check, so whatever the column
            ' holds is shown in the box.
            AllSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3AllMonthsSection4980hCount").ToString().Trim()
            AllALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3AllMonthsALEmemberCount").ToString().Trim()
            ' The aggregated-group box is checked only for "True". An empty or "False" value
            ' leaves it as it was before the call.
            If Vm.RetrieveTaxData(filerId).Rows(0)("P3AllMonthsAggregatedGroup").ToString() = "True" Then
                AllAggregatedGroup.Checked = True
            End If
            ' Each month repeats the all-months pattern: two counts copied as text, and the
            ' aggregated-group box checked only for "True".
            JanSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3JanSection4980hCount").ToString().Trim()
            JanALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3JanALEmemberCount").ToString().Trim()
            If Vm.RetrieveTaxData(filerId).Rows(0)("P3JanAggregatedGroup").ToString() = "True" Then
                JanAggregatedGroup.Checked = True
            End If
            FebSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3FebSection4980hCount").ToString().Trim()
            FebALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3FebALEmemberCount").ToString().Trim()
            If Vm.RetrieveTaxData(filerId).Rows(0)("P3FebAggregatedGroup").ToString() = "True" Then
                FebAggregatedGroup.Checked = True
            End If
            MarSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3MarSection4980hCount").ToString().Trim()
            MarALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3MarALEmemberCount").ToString().Trim()
            If Vm.RetrieveTaxData(filerId).Rows(0)("P3MarAggregatedGroup").ToString() = "True" Then
                MarAggregatedGroup.Checked = True
            End If
            ' As in the offer section above, the April column names use the full month while the
            ' controls use Apr.
            AprSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3AprilSection4980hCount").ToString().Trim()
            AprALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3AprilALEmemberCount").ToString().Trim()
            If Vm.RetrieveTaxData(filerId).Rows(0)("P3AprilAggregatedGroup").ToString() = "True" Then
                AprAggregatedGroup.Checked = True
            End If
            MaySection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3MaySection4980hCount").ToString().Trim()
            MayALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3MayALEmemberCount").ToString().Trim()
            If Vm.RetrieveTaxData(filerId).Rows(0)("P3MayAggregatedGroup").ToString() = "True" Then
                MayAggregatedGroup.Checked = True
            End If
            JuneSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3JuneSection4980hCount").ToString().Trim()
            JuneALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3JuneALEmemberCount").ToString().Trim()
            If Vm.RetrieveTaxData(filerId).Rows(0)("P3JuneAggregatedGroup").ToString() = "True" Then
                JuneAggregatedGroup.Checked = True
            End If
            JulySection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3JulySection4980hCount").ToString().Trim()
            JulyALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3JulyALEmemberCount").ToString().Trim()
            If Vm.RetrieveTaxData(filerId).Rows(0)("P3JulyAggregatedGroup").ToString() = "True" Then
                JulyAggregatedGroup.Checked = True
            End If
            AugSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3AugSection4980hCount").ToString().Trim()
            AugALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3AugALEmemberCount").ToString().Trim()
            If Vm.RetrieveTaxData(filerId).Rows(0)("P3AugAggregatedGroup").ToString() = "True" Then
                AugAggregatedGroup.Checked = True
            End If
            SepSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3SepSection4980hCount").ToString().Trim()
            SepALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3SepALEmemberCount").ToString().Trim()
            If Vm.RetrieveTaxData(filerId).Rows(0)("P3SepAggregatedGroup").ToString() = "True" Then
                SepAggregatedGroup.Checked = True
            End If
            OctSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3OctSection4980hCount").ToString().Trim()
            OctALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3OctALEmemberCount").ToString().Trim()
            If Vm.RetrieveTaxData(filerId).Rows(0)("P3OctAggregatedGroup").ToString() = "True" Then
                OctAggregatedGroup.Checked = True
            End If
            NovSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3NovSection4980hCount").ToString().Trim()
            NovALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3NovALEmemberCount").ToString().Trim()
            If Vm.RetrieveTaxData(filerId).Rows(0)("P3NovAggregatedGroup").ToString() = "True" Then
                NovAggregatedGroup.Checked = True
            End If
            ' December is the last of the twelve monthly rows. Each month reads three columns, so
            ' a missing column for any month throws at that month's line.
            DecSection4980hCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3DecSection4980hCount").ToString().Trim()
            DecALEmemberCount.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P3DecALEmemberCount").ToString().Trim()
            If Vm.RetrieveTaxData(filerId).Rows(0)("P3DecAggregatedGroup").ToString() = "True" Then
                DecAggregatedGroup.Checked = True
            End If

            ' Member-list rows 36 through 65 map one to one from P4L<n>Name columns to Name<n>
            ' boxes, thirty in all. The EIN boxes below follow the same numbering.
            Name36.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L36Name").ToString().Trim()
            Name37.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L37Name").ToString().Trim()
            Name38.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L38Name").ToString().Trim()
            Name39.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L39Name").ToString().Trim()
            Name40.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L40Name").ToString().Trim()
            Name41.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L41Name").ToString().Trim()
            Name42.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L42Name").ToString().Trim()
            Name43.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L43Name").ToString().Trim()
            Name44.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L44Name").ToString().Trim()
            Name45.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L45Name").ToString().Trim()
            Name46.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L46Name").ToString().Trim()
            Name47.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L47Name").ToString().Trim()
            Name48.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L48Name").ToString().Trim()
            Name49.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L49Name").ToString().Trim()
            Name50.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L50Name").ToString().Trim()
            Name51.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L51Name").ToString().Trim()
            Name52.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L52Name").ToString().Trim()
            Name53.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L53Name").ToString().Trim()
            Name54.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L54Name").ToString().Trim()
            Name55.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L55Name").ToString().Trim()
            Name56.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L56Name").ToString().Trim()
            Name57.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L57Name").ToString().Trim()
            Name58.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L58Name").ToString().Trim()
            Name59.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L59Name").ToString().Trim()
            Name60.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L60Name").ToString().Trim()
            Name61.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L61Name").ToString().Trim()
            Name62.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L62Name").ToString().Trim()
            Name63.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L63Name").ToString().Trim()
            Name64.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L64Name").ToString().Trim()
            Name65.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L65Name").ToString().Trim()
            ' The member EIN columns are shown as stored, trimmed but not decrypted, unlike the
            ' filer TaxId read from DtFiler.
            EIN36.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L36EIN").ToString().Trim()
            EIN37.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L37EIN").ToString().Trim()
            EIN38.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L38EIN").ToString().Trim()
            EIN39.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L39EIN").ToString().Trim()
            EIN40.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L40EIN").ToString().Trim()
            EIN41.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L41EIN").ToString().Trim()
            EIN42.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L42EIN").ToString().Trim()
            EIN43.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L43EIN").ToString().Trim()
            EIN44.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L44EIN").ToString().Trim()
            EIN45.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L45EIN").ToString().Trim()
            EIN46.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L46EIN").ToString().Trim()
            EIN47.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L47EIN").ToString().Trim()
            EIN48.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L48EIN").ToString().Trim()
            EIN49.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L49EIN").ToString().Trim()
            EIN50.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L50EIN").ToString().Trim()
            EIN51.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L51EIN").ToString().Trim()
            EIN52.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L52EIN").ToString().Trim()
            EIN53.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L53EIN").ToString().Trim()
            EIN54.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L54EIN").ToString().Trim()
            EIN55.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L55EIN").ToString().Trim()
            EIN56.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L56EIN").ToString().Trim()
            EIN57.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L57EIN").ToString().Trim()
            EIN58.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L58EIN").ToString().Trim()
            EIN59.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L59EIN").ToString().Trim()
            EIN60.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L60EIN").ToString().Trim()
            EIN61.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L61EIN").ToString().Trim()
            EIN62.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L62EIN").ToString().Trim()
            EIN63.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L63EIN").ToString().Trim()
            EIN64.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L64EIN").ToString().Trim()
            ' Row 65 is the last member row read here. A further row would need its own P4L Name
            ' and EIN columns and matching Name and EIN controls.
            EIN65.Text = Vm.RetrieveTaxData(filerId).Rows(0)("P4L65EIN").ToString().Trim()
        End If

    End Sub

End Class
