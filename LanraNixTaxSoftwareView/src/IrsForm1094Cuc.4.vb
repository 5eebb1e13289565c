' Copies what the user entered on this form into the view model Vm, then calls CopyDataToList.
' Text boxes go across as their raw Text, and single checkboxes become True or False. Yes/No radio
' pairs become True, False or Nothing, the last when neither button is checked. A block for all
' months, twelve monthly blocks in one repeated shape, and thirty numbered name/EIN rows follow.
' Vm matches the controls only as of the last call, so edits made afterwards reach Vm only when
' this method runs again.
Imports LanraNix.Utilities

Partial Public Class IrsForm1094Cuc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' One pass from controls to Vm with no validation, parsing or early exit. Each assignment
    ''' copies the control value at the moment of the call, and CopyDataToList runs last, after
    ''' every Vm property below has been set.
    ''' </summary>
    Private Sub CopyViewToVm()
        Vm.FilerContactFirstName = FContactFirstName.Text
        Vm.FilerContactMid = FContactMI.Text
        Vm.FilerContactLastName = FContactLastName.Text
        Vm.FilerContactSuffix = FContactSuffix.Text

        ' Vm.Postal receives the postal text untrimmed, while ProviderPostal below is built from
        ' the trimmed text, so the two can differ by surrounding spaces.
        Vm.Postal = PPostal.Text

        Vm.ProviderName = PName.Text
        Vm.ProviderEin = PEIN.Text
        Vm.ProviderStreet = PStreet.Text
        Vm.ProviderCity = PCity.Text
        Vm.ProviderState = PState.Text
        ' SelectedValue is an Object, so whatever value the combo box binds is passed to
        ' Vm.Country unchanged, including Nothing when no item is selected.
        Vm.Country = cboCountry.SelectedValue
        ' IIf evaluates both branches before choosing, so the concatenation always runs, even when
        ' the postal box is blank. Example: country "US" and postal " 12345 " give "US|12345",
        ' while postal "   " trims to empty and yields "".
        Vm.ProviderPostal = IIf(String.IsNullOrEmpty(PPostal.Text.Trim), "", cboCountry.SelectedValue + "|" + PPostal.Text.Trim)

        Vm.ProviderContactFirstName = PContactFirstName.Text
        Vm.ProviderContactMidname = PContactMI.Text
        Vm.ProviderContactLastName = PContactLastName.Text
        Vm.ProviderContactSuffix = PContactSuffix.Text
        Vm.ProviderPhone = PPhone.Text

        ' Part 1
        Vm.TotalFormCount = TotalFormCount.Text
        'note we set the Vm value form the view/checkbox
        'so the widget contents should be driven form the model/vm stub
        If IsAuthoritative.Checked Then
            ' The checkbox alone decides this flag, so whatever Vm held before is overwritten on
            ' every call.
            Vm.IsAuthoritative = True
        Else
            Vm.IsAuthoritative = False
        End If
        ' Part 2
        Vm.TotalFormForALE = TotalALE.Text
        ' Three-way mapping used for every Yes/No radio pair in this method. Yes gives True, No
        ' gives False, and neither checked assigns Nothing. If the property is a nullable Boolean,
        ' Nothing keeps "unanswered" apart from No; if it is a plain Boolean, VB converts Nothing
        ' to False.
        If IsALEYes.Checked Then
            Vm.IsMemberALEgroup = True
        ElseIf IsALENo.Checked Then
            Vm.IsMemberALEgroup = False
        Else
            ' Reached only when neither the Yes nor the No button is checked, for example on a
            ' fresh form where the user has not chosen either.
            Vm.IsMemberALEgroup = Nothing
        End If

        ' Part 3

        If IsQualifying.Checked Then
            ' Each checkbox in this part maps to its own independent flag, so any combination of
            ' the four can be True at once.
            Vm.IsQualifyingOffer = True
        Else
            Vm.IsQualifyingOffer = False
        End If

        If IsReserved.Checked Then
            Vm.IsReserved = True
        Else
            Vm.IsReserved = False
        End If

        If Is4980h.Checked Then
            Vm.IsSection4980H = True
        Else
            Vm.IsSection4980H = False
        End If

        If Is98percent.Checked Then
            Vm.Is98Percent = True
        Else
            Vm.Is98Percent = False
        End If

        ' ContactTitle is copied here among the part 3 flags, and its position has no effect on
        ' the result because nothing in this method reads it back.
        Vm.ContactTitle = ContactTitle.Text

        ' Part 4
        If AllEssentialOfferYes.Checked Then
            ' The all-months row uses the same Yes/No/neither mapping as the monthly rows below.
            ' Nothing here copies its answer into the individual months or checks it against them.
            Vm.P3AllMonthsEssentitalOffer = True
        ElseIf AllEssentialOfferNo.Checked Then
            Vm.P3AllMonthsEssentitalOffer = False
        Else
            Vm.P3AllMonthsEssentitalOffer = Nothing
        End If

        ' Counts are copied as raw text with no trimming or numeric parsing here. Any conversion
        ' therefore happens in the property's own type: with Option Strict off, text like "12"
        ' converts implicitly to a numeric property, and non-numeric text fails at this
        ' assignment.
        Vm.P3AllMonthsSection4980HCount = AllSection4980hCount.Text
        Vm.P3AllMonthsALEmemberCount = AllALEmemberCount.Text
        If AllAggregatedGroup.Checked Then
            Vm.P3AllMonthsAggregatedGroup = True
        Else
            Vm.P3AllMonthsAggregatedGroup = False
        End If

        ' Monthly block, repeated for each month through December: an offer radio pair mapped
        ' three ways, two count text boxes, and an aggregated-group checkbox mapped to True or
        ' False.
        If JanEssentialOfferYes.Checked Then
            Vm.P3JanEssentitalOffer = True
        ElseIf JanEssentialOfferNo.Checked Then
            Vm.P3JanEssentitalOffer = False
        Else
            Vm.P3JanEssentitalOffer = Nothing
        End If

        Vm.P3JanSection4980HCount = JanSection4980hCount.Text
        Vm.P3JanALEmemberCount = JanALEmemberCount.Text
        If JanAggregatedGroup.Checked Then
            Vm.P3JanAggregatedGroup = True
        Else
            Vm.P3JanAggregatedGroup = False
        End If

        If FebEssentialOfferYes.Checked Then
            Vm.P3FebEssentitalOffer = True
        ElseIf FebEssentialOfferNo.Checked Then
            Vm.P3FebEssentitalOffer = False
        Else
            Vm.P3FebEssentitalOffer = Nothing
        End If

        Vm.P3FebSection4980HCount = FebSection4980hCount.Text
        Vm.P3FebALEmemberCount = FebALEmemberCount.Text
        If FebAggregatedGroup.Checked Then
            Vm.P3FebAggregatedGroup = True
        Else
            Vm.P3FebAggregatedGroup = False
        End If

        If MarEssentialOfferYes.Checked Then
            Vm.P3MarEssentitalOffer = True
        ElseIf MarEssentialOfferNo.Checked Then
            Vm.P3MarEssentitalOffer = False
        Else
            Vm.P3MarEssentitalOffer = Nothing
        End If

        Vm.P3MarSection4980HCount = MarSection4980hCount.Text
        Vm.P3MarALEmemberCount = MarALEmemberCount.Text
        If MarAggregatedGroup.Checked Then
            Vm.P3MarAggregatedGroup = True
        Else
            Vm.P3MarAggregatedGroup = False
        End If

        If AprEssentialOfferYes.Checked Then
            ' From April on, the Vm properties use the full month name "April" while the controls
            ' use "Apr". Code that touches both must pair them by month, not by name.
            Vm.P3AprilEssentitalOffer = True
        ElseIf AprEssentialOfferNo.Checked Then
            Vm.P3AprilEssentitalOffer = False
        Else
            Vm.P3AprilEssentitalOffer = Nothing
        End If

        Vm.P3AprilSection4980HCount = AprSection4980hCount.Text
        Vm.P3AprilALEmemberCount = AprALEmemberCount.Text
        If AprAggregatedGroup.Checked Then
            Vm.P3AprilAggregatedGroup = True
        Else
            Vm.P3AprilAggregatedGroup = False
        End If

        If MayEssentialOfferYes.Checked Then
            Vm.P3MayEssentitalOffer = True
        ElseIf MayEssentialOfferNo.Checked Then
            Vm.P3MayEssentitalOffer = False
        Else
            Vm.P3MayEssentitalOffer = Nothing
        End If
        Vm.P3MaySection4980HCount = MaySection4980hCount.Text
        Vm.P3MayALEmemberCount = MayALEmemberCount.Text
        If MayAggregatedGroup.Checked Then
            Vm.P3MayAggregatedGroup = True
        Else
            Vm.P3MayAggregatedGroup = False
        End If

        If JuneEssentialOfferYes.Checked Then
            Vm.P3JuneEssentitalOffer = True
        ElseIf JuneEssentialOfferNo.Checked Then
            Vm.P3JuneEssentitalOffer = False
        Else
            Vm.P3JuneEssentitalOffer = Nothing
        End If
        Vm.P3JuneSection4980HCount = JuneSection4980hCount.Text
        Vm.P3JuneALEmemberCount = JuneALEmemberCount.Text
        If JuneAggregatedGroup.Checked Then
            Vm.P3JuneAggregatedGroup = True
        Else
            Vm.P3JuneAggregatedGroup = False
        End If

        If JulyEssentialOfferYes.Checked Then
            Vm.P3JulyEssentitalOffer = True
        ElseIf JulyEssentialOfferNo.Checked Then
            Vm.P3JulyEssentitalOffer = False
        Else
            Vm.P3JulyEssentitalOffer = Nothing
        End If
        Vm.P3JulySection4980HCount = JulySection4980hCount.Text
        Vm.P3JulyALEmemberCount = JulyALEmemberCount.Text
        If JulyAggregatedGroup.Checked Then
            Vm.P3JulyAggregatedGroup = True
        Else
            Vm.P3JulyAggregatedGroup = False
        End If

        If AugEssentialOfferYes.Checked Then
            Vm.P3AugEssentitalOffer = True
        ElseIf AugEssentialOfferNo.Checked Then
            Vm.P3AugEssentitalOffer = False
        Else
            Vm.P3AugEssentitalOffer = Nothing
        End If
        Vm.P3AugSection4980HCount = AugSection4980hCount.Text
        Vm.P3AugALEmemberCount = AugALEmemberCount.Text
        If AugAggregatedGroup.Checked Then
            Vm.P3AugAggregatedGroup = True
        Else
            Vm.P3AugAggregatedGroup = False
        End If

        If SepEssentialOfferYes.Checked Then
            Vm.P3SepEssentitalOffer = True
        ElseIf SepEssentialOfferNo.Checked Then
            Vm.P3SepEssentitalOffer = False
        Else
            Vm.P3SepEssentitalOffer = Nothing
        End If
        Vm.P3SepSection4980HCount = SepSection4980hCount.Text
        Vm.P3SepALEmemberCount = SepALEmemberCount.Text
        If SepAggregatedGroup.Checked Then
            Vm.P3SepAggregatedGroup = True
        Else
            Vm.P3SepAggregatedGroup = False
        End If

        ' The October controls feed Vm properties spelled "Otc", so a search for "Oct" on the Vm
        ' side finds nothing.
        If OctEssentialOfferYes.Checked Then
            Vm.P3OtcEssentitalOffer = True
        ElseIf OctEssentialOfferNo.Checked Then
            Vm.P3OtcEssentitalOffer = False
        Else
            Vm.P3OtcEssentitalOffer = Nothing
        End If
        Vm.P3OtcSection4980HCount = OctSection4980hCount.Text
        Vm.P3OtcALEmemberCount = OctALEmemberCount.Text
        If OctAggregatedGroup.Checked Then
            Vm.P3OtcAggregatedGroup = True
        Else
            Vm.P3OtcAggregatedGroup = False
        End If

        If NovEssentialOfferYes.Checked Then
            Vm.P3NovEssentitalOffer = True
        ElseIf NovEssentialOfferNo.Checked Then
            Vm.P3NovEssentitalOffer = False
        Else
            Vm.P3NovEssentitalOffer = Nothing
        End If


        Vm.P3NovSection4980HCount = NovSection4980hCount.Text
        Vm.P3NovALEmemberCount = NovALEmemberCount.Text
        If NovAggregatedGroup.Checked Then
            Vm.P3NovAggregatedGroup = True
        Else
            Vm.P3NovAggregatedGroup = False
        End If

        ' December closes the monthly blocks, giving twelve months plus the all-months row, each
        ' copied the same way.
        If DecEssentialOfferYes.Checked Then
            Vm.P3DecEssentitalOffer = True
        ElseIf DecEssentialOfferNo.Checked Then
            Vm.P3DecEssentitalOffer = False
        Else
            Vm.P3DecEssentitalOffer = Nothing
        End If


        Vm.P3DecSection4980HCount = DecSection4980hCount.Text
        Vm.P3DecALEmemberCount = DecALEmemberCount.Text
        If DecAggregatedGroup.Checked Then
            Vm.P3DecAggregatedGroup = True
        Else
            Vm.P3DecAggregatedGroup = False
        End If

        ' Thirty name text boxes, numbered 36 through 65, are copied to matching Vm properties. A
        ' blank box copies its empty Text rather than being skipped.
        Vm.Name36 = Name36.Text
        Vm.Name37 = Name37.Text
        Vm.Name38 = Name38.Text
        Vm.Name39 = Name39.Text
        Vm.Name40 = Name40.Text
        Vm.Name41 = Name41.Text
        Vm.Name42 = Name42.Text
        Vm.Name43 = Name43.Text
        Vm.Name44 = Name44.Text
        Vm.Name45 = Name45.Text
        Vm.Name46 = Name46.Text
        Vm.Name47 = Name47.Text
        Vm.Name48 = Name48.Text
        Vm.Name49 = Name49.Text
        Vm.Name50 = Name50.Text
        Vm.Name51 = Name51.Text
        Vm.Name52 = Name52.Text
        Vm.Name53 = Name53.Text
        Vm.Name54 = Name54.Text
        Vm.Name55 = Name55.Text
        Vm.Name56 = Name56.Text
        Vm.Name57 = Name57.Text
        Vm.Name58 = Name58.Text
        Vm.Name59 = Name59.Text
        Vm.Name60 = Name60.Text
        Vm.Name61 = Name61.Text
        Vm.Name62 = Name62.Text
        Vm.Name63 = Name63.Text
        Vm.Name64 = Name64.Text
        Vm.Name65 = Name65.Text

        ' The EIN boxes use the same numbers 36 through 65 as the names, so Name36 pairs with
        ' EIN36. Nothing here checks that a row with a name also has an EIN.
        Vm.Ein36 = EIN36.Text
        Vm.Ein37 = EIN37.Text
        Vm.Ein38 = EIN38.Text
        Vm.Ein39 = EIN39.Text
        Vm.Ein40 = EIN40.Text
        Vm.Ein41 = EIN41.Text
        Vm.Ein42 = EIN42.Text
        Vm.Ein43 = EIN43.Text
        Vm.Ein44 = EIN44.Text
        Vm.Ein45 = EIN45.Text
        Vm.Ein46 = EIN46.Text
        Vm.Ein47 = EIN47.Text
        Vm.Ein48 = EIN48.Text
        Vm.Ein49 = EIN49.Text
        Vm.Ein50 = EIN50.Text
        Vm.Ein51 = EIN51.Text
        Vm.Ein52 = EIN52.Text
        Vm.Ein53 = EIN53.Text
        Vm.Ein54 = EIN54.Text
        Vm.Ein55 = EIN55.Text
        Vm.Ein56 = EIN56.Text
        Vm.Ein57 = EIN57.Text
        Vm.Ein58 = EIN58.Text
        Vm.Ein59 = EIN59.Text
        Vm.Ein60 = EIN60.Text
        Vm.Ein61 = EIN61.Text
        Vm.Ein62 = EIN62.Text
        Vm.Ein63 = EIN63.Text
        Vm.Ein64 = EIN64.Text
        Vm.Ein65 = EIN65.Text


        If IsCorrected.Checked Then
            Vm.IsCorrected = True
        Else
            Vm.IsCorrected = False
        End If
        ' Filing is set to the fixed value 1 on every call, regardless of any control on the form.
        Vm.Filing = 1

        ' ProviderReserved is always True after this method, unlike IsReserved above, which
        ' follows its checkbox.
        Vm.ProviderReserved = True

        ' Called only after every Vm property above is set, so anything it reads from Vm sees the
        ' current form contents.
        CopyDataToList()
    End Sub

End Class
